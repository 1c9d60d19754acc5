<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCauHinhKetNoi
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCauHinhKetNoi))
        Me.lblTenMayChu = New DevExpress.XtraEditors.LabelControl()
        Me.lblTenCSDL = New DevExpress.XtraEditors.LabelControl()
        Me.lblTaiKhoan = New DevExpress.XtraEditors.LabelControl()
        Me.lblMK = New DevExpress.XtraEditors.LabelControl()
        Me.txtTaiKhoan = New DevExpress.XtraEditors.TextEdit()
        Me.txtMatKhau = New DevExpress.XtraEditors.TextEdit()
        Me.lblSogan = New DevExpress.XtraEditors.LabelControl()
        Me.lblVerSion = New DevExpress.XtraEditors.LabelControl()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl()
        Me.PanelControl4 = New DevExpress.XtraEditors.PanelControl()
        Me.PanelControl3 = New DevExpress.XtraEditors.PanelControl()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.txtMaychu = New DevExpress.XtraEditors.TextEdit()
        Me.txtTCSDL = New DevExpress.XtraEditors.TextEdit()
        Me.cmdThoat = New System.Windows.Forms.Button()
        Me.cmdPhucHoi = New System.Windows.Forms.Button()
        Me.cmdKetNoi = New System.Windows.Forms.Button()
        CType(Me.txtTaiKhoan.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMatKhau.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl2.SuspendLayout()
        CType(Me.PanelControl4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl4.SuspendLayout()
        CType(Me.PanelControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl3.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMaychu.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTCSDL.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblTenMayChu
        '
        Me.lblTenMayChu.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.lblTenMayChu.Appearance.ForeColor = System.Drawing.Color.Red
        Me.lblTenMayChu.Location = New System.Drawing.Point(7, 57)
        Me.lblTenMayChu.Name = "lblTenMayChu"
        Me.lblTenMayChu.Size = New System.Drawing.Size(132, 14)
        Me.lblTenMayChu.TabIndex = 33
        Me.lblTenMayChu.Text = "Máy chủ kết nối dữ liệu:"
        '
        'lblTenCSDL
        '
        Me.lblTenCSDL.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.lblTenCSDL.Appearance.ForeColor = System.Drawing.Color.Red
        Me.lblTenCSDL.Location = New System.Drawing.Point(7, 79)
        Me.lblTenCSDL.Name = "lblTenCSDL"
        Me.lblTenCSDL.Size = New System.Drawing.Size(117, 14)
        Me.lblTenCSDL.TabIndex = 34
        Me.lblTenCSDL.Text = "Cơ sở dữ liệu kết nối:"
        '
        'lblTaiKhoan
        '
        Me.lblTaiKhoan.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.lblTaiKhoan.Appearance.ForeColor = System.Drawing.Color.Red
        Me.lblTaiKhoan.Location = New System.Drawing.Point(7, 101)
        Me.lblTaiKhoan.Name = "lblTaiKhoan"
        Me.lblTaiKhoan.Size = New System.Drawing.Size(140, 14)
        Me.lblTaiKhoan.TabIndex = 35
        Me.lblTaiKhoan.Text = "Tài khoản kết nối dữ liệu:"
        '
        'lblMK
        '
        Me.lblMK.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.lblMK.Appearance.ForeColor = System.Drawing.Color.Red
        Me.lblMK.Location = New System.Drawing.Point(7, 123)
        Me.lblMK.Name = "lblMK"
        Me.lblMK.Size = New System.Drawing.Size(137, 14)
        Me.lblMK.TabIndex = 36
        Me.lblMK.Text = "Mật khẩu kết nối dữ liệu:"
        '
        'txtTaiKhoan
        '
        Me.txtTaiKhoan.Location = New System.Drawing.Point(172, 98)
        Me.txtTaiKhoan.Name = "txtTaiKhoan"
        Me.txtTaiKhoan.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.txtTaiKhoan.Properties.Appearance.Options.UseFont = True
        Me.txtTaiKhoan.Properties.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.txtTaiKhoan.Properties.AppearanceFocused.Options.UseFont = True
        Me.txtTaiKhoan.Size = New System.Drawing.Size(235, 20)
        Me.txtTaiKhoan.TabIndex = 2
        '
        'txtMatKhau
        '
        Me.txtMatKhau.Location = New System.Drawing.Point(172, 120)
        Me.txtMatKhau.Name = "txtMatKhau"
        Me.txtMatKhau.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.txtMatKhau.Properties.Appearance.Options.UseFont = True
        Me.txtMatKhau.Properties.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.txtMatKhau.Properties.AppearanceFocused.Options.UseFont = True
        Me.txtMatKhau.Properties.UseSystemPasswordChar = True
        Me.txtMatKhau.Size = New System.Drawing.Size(235, 20)
        Me.txtMatKhau.TabIndex = 3
        '
        'lblSogan
        '
        Me.lblSogan.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSogan.Appearance.ForeColor = System.Drawing.Color.Green
        Me.lblSogan.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblSogan.Location = New System.Drawing.Point(0, 0)
        Me.lblSogan.Name = "lblSogan"
        Me.lblSogan.Size = New System.Drawing.Size(90, 19)
        Me.lblSogan.TabIndex = 1
        Me.lblSogan.Text = "PHẦN MỀM" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'lblVerSion
        '
        Me.lblVerSion.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVerSion.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblVerSion.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblVerSion.Location = New System.Drawing.Point(0, 0)
        Me.lblVerSion.Name = "lblVerSion"
        Me.lblVerSion.Size = New System.Drawing.Size(40, 14)
        Me.lblVerSion.TabIndex = 2
        Me.lblVerSion.Text = "Version"
        '
        'PanelControl1
        '
        Me.PanelControl1.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl1.Controls.Add(Me.PanelControl2)
        Me.PanelControl1.Controls.Add(Me.PictureBox1)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl1.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(413, 52)
        Me.PanelControl1.TabIndex = 40
        '
        'PanelControl2
        '
        Me.PanelControl2.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl2.Controls.Add(Me.PanelControl4)
        Me.PanelControl2.Controls.Add(Me.PanelControl3)
        Me.PanelControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl2.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl2.Name = "PanelControl2"
        Me.PanelControl2.Size = New System.Drawing.Size(261, 52)
        Me.PanelControl2.TabIndex = 5
        '
        'PanelControl4
        '
        Me.PanelControl4.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.PanelControl4.Appearance.Options.UseFont = True
        Me.PanelControl4.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl4.Controls.Add(Me.lblVerSion)
        Me.PanelControl4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl4.Location = New System.Drawing.Point(0, 25)
        Me.PanelControl4.Name = "PanelControl4"
        Me.PanelControl4.Size = New System.Drawing.Size(261, 27)
        Me.PanelControl4.TabIndex = 4
        '
        'PanelControl3
        '
        Me.PanelControl3.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.PanelControl3.Appearance.Options.UseFont = True
        Me.PanelControl3.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl3.Controls.Add(Me.lblSogan)
        Me.PanelControl3.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl3.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl3.Name = "PanelControl3"
        Me.PanelControl3.Size = New System.Drawing.Size(261, 25)
        Me.PanelControl3.TabIndex = 3
        '
        'PictureBox1
        '
        Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Right
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(261, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(152, 52)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 4
        Me.PictureBox1.TabStop = False
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'txtMaychu
        '
        Me.txtMaychu.Location = New System.Drawing.Point(172, 53)
        Me.txtMaychu.Name = "txtMaychu"
        Me.txtMaychu.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.txtMaychu.Properties.Appearance.Options.UseFont = True
        Me.txtMaychu.Properties.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.txtMaychu.Properties.AppearanceFocused.Options.UseFont = True
        Me.txtMaychu.Size = New System.Drawing.Size(235, 20)
        Me.txtMaychu.TabIndex = 0
        '
        'txtTCSDL
        '
        Me.txtTCSDL.Location = New System.Drawing.Point(172, 76)
        Me.txtTCSDL.Name = "txtTCSDL"
        Me.txtTCSDL.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.txtTCSDL.Properties.Appearance.Options.UseFont = True
        Me.txtTCSDL.Properties.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.txtTCSDL.Properties.AppearanceFocused.Options.UseFont = True
        Me.txtTCSDL.Size = New System.Drawing.Size(235, 20)
        Me.txtTCSDL.TabIndex = 1
        '
        'cmdThoat
        '
        Me.cmdThoat.AutoSize = True
        Me.cmdThoat.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.cmdThoat.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdThoat.Image = CType(resources.GetObject("cmdThoat.Image"), System.Drawing.Image)
        Me.cmdThoat.Location = New System.Drawing.Point(251, 151)
        Me.cmdThoat.Name = "cmdThoat"
        Me.cmdThoat.Size = New System.Drawing.Size(66, 24)
        Me.cmdThoat.TabIndex = 5
        Me.cmdThoat.Text = "Thoát"
        Me.cmdThoat.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdThoat.UseVisualStyleBackColor = True
        '
        'cmdPhucHoi
        '
        Me.cmdPhucHoi.AutoSize = True
        Me.cmdPhucHoi.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.cmdPhucHoi.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdPhucHoi.Image = CType(resources.GetObject("cmdPhucHoi.Image"), System.Drawing.Image)
        Me.cmdPhucHoi.Location = New System.Drawing.Point(7, 151)
        Me.cmdPhucHoi.Name = "cmdPhucHoi"
        Me.cmdPhucHoi.Size = New System.Drawing.Size(121, 24)
        Me.cmdPhucHoi.TabIndex = 4
        Me.cmdPhucHoi.Text = "Phục hồi dữ liệu"
        Me.cmdPhucHoi.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdPhucHoi.UseVisualStyleBackColor = True
        '
        'cmdKetNoi
        '
        Me.cmdKetNoi.AutoSize = True
        Me.cmdKetNoi.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.cmdKetNoi.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdKetNoi.Image = CType(resources.GetObject("cmdKetNoi.Image"), System.Drawing.Image)
        Me.cmdKetNoi.Location = New System.Drawing.Point(172, 151)
        Me.cmdKetNoi.Name = "cmdKetNoi"
        Me.cmdKetNoi.Size = New System.Drawing.Size(72, 24)
        Me.cmdKetNoi.TabIndex = 4
        Me.cmdKetNoi.Text = "Kết nối"
        Me.cmdKetNoi.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdKetNoi.UseVisualStyleBackColor = True
        '
        'frmCauHinhKetNoi
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(413, 187)
        Me.Controls.Add(Me.PanelControl1)
        Me.Controls.Add(Me.txtMatKhau)
        Me.Controls.Add(Me.txtTaiKhoan)
        Me.Controls.Add(Me.lblMK)
        Me.Controls.Add(Me.lblTaiKhoan)
        Me.Controls.Add(Me.lblTenCSDL)
        Me.Controls.Add(Me.lblTenMayChu)
        Me.Controls.Add(Me.cmdThoat)
        Me.Controls.Add(Me.cmdPhucHoi)
        Me.Controls.Add(Me.cmdKetNoi)
        Me.Controls.Add(Me.txtMaychu)
        Me.Controls.Add(Me.txtTCSDL)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCauHinhKetNoi"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Cấu hình kết nối"
        CType(Me.txtTaiKhoan.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMatKhau.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl2.ResumeLayout(False)
        CType(Me.PanelControl4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl4.ResumeLayout(False)
        Me.PanelControl4.PerformLayout()
        CType(Me.PanelControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl3.ResumeLayout(False)
        Me.PanelControl3.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMaychu.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTCSDL.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdKetNoi As System.Windows.Forms.Button
    Friend WithEvents cmdThoat As System.Windows.Forms.Button
    Friend WithEvents lblTenMayChu As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblTenCSDL As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblTaiKhoan As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblMK As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtTaiKhoan As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtMatKhau As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblSogan As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblVerSion As DevExpress.XtraEditors.LabelControl
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents PanelControl2 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents PanelControl4 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents PanelControl3 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents txtMaychu As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtTCSDL As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cmdPhucHoi As System.Windows.Forms.Button
End Class
