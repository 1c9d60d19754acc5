<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmChiTietMauSieuAm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmChiTietMauSieuAm))
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.cmdThoat = New System.Windows.Forms.Button()
        Me.cmdSua = New System.Windows.Forms.Button()
        Me.cmdXoa = New System.Windows.Forms.Button()
        Me.cmdBoQua = New System.Windows.Forms.Button()
        Me.cmdLuu = New System.Windows.Forms.Button()
        Me.cmdMoi = New System.Windows.Forms.Button()
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.txtSoCot = New DevExpress.XtraEditors.TextEdit()
        Me.txtDienGiai = New DevExpress.XtraEditors.TextEdit()
        Me.txtMota = New DevExpress.XtraEditors.TextEdit()
        Me.txtMaSo = New DevExpress.XtraEditors.TextEdit()
        Me.Root = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lblSoCot = New DevExpress.XtraLayout.LayoutControlItem()
        Me.gv = New DevExpress.XtraGrid.GridControl()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.gv1 = New DevExpress.XtraGrid.GridControl()
        Me.GridView2 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.LayoutControl2 = New DevExpress.XtraLayout.LayoutControl()
        Me.txtTenMau = New DevExpress.XtraEditors.TextEdit()
        Me.txtMaSoMau = New DevExpress.XtraEditors.TextEdit()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl()
        Me.cmdBoQuaSTT = New System.Windows.Forms.Button()
        Me.cmdLuuSTT = New System.Windows.Forms.Button()
        Me.cmdCapNhatSTT = New System.Windows.Forms.Button()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.txtSoCot.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDienGiai.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMota.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMaSo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Root, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblSoCot, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gv1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl2.SuspendLayout()
        CType(Me.txtTenMau.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMaSoMau.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl2.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.cmdThoat)
        Me.PanelControl1.Controls.Add(Me.cmdSua)
        Me.PanelControl1.Controls.Add(Me.cmdXoa)
        Me.PanelControl1.Controls.Add(Me.cmdBoQua)
        Me.PanelControl1.Controls.Add(Me.cmdLuu)
        Me.PanelControl1.Controls.Add(Me.cmdMoi)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelControl1.Location = New System.Drawing.Point(314, 463)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(520, 49)
        Me.PanelControl1.TabIndex = 0
        '
        'cmdThoat
        '
        Me.cmdThoat.AutoSize = True
        Me.cmdThoat.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.cmdThoat.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.cmdThoat.Image = CType(resources.GetObject("cmdThoat.Image"), System.Drawing.Image)
        Me.cmdThoat.Location = New System.Drawing.Point(299, 12)
        Me.cmdThoat.Name = "cmdThoat"
        Me.cmdThoat.Size = New System.Drawing.Size(79, 25)
        Me.cmdThoat.TabIndex = 5
        Me.cmdThoat.Text = "Đóng lại"
        Me.cmdThoat.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdThoat.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdThoat.UseVisualStyleBackColor = True
        '
        'cmdSua
        '
        Me.cmdSua.AutoSize = True
        Me.cmdSua.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.cmdSua.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.cmdSua.Image = CType(resources.GetObject("cmdSua.Image"), System.Drawing.Image)
        Me.cmdSua.Location = New System.Drawing.Point(243, 12)
        Me.cmdSua.Name = "cmdSua"
        Me.cmdSua.Size = New System.Drawing.Size(56, 25)
        Me.cmdSua.TabIndex = 4
        Me.cmdSua.Text = "Sửa"
        Me.cmdSua.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdSua.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdSua.UseVisualStyleBackColor = True
        '
        'cmdXoa
        '
        Me.cmdXoa.AutoSize = True
        Me.cmdXoa.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.cmdXoa.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.cmdXoa.Image = CType(resources.GetObject("cmdXoa.Image"), System.Drawing.Image)
        Me.cmdXoa.Location = New System.Drawing.Point(189, 12)
        Me.cmdXoa.Name = "cmdXoa"
        Me.cmdXoa.Size = New System.Drawing.Size(54, 25)
        Me.cmdXoa.TabIndex = 3
        Me.cmdXoa.Text = "Xóa"
        Me.cmdXoa.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdXoa.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdXoa.UseVisualStyleBackColor = True
        '
        'cmdBoQua
        '
        Me.cmdBoQua.AutoSize = True
        Me.cmdBoQua.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.cmdBoQua.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.cmdBoQua.Image = CType(resources.GetObject("cmdBoQua.Image"), System.Drawing.Image)
        Me.cmdBoQua.Location = New System.Drawing.Point(117, 12)
        Me.cmdBoQua.Name = "cmdBoQua"
        Me.cmdBoQua.Size = New System.Drawing.Size(72, 25)
        Me.cmdBoQua.TabIndex = 2
        Me.cmdBoQua.Text = "Bỏ qua"
        Me.cmdBoQua.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdBoQua.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdBoQua.UseVisualStyleBackColor = True
        '
        'cmdLuu
        '
        Me.cmdLuu.AutoSize = True
        Me.cmdLuu.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.cmdLuu.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.cmdLuu.Image = CType(resources.GetObject("cmdLuu.Image"), System.Drawing.Image)
        Me.cmdLuu.Location = New System.Drawing.Point(62, 12)
        Me.cmdLuu.Name = "cmdLuu"
        Me.cmdLuu.Size = New System.Drawing.Size(55, 25)
        Me.cmdLuu.TabIndex = 1
        Me.cmdLuu.Text = "Lưu"
        Me.cmdLuu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdLuu.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdLuu.UseVisualStyleBackColor = True
        '
        'cmdMoi
        '
        Me.cmdMoi.AutoSize = True
        Me.cmdMoi.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.cmdMoi.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.cmdMoi.Image = CType(resources.GetObject("cmdMoi.Image"), System.Drawing.Image)
        Me.cmdMoi.Location = New System.Drawing.Point(8, 12)
        Me.cmdMoi.Name = "cmdMoi"
        Me.cmdMoi.Size = New System.Drawing.Size(53, 25)
        Me.cmdMoi.TabIndex = 0
        Me.cmdMoi.Text = "Mới"
        Me.cmdMoi.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdMoi.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdMoi.UseVisualStyleBackColor = True
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.txtSoCot)
        Me.LayoutControl1.Controls.Add(Me.txtDienGiai)
        Me.LayoutControl1.Controls.Add(Me.txtMota)
        Me.LayoutControl1.Controls.Add(Me.txtMaSo)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LayoutControl1.Location = New System.Drawing.Point(314, 403)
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
        Me.LayoutControl1.Size = New System.Drawing.Size(520, 60)
        Me.LayoutControl1.TabIndex = 2
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'txtSoCot
        '
        Me.txtSoCot.Location = New System.Drawing.Point(207, 2)
        Me.txtSoCot.Name = "txtSoCot"
        Me.txtSoCot.Properties.Mask.EditMask = "n0"
        Me.txtSoCot.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.txtSoCot.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.txtSoCot.Properties.MaxLength = 1
        Me.txtSoCot.Size = New System.Drawing.Size(50, 20)
        Me.txtSoCot.StyleController = Me.LayoutControl1
        Me.txtSoCot.TabIndex = 7
        '
        'txtDienGiai
        '
        Me.txtDienGiai.Location = New System.Drawing.Point(57, 28)
        Me.txtDienGiai.Name = "txtDienGiai"
        Me.txtDienGiai.Size = New System.Drawing.Size(461, 20)
        Me.txtDienGiai.StyleController = Me.LayoutControl1
        Me.txtDienGiai.TabIndex = 6
        '
        'txtMota
        '
        Me.txtMota.Location = New System.Drawing.Point(316, 2)
        Me.txtMota.Name = "txtMota"
        Me.txtMota.Properties.Appearance.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.txtMota.Properties.Appearance.Options.UseFont = True
        Me.txtMota.Properties.AppearanceFocused.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.txtMota.Properties.AppearanceFocused.Options.UseFont = True
        Me.txtMota.Size = New System.Drawing.Size(202, 22)
        Me.txtMota.StyleController = Me.LayoutControl1
        Me.txtMota.TabIndex = 5
        '
        'txtMaSo
        '
        Me.txtMaSo.Enabled = False
        Me.txtMaSo.Location = New System.Drawing.Point(57, 2)
        Me.txtMaSo.Name = "txtMaSo"
        Me.txtMaSo.Properties.Appearance.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.txtMaSo.Properties.Appearance.Options.UseFont = True
        Me.txtMaSo.Properties.AppearanceFocused.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.txtMaSo.Properties.AppearanceFocused.Options.UseFont = True
        Me.txtMaSo.Size = New System.Drawing.Size(91, 22)
        Me.txtMaSo.StyleController = Me.LayoutControl1
        Me.txtMaSo.TabIndex = 4
        '
        'Root
        '
        Me.Root.AppearanceGroup.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.Root.AppearanceGroup.Options.UseFont = True
        Me.Root.AppearanceItemCaption.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.Root.AppearanceItemCaption.Options.UseFont = True
        Me.Root.CustomizationFormText = "Root"
        Me.Root.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.Root.GroupBordersVisible = False
        Me.Root.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.LayoutControlItem2, Me.LayoutControlItem3, Me.lblSoCot})
        Me.Root.Location = New System.Drawing.Point(0, 0)
        Me.Root.Name = "Root"
        Me.Root.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.Root.Size = New System.Drawing.Size(520, 60)
        Me.Root.Text = "Root"
        Me.Root.TextVisible = False
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.txtMaSo
        Me.LayoutControlItem1.CustomizationFormText = "LayoutControlItem1"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(150, 26)
        Me.LayoutControlItem1.Text = "Mã số:"
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(52, 15)
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.txtMota
        Me.LayoutControlItem2.CustomizationFormText = "LayoutControlItem2"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(259, 0)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(261, 26)
        Me.LayoutControlItem2.Text = "Mô tả:"
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(52, 15)
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.txtDienGiai
        Me.LayoutControlItem3.CustomizationFormText = "Diễn giải:"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 26)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(520, 34)
        Me.LayoutControlItem3.Text = "Diễn giải:"
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(52, 15)
        '
        'lblSoCot
        '
        Me.lblSoCot.Control = Me.txtSoCot
        Me.lblSoCot.CustomizationFormText = "Số cột"
        Me.lblSoCot.Location = New System.Drawing.Point(150, 0)
        Me.lblSoCot.Name = "lblSoCot"
        Me.lblSoCot.Size = New System.Drawing.Size(109, 26)
        Me.lblSoCot.Text = "Số cột"
        Me.lblSoCot.TextSize = New System.Drawing.Size(52, 15)
        '
        'gv
        '
        Me.gv.Dock = System.Windows.Forms.DockStyle.Left
        Me.gv.Location = New System.Drawing.Point(0, 0)
        Me.gv.MainView = Me.GridView1
        Me.gv.Name = "gv"
        Me.gv.Size = New System.Drawing.Size(314, 512)
        Me.gv.TabIndex = 3
        Me.gv.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView1})
        '
        'GridView1
        '
        Me.GridView1.Appearance.EvenRow.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.GridView1.Appearance.EvenRow.Options.UseFont = True
        Me.GridView1.Appearance.FilterCloseButton.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.GridView1.Appearance.FilterCloseButton.Options.UseFont = True
        Me.GridView1.Appearance.FilterPanel.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.GridView1.Appearance.FilterPanel.Options.UseFont = True
        Me.GridView1.Appearance.FocusedCell.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.GridView1.Appearance.FocusedCell.Options.UseFont = True
        Me.GridView1.Appearance.FocusedRow.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.GridView1.Appearance.FocusedRow.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.GridView1.Appearance.FocusedRow.Options.UseBackColor = True
        Me.GridView1.Appearance.FocusedRow.Options.UseFont = True
        Me.GridView1.Appearance.GroupPanel.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.GridView1.Appearance.GroupPanel.Options.UseFont = True
        Me.GridView1.Appearance.GroupRow.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.GridView1.Appearance.GroupRow.Options.UseFont = True
        Me.GridView1.Appearance.HeaderPanel.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.GridView1.Appearance.HeaderPanel.Options.UseFont = True
        Me.GridView1.Appearance.HideSelectionRow.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.GridView1.Appearance.HideSelectionRow.Options.UseFont = True
        Me.GridView1.Appearance.HorzLine.BackColor = System.Drawing.Color.Black
        Me.GridView1.Appearance.HorzLine.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.GridView1.Appearance.HorzLine.Options.UseBackColor = True
        Me.GridView1.Appearance.HorzLine.Options.UseFont = True
        Me.GridView1.Appearance.OddRow.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.GridView1.Appearance.OddRow.Options.UseFont = True
        Me.GridView1.Appearance.Preview.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.GridView1.Appearance.Preview.Options.UseFont = True
        Me.GridView1.Appearance.Row.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.GridView1.Appearance.Row.Options.UseFont = True
        Me.GridView1.Appearance.VertLine.BackColor = System.Drawing.Color.Black
        Me.GridView1.Appearance.VertLine.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.GridView1.Appearance.VertLine.Options.UseBackColor = True
        Me.GridView1.Appearance.VertLine.Options.UseFont = True
        Me.GridView1.AppearancePrint.FilterPanel.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.GridView1.AppearancePrint.FilterPanel.Options.UseFont = True
        Me.GridView1.GridControl = Me.gv
        Me.GridView1.GroupPanelText = "Danh sách mẫu siêu âm"
        Me.GridView1.IndicatorWidth = 30
        Me.GridView1.Name = "GridView1"
        Me.GridView1.OptionsBehavior.Editable = False
        Me.GridView1.PaintStyleName = "MixedXP"
        '
        'gv1
        '
        Me.gv1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gv1.Location = New System.Drawing.Point(314, 72)
        Me.gv1.MainView = Me.GridView2
        Me.gv1.Name = "gv1"
        Me.gv1.Size = New System.Drawing.Size(520, 331)
        Me.gv1.TabIndex = 3
        Me.gv1.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView2})
        '
        'GridView2
        '
        Me.GridView2.Appearance.EvenRow.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.GridView2.Appearance.EvenRow.Options.UseFont = True
        Me.GridView2.Appearance.FilterCloseButton.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.GridView2.Appearance.FilterCloseButton.Options.UseFont = True
        Me.GridView2.Appearance.FilterPanel.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.GridView2.Appearance.FilterPanel.Options.UseFont = True
        Me.GridView2.Appearance.FocusedCell.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.GridView2.Appearance.FocusedCell.Options.UseFont = True
        Me.GridView2.Appearance.FocusedRow.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.GridView2.Appearance.FocusedRow.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.GridView2.Appearance.FocusedRow.Options.UseBackColor = True
        Me.GridView2.Appearance.FocusedRow.Options.UseFont = True
        Me.GridView2.Appearance.GroupPanel.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.GridView2.Appearance.GroupPanel.Options.UseFont = True
        Me.GridView2.Appearance.GroupRow.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.GridView2.Appearance.GroupRow.Options.UseFont = True
        Me.GridView2.Appearance.HeaderPanel.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.GridView2.Appearance.HeaderPanel.Options.UseFont = True
        Me.GridView2.Appearance.HideSelectionRow.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.GridView2.Appearance.HideSelectionRow.Options.UseFont = True
        Me.GridView2.Appearance.HorzLine.BackColor = System.Drawing.Color.Black
        Me.GridView2.Appearance.HorzLine.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.GridView2.Appearance.HorzLine.Options.UseBackColor = True
        Me.GridView2.Appearance.HorzLine.Options.UseFont = True
        Me.GridView2.Appearance.OddRow.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.GridView2.Appearance.OddRow.Options.UseFont = True
        Me.GridView2.Appearance.Preview.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.GridView2.Appearance.Preview.Options.UseFont = True
        Me.GridView2.Appearance.Row.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.GridView2.Appearance.Row.Options.UseFont = True
        Me.GridView2.Appearance.VertLine.BackColor = System.Drawing.Color.Black
        Me.GridView2.Appearance.VertLine.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.GridView2.Appearance.VertLine.Options.UseBackColor = True
        Me.GridView2.Appearance.VertLine.Options.UseFont = True
        Me.GridView2.AppearancePrint.FilterPanel.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.GridView2.AppearancePrint.FilterPanel.Options.UseFont = True
        Me.GridView2.GridControl = Me.gv1
        Me.GridView2.GroupPanelText = "Mô tả mẫu siêu âm"
        Me.GridView2.IndicatorWidth = 30
        Me.GridView2.Name = "GridView2"
        Me.GridView2.PaintStyleName = "MixedXP"
        '
        'LayoutControl2
        '
        Me.LayoutControl2.Controls.Add(Me.txtTenMau)
        Me.LayoutControl2.Controls.Add(Me.txtMaSoMau)
        Me.LayoutControl2.Dock = System.Windows.Forms.DockStyle.Top
        Me.LayoutControl2.Location = New System.Drawing.Point(314, 0)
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
        Me.LayoutControl2.Size = New System.Drawing.Size(520, 35)
        Me.LayoutControl2.TabIndex = 4
        Me.LayoutControl2.Text = "LayoutControl2"
        '
        'txtTenMau
        '
        Me.txtTenMau.Enabled = False
        Me.txtTenMau.Location = New System.Drawing.Point(215, 2)
        Me.txtTenMau.Name = "txtTenMau"
        Me.txtTenMau.Properties.Appearance.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.txtTenMau.Properties.Appearance.Options.UseFont = True
        Me.txtTenMau.Size = New System.Drawing.Size(303, 22)
        Me.txtTenMau.StyleController = Me.LayoutControl2
        Me.txtTenMau.TabIndex = 5
        '
        'txtMaSoMau
        '
        Me.txtMaSoMau.Enabled = False
        Me.txtMaSoMau.Location = New System.Drawing.Point(54, 2)
        Me.txtMaSoMau.Name = "txtMaSoMau"
        Me.txtMaSoMau.Properties.Appearance.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.txtMaSoMau.Properties.Appearance.Options.UseFont = True
        Me.txtMaSoMau.Size = New System.Drawing.Size(105, 22)
        Me.txtMaSoMau.StyleController = Me.LayoutControl2
        Me.txtMaSoMau.TabIndex = 4
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "LayoutControlGroup1"
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem5, Me.LayoutControlItem6})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(520, 35)
        Me.LayoutControlGroup1.Text = "LayoutControlGroup1"
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.AppearanceItemCaption.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.LayoutControlItem5.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem5.Control = Me.txtMaSoMau
        Me.LayoutControlItem5.CustomizationFormText = "Số mẫu"
        Me.LayoutControlItem5.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(161, 35)
        Me.LayoutControlItem5.Text = "Số mẫu"
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(49, 15)
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.AppearanceItemCaption.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.LayoutControlItem6.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem6.Control = Me.txtTenMau
        Me.LayoutControlItem6.CustomizationFormText = "Tên mẫu"
        Me.LayoutControlItem6.Location = New System.Drawing.Point(161, 0)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(359, 35)
        Me.LayoutControlItem6.Text = "Tên mẫu"
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(49, 15)
        '
        'PanelControl2
        '
        Me.PanelControl2.Controls.Add(Me.cmdBoQuaSTT)
        Me.PanelControl2.Controls.Add(Me.cmdLuuSTT)
        Me.PanelControl2.Controls.Add(Me.cmdCapNhatSTT)
        Me.PanelControl2.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl2.Location = New System.Drawing.Point(314, 35)
        Me.PanelControl2.Name = "PanelControl2"
        Me.PanelControl2.Size = New System.Drawing.Size(520, 37)
        Me.PanelControl2.TabIndex = 5
        '
        'cmdBoQuaSTT
        '
        Me.cmdBoQuaSTT.AutoSize = True
        Me.cmdBoQuaSTT.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.cmdBoQuaSTT.Enabled = False
        Me.cmdBoQuaSTT.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.cmdBoQuaSTT.Image = CType(resources.GetObject("cmdBoQuaSTT.Image"), System.Drawing.Image)
        Me.cmdBoQuaSTT.Location = New System.Drawing.Point(168, 7)
        Me.cmdBoQuaSTT.Name = "cmdBoQuaSTT"
        Me.cmdBoQuaSTT.Size = New System.Drawing.Size(72, 25)
        Me.cmdBoQuaSTT.TabIndex = 2
        Me.cmdBoQuaSTT.Text = "Bỏ qua"
        Me.cmdBoQuaSTT.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdBoQuaSTT.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdBoQuaSTT.UseVisualStyleBackColor = True
        '
        'cmdLuuSTT
        '
        Me.cmdLuuSTT.AutoSize = True
        Me.cmdLuuSTT.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.cmdLuuSTT.Enabled = False
        Me.cmdLuuSTT.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.cmdLuuSTT.Image = CType(resources.GetObject("cmdLuuSTT.Image"), System.Drawing.Image)
        Me.cmdLuuSTT.Location = New System.Drawing.Point(115, 7)
        Me.cmdLuuSTT.Name = "cmdLuuSTT"
        Me.cmdLuuSTT.Size = New System.Drawing.Size(54, 25)
        Me.cmdLuuSTT.TabIndex = 1
        Me.cmdLuuSTT.Text = "Luu"
        Me.cmdLuuSTT.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdLuuSTT.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdLuuSTT.UseVisualStyleBackColor = True
        '
        'cmdCapNhatSTT
        '
        Me.cmdCapNhatSTT.AutoSize = True
        Me.cmdCapNhatSTT.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.cmdCapNhatSTT.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.cmdCapNhatSTT.Image = CType(resources.GetObject("cmdCapNhatSTT.Image"), System.Drawing.Image)
        Me.cmdCapNhatSTT.Location = New System.Drawing.Point(8, 7)
        Me.cmdCapNhatSTT.Name = "cmdCapNhatSTT"
        Me.cmdCapNhatSTT.Size = New System.Drawing.Size(108, 25)
        Me.cmdCapNhatSTT.TabIndex = 0
        Me.cmdCapNhatSTT.Text = "Cập nhật STT"
        Me.cmdCapNhatSTT.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdCapNhatSTT.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdCapNhatSTT.UseVisualStyleBackColor = True
        '
        'frmChiTietMauSieuAm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(834, 512)
        Me.Controls.Add(Me.gv1)
        Me.Controls.Add(Me.PanelControl2)
        Me.Controls.Add(Me.LayoutControl2)
        Me.Controls.Add(Me.LayoutControl1)
        Me.Controls.Add(Me.PanelControl1)
        Me.Controls.Add(Me.gv)
        Me.Font = New System.Drawing.Font("Arial Black", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "frmChiTietMauSieuAm"
        Me.Text = "Mô tả mẫu siêu âm"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        Me.PanelControl1.PerformLayout()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.txtSoCot.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDienGiai.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMota.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMaSo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Root, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblSoCot, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gv1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl2.ResumeLayout(False)
        CType(Me.txtTenMau.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMaSoMau.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl2.ResumeLayout(False)
        Me.PanelControl2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents Root As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents gv As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents cmdThoat As System.Windows.Forms.Button
    Friend WithEvents cmdSua As System.Windows.Forms.Button
    Friend WithEvents cmdXoa As System.Windows.Forms.Button
    Friend WithEvents cmdBoQua As System.Windows.Forms.Button
    Friend WithEvents cmdLuu As System.Windows.Forms.Button
    Friend WithEvents cmdMoi As System.Windows.Forms.Button
    Friend WithEvents txtMota As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtMaSo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents gv1 As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView2 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents LayoutControl2 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents txtTenMau As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtMaSoMau As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents txtDienGiai As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents PanelControl2 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents cmdBoQuaSTT As System.Windows.Forms.Button
    Friend WithEvents cmdLuuSTT As System.Windows.Forms.Button
    Friend WithEvents cmdCapNhatSTT As System.Windows.Forms.Button
    Friend WithEvents txtSoCot As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblSoCot As DevExpress.XtraLayout.LayoutControlItem

End Class
