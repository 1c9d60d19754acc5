<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMauSieuAm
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
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMauSieuAm))
    Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
    Me.cmdThoat = New System.Windows.Forms.Button()
    Me.cmdSua = New System.Windows.Forms.Button()
    Me.cmdXoa = New System.Windows.Forms.Button()
    Me.cmdBoQua = New System.Windows.Forms.Button()
    Me.cmdLuu = New System.Windows.Forms.Button()
    Me.cmdMoi = New System.Windows.Forms.Button()
    Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
    Me.txtLoiDan = New DevExpress.XtraEditors.TextEdit()
    Me.txtKetLuan = New DevExpress.XtraEditors.TextEdit()
    Me.txtTenMau = New DevExpress.XtraEditors.TextEdit()
    Me.txtMaSo = New DevExpress.XtraEditors.TextEdit()
    Me.Root = New DevExpress.XtraLayout.LayoutControlGroup()
    Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
    Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
    Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
    Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
    Me.gv = New DevExpress.XtraGrid.GridControl()
    Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
    CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.PanelControl1.SuspendLayout()
    CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.LayoutControl1.SuspendLayout()
    CType(Me.txtLoiDan.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.txtKetLuan.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.txtTenMau.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.txtMaSo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Root, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.gv, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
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
    Me.PanelControl1.Location = New System.Drawing.Point(0, 463)
    Me.PanelControl1.Name = "PanelControl1"
    Me.PanelControl1.Size = New System.Drawing.Size(715, 49)
    Me.PanelControl1.TabIndex = 0
    '
    'cmdThoat
    '
    Me.cmdThoat.AutoSize = True
    Me.cmdThoat.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
    Me.cmdThoat.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
    Me.cmdThoat.Image = CType(resources.GetObject("cmdThoat.Image"), System.Drawing.Image)
    Me.cmdThoat.Location = New System.Drawing.Point(332, 12)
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
    Me.cmdSua.Location = New System.Drawing.Point(276, 12)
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
    Me.cmdXoa.Location = New System.Drawing.Point(222, 12)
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
    Me.cmdBoQua.Location = New System.Drawing.Point(150, 12)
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
    Me.cmdLuu.Location = New System.Drawing.Point(95, 12)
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
    Me.cmdMoi.Location = New System.Drawing.Point(41, 12)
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
    Me.LayoutControl1.Controls.Add(Me.txtLoiDan)
    Me.LayoutControl1.Controls.Add(Me.txtKetLuan)
    Me.LayoutControl1.Controls.Add(Me.txtTenMau)
    Me.LayoutControl1.Controls.Add(Me.txtMaSo)
    Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Bottom
    Me.LayoutControl1.Location = New System.Drawing.Point(0, 373)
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
    Me.LayoutControl1.Size = New System.Drawing.Size(715, 90)
    Me.LayoutControl1.TabIndex = 2
    Me.LayoutControl1.Text = "LayoutControl1"
    '
    'txtLoiDan
    '
    Me.txtLoiDan.Location = New System.Drawing.Point(57, 54)
    Me.txtLoiDan.Name = "txtLoiDan"
    Me.txtLoiDan.Properties.Appearance.Font = New System.Drawing.Font("Arial", 9.0!)
    Me.txtLoiDan.Properties.Appearance.Options.UseFont = True
    Me.txtLoiDan.Properties.AppearanceFocused.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
    Me.txtLoiDan.Properties.AppearanceFocused.Options.UseFont = True
    Me.txtLoiDan.Size = New System.Drawing.Size(656, 22)
    Me.txtLoiDan.StyleController = Me.LayoutControl1
    Me.txtLoiDan.TabIndex = 7
    '
    'txtKetLuan
    '
    Me.txtKetLuan.Location = New System.Drawing.Point(57, 28)
    Me.txtKetLuan.Name = "txtKetLuan"
    Me.txtKetLuan.Properties.Appearance.Font = New System.Drawing.Font("Arial", 9.0!)
    Me.txtKetLuan.Properties.Appearance.Options.UseFont = True
    Me.txtKetLuan.Properties.AppearanceFocused.Font = New System.Drawing.Font("Arial", 9.0!)
    Me.txtKetLuan.Properties.AppearanceFocused.Options.UseFont = True
    Me.txtKetLuan.Size = New System.Drawing.Size(656, 22)
    Me.txtKetLuan.StyleController = Me.LayoutControl1
    Me.txtKetLuan.TabIndex = 6
    '
    'txtTenMau
    '
    Me.txtTenMau.Location = New System.Drawing.Point(197, 2)
    Me.txtTenMau.Name = "txtTenMau"
    Me.txtTenMau.Properties.Appearance.Font = New System.Drawing.Font("Arial", 9.0!)
    Me.txtTenMau.Properties.Appearance.Options.UseFont = True
    Me.txtTenMau.Properties.AppearanceFocused.Font = New System.Drawing.Font("Arial", 9.0!)
    Me.txtTenMau.Properties.AppearanceFocused.Options.UseFont = True
    Me.txtTenMau.Size = New System.Drawing.Size(516, 22)
    Me.txtTenMau.StyleController = Me.LayoutControl1
    Me.txtTenMau.TabIndex = 5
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
    Me.txtMaSo.Size = New System.Drawing.Size(81, 22)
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
    Me.Root.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.LayoutControlItem2, Me.LayoutControlItem3, Me.LayoutControlItem4})
    Me.Root.Location = New System.Drawing.Point(0, 0)
    Me.Root.Name = "Root"
    Me.Root.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
    Me.Root.Size = New System.Drawing.Size(715, 90)
    Me.Root.Text = "Root"
    Me.Root.TextVisible = False
    '
    'LayoutControlItem1
    '
    Me.LayoutControlItem1.Control = Me.txtMaSo
    Me.LayoutControlItem1.CustomizationFormText = "LayoutControlItem1"
    Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
    Me.LayoutControlItem1.Name = "LayoutControlItem1"
    Me.LayoutControlItem1.Size = New System.Drawing.Size(140, 26)
    Me.LayoutControlItem1.Text = "Mã số:"
    Me.LayoutControlItem1.TextSize = New System.Drawing.Size(52, 15)
    '
    'LayoutControlItem2
    '
    Me.LayoutControlItem2.Control = Me.txtTenMau
    Me.LayoutControlItem2.CustomizationFormText = "LayoutControlItem2"
    Me.LayoutControlItem2.Location = New System.Drawing.Point(140, 0)
    Me.LayoutControlItem2.Name = "LayoutControlItem2"
    Me.LayoutControlItem2.Size = New System.Drawing.Size(575, 26)
    Me.LayoutControlItem2.Text = "Tên mẫu:"
    Me.LayoutControlItem2.TextSize = New System.Drawing.Size(52, 15)
    '
    'LayoutControlItem3
    '
    Me.LayoutControlItem3.Control = Me.txtKetLuan
    Me.LayoutControlItem3.CustomizationFormText = "LayoutControlItem3"
    Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 26)
    Me.LayoutControlItem3.Name = "LayoutControlItem3"
    Me.LayoutControlItem3.Size = New System.Drawing.Size(715, 26)
    Me.LayoutControlItem3.Text = "Kết luận:"
    Me.LayoutControlItem3.TextSize = New System.Drawing.Size(52, 15)
    '
    'LayoutControlItem4
    '
    Me.LayoutControlItem4.Control = Me.txtLoiDan
    Me.LayoutControlItem4.CustomizationFormText = "LayoutControlItem4"
    Me.LayoutControlItem4.Location = New System.Drawing.Point(0, 52)
    Me.LayoutControlItem4.Name = "LayoutControlItem4"
    Me.LayoutControlItem4.Size = New System.Drawing.Size(715, 38)
    Me.LayoutControlItem4.Text = "Lời dặn:"
    Me.LayoutControlItem4.TextSize = New System.Drawing.Size(52, 15)
    '
    'gv
    '
    Me.gv.Dock = System.Windows.Forms.DockStyle.Fill
    Me.gv.Location = New System.Drawing.Point(0, 0)
    Me.gv.MainView = Me.GridView1
    Me.gv.Name = "gv"
    Me.gv.Size = New System.Drawing.Size(715, 373)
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
    'frmMauSieuAm
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 17.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(715, 512)
    Me.Controls.Add(Me.gv)
    Me.Controls.Add(Me.LayoutControl1)
    Me.Controls.Add(Me.PanelControl1)
    Me.Font = New System.Drawing.Font("Arial Black", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Name = "frmMauSieuAm"
    Me.Text = "Mẫu siêu âm"
    Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
    CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
    Me.PanelControl1.ResumeLayout(False)
    Me.PanelControl1.PerformLayout()
    CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
    Me.LayoutControl1.ResumeLayout(False)
    CType(Me.txtLoiDan.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.txtKetLuan.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.txtTenMau.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.txtMaSo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Root, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.gv, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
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
    Friend WithEvents txtLoiDan As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtKetLuan As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtTenMau As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtMaSo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
End Class
