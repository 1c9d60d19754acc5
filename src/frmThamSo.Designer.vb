<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmThamSo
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmThamSo))
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.txtGT = New DevExpress.XtraEditors.TextEdit()
        Me.txtTenTS = New DevExpress.XtraEditors.TextEdit()
        Me.txtMaTS = New DevExpress.XtraEditors.TextEdit()
        Me.Root = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.cmdCauHinh = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdDong = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdBoQua = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdLuu = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdCapNhat = New DevExpress.XtraEditors.SimpleButton()
        Me.gv = New DevExpress.XtraGrid.GridControl()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.txtGT.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTenTS.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMaTS.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Root, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.gv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.txtGT)
        Me.LayoutControl1.Controls.Add(Me.txtTenTS)
        Me.LayoutControl1.Controls.Add(Me.txtMaTS)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 0)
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
        Me.LayoutControl1.Size = New System.Drawing.Size(1034, 83)
        Me.LayoutControl1.TabIndex = 2
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'txtGT
        '
        Me.txtGT.Enabled = False
        Me.txtGT.Location = New System.Drawing.Point(75, 50)
        Me.txtGT.Name = "txtGT"
        Me.txtGT.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.txtGT.Properties.Appearance.Options.UseFont = True
        Me.txtGT.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.txtGT.Properties.AppearanceDisabled.Options.UseFont = True
        Me.txtGT.Properties.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.txtGT.Properties.AppearanceFocused.Options.UseFont = True
        Me.txtGT.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.txtGT.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.txtGT.Properties.MaxLength = 256
        Me.txtGT.Size = New System.Drawing.Size(957, 20)
        Me.txtGT.StyleController = Me.LayoutControl1
        Me.txtGT.TabIndex = 6
        '
        'txtTenTS
        '
        Me.txtTenTS.Enabled = False
        Me.txtTenTS.Location = New System.Drawing.Point(75, 26)
        Me.txtTenTS.Name = "txtTenTS"
        Me.txtTenTS.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.txtTenTS.Properties.Appearance.Options.UseFont = True
        Me.txtTenTS.Properties.AppearanceDisabled.BackColor = System.Drawing.SystemColors.Control
        Me.txtTenTS.Properties.AppearanceDisabled.BackColor2 = System.Drawing.SystemColors.Control
        Me.txtTenTS.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.txtTenTS.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.txtTenTS.Properties.AppearanceDisabled.Options.UseFont = True
        Me.txtTenTS.Properties.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.txtTenTS.Properties.AppearanceFocused.Options.UseFont = True
        Me.txtTenTS.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.txtTenTS.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.txtTenTS.Properties.MaxLength = 256
        Me.txtTenTS.Size = New System.Drawing.Size(957, 20)
        Me.txtTenTS.StyleController = Me.LayoutControl1
        Me.txtTenTS.TabIndex = 5
        '
        'txtMaTS
        '
        Me.txtMaTS.Enabled = False
        Me.txtMaTS.Location = New System.Drawing.Point(75, 2)
        Me.txtMaTS.Name = "txtMaTS"
        Me.txtMaTS.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.txtMaTS.Properties.Appearance.Options.UseFont = True
        Me.txtMaTS.Properties.AppearanceDisabled.BackColor = System.Drawing.SystemColors.Control
        Me.txtMaTS.Properties.AppearanceDisabled.BackColor2 = System.Drawing.SystemColors.Control
        Me.txtMaTS.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.txtMaTS.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.txtMaTS.Properties.AppearanceDisabled.Options.UseFont = True
        Me.txtMaTS.Properties.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.txtMaTS.Properties.AppearanceFocused.Options.UseFont = True
        Me.txtMaTS.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.txtMaTS.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.txtMaTS.Size = New System.Drawing.Size(957, 20)
        Me.txtMaTS.StyleController = Me.LayoutControl1
        Me.txtMaTS.TabIndex = 4
        '
        'Root
        '
        Me.Root.CustomizationFormText = "Root"
        Me.Root.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[False]
        Me.Root.GroupBordersVisible = False
        Me.Root.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.LayoutControlItem2, Me.LayoutControlItem3})
        Me.Root.Location = New System.Drawing.Point(0, 0)
        Me.Root.Name = "Root"
        Me.Root.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.Root.Size = New System.Drawing.Size(1034, 83)
        Me.Root.Text = "Root"
        Me.Root.TextVisible = False
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.LayoutControlItem1.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem1.Control = Me.txtMaTS
        Me.LayoutControlItem1.CustomizationFormText = "Mã tham số"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(1034, 24)
        Me.LayoutControlItem1.Text = "Mã tham số"
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(70, 14)
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.LayoutControlItem2.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem2.Control = Me.txtTenTS
        Me.LayoutControlItem2.CustomizationFormText = "Tên tham số"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(1034, 24)
        Me.LayoutControlItem2.Text = "Tên tham số"
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(70, 14)
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.LayoutControlItem3.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem3.Control = Me.txtGT
        Me.LayoutControlItem3.CustomizationFormText = "Giá trị"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 48)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(1034, 35)
        Me.LayoutControlItem3.Text = "Giá trị"
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(70, 14)
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.cmdCauHinh)
        Me.PanelControl1.Controls.Add(Me.cmdDong)
        Me.PanelControl1.Controls.Add(Me.cmdBoQua)
        Me.PanelControl1.Controls.Add(Me.cmdLuu)
        Me.PanelControl1.Controls.Add(Me.cmdCapNhat)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl1.Location = New System.Drawing.Point(0, 83)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(1034, 39)
        Me.PanelControl1.TabIndex = 3
        '
        'cmdCauHinh
        '
        Me.cmdCauHinh.AccessibleRole = System.Windows.Forms.AccessibleRole.MenuBar
        Me.cmdCauHinh.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.cmdCauHinh.Appearance.Options.UseFont = True
        Me.cmdCauHinh.AutoWidthInLayoutControl = True
        Me.cmdCauHinh.Image = CType(resources.GetObject("cmdCauHinh.Image"), System.Drawing.Image)
        Me.cmdCauHinh.Location = New System.Drawing.Point(332, 7)
        Me.cmdCauHinh.Name = "cmdCauHinh"
        Me.cmdCauHinh.Size = New System.Drawing.Size(75, 23)
        Me.cmdCauHinh.TabIndex = 0
        Me.cmdCauHinh.Text = "Cấu hình"
        '
        'cmdDong
        '
        Me.cmdDong.AccessibleRole = System.Windows.Forms.AccessibleRole.MenuBar
        Me.cmdDong.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.cmdDong.Appearance.Options.UseFont = True
        Me.cmdDong.AutoWidthInLayoutControl = True
        Me.cmdDong.Image = CType(resources.GetObject("cmdDong.Image"), System.Drawing.Image)
        Me.cmdDong.Location = New System.Drawing.Point(251, 7)
        Me.cmdDong.Name = "cmdDong"
        Me.cmdDong.Size = New System.Drawing.Size(75, 23)
        Me.cmdDong.StyleController = Me.LayoutControl1
        Me.cmdDong.TabIndex = 0
        Me.cmdDong.Text = "Đóng lại"
        '
        'cmdBoQua
        '
        Me.cmdBoQua.AccessibleRole = System.Windows.Forms.AccessibleRole.MenuBar
        Me.cmdBoQua.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.cmdBoQua.Appearance.Options.UseFont = True
        Me.cmdBoQua.AutoWidthInLayoutControl = True
        Me.cmdBoQua.Enabled = False
        Me.cmdBoQua.Image = CType(resources.GetObject("cmdBoQua.Image"), System.Drawing.Image)
        Me.cmdBoQua.Location = New System.Drawing.Point(173, 7)
        Me.cmdBoQua.Name = "cmdBoQua"
        Me.cmdBoQua.Size = New System.Drawing.Size(70, 23)
        Me.cmdBoQua.StyleController = Me.LayoutControl1
        Me.cmdBoQua.TabIndex = 0
        Me.cmdBoQua.Text = "Bỏ qua"
        '
        'cmdLuu
        '
        Me.cmdLuu.AccessibleRole = System.Windows.Forms.AccessibleRole.MenuBar
        Me.cmdLuu.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.cmdLuu.Appearance.Options.UseFont = True
        Me.cmdLuu.AutoWidthInLayoutControl = True
        Me.cmdLuu.Enabled = False
        Me.cmdLuu.Image = CType(resources.GetObject("cmdLuu.Image"), System.Drawing.Image)
        Me.cmdLuu.Location = New System.Drawing.Point(100, 7)
        Me.cmdLuu.Name = "cmdLuu"
        Me.cmdLuu.Size = New System.Drawing.Size(64, 23)
        Me.cmdLuu.StyleController = Me.LayoutControl1
        Me.cmdLuu.TabIndex = 0
        Me.cmdLuu.Text = "Lưu lại"
        '
        'cmdCapNhat
        '
        Me.cmdCapNhat.AccessibleRole = System.Windows.Forms.AccessibleRole.MenuBar
        Me.cmdCapNhat.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.cmdCapNhat.Appearance.Options.UseFont = True
        Me.cmdCapNhat.AutoWidthInLayoutControl = True
        Me.cmdCapNhat.Image = CType(resources.GetObject("cmdCapNhat.Image"), System.Drawing.Image)
        Me.cmdCapNhat.Location = New System.Drawing.Point(13, 7)
        Me.cmdCapNhat.Name = "cmdCapNhat"
        Me.cmdCapNhat.Size = New System.Drawing.Size(80, 23)
        Me.cmdCapNhat.StyleController = Me.LayoutControl1
        Me.cmdCapNhat.TabIndex = 0
        Me.cmdCapNhat.Text = "Cập nhật"
        '
        'gv
        '
        Me.gv.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gv.Location = New System.Drawing.Point(0, 122)
        Me.gv.MainView = Me.GridView1
        Me.gv.Name = "gv"
        Me.gv.Size = New System.Drawing.Size(1034, 362)
        Me.gv.TabIndex = 4
        Me.gv.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView1})
        '
        'GridView1
        '
        Me.GridView1.Appearance.EvenRow.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.GridView1.Appearance.EvenRow.Options.UseFont = True
        Me.GridView1.Appearance.FocusedRow.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.GridView1.Appearance.FocusedRow.Options.UseBackColor = True
        Me.GridView1.Appearance.GroupPanel.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.GridView1.Appearance.GroupPanel.Options.UseFont = True
        Me.GridView1.Appearance.GroupRow.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.GridView1.Appearance.GroupRow.Options.UseFont = True
        Me.GridView1.Appearance.HeaderPanel.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.GridView1.Appearance.HeaderPanel.Options.UseFont = True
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
        Me.GridView1.GridControl = Me.gv
        Me.GridView1.GroupPanelText = "Danh sách tham số"
        Me.GridView1.IndicatorWidth = 30
        Me.GridView1.Name = "GridView1"
        Me.GridView1.OptionsBehavior.Editable = False
        Me.GridView1.OptionsView.ShowAutoFilterRow = True
        Me.GridView1.PaintStyleName = "MixedXP"
        '
        'frmThamSo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(1034, 484)
        Me.Controls.Add(Me.gv)
        Me.Controls.Add(Me.PanelControl1)
        Me.Controls.Add(Me.LayoutControl1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmThamSo"
        Me.Text = "Tham số hệ thống"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.txtGT.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTenTS.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMaTS.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Root, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        CType(Me.gv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents txtGT As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtTenTS As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtMaTS As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Root As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents cmdCapNhat As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdBoQua As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdLuu As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdDong As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents gv As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents cmdCauHinh As DevExpress.XtraEditors.SimpleButton
End Class
