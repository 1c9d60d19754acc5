<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDangKy
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDangKy))
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.gv1 = New DevExpress.XtraGrid.GridControl()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.PanelControl4 = New DevExpress.XtraEditors.PanelControl()
        Me.cmdXem = New System.Windows.Forms.Button()
        Me.dNgayLoc = New DevExpress.XtraEditors.DateEdit()
        Me.chkLoc = New DevExpress.XtraEditors.CheckEdit()
        Me.lblTienSu = New DevExpress.XtraEditors.LabelControl()
        Me.txtTienSu = New DevExpress.XtraEditors.TextEdit()
        Me.cmdThoat = New System.Windows.Forms.Button()
        Me.cmdSuaBN = New System.Windows.Forms.Button()
        Me.cmdXoaBN = New System.Windows.Forms.Button()
        Me.cmdSieuAm = New System.Windows.Forms.Button()
        Me.cmdBoQuaBN = New System.Windows.Forms.Button()
        Me.cmdLuuBN = New System.Windows.Forms.Button()
        Me.cmdBnMoi = New System.Windows.Forms.Button()
        Me.PanelControl3 = New DevExpress.XtraEditors.PanelControl()
        Me.LayoutControl2 = New DevExpress.XtraLayout.LayoutControl()
        Me.txtDienThoai = New DevExpress.XtraEditors.TextEdit()
        Me.txtDiachi = New DevExpress.XtraEditors.TextEdit()
        Me.txtHoTen = New DevExpress.XtraEditors.TextEdit()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.cobGT = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.txtTuoi = New DevExpress.XtraEditors.TextEdit()
        Me.txtMaBN = New DevExpress.XtraEditors.TextEdit()
        Me.Root = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.BarManager1 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.barSuaPhieu = New DevExpress.XtraBars.BarButtonItem()
        Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl()
        Me.gv2 = New DevExpress.XtraGrid.GridControl()
        Me.GridView2 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.PanelControl5 = New DevExpress.XtraEditors.PanelControl()
        Me.dNgaylap = New DevExpress.XtraEditors.DateEdit()
        Me.cmdXemKQ = New System.Windows.Forms.Button()
        Me.txtSP = New System.Windows.Forms.TextBox()
        Me.lblNgayLap = New System.Windows.Forms.Label()
        Me.lblSP = New System.Windows.Forms.Label()
        Me.PopupMenu1 = New DevExpress.XtraBars.PopupMenu(Me.components)
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.gv1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl4.SuspendLayout()
        CType(Me.dNgayLoc.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dNgayLoc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkLoc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTienSu.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl3.SuspendLayout()
        CType(Me.LayoutControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl2.SuspendLayout()
        CType(Me.txtDienThoai.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDiachi.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtHoTen.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.cobGT.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTuoi.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMaBN.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Root, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl2.SuspendLayout()
        CType(Me.gv2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl5.SuspendLayout()
        CType(Me.dNgaylap.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dNgaylap.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PopupMenu1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.gv1)
        Me.PanelControl1.Controls.Add(Me.PanelControl4)
        Me.PanelControl1.Controls.Add(Me.PanelControl3)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Left
        Me.PanelControl1.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(561, 733)
        Me.PanelControl1.TabIndex = 0
        '
        'gv1
        '
        Me.gv1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gv1.Location = New System.Drawing.Point(2, 188)
        Me.gv1.MainView = Me.GridView1
        Me.gv1.Name = "gv1"
        Me.gv1.Size = New System.Drawing.Size(557, 543)
        Me.gv1.TabIndex = 10
        Me.gv1.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView1})
        '
        'GridView1
        '
        Me.GridView1.Appearance.EvenRow.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.GridView1.Appearance.EvenRow.Options.UseFont = True
        Me.GridView1.Appearance.FocusedCell.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.GridView1.Appearance.FocusedCell.Options.UseFont = True
        Me.GridView1.Appearance.FocusedRow.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.GridView1.Appearance.FocusedRow.Options.UseFont = True
        Me.GridView1.Appearance.GroupPanel.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.GridView1.Appearance.GroupPanel.Options.UseFont = True
        Me.GridView1.Appearance.GroupRow.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.GridView1.Appearance.GroupRow.Options.UseFont = True
        Me.GridView1.Appearance.HeaderPanel.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.GridView1.Appearance.HeaderPanel.Options.UseFont = True
        Me.GridView1.Appearance.HideSelectionRow.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.GridView1.Appearance.HideSelectionRow.Options.UseFont = True
        Me.GridView1.Appearance.HorzLine.BackColor = System.Drawing.Color.Black
        Me.GridView1.Appearance.HorzLine.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.GridView1.Appearance.HorzLine.Options.UseBackColor = True
        Me.GridView1.Appearance.HorzLine.Options.UseFont = True
        Me.GridView1.Appearance.OddRow.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.GridView1.Appearance.OddRow.Options.UseFont = True
        Me.GridView1.Appearance.Row.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.GridView1.Appearance.Row.Options.UseFont = True
        Me.GridView1.Appearance.VertLine.BackColor = System.Drawing.Color.Black
        Me.GridView1.Appearance.VertLine.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.GridView1.Appearance.VertLine.Options.UseBackColor = True
        Me.GridView1.Appearance.VertLine.Options.UseFont = True
        Me.GridView1.GridControl = Me.gv1
        Me.GridView1.GroupPanelText = "Danh sách bệnh nhân đăng ký"
        Me.GridView1.IndicatorWidth = 30
        Me.GridView1.Name = "GridView1"
        Me.GridView1.OptionsBehavior.Editable = False
        Me.GridView1.OptionsView.ColumnAutoWidth = False
        Me.GridView1.OptionsView.ShowAutoFilterRow = True
        Me.GridView1.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.GridView1.PaintStyleName = "MixedXP"
        '
        'PanelControl4
        '
        Me.PanelControl4.Controls.Add(Me.cmdXem)
        Me.PanelControl4.Controls.Add(Me.dNgayLoc)
        Me.PanelControl4.Controls.Add(Me.chkLoc)
        Me.PanelControl4.Controls.Add(Me.lblTienSu)
        Me.PanelControl4.Controls.Add(Me.txtTienSu)
        Me.PanelControl4.Controls.Add(Me.cmdThoat)
        Me.PanelControl4.Controls.Add(Me.cmdSuaBN)
        Me.PanelControl4.Controls.Add(Me.cmdXoaBN)
        Me.PanelControl4.Controls.Add(Me.cmdSieuAm)
        Me.PanelControl4.Controls.Add(Me.cmdBoQuaBN)
        Me.PanelControl4.Controls.Add(Me.cmdLuuBN)
        Me.PanelControl4.Controls.Add(Me.cmdBnMoi)
        Me.PanelControl4.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl4.Location = New System.Drawing.Point(2, 92)
        Me.PanelControl4.Name = "PanelControl4"
        Me.PanelControl4.Size = New System.Drawing.Size(557, 96)
        Me.PanelControl4.TabIndex = 1
        '
        'cmdXem
        '
        Me.cmdXem.AutoSize = True
        Me.cmdXem.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.cmdXem.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.cmdXem.Image = CType(resources.GetObject("cmdXem.Image"), System.Drawing.Image)
        Me.cmdXem.Location = New System.Drawing.Point(318, 65)
        Me.cmdXem.Name = "cmdXem"
        Me.cmdXem.Size = New System.Drawing.Size(64, 28)
        Me.cmdXem.TabIndex = 17
        Me.cmdXem.Text = "Xem"
        Me.cmdXem.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdXem.UseVisualStyleBackColor = True
        '
        'dNgayLoc
        '
        Me.dNgayLoc.EditValue = Nothing
        Me.dNgayLoc.Location = New System.Drawing.Point(209, 67)
        Me.dNgayLoc.Name = "dNgayLoc"
        Me.dNgayLoc.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dNgayLoc.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dNgayLoc.Properties.Mask.EditMask = "dd/MM/yyyy"
        Me.dNgayLoc.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.dNgayLoc.Size = New System.Drawing.Size(103, 22)
        Me.dNgayLoc.TabIndex = 16
        '
        'chkLoc
        '
        Me.chkLoc.Location = New System.Drawing.Point(4, 68)
        Me.chkLoc.Name = "chkLoc"
        Me.chkLoc.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.chkLoc.Properties.Appearance.ForeColor = System.Drawing.Color.Red
        Me.chkLoc.Properties.Appearance.Options.UseFont = True
        Me.chkLoc.Properties.Appearance.Options.UseForeColor = True
        Me.chkLoc.Properties.Caption = "Xem bệnh đăng ký theo ngày"
        Me.chkLoc.Size = New System.Drawing.Size(209, 22)
        Me.chkLoc.TabIndex = 15
        '
        'lblTienSu
        '
        Me.lblTienSu.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.lblTienSu.Location = New System.Drawing.Point(3, 8)
        Me.lblTienSu.Name = "lblTienSu"
        Me.lblTienSu.Size = New System.Drawing.Size(91, 18)
        Me.lblTienSu.TabIndex = 14
        Me.lblTienSu.Text = "Tiền sử bệnh:"
        '
        'txtTienSu
        '
        Me.txtTienSu.Location = New System.Drawing.Point(86, 5)
        Me.txtTienSu.Name = "txtTienSu"
        Me.txtTienSu.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.txtTienSu.Properties.Appearance.Options.UseFont = True
        Me.txtTienSu.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.txtTienSu.Properties.AppearanceDisabled.Options.UseFont = True
        Me.txtTienSu.Properties.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.txtTienSu.Properties.AppearanceFocused.Options.UseFont = True
        Me.txtTienSu.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.txtTienSu.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.txtTienSu.Size = New System.Drawing.Size(468, 24)
        Me.txtTienSu.TabIndex = 7
        '
        'cmdThoat
        '
        Me.cmdThoat.AutoSize = True
        Me.cmdThoat.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.cmdThoat.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.cmdThoat.Image = CType(resources.GetObject("cmdThoat.Image"), System.Drawing.Image)
        Me.cmdThoat.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdThoat.Location = New System.Drawing.Point(381, 35)
        Me.cmdThoat.Name = "cmdThoat"
        Me.cmdThoat.Size = New System.Drawing.Size(68, 28)
        Me.cmdThoat.TabIndex = 13
        Me.cmdThoat.Text = "Đóng"
        Me.cmdThoat.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdThoat.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdThoat.UseVisualStyleBackColor = True
        '
        'cmdSuaBN
        '
        Me.cmdSuaBN.AutoSize = True
        Me.cmdSuaBN.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.cmdSuaBN.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.cmdSuaBN.Image = CType(resources.GetObject("cmdSuaBN.Image"), System.Drawing.Image)
        Me.cmdSuaBN.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdSuaBN.Location = New System.Drawing.Point(325, 35)
        Me.cmdSuaBN.Name = "cmdSuaBN"
        Me.cmdSuaBN.Size = New System.Drawing.Size(59, 28)
        Me.cmdSuaBN.TabIndex = 12
        Me.cmdSuaBN.Text = "Sửa"
        Me.cmdSuaBN.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdSuaBN.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdSuaBN.UseVisualStyleBackColor = True
        '
        'cmdXoaBN
        '
        Me.cmdXoaBN.AutoSize = True
        Me.cmdXoaBN.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.cmdXoaBN.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.cmdXoaBN.Image = CType(resources.GetObject("cmdXoaBN.Image"), System.Drawing.Image)
        Me.cmdXoaBN.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdXoaBN.Location = New System.Drawing.Point(272, 35)
        Me.cmdXoaBN.Name = "cmdXoaBN"
        Me.cmdXoaBN.Size = New System.Drawing.Size(59, 28)
        Me.cmdXoaBN.TabIndex = 11
        Me.cmdXoaBN.Text = "Xóa"
        Me.cmdXoaBN.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdXoaBN.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdXoaBN.UseVisualStyleBackColor = True
        '
        'cmdSieuAm
        '
        Me.cmdSieuAm.AutoSize = True
        Me.cmdSieuAm.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.cmdSieuAm.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.cmdSieuAm.ForeColor = System.Drawing.Color.Red
        Me.cmdSieuAm.Image = CType(resources.GetObject("cmdSieuAm.Image"), System.Drawing.Image)
        Me.cmdSieuAm.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdSieuAm.Location = New System.Drawing.Point(197, 35)
        Me.cmdSieuAm.Name = "cmdSieuAm"
        Me.cmdSieuAm.Size = New System.Drawing.Size(86, 28)
        Me.cmdSieuAm.TabIndex = 9
        Me.cmdSieuAm.Text = "Siêu âm"
        Me.cmdSieuAm.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdSieuAm.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdSieuAm.UseVisualStyleBackColor = True
        '
        'cmdBoQuaBN
        '
        Me.cmdBoQuaBN.AutoSize = True
        Me.cmdBoQuaBN.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.cmdBoQuaBN.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.cmdBoQuaBN.Image = CType(resources.GetObject("cmdBoQuaBN.Image"), System.Drawing.Image)
        Me.cmdBoQuaBN.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdBoQuaBN.Location = New System.Drawing.Point(127, 35)
        Me.cmdBoQuaBN.Name = "cmdBoQuaBN"
        Me.cmdBoQuaBN.Size = New System.Drawing.Size(80, 28)
        Me.cmdBoQuaBN.TabIndex = 9
        Me.cmdBoQuaBN.Text = "Bỏ qua"
        Me.cmdBoQuaBN.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdBoQuaBN.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdBoQuaBN.UseVisualStyleBackColor = True
        '
        'cmdLuuBN
        '
        Me.cmdLuuBN.AutoSize = True
        Me.cmdLuuBN.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.cmdLuuBN.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.cmdLuuBN.Image = CType(resources.GetObject("cmdLuuBN.Image"), System.Drawing.Image)
        Me.cmdLuuBN.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdLuuBN.Location = New System.Drawing.Point(74, 35)
        Me.cmdLuuBN.Name = "cmdLuuBN"
        Me.cmdLuuBN.Size = New System.Drawing.Size(58, 28)
        Me.cmdLuuBN.TabIndex = 8
        Me.cmdLuuBN.Text = "Lưu"
        Me.cmdLuuBN.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdLuuBN.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdLuuBN.UseVisualStyleBackColor = True
        '
        'cmdBnMoi
        '
        Me.cmdBnMoi.AutoSize = True
        Me.cmdBnMoi.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.cmdBnMoi.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.cmdBnMoi.ForeColor = System.Drawing.Color.Black
        Me.cmdBnMoi.Image = CType(resources.GetObject("cmdBnMoi.Image"), System.Drawing.Image)
        Me.cmdBnMoi.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdBnMoi.Location = New System.Drawing.Point(4, 35)
        Me.cmdBnMoi.Name = "cmdBnMoi"
        Me.cmdBnMoi.Size = New System.Drawing.Size(80, 28)
        Me.cmdBnMoi.TabIndex = 0
        Me.cmdBnMoi.Text = "BN Mới"
        Me.cmdBnMoi.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdBnMoi.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdBnMoi.UseVisualStyleBackColor = False
        '
        'PanelControl3
        '
        Me.PanelControl3.Controls.Add(Me.LayoutControl2)
        Me.PanelControl3.Controls.Add(Me.LayoutControl1)
        Me.PanelControl3.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl3.Location = New System.Drawing.Point(2, 2)
        Me.PanelControl3.Name = "PanelControl3"
        Me.PanelControl3.Size = New System.Drawing.Size(557, 90)
        Me.PanelControl3.TabIndex = 0
        '
        'LayoutControl2
        '
        Me.LayoutControl2.Controls.Add(Me.txtDienThoai)
        Me.LayoutControl2.Controls.Add(Me.txtDiachi)
        Me.LayoutControl2.Controls.Add(Me.txtHoTen)
        Me.LayoutControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl2.Location = New System.Drawing.Point(177, 2)
        Me.LayoutControl2.Name = "LayoutControl2"
        Me.LayoutControl2.OptionsPrint.AppearanceGroupCaption.BackColor = System.Drawing.Color.LightGray
        Me.LayoutControl2.OptionsPrint.AppearanceGroupCaption.Font = New System.Drawing.Font("Tahoma", 10.25!)
        Me.LayoutControl2.OptionsPrint.AppearanceGroupCaption.Options.UseBackColor = True
        Me.LayoutControl2.OptionsPrint.AppearanceGroupCaption.Options.UseFont = True
        Me.LayoutControl2.OptionsPrint.AppearanceGroupCaption.Options.UseTextOptions = True
        Me.LayoutControl2.OptionsPrint.AppearanceGroupCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LayoutControl2.OptionsPrint.AppearanceGroupCaption.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.LayoutControl2.OptionsPrint.AppearanceItemCaption.Options.UseTextOptions = True
        Me.LayoutControl2.OptionsPrint.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.LayoutControl2.OptionsPrint.AppearanceItemCaption.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.LayoutControl2.Root = Me.LayoutControlGroup1
        Me.LayoutControl2.Size = New System.Drawing.Size(378, 86)
        Me.LayoutControl2.TabIndex = 1
        Me.LayoutControl2.Text = "LayoutControl2"
        '
        'txtDienThoai
        '
        Me.txtDienThoai.Location = New System.Drawing.Point(69, 58)
        Me.txtDienThoai.Name = "txtDienThoai"
        Me.txtDienThoai.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.txtDienThoai.Properties.Appearance.Options.UseFont = True
        Me.txtDienThoai.Properties.MaxLength = 15
        Me.txtDienThoai.Size = New System.Drawing.Size(307, 24)
        Me.txtDienThoai.StyleController = Me.LayoutControl2
        Me.txtDienThoai.TabIndex = 6
        '
        'txtDiachi
        '
        Me.txtDiachi.Location = New System.Drawing.Point(69, 30)
        Me.txtDiachi.Name = "txtDiachi"
        Me.txtDiachi.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.txtDiachi.Properties.Appearance.Options.UseFont = True
        Me.txtDiachi.Properties.MaxLength = 50
        Me.txtDiachi.Size = New System.Drawing.Size(307, 24)
        Me.txtDiachi.StyleController = Me.LayoutControl2
        Me.txtDiachi.TabIndex = 5
        '
        'txtHoTen
        '
        Me.txtHoTen.Location = New System.Drawing.Point(69, 2)
        Me.txtHoTen.Name = "txtHoTen"
        Me.txtHoTen.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.txtHoTen.Properties.Appearance.Options.UseFont = True
        Me.txtHoTen.Properties.MaxLength = 50
        Me.txtHoTen.Size = New System.Drawing.Size(307, 24)
        Me.txtHoTen.StyleController = Me.LayoutControl2
        Me.txtHoTen.TabIndex = 2
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "LayoutControlGroup1"
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem2, Me.LayoutControlItem4, Me.LayoutControlItem6})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(378, 86)
        Me.LayoutControlGroup1.Text = "LayoutControlGroup1"
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.LayoutControlItem2.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem2.Control = Me.txtHoTen
        Me.LayoutControlItem2.CustomizationFormText = "Họ tên"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(378, 28)
        Me.LayoutControlItem2.Text = "Họ tên"
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(64, 18)
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.LayoutControlItem4.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem4.Control = Me.txtDiachi
        Me.LayoutControlItem4.CustomizationFormText = "Địa chỉ"
        Me.LayoutControlItem4.Location = New System.Drawing.Point(0, 28)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(378, 28)
        Me.LayoutControlItem4.Text = "Địa chỉ"
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(64, 18)
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.LayoutControlItem6.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem6.Control = Me.txtDienThoai
        Me.LayoutControlItem6.CustomizationFormText = "Điện thoại"
        Me.LayoutControlItem6.Location = New System.Drawing.Point(0, 56)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(378, 30)
        Me.LayoutControlItem6.Text = "Điện thoại"
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(64, 18)
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.cobGT)
        Me.LayoutControl1.Controls.Add(Me.txtTuoi)
        Me.LayoutControl1.Controls.Add(Me.txtMaBN)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Left
        Me.LayoutControl1.Location = New System.Drawing.Point(2, 2)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.OptionsPrint.AppearanceGroupCaption.BackColor = System.Drawing.Color.LightGray
        Me.LayoutControl1.OptionsPrint.AppearanceGroupCaption.Font = New System.Drawing.Font("Tahoma", 10.25!)
        Me.LayoutControl1.OptionsPrint.AppearanceGroupCaption.Options.UseBackColor = True
        Me.LayoutControl1.OptionsPrint.AppearanceGroupCaption.Options.UseFont = True
        Me.LayoutControl1.OptionsPrint.AppearanceGroupCaption.Options.UseTextOptions = True
        Me.LayoutControl1.OptionsPrint.AppearanceGroupCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LayoutControl1.OptionsPrint.AppearanceGroupCaption.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.LayoutControl1.OptionsPrint.AppearanceItemCaption.Options.UseTextOptions = True
        Me.LayoutControl1.OptionsPrint.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.LayoutControl1.OptionsPrint.AppearanceItemCaption.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.LayoutControl1.Root = Me.Root
        Me.LayoutControl1.Size = New System.Drawing.Size(175, 86)
        Me.LayoutControl1.TabIndex = 0
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'cobGT
        '
        Me.cobGT.Location = New System.Drawing.Point(55, 58)
        Me.cobGT.Name = "cobGT"
        Me.cobGT.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.cobGT.Properties.Appearance.Options.UseFont = True
        Me.cobGT.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cobGT.Properties.Items.AddRange(New Object() {"Nam", "Nữ"})
        Me.cobGT.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cobGT.Size = New System.Drawing.Size(118, 24)
        Me.cobGT.StyleController = Me.LayoutControl1
        Me.cobGT.TabIndex = 6
        '
        'txtTuoi
        '
        Me.txtTuoi.Location = New System.Drawing.Point(55, 30)
        Me.txtTuoi.Name = "txtTuoi"
        Me.txtTuoi.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.txtTuoi.Properties.Appearance.Options.UseFont = True
        Me.txtTuoi.Properties.Mask.EditMask = "n0"
        Me.txtTuoi.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.txtTuoi.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.txtTuoi.Properties.MaxLength = 3
        Me.txtTuoi.Size = New System.Drawing.Size(118, 24)
        Me.txtTuoi.StyleController = Me.LayoutControl1
        Me.txtTuoi.TabIndex = 3
        '
        'txtMaBN
        '
        Me.txtMaBN.Enabled = False
        Me.txtMaBN.Location = New System.Drawing.Point(55, 2)
        Me.txtMaBN.Name = "txtMaBN"
        Me.txtMaBN.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.txtMaBN.Properties.Appearance.Options.UseFont = True
        Me.txtMaBN.Properties.MaxLength = 5
        Me.txtMaBN.Size = New System.Drawing.Size(118, 24)
        Me.txtMaBN.StyleController = Me.LayoutControl1
        Me.txtMaBN.TabIndex = 1
        '
        'Root
        '
        Me.Root.CustomizationFormText = "Root"
        Me.Root.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.Root.GroupBordersVisible = False
        Me.Root.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.LayoutControlItem3, Me.LayoutControlItem5})
        Me.Root.Location = New System.Drawing.Point(0, 0)
        Me.Root.Name = "Root"
        Me.Root.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.Root.Size = New System.Drawing.Size(175, 86)
        Me.Root.Text = "Root"
        Me.Root.TextVisible = False
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.LayoutControlItem1.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem1.Control = Me.txtMaBN
        Me.LayoutControlItem1.CustomizationFormText = "Mã BN"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(175, 28)
        Me.LayoutControlItem1.Text = "Mã BN"
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(50, 18)
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.LayoutControlItem3.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem3.Control = Me.txtTuoi
        Me.LayoutControlItem3.CustomizationFormText = "Tuổi"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 28)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(175, 28)
        Me.LayoutControlItem3.Text = "Tuổi"
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(50, 18)
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.LayoutControlItem5.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem5.Control = Me.cobGT
        Me.LayoutControlItem5.CustomizationFormText = "Giới tính"
        Me.LayoutControlItem5.Location = New System.Drawing.Point(0, 56)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(175, 30)
        Me.LayoutControlItem5.Text = "Giới tính"
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(50, 18)
        '
        'BarManager1
        '
        Me.BarManager1.DockControls.Add(Me.barDockControlTop)
        Me.BarManager1.DockControls.Add(Me.barDockControlBottom)
        Me.BarManager1.DockControls.Add(Me.barDockControlLeft)
        Me.BarManager1.DockControls.Add(Me.barDockControlRight)
        Me.BarManager1.Form = Me
        Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.barSuaPhieu})
        Me.BarManager1.MaxItemId = 1
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Size = New System.Drawing.Size(1119, 0)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 733)
        Me.barDockControlBottom.Size = New System.Drawing.Size(1119, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 733)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(1119, 0)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 733)
        '
        'barSuaPhieu
        '
        Me.barSuaPhieu.Caption = "Sửa ngày phiếu"
        Me.barSuaPhieu.Id = 0
        Me.barSuaPhieu.Name = "barSuaPhieu"
        '
        'PanelControl2
        '
        Me.PanelControl2.Controls.Add(Me.gv2)
        Me.PanelControl2.Controls.Add(Me.PanelControl5)
        Me.PanelControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl2.Location = New System.Drawing.Point(561, 0)
        Me.PanelControl2.Name = "PanelControl2"
        Me.PanelControl2.Size = New System.Drawing.Size(558, 733)
        Me.PanelControl2.TabIndex = 1
        '
        'gv2
        '
        Me.gv2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gv2.Location = New System.Drawing.Point(2, 90)
        Me.gv2.MainView = Me.GridView2
        Me.gv2.Name = "gv2"
        Me.gv2.Size = New System.Drawing.Size(554, 641)
        Me.gv2.TabIndex = 10
        Me.gv2.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView2})
        '
        'GridView2
        '
        Me.GridView2.Appearance.EvenRow.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.GridView2.Appearance.EvenRow.Options.UseFont = True
        Me.GridView2.Appearance.FocusedCell.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.GridView2.Appearance.FocusedCell.Options.UseFont = True
        Me.GridView2.Appearance.FocusedRow.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.GridView2.Appearance.FocusedRow.Options.UseFont = True
        Me.GridView2.Appearance.GroupPanel.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.GridView2.Appearance.GroupPanel.Options.UseFont = True
        Me.GridView2.Appearance.GroupRow.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.GridView2.Appearance.GroupRow.Options.UseFont = True
        Me.GridView2.Appearance.HeaderPanel.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.GridView2.Appearance.HeaderPanel.Options.UseFont = True
        Me.GridView2.Appearance.HideSelectionRow.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.GridView2.Appearance.HideSelectionRow.Options.UseFont = True
        Me.GridView2.Appearance.HorzLine.BackColor = System.Drawing.Color.Black
        Me.GridView2.Appearance.HorzLine.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.GridView2.Appearance.HorzLine.Options.UseBackColor = True
        Me.GridView2.Appearance.HorzLine.Options.UseFont = True
        Me.GridView2.Appearance.OddRow.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.GridView2.Appearance.OddRow.Options.UseFont = True
        Me.GridView2.Appearance.Row.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.GridView2.Appearance.Row.Options.UseFont = True
        Me.GridView2.Appearance.VertLine.BackColor = System.Drawing.Color.Black
        Me.GridView2.Appearance.VertLine.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.GridView2.Appearance.VertLine.Options.UseBackColor = True
        Me.GridView2.Appearance.VertLine.Options.UseFont = True
        Me.GridView2.GridControl = Me.gv2
        Me.GridView2.GroupPanelText = "Quá trình khám bệnh"
        Me.GridView2.IndicatorWidth = 30
        Me.GridView2.Name = "GridView2"
        Me.GridView2.OptionsBehavior.Editable = False
        Me.GridView2.OptionsView.ColumnAutoWidth = False
        Me.GridView2.OptionsView.ShowAutoFilterRow = True
        Me.GridView2.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.GridView2.PaintStyleName = "MixedXP"
        '
        'PanelControl5
        '
        Me.PanelControl5.Controls.Add(Me.dNgaylap)
        Me.PanelControl5.Controls.Add(Me.cmdXemKQ)
        Me.PanelControl5.Controls.Add(Me.txtSP)
        Me.PanelControl5.Controls.Add(Me.lblNgayLap)
        Me.PanelControl5.Controls.Add(Me.lblSP)
        Me.PanelControl5.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl5.Location = New System.Drawing.Point(2, 2)
        Me.PanelControl5.Name = "PanelControl5"
        Me.PanelControl5.Size = New System.Drawing.Size(554, 88)
        Me.PanelControl5.TabIndex = 30
        '
        'dNgaylap
        '
        Me.dNgaylap.EditValue = Nothing
        Me.dNgaylap.Enabled = False
        Me.dNgaylap.Location = New System.Drawing.Point(273, 12)
        Me.dNgaylap.MenuManager = Me.BarManager1
        Me.dNgaylap.Name = "dNgaylap"
        Me.dNgaylap.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.dNgaylap.Properties.Appearance.Options.UseFont = True
        Me.dNgaylap.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dNgaylap.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dNgaylap.Properties.Mask.EditMask = "dd/MM/yyyy"
        Me.dNgaylap.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.dNgaylap.Size = New System.Drawing.Size(111, 24)
        Me.dNgaylap.TabIndex = 3
        '
        'cmdXemKQ
        '
        Me.cmdXemKQ.AutoSize = True
        Me.cmdXemKQ.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.cmdXemKQ.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.cmdXemKQ.Image = CType(resources.GetObject("cmdXemKQ.Image"), System.Drawing.Image)
        Me.cmdXemKQ.Location = New System.Drawing.Point(8, 50)
        Me.cmdXemKQ.Name = "cmdXemKQ"
        Me.cmdXemKQ.Size = New System.Drawing.Size(115, 27)
        Me.cmdXemKQ.TabIndex = 2
        Me.cmdXemKQ.Text = "Xem kết quả"
        Me.cmdXemKQ.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdXemKQ.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdXemKQ.UseVisualStyleBackColor = True
        '
        'txtSP
        '
        Me.txtSP.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.txtSP.ForeColor = System.Drawing.Color.Red
        Me.txtSP.Location = New System.Drawing.Point(101, 12)
        Me.txtSP.Name = "txtSP"
        Me.txtSP.ReadOnly = True
        Me.txtSP.Size = New System.Drawing.Size(100, 24)
        Me.txtSP.TabIndex = 1
        '
        'lblNgayLap
        '
        Me.lblNgayLap.AutoSize = True
        Me.lblNgayLap.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.lblNgayLap.Location = New System.Drawing.Point(209, 15)
        Me.lblNgayLap.Name = "lblNgayLap"
        Me.lblNgayLap.Size = New System.Drawing.Size(68, 17)
        Me.lblNgayLap.TabIndex = 0
        Me.lblNgayLap.Text = "Ngày lập:"
        '
        'lblSP
        '
        Me.lblSP.AutoSize = True
        Me.lblSP.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.lblSP.Location = New System.Drawing.Point(5, 15)
        Me.lblSP.Name = "lblSP"
        Me.lblSP.Size = New System.Drawing.Size(105, 17)
        Me.lblSP.TabIndex = 0
        Me.lblSP.Text = "Phiếu siêu âm:"
        '
        'PopupMenu1
        '
        Me.PopupMenu1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.barSuaPhieu)})
        Me.PopupMenu1.Manager = Me.BarManager1
        Me.PopupMenu1.Name = "PopupMenu1"
        '
        'frmDangKy
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(10.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1119, 733)
        Me.Controls.Add(Me.PanelControl2)
        Me.Controls.Add(Me.PanelControl1)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.Name = "frmDangKy"
        Me.Text = "Đăng ký siêu âm"
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        CType(Me.gv1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl4.ResumeLayout(False)
        Me.PanelControl4.PerformLayout()
        CType(Me.dNgayLoc.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dNgayLoc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkLoc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTienSu.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl3.ResumeLayout(False)
        CType(Me.LayoutControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl2.ResumeLayout(False)
        CType(Me.txtDienThoai.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDiachi.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtHoTen.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.cobGT.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTuoi.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMaBN.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Root, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl2.ResumeLayout(False)
        CType(Me.gv2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl5.ResumeLayout(False)
        Me.PanelControl5.PerformLayout()
        CType(Me.dNgaylap.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dNgaylap.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PopupMenu1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents PanelControl2 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents PanelControl3 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents PanelControl4 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents LayoutControl2 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents Root As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents txtDienThoai As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtDiachi As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtHoTen As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents cobGT As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents txtTuoi As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtMaBN As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents cmdBnMoi As System.Windows.Forms.Button
    Friend WithEvents cmdSuaBN As System.Windows.Forms.Button
    Friend WithEvents cmdXoaBN As System.Windows.Forms.Button
    Friend WithEvents cmdBoQuaBN As System.Windows.Forms.Button
    Friend WithEvents cmdLuuBN As System.Windows.Forms.Button
    Friend WithEvents cmdThoat As System.Windows.Forms.Button
    Friend WithEvents gv1 As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents lblTienSu As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtTienSu As DevExpress.XtraEditors.TextEdit
    Friend WithEvents dNgayLoc As DevExpress.XtraEditors.DateEdit
    Friend WithEvents chkLoc As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents cmdXem As System.Windows.Forms.Button
    Friend WithEvents PopupMenu1 As DevExpress.XtraBars.PopupMenu
    Friend WithEvents barSuaPhieu As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarManager1 As DevExpress.XtraBars.BarManager
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents cmdSieuAm As System.Windows.Forms.Button
    Friend WithEvents PanelControl5 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents cmdXemKQ As System.Windows.Forms.Button
    Friend WithEvents txtSP As System.Windows.Forms.TextBox
    Friend WithEvents lblSP As System.Windows.Forms.Label
    Friend WithEvents gv2 As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView2 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents dNgaylap As DevExpress.XtraEditors.DateEdit
    Friend WithEvents lblNgayLap As System.Windows.Forms.Label
End Class
