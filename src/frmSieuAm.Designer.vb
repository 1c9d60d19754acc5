Partial Class frmSieuAm
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSieuAm))
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.cmdThoat = New System.Windows.Forms.Button()
        Me.cmdSua = New System.Windows.Forms.Button()
        Me.cmdInMauDung = New System.Windows.Forms.Button()
        Me.cmdInMauNgang = New System.Windows.Forms.Button()
        Me.cmdXoa = New System.Windows.Forms.Button()
        Me.cmdBoQua = New System.Windows.Forms.Button()
        Me.cmdLuu = New System.Windows.Forms.Button()
        Me.cmdMoi = New System.Windows.Forms.Button()
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.txtLoiDan = New DevExpress.XtraEditors.TextEdit()
        Me.txtKetLuan = New DevExpress.XtraEditors.TextEdit()
        Me.txtTaiKham = New DevExpress.XtraEditors.TextEdit()
        Me.Root = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.gv = New DevExpress.XtraGrid.GridControl()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl()
        Me.LayoutControl2 = New DevExpress.XtraLayout.LayoutControl()
        Me.txtChandoan = New DevExpress.XtraEditors.TextEdit()
        Me.txtNgayTH = New System.Windows.Forms.TextBox()
        Me.txtSoPhieu = New System.Windows.Forms.TextBox()
        Me.txtGT = New DevExpress.XtraEditors.TextEdit()
        Me.cobMaMau = New System.Windows.Forms.ComboBox()
        Me.cobMaBS = New System.Windows.Forms.ComboBox()
        Me.cobTenMau = New System.Windows.Forms.ComboBox()
        Me.cobTenBS = New System.Windows.Forms.ComboBox()
        Me.txtDienThoai = New DevExpress.XtraEditors.TextEdit()
        Me.txtDiaChi = New DevExpress.XtraEditors.TextEdit()
        Me.txtTuoi = New DevExpress.XtraEditors.TextEdit()
        Me.txtHoTen = New DevExpress.XtraEditors.TextEdit()
        Me.txtMaBN = New DevExpress.XtraEditors.TextEdit()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem12 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem13 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lblSoPhieu = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lblNgayTH = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem14 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.PanelControl3 = New DevExpress.XtraEditors.PanelControl()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.PanelControl4 = New DevExpress.XtraEditors.PanelControl()
        Me.pHinh1 = New System.Windows.Forms.PictureBox()
        Me.PanelControl8 = New DevExpress.XtraEditors.PanelControl()
        Me.cmdXoa1 = New System.Windows.Forms.Button()
        Me.chkChon1 = New System.Windows.Forms.CheckBox()
        Me.PanelControl5 = New DevExpress.XtraEditors.PanelControl()
        Me.pHinh2 = New System.Windows.Forms.PictureBox()
        Me.PanelControl11 = New DevExpress.XtraEditors.PanelControl()
        Me.cmdXoa2 = New System.Windows.Forms.Button()
        Me.chkChon2 = New System.Windows.Forms.CheckBox()
        Me.PanelControl6 = New DevExpress.XtraEditors.PanelControl()
        Me.pHinh3 = New System.Windows.Forms.PictureBox()
        Me.PanelControl9 = New DevExpress.XtraEditors.PanelControl()
        Me.cmdXoa3 = New System.Windows.Forms.Button()
        Me.chkChon3 = New System.Windows.Forms.CheckBox()
        Me.PanelControl7 = New DevExpress.XtraEditors.PanelControl()
        Me.pHinh4 = New System.Windows.Forms.PictureBox()
        Me.PanelControl10 = New DevExpress.XtraEditors.PanelControl()
        Me.cmdXoa4 = New System.Windows.Forms.Button()
        Me.chkChon4 = New System.Windows.Forms.CheckBox()
        Me.PanelControl12 = New DevExpress.XtraEditors.PanelControl()
        Me.pHinh = New System.Windows.Forms.PictureBox()
        Me.PanelControl14 = New DevExpress.XtraEditors.PanelControl()
        Me.cobThietBi = New System.Windows.Forms.ComboBox()
        Me.cmdViewHinh = New System.Windows.Forms.Button()
        Me.cmdChup = New System.Windows.Forms.Button()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.txtLoiDan.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKetLuan.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTaiKham.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Root, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl2.SuspendLayout()
        CType(Me.LayoutControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl2.SuspendLayout()
        CType(Me.txtChandoan.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtGT.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDienThoai.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDiaChi.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTuoi.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtHoTen.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMaBN.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblSoPhieu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblNgayTH, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl3.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.PanelControl4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl4.SuspendLayout()
        CType(Me.pHinh1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl8.SuspendLayout()
        CType(Me.PanelControl5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl5.SuspendLayout()
        CType(Me.pHinh2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl11, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl11.SuspendLayout()
        CType(Me.PanelControl6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl6.SuspendLayout()
        CType(Me.pHinh3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl9, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl9.SuspendLayout()
        CType(Me.PanelControl7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl7.SuspendLayout()
        CType(Me.pHinh4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl10, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl10.SuspendLayout()
        CType(Me.PanelControl12, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl12.SuspendLayout()
        CType(Me.pHinh, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl14, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl14.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelControl1
        '
        Me.PanelControl1.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl1.Controls.Add(Me.cmdThoat)
        Me.PanelControl1.Controls.Add(Me.cmdSua)
        Me.PanelControl1.Controls.Add(Me.cmdInMauDung)
        Me.PanelControl1.Controls.Add(Me.cmdInMauNgang)
        Me.PanelControl1.Controls.Add(Me.cmdXoa)
        Me.PanelControl1.Controls.Add(Me.cmdBoQua)
        Me.PanelControl1.Controls.Add(Me.cmdLuu)
        Me.PanelControl1.Controls.Add(Me.cmdMoi)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelControl1.Location = New System.Drawing.Point(0, 814)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(856, 47)
        Me.PanelControl1.TabIndex = 0
        '
        'cmdThoat
        '
        Me.cmdThoat.AutoSize = True
        Me.cmdThoat.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.cmdThoat.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.cmdThoat.Image = CType(resources.GetObject("cmdThoat.Image"), System.Drawing.Image)
        Me.cmdThoat.Location = New System.Drawing.Point(525, 12)
        Me.cmdThoat.Name = "cmdThoat"
        Me.cmdThoat.Size = New System.Drawing.Size(69, 27)
        Me.cmdThoat.TabIndex = 5
        Me.cmdThoat.Text = "Đóng"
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
        Me.cmdSua.Location = New System.Drawing.Point(469, 12)
        Me.cmdSua.Name = "cmdSua"
        Me.cmdSua.Size = New System.Drawing.Size(62, 27)
        Me.cmdSua.TabIndex = 4
        Me.cmdSua.Text = "Sửa"
        Me.cmdSua.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdSua.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdSua.UseVisualStyleBackColor = True
        '
        'cmdInMauDung
        '
        Me.cmdInMauDung.AutoSize = True
        Me.cmdInMauDung.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.cmdInMauDung.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.cmdInMauDung.Image = CType(resources.GetObject("cmdInMauDung.Image"), System.Drawing.Image)
        Me.cmdInMauDung.Location = New System.Drawing.Point(306, 12)
        Me.cmdInMauDung.Name = "cmdInMauDung"
        Me.cmdInMauDung.Size = New System.Drawing.Size(116, 27)
        Me.cmdInMauDung.TabIndex = 3
        Me.cmdInMauDung.Text = "In mẫu đứng"
        Me.cmdInMauDung.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdInMauDung.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdInMauDung.UseVisualStyleBackColor = True
        '
        'cmdInMauNgang
        '
        Me.cmdInMauNgang.AutoSize = True
        Me.cmdInMauNgang.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.cmdInMauNgang.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.cmdInMauNgang.Image = CType(resources.GetObject("cmdInMauNgang.Image"), System.Drawing.Image)
        Me.cmdInMauNgang.Location = New System.Drawing.Point(191, 12)
        Me.cmdInMauNgang.Name = "cmdInMauNgang"
        Me.cmdInMauNgang.Size = New System.Drawing.Size(122, 27)
        Me.cmdInMauNgang.TabIndex = 3
        Me.cmdInMauNgang.Text = "In mẫu ngang"
        Me.cmdInMauNgang.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdInMauNgang.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdInMauNgang.UseVisualStyleBackColor = True
        '
        'cmdXoa
        '
        Me.cmdXoa.AutoSize = True
        Me.cmdXoa.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.cmdXoa.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.cmdXoa.Image = CType(resources.GetObject("cmdXoa.Image"), System.Drawing.Image)
        Me.cmdXoa.Location = New System.Drawing.Point(415, 12)
        Me.cmdXoa.Name = "cmdXoa"
        Me.cmdXoa.Size = New System.Drawing.Size(59, 27)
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
        Me.cmdBoQua.Location = New System.Drawing.Point(119, 12)
        Me.cmdBoQua.Name = "cmdBoQua"
        Me.cmdBoQua.Size = New System.Drawing.Size(80, 27)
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
        Me.cmdLuu.Location = New System.Drawing.Point(64, 12)
        Me.cmdLuu.Name = "cmdLuu"
        Me.cmdLuu.Size = New System.Drawing.Size(60, 27)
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
        Me.cmdMoi.Location = New System.Drawing.Point(11, 12)
        Me.cmdMoi.Name = "cmdMoi"
        Me.cmdMoi.Size = New System.Drawing.Size(58, 27)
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
        Me.LayoutControl1.Controls.Add(Me.txtTaiKham)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 726)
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
        Me.LayoutControl1.Size = New System.Drawing.Size(856, 88)
        Me.LayoutControl1.TabIndex = 2
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'txtLoiDan
        '
        Me.txtLoiDan.Location = New System.Drawing.Point(94, 30)
        Me.txtLoiDan.Name = "txtLoiDan"
        Me.txtLoiDan.Properties.Appearance.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.txtLoiDan.Properties.Appearance.Options.UseFont = True
        Me.txtLoiDan.Properties.AppearanceFocused.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.txtLoiDan.Properties.AppearanceFocused.Options.UseFont = True
        Me.txtLoiDan.Size = New System.Drawing.Size(760, 24)
        Me.txtLoiDan.StyleController = Me.LayoutControl1
        Me.txtLoiDan.TabIndex = 7
        '
        'txtKetLuan
        '
        Me.txtKetLuan.Location = New System.Drawing.Point(94, 2)
        Me.txtKetLuan.Name = "txtKetLuan"
        Me.txtKetLuan.Properties.Appearance.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.txtKetLuan.Properties.Appearance.Options.UseFont = True
        Me.txtKetLuan.Properties.AppearanceFocused.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.txtKetLuan.Properties.AppearanceFocused.Options.UseFont = True
        Me.txtKetLuan.Size = New System.Drawing.Size(760, 24)
        Me.txtKetLuan.StyleController = Me.LayoutControl1
        Me.txtKetLuan.TabIndex = 6
        '
        'txtTaiKham
        '
        Me.txtTaiKham.Location = New System.Drawing.Point(94, 58)
        Me.txtTaiKham.Name = "txtTaiKham"
        Me.txtTaiKham.Properties.Appearance.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.txtTaiKham.Properties.Appearance.Options.UseFont = True
        Me.txtTaiKham.Properties.AppearanceFocused.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.txtTaiKham.Properties.AppearanceFocused.Options.UseFont = True
        Me.txtTaiKham.Size = New System.Drawing.Size(760, 24)
        Me.txtTaiKham.StyleController = Me.LayoutControl1
        Me.txtTaiKham.TabIndex = 5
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
        Me.Root.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem3, Me.LayoutControlItem4, Me.LayoutControlItem2})
        Me.Root.Location = New System.Drawing.Point(0, 0)
        Me.Root.Name = "Root"
        Me.Root.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.Root.Size = New System.Drawing.Size(856, 88)
        Me.Root.Text = "Root"
        Me.Root.TextVisible = False
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.txtKetLuan
        Me.LayoutControlItem3.CustomizationFormText = "LayoutControlItem3"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(856, 28)
        Me.LayoutControlItem3.Text = "Kết luận:"
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(89, 17)
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.txtLoiDan
        Me.LayoutControlItem4.CustomizationFormText = "LayoutControlItem4"
        Me.LayoutControlItem4.Location = New System.Drawing.Point(0, 28)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(856, 28)
        Me.LayoutControlItem4.Text = "Lời dặn:"
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(89, 17)
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.txtTaiKham
        Me.LayoutControlItem2.CustomizationFormText = "LayoutControlItem2"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 56)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(856, 32)
        Me.LayoutControlItem2.Text = "Hẹn tái khám:"
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(89, 17)
        '
        'gv
        '
        Me.gv.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gv.Location = New System.Drawing.Point(0, 141)
        Me.gv.MainView = Me.GridView1
        Me.gv.Name = "gv"
        Me.gv.Size = New System.Drawing.Size(856, 585)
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
        Me.GridView1.Appearance.GroupPanel.Font = New System.Drawing.Font("Arial", 9.0!)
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
        Me.GridView1.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.CellFocus
        Me.GridView1.GridControl = Me.gv
        Me.GridView1.GroupPanelText = "Siêu âm"
        Me.GridView1.IndicatorWidth = 30
        Me.GridView1.Name = "GridView1"
        Me.GridView1.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridView1.OptionsView.AllowHtmlDrawGroups = False
        Me.GridView1.OptionsView.ShowGroupPanel = False
        Me.GridView1.PaintStyleName = "MixedXP"
        '
        'PanelControl2
        '
        Me.PanelControl2.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl2.Controls.Add(Me.gv)
        Me.PanelControl2.Controls.Add(Me.LayoutControl1)
        Me.PanelControl2.Controls.Add(Me.PanelControl1)
        Me.PanelControl2.Controls.Add(Me.LayoutControl2)
        Me.PanelControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl2.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl2.Margin = New System.Windows.Forms.Padding(0)
        Me.PanelControl2.Name = "PanelControl2"
        Me.PanelControl2.Size = New System.Drawing.Size(856, 861)
        Me.PanelControl2.TabIndex = 4
        '
        'LayoutControl2
        '
        Me.LayoutControl2.Controls.Add(Me.txtChandoan)
        Me.LayoutControl2.Controls.Add(Me.txtNgayTH)
        Me.LayoutControl2.Controls.Add(Me.txtSoPhieu)
        Me.LayoutControl2.Controls.Add(Me.txtGT)
        Me.LayoutControl2.Controls.Add(Me.cobMaMau)
        Me.LayoutControl2.Controls.Add(Me.cobMaBS)
        Me.LayoutControl2.Controls.Add(Me.cobTenMau)
        Me.LayoutControl2.Controls.Add(Me.cobTenBS)
        Me.LayoutControl2.Controls.Add(Me.txtDienThoai)
        Me.LayoutControl2.Controls.Add(Me.txtDiaChi)
        Me.LayoutControl2.Controls.Add(Me.txtTuoi)
        Me.LayoutControl2.Controls.Add(Me.txtHoTen)
        Me.LayoutControl2.Controls.Add(Me.txtMaBN)
        Me.LayoutControl2.Dock = System.Windows.Forms.DockStyle.Top
        Me.LayoutControl2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControl2.Margin = New System.Windows.Forms.Padding(0)
        Me.LayoutControl2.Name = "LayoutControl2"
        Me.LayoutControl2.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Drawing.Rectangle(289, 171, 250, 350)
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
        Me.LayoutControl2.Size = New System.Drawing.Size(856, 141)
        Me.LayoutControl2.TabIndex = 4
        Me.LayoutControl2.Text = "LayoutControl2"
        '
        'txtChandoan
        '
        Me.txtChandoan.Location = New System.Drawing.Point(107, 108)
        Me.txtChandoan.Name = "txtChandoan"
        Me.txtChandoan.Size = New System.Drawing.Size(747, 22)
        Me.txtChandoan.StyleController = Me.LayoutControl2
        Me.txtChandoan.TabIndex = 17
        '
        'txtNgayTH
        '
        Me.txtNgayTH.Enabled = False
        Me.txtNgayTH.Location = New System.Drawing.Point(755, 83)
        Me.txtNgayTH.Name = "txtNgayTH"
        Me.txtNgayTH.Size = New System.Drawing.Size(99, 20)
        Me.txtNgayTH.TabIndex = 16
        '
        'txtSoPhieu
        '
        Me.txtSoPhieu.Enabled = False
        Me.txtSoPhieu.Location = New System.Drawing.Point(755, 58)
        Me.txtSoPhieu.Name = "txtSoPhieu"
        Me.txtSoPhieu.Size = New System.Drawing.Size(99, 20)
        Me.txtSoPhieu.TabIndex = 15
        '
        'txtGT
        '
        Me.txtGT.Enabled = False
        Me.txtGT.Location = New System.Drawing.Point(713, 2)
        Me.txtGT.Name = "txtGT"
        Me.txtGT.Properties.Appearance.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.txtGT.Properties.Appearance.Options.UseFont = True
        Me.txtGT.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtGT.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.txtGT.Size = New System.Drawing.Size(141, 24)
        Me.txtGT.StyleController = Me.LayoutControl2
        Me.txtGT.TabIndex = 14
        '
        'cobMaMau
        '
        Me.cobMaMau.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cobMaMau.Enabled = False
        Me.cobMaMau.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.cobMaMau.FormattingEnabled = True
        Me.cobMaMau.Location = New System.Drawing.Point(558, 83)
        Me.cobMaMau.Name = "cobMaMau"
        Me.cobMaMau.Size = New System.Drawing.Size(88, 25)
        Me.cobMaMau.TabIndex = 13
        '
        'cobMaBS
        '
        Me.cobMaBS.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cobMaBS.Enabled = False
        Me.cobMaBS.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.cobMaBS.FormattingEnabled = True
        Me.cobMaBS.Location = New System.Drawing.Point(558, 58)
        Me.cobMaBS.Name = "cobMaBS"
        Me.cobMaBS.Size = New System.Drawing.Size(88, 25)
        Me.cobMaBS.TabIndex = 12
        '
        'cobTenMau
        '
        Me.cobTenMau.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cobTenMau.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.cobTenMau.FormattingEnabled = True
        Me.cobTenMau.Location = New System.Drawing.Point(107, 83)
        Me.cobTenMau.Name = "cobTenMau"
        Me.cobTenMau.Size = New System.Drawing.Size(447, 25)
        Me.cobTenMau.TabIndex = 11
        '
        'cobTenBS
        '
        Me.cobTenBS.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cobTenBS.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.cobTenBS.FormattingEnabled = True
        Me.cobTenBS.Location = New System.Drawing.Point(107, 58)
        Me.cobTenBS.Name = "cobTenBS"
        Me.cobTenBS.Size = New System.Drawing.Size(447, 25)
        Me.cobTenBS.TabIndex = 10
        '
        'txtDienThoai
        '
        Me.txtDienThoai.Enabled = False
        Me.txtDienThoai.Location = New System.Drawing.Point(663, 30)
        Me.txtDienThoai.Name = "txtDienThoai"
        Me.txtDienThoai.Properties.Appearance.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.txtDienThoai.Properties.Appearance.Options.UseFont = True
        Me.txtDienThoai.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtDienThoai.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.txtDienThoai.Size = New System.Drawing.Size(191, 24)
        Me.txtDienThoai.StyleController = Me.LayoutControl2
        Me.txtDienThoai.TabIndex = 9
        '
        'txtDiaChi
        '
        Me.txtDiaChi.Enabled = False
        Me.txtDiaChi.Location = New System.Drawing.Point(107, 30)
        Me.txtDiaChi.Name = "txtDiaChi"
        Me.txtDiaChi.Properties.Appearance.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.txtDiaChi.Properties.Appearance.Options.UseFont = True
        Me.txtDiaChi.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtDiaChi.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.txtDiaChi.Size = New System.Drawing.Size(447, 24)
        Me.txtDiaChi.StyleController = Me.LayoutControl2
        Me.txtDiaChi.TabIndex = 7
        '
        'txtTuoi
        '
        Me.txtTuoi.Enabled = False
        Me.txtTuoi.Location = New System.Drawing.Point(594, 2)
        Me.txtTuoi.Name = "txtTuoi"
        Me.txtTuoi.Properties.Appearance.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.txtTuoi.Properties.Appearance.Options.UseFont = True
        Me.txtTuoi.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtTuoi.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.txtTuoi.Size = New System.Drawing.Size(52, 24)
        Me.txtTuoi.StyleController = Me.LayoutControl2
        Me.txtTuoi.TabIndex = 6
        '
        'txtHoTen
        '
        Me.txtHoTen.Enabled = False
        Me.txtHoTen.Location = New System.Drawing.Point(204, 2)
        Me.txtHoTen.Name = "txtHoTen"
        Me.txtHoTen.Properties.Appearance.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.txtHoTen.Properties.Appearance.Options.UseFont = True
        Me.txtHoTen.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtHoTen.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.txtHoTen.Size = New System.Drawing.Size(350, 24)
        Me.txtHoTen.StyleController = Me.LayoutControl2
        Me.txtHoTen.TabIndex = 5
        '
        'txtMaBN
        '
        Me.txtMaBN.Enabled = False
        Me.txtMaBN.Location = New System.Drawing.Point(107, 2)
        Me.txtMaBN.Name = "txtMaBN"
        Me.txtMaBN.Properties.Appearance.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.txtMaBN.Properties.Appearance.Options.UseFont = True
        Me.txtMaBN.Size = New System.Drawing.Size(93, 24)
        Me.txtMaBN.StyleController = Me.LayoutControl2
        Me.txtMaBN.TabIndex = 4
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "LayoutControlGroup1"
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem5, Me.LayoutControlItem6, Me.LayoutControlItem7, Me.LayoutControlItem8, Me.LayoutControlItem10, Me.LayoutControlItem1, Me.LayoutControlItem9, Me.LayoutControlItem11, Me.LayoutControlItem12, Me.LayoutControlItem13, Me.lblSoPhieu, Me.lblNgayTH, Me.LayoutControlItem14})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(856, 141)
        Me.LayoutControlGroup1.Text = "LayoutControlGroup1"
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.AppearanceItemCaption.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.LayoutControlItem5.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem5.Control = Me.txtMaBN
        Me.LayoutControlItem5.CustomizationFormText = "Bệnh nhân:"
        Me.LayoutControlItem5.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(202, 28)
        Me.LayoutControlItem5.Text = "Bệnh nhân:"
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(102, 17)
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.AppearanceItemCaption.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.LayoutControlItem6.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem6.Control = Me.txtHoTen
        Me.LayoutControlItem6.CustomizationFormText = ":"
        Me.LayoutControlItem6.Location = New System.Drawing.Point(202, 0)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(354, 28)
        Me.LayoutControlItem6.Text = ":"
        Me.LayoutControlItem6.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem6.TextToControlDistance = 0
        Me.LayoutControlItem6.TextVisible = False
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.AppearanceItemCaption.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.LayoutControlItem7.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem7.Control = Me.txtTuoi
        Me.LayoutControlItem7.CustomizationFormText = "Tuổi:"
        Me.LayoutControlItem7.Location = New System.Drawing.Point(556, 0)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(92, 28)
        Me.LayoutControlItem7.Text = "Tuổi:"
        Me.LayoutControlItem7.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(31, 17)
        Me.LayoutControlItem7.TextToControlDistance = 5
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.AppearanceItemCaption.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.LayoutControlItem8.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem8.Control = Me.txtDiaChi
        Me.LayoutControlItem8.CustomizationFormText = "Địa chỉ:"
        Me.LayoutControlItem8.Location = New System.Drawing.Point(0, 28)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(556, 28)
        Me.LayoutControlItem8.Text = "Địa chỉ:"
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(102, 17)
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.AppearanceItemCaption.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.LayoutControlItem10.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem10.Control = Me.txtDienThoai
        Me.LayoutControlItem10.CustomizationFormText = "Điện thoại:"
        Me.LayoutControlItem10.Location = New System.Drawing.Point(556, 28)
        Me.LayoutControlItem10.Name = "LayoutControlItem10"
        Me.LayoutControlItem10.Size = New System.Drawing.Size(300, 28)
        Me.LayoutControlItem10.Text = "Điện thoại:"
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(102, 17)
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.AppearanceItemCaption.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.LayoutControlItem1.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem1.Control = Me.cobTenBS
        Me.LayoutControlItem1.CustomizationFormText = "Bác sĩ:"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 56)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(556, 25)
        Me.LayoutControlItem1.Text = "Bác sĩ:"
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(102, 17)
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.AppearanceItemCaption.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.LayoutControlItem9.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem9.Control = Me.cobTenMau
        Me.LayoutControlItem9.CustomizationFormText = "Chỉ định:"
        Me.LayoutControlItem9.Location = New System.Drawing.Point(0, 81)
        Me.LayoutControlItem9.Name = "LayoutControlItem9"
        Me.LayoutControlItem9.Size = New System.Drawing.Size(556, 25)
        Me.LayoutControlItem9.Text = "Chỉ định:"
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(102, 17)
        '
        'LayoutControlItem11
        '
        Me.LayoutControlItem11.AppearanceItemCaption.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.LayoutControlItem11.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem11.Control = Me.cobMaBS
        Me.LayoutControlItem11.CustomizationFormText = "LayoutControlItem11"
        Me.LayoutControlItem11.Location = New System.Drawing.Point(556, 56)
        Me.LayoutControlItem11.Name = "LayoutControlItem11"
        Me.LayoutControlItem11.Size = New System.Drawing.Size(92, 25)
        Me.LayoutControlItem11.Text = "LayoutControlItem11"
        Me.LayoutControlItem11.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem11.TextVisible = False
        '
        'LayoutControlItem12
        '
        Me.LayoutControlItem12.AppearanceItemCaption.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.LayoutControlItem12.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem12.Control = Me.cobMaMau
        Me.LayoutControlItem12.CustomizationFormText = "LayoutControlItem12"
        Me.LayoutControlItem12.Location = New System.Drawing.Point(556, 81)
        Me.LayoutControlItem12.Name = "LayoutControlItem12"
        Me.LayoutControlItem12.Size = New System.Drawing.Size(92, 25)
        Me.LayoutControlItem12.Text = "LayoutControlItem12"
        Me.LayoutControlItem12.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem12.TextVisible = False
        '
        'LayoutControlItem13
        '
        Me.LayoutControlItem13.AppearanceItemCaption.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.LayoutControlItem13.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem13.Control = Me.txtGT
        Me.LayoutControlItem13.CustomizationFormText = "Giới tính:"
        Me.LayoutControlItem13.Location = New System.Drawing.Point(648, 0)
        Me.LayoutControlItem13.Name = "LayoutControlItem13"
        Me.LayoutControlItem13.Size = New System.Drawing.Size(208, 28)
        Me.LayoutControlItem13.Text = "Giới tính:"
        Me.LayoutControlItem13.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.LayoutControlItem13.TextSize = New System.Drawing.Size(58, 17)
        Me.LayoutControlItem13.TextToControlDistance = 5
        '
        'lblSoPhieu
        '
        Me.lblSoPhieu.AppearanceItemCaption.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.lblSoPhieu.AppearanceItemCaption.Options.UseFont = True
        Me.lblSoPhieu.Control = Me.txtSoPhieu
        Me.lblSoPhieu.CustomizationFormText = "Số phiếu:"
        Me.lblSoPhieu.Location = New System.Drawing.Point(648, 56)
        Me.lblSoPhieu.Name = "lblSoPhieu"
        Me.lblSoPhieu.Size = New System.Drawing.Size(208, 25)
        Me.lblSoPhieu.Text = "Số phiếu:"
        Me.lblSoPhieu.TextSize = New System.Drawing.Size(102, 17)
        '
        'lblNgayTH
        '
        Me.lblNgayTH.AppearanceItemCaption.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.lblNgayTH.AppearanceItemCaption.Options.UseFont = True
        Me.lblNgayTH.Control = Me.txtNgayTH
        Me.lblNgayTH.CustomizationFormText = "Ngày thực hiện:"
        Me.lblNgayTH.Location = New System.Drawing.Point(648, 81)
        Me.lblNgayTH.Name = "lblNgayTH"
        Me.lblNgayTH.Size = New System.Drawing.Size(208, 25)
        Me.lblNgayTH.Text = "Ngày thực hiện:"
        Me.lblNgayTH.TextSize = New System.Drawing.Size(102, 17)
        '
        'LayoutControlItem14
        '
        Me.LayoutControlItem14.AppearanceItemCaption.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.LayoutControlItem14.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem14.Control = Me.txtChandoan
        Me.LayoutControlItem14.CustomizationFormText = "Chẩn đoán:"
        Me.LayoutControlItem14.Location = New System.Drawing.Point(0, 106)
        Me.LayoutControlItem14.Name = "LayoutControlItem14"
        Me.LayoutControlItem14.Size = New System.Drawing.Size(856, 35)
        Me.LayoutControlItem14.Text = "Chẩn đoán:"
        Me.LayoutControlItem14.TextSize = New System.Drawing.Size(102, 17)
        '
        'PanelControl3
        '
        Me.PanelControl3.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl3.Controls.Add(Me.TableLayoutPanel1)
        Me.PanelControl3.Controls.Add(Me.PanelControl12)
        Me.PanelControl3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl3.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl3.Name = "PanelControl3"
        Me.PanelControl3.Size = New System.Drawing.Size(524, 861)
        Me.PanelControl3.TabIndex = 5
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.PanelControl4, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.PanelControl5, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.PanelControl6, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.PanelControl7, 1, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 451)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(524, 410)
        Me.TableLayoutPanel1.TabIndex = 1
        '
        'PanelControl4
        '
        Me.PanelControl4.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl4.Controls.Add(Me.pHinh1)
        Me.PanelControl4.Controls.Add(Me.PanelControl8)
        Me.PanelControl4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl4.Location = New System.Drawing.Point(3, 3)
        Me.PanelControl4.Name = "PanelControl4"
        Me.PanelControl4.Size = New System.Drawing.Size(256, 199)
        Me.PanelControl4.TabIndex = 0
        '
        'pHinh1
        '
        Me.pHinh1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pHinh1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pHinh1.Location = New System.Drawing.Point(0, 0)
        Me.pHinh1.Name = "pHinh1"
        Me.pHinh1.Size = New System.Drawing.Size(256, 174)
        Me.pHinh1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pHinh1.TabIndex = 1
        Me.pHinh1.TabStop = False
        '
        'PanelControl8
        '
        Me.PanelControl8.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl8.Controls.Add(Me.cmdXoa1)
        Me.PanelControl8.Controls.Add(Me.chkChon1)
        Me.PanelControl8.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelControl8.Location = New System.Drawing.Point(0, 174)
        Me.PanelControl8.Name = "PanelControl8"
        Me.PanelControl8.Size = New System.Drawing.Size(256, 25)
        Me.PanelControl8.TabIndex = 0
        '
        'cmdXoa1
        '
        Me.cmdXoa1.AutoSize = True
        Me.cmdXoa1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.cmdXoa1.Dock = System.Windows.Forms.DockStyle.Right
        Me.cmdXoa1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.cmdXoa1.Location = New System.Drawing.Point(213, 0)
        Me.cmdXoa1.Name = "cmdXoa1"
        Me.cmdXoa1.Size = New System.Drawing.Size(43, 25)
        Me.cmdXoa1.TabIndex = 1
        Me.cmdXoa1.Text = "Xóa"
        Me.cmdXoa1.UseVisualStyleBackColor = True
        '
        'chkChon1
        '
        Me.chkChon1.AutoSize = True
        Me.chkChon1.Dock = System.Windows.Forms.DockStyle.Left
        Me.chkChon1.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.chkChon1.Location = New System.Drawing.Point(0, 0)
        Me.chkChon1.Name = "chkChon1"
        Me.chkChon1.Size = New System.Drawing.Size(65, 25)
        Me.chkChon1.TabIndex = 0
        Me.chkChon1.Text = "Chọn"
        Me.chkChon1.UseVisualStyleBackColor = True
        '
        'PanelControl5
        '
        Me.PanelControl5.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl5.Controls.Add(Me.pHinh2)
        Me.PanelControl5.Controls.Add(Me.PanelControl11)
        Me.PanelControl5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl5.Location = New System.Drawing.Point(265, 3)
        Me.PanelControl5.Name = "PanelControl5"
        Me.PanelControl5.Size = New System.Drawing.Size(256, 199)
        Me.PanelControl5.TabIndex = 1
        '
        'pHinh2
        '
        Me.pHinh2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pHinh2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pHinh2.Location = New System.Drawing.Point(0, 0)
        Me.pHinh2.Name = "pHinh2"
        Me.pHinh2.Size = New System.Drawing.Size(256, 174)
        Me.pHinh2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pHinh2.TabIndex = 1
        Me.pHinh2.TabStop = False
        '
        'PanelControl11
        '
        Me.PanelControl11.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl11.Controls.Add(Me.cmdXoa2)
        Me.PanelControl11.Controls.Add(Me.chkChon2)
        Me.PanelControl11.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelControl11.Location = New System.Drawing.Point(0, 174)
        Me.PanelControl11.Name = "PanelControl11"
        Me.PanelControl11.Size = New System.Drawing.Size(256, 25)
        Me.PanelControl11.TabIndex = 0
        '
        'cmdXoa2
        '
        Me.cmdXoa2.AutoSize = True
        Me.cmdXoa2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.cmdXoa2.Dock = System.Windows.Forms.DockStyle.Right
        Me.cmdXoa2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.cmdXoa2.Location = New System.Drawing.Point(213, 0)
        Me.cmdXoa2.Name = "cmdXoa2"
        Me.cmdXoa2.Size = New System.Drawing.Size(43, 25)
        Me.cmdXoa2.TabIndex = 1
        Me.cmdXoa2.Text = "Xóa"
        Me.cmdXoa2.UseVisualStyleBackColor = True
        '
        'chkChon2
        '
        Me.chkChon2.AutoSize = True
        Me.chkChon2.Dock = System.Windows.Forms.DockStyle.Left
        Me.chkChon2.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.chkChon2.Location = New System.Drawing.Point(0, 0)
        Me.chkChon2.Name = "chkChon2"
        Me.chkChon2.Size = New System.Drawing.Size(65, 25)
        Me.chkChon2.TabIndex = 0
        Me.chkChon2.Text = "Chọn"
        Me.chkChon2.UseVisualStyleBackColor = True
        '
        'PanelControl6
        '
        Me.PanelControl6.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl6.Controls.Add(Me.pHinh3)
        Me.PanelControl6.Controls.Add(Me.PanelControl9)
        Me.PanelControl6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl6.Location = New System.Drawing.Point(3, 208)
        Me.PanelControl6.Name = "PanelControl6"
        Me.PanelControl6.Size = New System.Drawing.Size(256, 199)
        Me.PanelControl6.TabIndex = 2
        '
        'pHinh3
        '
        Me.pHinh3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pHinh3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pHinh3.Location = New System.Drawing.Point(0, 0)
        Me.pHinh3.Name = "pHinh3"
        Me.pHinh3.Size = New System.Drawing.Size(256, 174)
        Me.pHinh3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pHinh3.TabIndex = 1
        Me.pHinh3.TabStop = False
        '
        'PanelControl9
        '
        Me.PanelControl9.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl9.Controls.Add(Me.cmdXoa3)
        Me.PanelControl9.Controls.Add(Me.chkChon3)
        Me.PanelControl9.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelControl9.Location = New System.Drawing.Point(0, 174)
        Me.PanelControl9.Name = "PanelControl9"
        Me.PanelControl9.Size = New System.Drawing.Size(256, 25)
        Me.PanelControl9.TabIndex = 0
        '
        'cmdXoa3
        '
        Me.cmdXoa3.AutoSize = True
        Me.cmdXoa3.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.cmdXoa3.Dock = System.Windows.Forms.DockStyle.Right
        Me.cmdXoa3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.cmdXoa3.Location = New System.Drawing.Point(213, 0)
        Me.cmdXoa3.Name = "cmdXoa3"
        Me.cmdXoa3.Size = New System.Drawing.Size(43, 25)
        Me.cmdXoa3.TabIndex = 2
        Me.cmdXoa3.Text = "Xóa"
        Me.cmdXoa3.UseVisualStyleBackColor = True
        '
        'chkChon3
        '
        Me.chkChon3.AutoSize = True
        Me.chkChon3.Dock = System.Windows.Forms.DockStyle.Left
        Me.chkChon3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.chkChon3.Location = New System.Drawing.Point(0, 0)
        Me.chkChon3.Name = "chkChon3"
        Me.chkChon3.Size = New System.Drawing.Size(65, 25)
        Me.chkChon3.TabIndex = 0
        Me.chkChon3.Text = "Chọn"
        Me.chkChon3.UseVisualStyleBackColor = True
        '
        'PanelControl7
        '
        Me.PanelControl7.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl7.Controls.Add(Me.pHinh4)
        Me.PanelControl7.Controls.Add(Me.PanelControl10)
        Me.PanelControl7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl7.Location = New System.Drawing.Point(265, 208)
        Me.PanelControl7.Name = "PanelControl7"
        Me.PanelControl7.Size = New System.Drawing.Size(256, 199)
        Me.PanelControl7.TabIndex = 3
        '
        'pHinh4
        '
        Me.pHinh4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pHinh4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pHinh4.Location = New System.Drawing.Point(0, 0)
        Me.pHinh4.Name = "pHinh4"
        Me.pHinh4.Size = New System.Drawing.Size(256, 174)
        Me.pHinh4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pHinh4.TabIndex = 1
        Me.pHinh4.TabStop = False
        '
        'PanelControl10
        '
        Me.PanelControl10.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl10.Controls.Add(Me.cmdXoa4)
        Me.PanelControl10.Controls.Add(Me.chkChon4)
        Me.PanelControl10.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelControl10.Location = New System.Drawing.Point(0, 174)
        Me.PanelControl10.Name = "PanelControl10"
        Me.PanelControl10.Size = New System.Drawing.Size(256, 25)
        Me.PanelControl10.TabIndex = 0
        '
        'cmdXoa4
        '
        Me.cmdXoa4.AutoSize = True
        Me.cmdXoa4.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.cmdXoa4.Dock = System.Windows.Forms.DockStyle.Right
        Me.cmdXoa4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.cmdXoa4.Location = New System.Drawing.Point(213, 0)
        Me.cmdXoa4.Name = "cmdXoa4"
        Me.cmdXoa4.Size = New System.Drawing.Size(43, 25)
        Me.cmdXoa4.TabIndex = 1
        Me.cmdXoa4.Text = "Xóa"
        Me.cmdXoa4.UseVisualStyleBackColor = True
        '
        'chkChon4
        '
        Me.chkChon4.AutoSize = True
        Me.chkChon4.Dock = System.Windows.Forms.DockStyle.Left
        Me.chkChon4.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.chkChon4.Location = New System.Drawing.Point(0, 0)
        Me.chkChon4.Name = "chkChon4"
        Me.chkChon4.Size = New System.Drawing.Size(65, 25)
        Me.chkChon4.TabIndex = 0
        Me.chkChon4.Text = "Chọn"
        Me.chkChon4.UseVisualStyleBackColor = True
        '
        'PanelControl12
        '
        Me.PanelControl12.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl12.Controls.Add(Me.pHinh)
        Me.PanelControl12.Controls.Add(Me.PanelControl14)
        Me.PanelControl12.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl12.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl12.Name = "PanelControl12"
        Me.PanelControl12.Size = New System.Drawing.Size(524, 451)
        Me.PanelControl12.TabIndex = 5
        '
        'pHinh
        '
        Me.pHinh.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pHinh.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pHinh.Location = New System.Drawing.Point(0, 0)
        Me.pHinh.Name = "pHinh"
        Me.pHinh.Size = New System.Drawing.Size(524, 398)
        Me.pHinh.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pHinh.TabIndex = 1
        Me.pHinh.TabStop = False
        '
        'PanelControl14
        '
        Me.PanelControl14.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl14.Controls.Add(Me.cobThietBi)
        Me.PanelControl14.Controls.Add(Me.cmdViewHinh)
        Me.PanelControl14.Controls.Add(Me.cmdChup)
        Me.PanelControl14.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelControl14.Location = New System.Drawing.Point(0, 398)
        Me.PanelControl14.Name = "PanelControl14"
        Me.PanelControl14.Size = New System.Drawing.Size(524, 53)
        Me.PanelControl14.TabIndex = 0
        '
        'cobThietBi
        '
        Me.cobThietBi.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cobThietBi.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cobThietBi.FormattingEnabled = True
        Me.cobThietBi.Location = New System.Drawing.Point(132, 12)
        Me.cobThietBi.Name = "cobThietBi"
        Me.cobThietBi.Size = New System.Drawing.Size(274, 25)
        Me.cobThietBi.TabIndex = 2
        '
        'cmdViewHinh
        '
        Me.cmdViewHinh.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.cmdViewHinh.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.cmdViewHinh.Location = New System.Drawing.Point(411, 8)
        Me.cmdViewHinh.Name = "cmdViewHinh"
        Me.cmdViewHinh.Size = New System.Drawing.Size(109, 30)
        Me.cmdViewHinh.TabIndex = 1
        Me.cmdViewHinh.Text = "Chấp nhận"
        Me.cmdViewHinh.UseVisualStyleBackColor = True
        '
        'cmdChup
        '
        Me.cmdChup.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.cmdChup.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.cmdChup.ForeColor = System.Drawing.Color.Red
        Me.cmdChup.Image = CType(resources.GetObject("cmdChup.Image"), System.Drawing.Image)
        Me.cmdChup.Location = New System.Drawing.Point(0, 8)
        Me.cmdChup.Name = "cmdChup"
        Me.cmdChup.Size = New System.Drawing.Size(126, 30)
        Me.cmdChup.TabIndex = 0
        Me.cmdChup.Text = "Chụp hình"
        Me.cmdChup.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdChup.UseVisualStyleBackColor = True
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.PanelControl2)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.PanelControl3)
        Me.SplitContainer1.Size = New System.Drawing.Size(1384, 861)
        Me.SplitContainer1.SplitterDistance = 856
        Me.SplitContainer1.TabIndex = 6
        '
        'frmSieuAm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(10.0!, 22.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1384, 861)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Font = New System.Drawing.Font("Arial Black", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyPreview = True
        Me.Name = "frmSieuAm"
        Me.Text = "Siêu âm"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        Me.PanelControl1.PerformLayout()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.txtLoiDan.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKetLuan.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTaiKham.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Root, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl2.ResumeLayout(False)
        CType(Me.LayoutControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl2.ResumeLayout(False)
        CType(Me.txtChandoan.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtGT.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDienThoai.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDiaChi.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTuoi.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtHoTen.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMaBN.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblSoPhieu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblNgayTH, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl3.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.PanelControl4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl4.ResumeLayout(False)
        CType(Me.pHinh1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl8.ResumeLayout(False)
        Me.PanelControl8.PerformLayout()
        CType(Me.PanelControl5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl5.ResumeLayout(False)
        CType(Me.pHinh2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl11, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl11.ResumeLayout(False)
        Me.PanelControl11.PerformLayout()
        CType(Me.PanelControl6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl6.ResumeLayout(False)
        CType(Me.pHinh3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl9, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl9.ResumeLayout(False)
        Me.PanelControl9.PerformLayout()
        CType(Me.PanelControl7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl7.ResumeLayout(False)
        CType(Me.pHinh4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl10, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl10.ResumeLayout(False)
        Me.PanelControl10.PerformLayout()
        CType(Me.PanelControl12, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl12.ResumeLayout(False)
        CType(Me.pHinh, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl14, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl14.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
