<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.mnStrip = New System.Windows.Forms.MenuStrip()
        Me.mnHeThong = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnThamSo = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnDangKy = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnSpDangXuat = New System.Windows.Forms.ToolStripSeparator()
        Me.mnThoat = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnDanhMuc = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnMauSieuAm = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnChiTietMau = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnBacSi = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnDiaChi = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnThucHien = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnSieuAm = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnBaoCao = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnBaoCaoBenh = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnTienIch = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnAnMenuTrai = New System.Windows.Forms.ToolStripMenuItem()
        Me.SkinToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnKetThuc = New System.Windows.Forms.ToolStripMenuItem()
        Me.barLeft = New DevExpress.XtraNavBar.NavBarControl()
        Me.barHeThong = New DevExpress.XtraNavBar.NavBarGroup()
        Me.barThamSo = New DevExpress.XtraNavBar.NavBarItem()
        Me.barDangKy = New DevExpress.XtraNavBar.NavBarItem()
        Me.barThoat = New DevExpress.XtraNavBar.NavBarItem()
        Me.barDanhMuc = New DevExpress.XtraNavBar.NavBarGroup()
        Me.barMauSieuAm = New DevExpress.XtraNavBar.NavBarItem()
        Me.barChiTietMau = New DevExpress.XtraNavBar.NavBarItem()
        Me.barBacSi = New DevExpress.XtraNavBar.NavBarItem()
        Me.barDiaChi = New DevExpress.XtraNavBar.NavBarItem()
        Me.barThucHien = New DevExpress.XtraNavBar.NavBarGroup()
        Me.barSieuAm = New DevExpress.XtraNavBar.NavBarItem()
        Me.barBaoCao = New DevExpress.XtraNavBar.NavBarGroup()
        Me.barBaoCaoBenh = New DevExpress.XtraNavBar.NavBarItem()
        Me.XtraTabbedMdiManager1 = New DevExpress.XtraTabbedMdi.XtraTabbedMdiManager(Me.components)
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.lblDonvi = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblLoaiBq = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblSongay = New System.Windows.Forms.ToolStripStatusLabel()
        Me.DefaultLookAndFeel1 = New DevExpress.LookAndFeel.DefaultLookAndFeel(Me.components)
        Me.mnStrip.SuspendLayout()
        CType(Me.barLeft, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XtraTabbedMdiManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'mnStrip
        '
        Me.mnStrip.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.mnStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnHeThong, Me.mnDanhMuc, Me.mnThucHien, Me.mnBaoCao, Me.mnTienIch, Me.mnKetThuc})
        Me.mnStrip.Location = New System.Drawing.Point(0, 0)
        Me.mnStrip.Name = "mnStrip"
        Me.mnStrip.Size = New System.Drawing.Size(1178, 24)
        Me.mnStrip.TabIndex = 3
        Me.mnStrip.Text = "MenuStrip1"
        '
        'mnHeThong
        '
        Me.mnHeThong.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnThamSo, Me.mnDangKy, Me.mnSpDangXuat, Me.mnThoat})
        Me.mnHeThong.Name = "mnHeThong"
        Me.mnHeThong.Size = New System.Drawing.Size(69, 20)
        Me.mnHeThong.Text = "Hệ thống"
        '
        'mnThamSo
        '
        Me.mnThamSo.Name = "mnThamSo"
        Me.mnThamSo.Size = New System.Drawing.Size(123, 22)
        Me.mnThamSo.Text = "Tham số"
        '
        'mnDangKy
        '
        Me.mnDangKy.Name = "mnDangKy"
        Me.mnDangKy.Size = New System.Drawing.Size(123, 22)
        Me.mnDangKy.Text = "Dăng ký"
        '
        'mnSpDangXuat
        '
        Me.mnSpDangXuat.Name = "mnSpDangXuat"
        Me.mnSpDangXuat.Size = New System.Drawing.Size(120, 6)
        '
        'mnThoat
        '
        Me.mnThoat.Name = "mnThoat"
        Me.mnThoat.Size = New System.Drawing.Size(123, 22)
        Me.mnThoat.Text = "Thoát"
        '
        'mnDanhMuc
        '
        Me.mnDanhMuc.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnMauSieuAm, Me.mnChiTietMau, Me.mnBacSi, Me.mnDiaChi})
        Me.mnDanhMuc.Name = "mnDanhMuc"
        Me.mnDanhMuc.Size = New System.Drawing.Size(76, 20)
        Me.mnDanhMuc.Text = "Danh mục"
        '
        'mnMauSieuAm
        '
        Me.mnMauSieuAm.Name = "mnMauSieuAm"
        Me.mnMauSieuAm.Size = New System.Drawing.Size(188, 22)
        Me.mnMauSieuAm.Text = "Mẫu siêu âm"
        '
        'mnChiTietMau
        '
        Me.mnChiTietMau.Name = "mnChiTietMau"
        Me.mnChiTietMau.Size = New System.Drawing.Size(188, 22)
        Me.mnChiTietMau.Text = "Chi tiết mẫu siêu âm"
        '
        'mnBacSi
        '
        Me.mnBacSi.Name = "mnBacSi"
        Me.mnBacSi.Size = New System.Drawing.Size(188, 22)
        Me.mnBacSi.Text = "Bác sĩ"
        '
        'mnDiaChi
        '
        Me.mnDiaChi.Name = "mnDiaChi"
        Me.mnDiaChi.Size = New System.Drawing.Size(188, 22)
        Me.mnDiaChi.Text = "Khai báo địa chỉ"
        '
        'mnThucHien
        '
        Me.mnThucHien.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnSieuAm})
        Me.mnThucHien.Name = "mnThucHien"
        Me.mnThucHien.Size = New System.Drawing.Size(74, 20)
        Me.mnThucHien.Text = "Thực hiện"
        '
        'mnSieuAm
        '
        Me.mnSieuAm.Name = "mnSieuAm"
        Me.mnSieuAm.Size = New System.Drawing.Size(120, 22)
        Me.mnSieuAm.Text = "Siêu âm"
        '
        'mnBaoCao
        '
        Me.mnBaoCao.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnBaoCaoBenh})
        Me.mnBaoCao.Name = "mnBaoCao"
        Me.mnBaoCao.Size = New System.Drawing.Size(64, 20)
        Me.mnBaoCao.Text = "Báo cáo"
        '
        'mnBaoCaoBenh
        '
        Me.mnBaoCaoBenh.Name = "mnBaoCaoBenh"
        Me.mnBaoCaoBenh.Size = New System.Drawing.Size(150, 22)
        Me.mnBaoCaoBenh.Text = "Báo cáo bệnh"
        '
        'mnTienIch
        '
        Me.mnTienIch.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnAnMenuTrai, Me.SkinToolStripMenuItem})
        Me.mnTienIch.Name = "mnTienIch"
        Me.mnTienIch.Size = New System.Drawing.Size(62, 20)
        Me.mnTienIch.Text = "Tiện ích"
        '
        'mnAnMenuTrai
        '
        Me.mnAnMenuTrai.Name = "mnAnMenuTrai"
        Me.mnAnMenuTrai.Size = New System.Drawing.Size(143, 22)
        Me.mnAnMenuTrai.Text = "Ẩn menu trái"
        '
        'SkinToolStripMenuItem
        '
        Me.SkinToolStripMenuItem.Name = "SkinToolStripMenuItem"
        Me.SkinToolStripMenuItem.Size = New System.Drawing.Size(143, 22)
        Me.SkinToolStripMenuItem.Text = "Giới thiệu"
        '
        'mnKetThuc
        '
        Me.mnKetThuc.Name = "mnKetThuc"
        Me.mnKetThuc.Size = New System.Drawing.Size(50, 20)
        Me.mnKetThuc.Text = "Thoát"
        '
        'barLeft
        '
        Me.barLeft.ActiveGroup = Me.barHeThong
        Me.barLeft.Appearance.Background.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.barLeft.Appearance.Background.Options.UseFont = True
        Me.barLeft.Appearance.Button.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.barLeft.Appearance.Button.Options.UseFont = True
        Me.barLeft.Appearance.ButtonDisabled.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.barLeft.Appearance.ButtonDisabled.Options.UseFont = True
        Me.barLeft.Appearance.ButtonHotTracked.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.barLeft.Appearance.ButtonHotTracked.Options.UseBackColor = True
        Me.barLeft.Appearance.ButtonPressed.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.barLeft.Appearance.ButtonPressed.Options.UseFont = True
        Me.barLeft.Appearance.GroupBackground.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.barLeft.Appearance.GroupBackground.Options.UseFont = True
        Me.barLeft.Appearance.GroupHeader.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.barLeft.Appearance.GroupHeader.Options.UseFont = True
        Me.barLeft.Appearance.GroupHeaderActive.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.barLeft.Appearance.GroupHeaderActive.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.barLeft.Appearance.GroupHeaderActive.Options.UseBackColor = True
        Me.barLeft.Appearance.GroupHeaderActive.Options.UseFont = True
        Me.barLeft.Appearance.GroupHeaderHotTracked.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.barLeft.Appearance.GroupHeaderHotTracked.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.barLeft.Appearance.GroupHeaderHotTracked.Options.UseBackColor = True
        Me.barLeft.Appearance.GroupHeaderHotTracked.Options.UseFont = True
        Me.barLeft.Appearance.GroupHeaderPressed.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.barLeft.Appearance.GroupHeaderPressed.Options.UseFont = True
        Me.barLeft.Appearance.Hint.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.barLeft.Appearance.Hint.Options.UseFont = True
        Me.barLeft.Appearance.Item.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.barLeft.Appearance.Item.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.barLeft.Appearance.Item.Options.UseBackColor = True
        Me.barLeft.Appearance.Item.Options.UseFont = True
        Me.barLeft.Appearance.ItemActive.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.barLeft.Appearance.ItemActive.BackColor2 = System.Drawing.SystemColors.ActiveCaption
        Me.barLeft.Appearance.ItemActive.Font = New System.Drawing.Font("Arial", 10.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle))
        Me.barLeft.Appearance.ItemActive.ForeColor = System.Drawing.Color.Blue
        Me.barLeft.Appearance.ItemActive.Options.UseBackColor = True
        Me.barLeft.Appearance.ItemActive.Options.UseFont = True
        Me.barLeft.Appearance.ItemActive.Options.UseForeColor = True
        Me.barLeft.Appearance.ItemDisabled.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.barLeft.Appearance.ItemDisabled.Options.UseFont = True
        Me.barLeft.Appearance.ItemHotTracked.ForeColor = System.Drawing.Color.Blue
        Me.barLeft.Appearance.ItemHotTracked.Options.UseForeColor = True
        Me.barLeft.Appearance.ItemPressed.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.barLeft.Appearance.ItemPressed.Options.UseFont = True
        Me.barLeft.Appearance.NavigationPaneHeader.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.barLeft.Appearance.NavigationPaneHeader.Options.UseBackColor = True
        Me.barLeft.Appearance.NavPaneContentButtonHotTracked.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.barLeft.Appearance.NavPaneContentButtonHotTracked.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.barLeft.Appearance.NavPaneContentButtonHotTracked.Options.UseBackColor = True
        Me.barLeft.Appearance.NavPaneContentButtonHotTracked.Options.UseFont = True
        Me.barLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barLeft.Groups.AddRange(New DevExpress.XtraNavBar.NavBarGroup() {Me.barHeThong, Me.barDanhMuc, Me.barThucHien, Me.barBaoCao})
        Me.barLeft.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.barLeft.Items.AddRange(New DevExpress.XtraNavBar.NavBarItem() {Me.barThamSo, Me.barDangKy, Me.barThoat, Me.barMauSieuAm, Me.barSieuAm, Me.barBaoCaoBenh, Me.barChiTietMau, Me.barBacSi, Me.barDiaChi})
        Me.barLeft.Location = New System.Drawing.Point(0, 24)
        Me.barLeft.Name = "barLeft"
        Me.barLeft.OptionsNavPane.ExpandedWidth = 200
        Me.barLeft.SelectLinkOnPress = False
        Me.barLeft.ShowIcons = DevExpress.Utils.DefaultBoolean.[True]
        Me.barLeft.ShowLinkHint = False
        Me.barLeft.Size = New System.Drawing.Size(200, 709)
        Me.barLeft.TabIndex = 4
        Me.barLeft.Text = "NavBarControl1"
        Me.barLeft.View = New DevExpress.XtraNavBar.ViewInfo.AdvExplorerBarViewInfoRegistrator()
        '
        'barHeThong
        '
        Me.barHeThong.AppearanceHotTracked.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.barHeThong.AppearanceHotTracked.Options.UseBackColor = True
        Me.barHeThong.Caption = "Hệ thống"
        Me.barHeThong.Expanded = True
        Me.barHeThong.GroupStyle = DevExpress.XtraNavBar.NavBarGroupStyle.SmallIconsText
        Me.barHeThong.ItemLinks.AddRange(New DevExpress.XtraNavBar.NavBarItemLink() {New DevExpress.XtraNavBar.NavBarItemLink(Me.barThamSo), New DevExpress.XtraNavBar.NavBarItemLink(Me.barDangKy), New DevExpress.XtraNavBar.NavBarItemLink(Me.barThoat)})
        Me.barHeThong.Name = "barHeThong"
        '
        'barThamSo
        '
        Me.barThamSo.Caption = "Tham số hệ thống"
        Me.barThamSo.Name = "barThamSo"
        '
        'barDangKy
        '
        Me.barDangKy.Caption = "Đăng ký bản quyền"
        Me.barDangKy.Name = "barDangKy"
        '
        'barThoat
        '
        Me.barThoat.Caption = "Thoát"
        Me.barThoat.Name = "barThoat"
        '
        'barDanhMuc
        '
        Me.barDanhMuc.AppearanceHotTracked.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.barDanhMuc.AppearanceHotTracked.Options.UseBackColor = True
        Me.barDanhMuc.Caption = "Danh mục"
        Me.barDanhMuc.Expanded = True
        Me.barDanhMuc.GroupStyle = DevExpress.XtraNavBar.NavBarGroupStyle.SmallIconsText
        Me.barDanhMuc.ItemLinks.AddRange(New DevExpress.XtraNavBar.NavBarItemLink() {New DevExpress.XtraNavBar.NavBarItemLink(Me.barMauSieuAm), New DevExpress.XtraNavBar.NavBarItemLink(Me.barChiTietMau), New DevExpress.XtraNavBar.NavBarItemLink(Me.barBacSi), New DevExpress.XtraNavBar.NavBarItemLink(Me.barDiaChi)})
        Me.barDanhMuc.Name = "barDanhMuc"
        '
        'barMauSieuAm
        '
        Me.barMauSieuAm.Caption = "Mẫu siêu âm"
        Me.barMauSieuAm.Name = "barMauSieuAm"
        '
        'barChiTietMau
        '
        Me.barChiTietMau.Caption = "Chi tiết mẫu siêu âm"
        Me.barChiTietMau.Name = "barChiTietMau"
        '
        'barBacSi
        '
        Me.barBacSi.Caption = "Bác sĩ"
        Me.barBacSi.Name = "barBacSi"
        '
        'barDiaChi
        '
        Me.barDiaChi.Caption = "Khai báo địa chỉ"
        Me.barDiaChi.Name = "barDiaChi"
        '
        'barThucHien
        '
        Me.barThucHien.AppearanceHotTracked.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.barThucHien.AppearanceHotTracked.Options.UseBackColor = True
        Me.barThucHien.Caption = "Thực hiện"
        Me.barThucHien.Expanded = True
        Me.barThucHien.GroupStyle = DevExpress.XtraNavBar.NavBarGroupStyle.SmallIconsText
        Me.barThucHien.ItemLinks.AddRange(New DevExpress.XtraNavBar.NavBarItemLink() {New DevExpress.XtraNavBar.NavBarItemLink(Me.barSieuAm)})
        Me.barThucHien.Name = "barThucHien"
        '
        'barSieuAm
        '
        Me.barSieuAm.Caption = "Siêu âm"
        Me.barSieuAm.Name = "barSieuAm"
        '
        'barBaoCao
        '
        Me.barBaoCao.AppearanceHotTracked.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.barBaoCao.AppearanceHotTracked.Options.UseBackColor = True
        Me.barBaoCao.Caption = "Báo cáo"
        Me.barBaoCao.Expanded = True
        Me.barBaoCao.GroupStyle = DevExpress.XtraNavBar.NavBarGroupStyle.SmallIconsText
        Me.barBaoCao.ItemLinks.AddRange(New DevExpress.XtraNavBar.NavBarItemLink() {New DevExpress.XtraNavBar.NavBarItemLink(Me.barBaoCaoBenh)})
        Me.barBaoCao.Name = "barBaoCao"
        '
        'barBaoCaoBenh
        '
        Me.barBaoCaoBenh.Caption = "Báo cáo bệnh"
        Me.barBaoCaoBenh.Name = "barBaoCaoBenh"
        '
        'XtraTabbedMdiManager1
        '
        Me.XtraTabbedMdiManager1.Appearance.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.XtraTabbedMdiManager1.Appearance.Image = CType(resources.GetObject("XtraTabbedMdiManager1.Appearance.Image"), System.Drawing.Image)
        Me.XtraTabbedMdiManager1.Appearance.Options.UseFont = True
        Me.XtraTabbedMdiManager1.Appearance.Options.UseImage = True
        Me.XtraTabbedMdiManager1.AppearancePage.Header.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.XtraTabbedMdiManager1.AppearancePage.Header.Options.UseFont = True
        Me.XtraTabbedMdiManager1.AppearancePage.HeaderActive.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.XtraTabbedMdiManager1.AppearancePage.HeaderActive.Options.UseFont = True
        Me.XtraTabbedMdiManager1.AppearancePage.HeaderDisabled.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.XtraTabbedMdiManager1.AppearancePage.HeaderDisabled.Options.UseFont = True
        Me.XtraTabbedMdiManager1.AppearancePage.HeaderHotTracked.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.XtraTabbedMdiManager1.AppearancePage.HeaderHotTracked.Options.UseFont = True
        Me.XtraTabbedMdiManager1.AppearancePage.PageClient.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.XtraTabbedMdiManager1.AppearancePage.PageClient.Options.UseFont = True
        Me.XtraTabbedMdiManager1.MdiParent = Me
        Me.XtraTabbedMdiManager1.ShowHeaderFocus = DevExpress.Utils.DefaultBoolean.[False]
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblDonvi, Me.ToolStripStatusLabel2, Me.lblLoaiBq, Me.ToolStripStatusLabel1, Me.lblSongay})
        Me.StatusStrip1.Location = New System.Drawing.Point(200, 711)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(978, 22)
        Me.StatusStrip1.TabIndex = 5
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'lblDonvi
        '
        Me.lblDonvi.Name = "lblDonvi"
        Me.lblDonvi.Size = New System.Drawing.Size(42, 17)
        Me.lblDonvi.Text = "Đơn vị"
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(10, 17)
        Me.ToolStripStatusLabel2.Text = "|"
        '
        'lblLoaiBq
        '
        Me.lblLoaiBq.Name = "lblLoaiBq"
        Me.lblLoaiBq.Size = New System.Drawing.Size(91, 17)
        Me.lblLoaiBq.Text = "Loại bản quyền"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(10, 17)
        Me.ToolStripStatusLabel1.Text = "|"
        '
        'lblSongay
        '
        Me.lblSongay.Name = "lblSongay"
        Me.lblSongay.Size = New System.Drawing.Size(51, 17)
        Me.lblSongay.Text = "Số ngày"
        '
        'DefaultLookAndFeel1
        '
        Me.DefaultLookAndFeel1.LookAndFeel.SkinName = "Office 2010 Blue"
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(1178, 733)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.barLeft)
        Me.Controls.Add(Me.mnStrip)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.mnStrip
        Me.Name = "frmMain"
        Me.Text = "Sonic manager [Quản lý siêu âm]"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.mnStrip.ResumeLayout(False)
        Me.mnStrip.PerformLayout()
        CType(Me.barLeft, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XtraTabbedMdiManager1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents mnStrip As System.Windows.Forms.MenuStrip
    Friend WithEvents mnHeThong As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnThamSo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnThoat As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnDanhMuc As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnMauSieuAm As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnThucHien As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnSieuAm As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnBaoCao As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnKetThuc As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents barLeft As DevExpress.XtraNavBar.NavBarControl
    Friend WithEvents barHeThong As DevExpress.XtraNavBar.NavBarGroup
    Friend WithEvents mnBaoCaoBenh As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents barThamSo As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents barThoat As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents barDanhMuc As DevExpress.XtraNavBar.NavBarGroup
    Friend WithEvents barMauSieuAm As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents barThucHien As DevExpress.XtraNavBar.NavBarGroup
    Friend WithEvents barSieuAm As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents barBaoCao As DevExpress.XtraNavBar.NavBarGroup
    Friend WithEvents barBaoCaoBenh As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents mnSpDangXuat As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnTienIch As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnAnMenuTrai As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents XtraTabbedMdiManager1 As DevExpress.XtraTabbedMdi.XtraTabbedMdiManager
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents lblDonvi As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents barChiTietMau As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents mnChiTietMau As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnBacSi As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents barBacSi As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents mnDangKy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents barDangKy As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents DefaultLookAndFeel1 As DevExpress.LookAndFeel.DefaultLookAndFeel
    Friend WithEvents SkinToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnDiaChi As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents barDiaChi As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents lblLoaiBq As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lblSongay As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel

End Class
