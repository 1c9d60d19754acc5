<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmKichHoat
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmKichHoat))
        Me.txtsodk = New DevExpress.XtraEditors.TextEdit()
        Me.txtsobq = New DevExpress.XtraEditors.TextEdit()
        Me.lblVersion = New DevExpress.XtraEditors.LabelControl()
        Me.lblTenphanmem = New DevExpress.XtraEditors.LabelControl()
        Me.lblHoten = New DevExpress.XtraEditors.LabelControl()
        Me.txtTenKH = New DevExpress.XtraEditors.TextEdit()
        Me.lblDienthoai = New DevExpress.XtraEditors.LabelControl()
        Me.txtDienthoai = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.cobNam = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.lblDiachi = New DevExpress.XtraEditors.LabelControl()
        Me.txtDiaChi = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.lblStrLoi = New DevExpress.XtraEditors.LabelControl()
        Me.chkCoTH = New DevExpress.XtraEditors.CheckEdit()
        Me.chkKhongTH = New DevExpress.XtraEditors.CheckEdit()
        Me.chkDT = New DevExpress.XtraEditors.CheckEdit()
        Me.lblIDBQ = New DevExpress.XtraEditors.LabelControl()
        Me.txtIDBQ = New DevExpress.XtraEditors.TextEdit()
        Me.cmdGuiYC = New System.Windows.Forms.Button()
        Me.cmdThoat = New System.Windows.Forms.Button()
        Me.cmdLuu = New System.Windows.Forms.Button()
        CType(Me.txtsodk.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtsobq.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTenKH.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDienthoai.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cobNam.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDiaChi.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkCoTH.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkKhongTH.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkDT.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtIDBQ.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtsodk
        '
        Me.txtsodk.Location = New System.Drawing.Point(103, 98)
        Me.txtsodk.Name = "txtsodk"
        Me.txtsodk.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.txtsodk.Properties.Appearance.Options.UseFont = True
        Me.txtsodk.Properties.ReadOnly = True
        Me.txtsodk.Size = New System.Drawing.Size(352, 20)
        Me.txtsodk.TabIndex = 4
        '
        'txtsobq
        '
        Me.txtsobq.Location = New System.Drawing.Point(103, 124)
        Me.txtsobq.Name = "txtsobq"
        Me.txtsobq.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.txtsobq.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.txtsobq.Properties.Appearance.Options.UseBackColor = True
        Me.txtsobq.Properties.Appearance.Options.UseFont = True
        Me.txtsobq.Size = New System.Drawing.Size(352, 20)
        Me.txtsobq.TabIndex = 5
        '
        'lblVersion
        '
        Me.lblVersion.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblVersion.Appearance.ForeColor = System.Drawing.Color.Red
        Me.lblVersion.Location = New System.Drawing.Point(4, 32)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(59, 14)
        Me.lblVersion.TabIndex = 4
        Me.lblVersion.Text = "lblVersion"
        '
        'lblTenphanmem
        '
        Me.lblTenphanmem.Appearance.Font = New System.Drawing.Font("Tahoma", 16.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTenphanmem.Appearance.ForeColor = System.Drawing.Color.Green
        Me.lblTenphanmem.Location = New System.Drawing.Point(4, 3)
        Me.lblTenphanmem.Name = "lblTenphanmem"
        Me.lblTenphanmem.Size = New System.Drawing.Size(116, 25)
        Me.lblTenphanmem.TabIndex = 5
        Me.lblTenphanmem.Text = "lblDonViSH"
        '
        'lblHoten
        '
        Me.lblHoten.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHoten.Location = New System.Drawing.Point(4, 153)
        Me.lblHoten.Name = "lblHoten"
        Me.lblHoten.Size = New System.Drawing.Size(93, 14)
        Me.lblHoten.TabIndex = 7
        Me.lblHoten.Text = "Tên khách hàng:"
        '
        'txtTenKH
        '
        Me.txtTenKH.Location = New System.Drawing.Point(103, 150)
        Me.txtTenKH.Name = "txtTenKH"
        Me.txtTenKH.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.txtTenKH.Properties.Appearance.Options.UseFont = True
        Me.txtTenKH.Properties.MaxLength = 100
        Me.txtTenKH.Size = New System.Drawing.Size(352, 20)
        Me.txtTenKH.TabIndex = 6
        '
        'lblDienthoai
        '
        Me.lblDienthoai.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDienthoai.Location = New System.Drawing.Point(4, 205)
        Me.lblDienthoai.Name = "lblDienthoai"
        Me.lblDienthoai.Size = New System.Drawing.Size(59, 14)
        Me.lblDienthoai.TabIndex = 7
        Me.lblDienthoai.Text = "Điện thoại:"
        '
        'txtDienthoai
        '
        Me.txtDienthoai.Location = New System.Drawing.Point(103, 202)
        Me.txtDienthoai.Name = "txtDienthoai"
        Me.txtDienthoai.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.txtDienthoai.Properties.Appearance.Options.UseFont = True
        Me.txtDienthoai.Properties.MaxLength = 11
        Me.txtDienthoai.Size = New System.Drawing.Size(185, 20)
        Me.txtDienthoai.TabIndex = 8
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.LabelControl1.Appearance.ForeColor = System.Drawing.Color.Red
        Me.LabelControl1.Location = New System.Drawing.Point(320, 61)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(87, 14)
        Me.LabelControl1.TabIndex = 4
        Me.LabelControl1.Text = "Thời gian(năm):"
        '
        'cobNam
        '
        Me.cobNam.EditValue = "1"
        Me.cobNam.Location = New System.Drawing.Point(411, 58)
        Me.cobNam.Name = "cobNam"
        Me.cobNam.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cobNam.Properties.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10"})
        Me.cobNam.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        Me.cobNam.Size = New System.Drawing.Size(44, 20)
        Me.cobNam.TabIndex = 3
        '
        'lblDiachi
        '
        Me.lblDiachi.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDiachi.Location = New System.Drawing.Point(4, 179)
        Me.lblDiachi.Name = "lblDiachi"
        Me.lblDiachi.Size = New System.Drawing.Size(39, 14)
        Me.lblDiachi.TabIndex = 7
        Me.lblDiachi.Text = "Địa chỉ:"
        '
        'txtDiaChi
        '
        Me.txtDiaChi.Location = New System.Drawing.Point(103, 176)
        Me.txtDiaChi.Name = "txtDiaChi"
        Me.txtDiaChi.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.txtDiaChi.Properties.Appearance.Options.UseFont = True
        Me.txtDiaChi.Properties.MaxLength = 100
        Me.txtDiaChi.Size = New System.Drawing.Size(352, 20)
        Me.txtDiaChi.TabIndex = 7
        '
        'LabelControl2
        '
        Me.LabelControl2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.LabelControl2.Location = New System.Drawing.Point(4, 101)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(65, 14)
        Me.LabelControl2.TabIndex = 4
        Me.LabelControl2.Text = "Số đăng ký:"
        '
        'LabelControl3
        '
        Me.LabelControl3.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.LabelControl3.Location = New System.Drawing.Point(4, 127)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(80, 14)
        Me.LabelControl3.TabIndex = 4
        Me.LabelControl3.Text = "Số bản quyền:"
        '
        'lblStrLoi
        '
        Me.lblStrLoi.Appearance.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblStrLoi.Appearance.ForeColor = System.Drawing.Color.Red
        Me.lblStrLoi.Location = New System.Drawing.Point(367, 10)
        Me.lblStrLoi.Name = "lblStrLoi"
        Me.lblStrLoi.Size = New System.Drawing.Size(63, 16)
        Me.lblStrLoi.TabIndex = 4
        Me.lblStrLoi.Text = "lblVersion"
        '
        'chkCoTH
        '
        Me.chkCoTH.Location = New System.Drawing.Point(6, 59)
        Me.chkCoTH.Name = "chkCoTH"
        Me.chkCoTH.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.chkCoTH.Properties.Appearance.Options.UseFont = True
        Me.chkCoTH.Properties.AppearanceFocused.BackColor = System.Drawing.Color.Green
        Me.chkCoTH.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.chkCoTH.Properties.Caption = "Có thời hạn"
        Me.chkCoTH.Properties.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.Radio
        Me.chkCoTH.Properties.RadioGroupIndex = 50
        Me.chkCoTH.Size = New System.Drawing.Size(96, 19)
        Me.chkCoTH.TabIndex = 11
        Me.chkCoTH.TabStop = False
        '
        'chkKhongTH
        '
        Me.chkKhongTH.Location = New System.Drawing.Point(105, 59)
        Me.chkKhongTH.Name = "chkKhongTH"
        Me.chkKhongTH.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.chkKhongTH.Properties.Appearance.Options.UseFont = True
        Me.chkKhongTH.Properties.AppearanceFocused.BackColor = System.Drawing.Color.Green
        Me.chkKhongTH.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.chkKhongTH.Properties.Caption = "Không thời hạn"
        Me.chkKhongTH.Properties.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.Radio
        Me.chkKhongTH.Properties.RadioGroupIndex = 50
        Me.chkKhongTH.Size = New System.Drawing.Size(105, 19)
        Me.chkKhongTH.TabIndex = 11
        Me.chkKhongTH.TabStop = False
        '
        'chkDT
        '
        Me.chkDT.Location = New System.Drawing.Point(216, 59)
        Me.chkDT.Name = "chkDT"
        Me.chkDT.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.chkDT.Properties.Appearance.Options.UseFont = True
        Me.chkDT.Properties.AppearanceFocused.BackColor = System.Drawing.Color.Green
        Me.chkDT.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.chkDT.Properties.Caption = "Thử 10 ngày"
        Me.chkDT.Properties.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.Radio
        Me.chkDT.Properties.RadioGroupIndex = 50
        Me.chkDT.Size = New System.Drawing.Size(96, 19)
        Me.chkDT.TabIndex = 11
        Me.chkDT.TabStop = False
        '
        'lblIDBQ
        '
        Me.lblIDBQ.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIDBQ.Location = New System.Drawing.Point(295, 205)
        Me.lblIDBQ.Name = "lblIDBQ"
        Me.lblIDBQ.Size = New System.Drawing.Size(78, 14)
        Me.lblIDBQ.TabIndex = 7
        Me.lblIDBQ.Text = "ID bản quyền:"
        '
        'txtIDBQ
        '
        Me.txtIDBQ.Location = New System.Drawing.Point(394, 202)
        Me.txtIDBQ.Name = "txtIDBQ"
        Me.txtIDBQ.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.txtIDBQ.Properties.Appearance.Options.UseFont = True
        Me.txtIDBQ.Properties.MaxLength = 11
        Me.txtIDBQ.Size = New System.Drawing.Size(61, 20)
        Me.txtIDBQ.TabIndex = 8
        '
        'cmdGuiYC
        '
        Me.cmdGuiYC.AutoSize = True
        Me.cmdGuiYC.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.cmdGuiYC.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdGuiYC.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.cmdGuiYC.Image = CType(resources.GetObject("cmdGuiYC.Image"), System.Drawing.Image)
        Me.cmdGuiYC.Location = New System.Drawing.Point(281, 232)
        Me.cmdGuiYC.Name = "cmdGuiYC"
        Me.cmdGuiYC.Size = New System.Drawing.Size(98, 24)
        Me.cmdGuiYC.TabIndex = 10
        Me.cmdGuiYC.Text = "Gửi yêu cầu"
        Me.cmdGuiYC.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdGuiYC.UseVisualStyleBackColor = True
        '
        'cmdThoat
        '
        Me.cmdThoat.AutoSize = True
        Me.cmdThoat.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.cmdThoat.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdThoat.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.cmdThoat.Image = CType(resources.GetObject("cmdThoat.Image"), System.Drawing.Image)
        Me.cmdThoat.Location = New System.Drawing.Point(382, 232)
        Me.cmdThoat.Name = "cmdThoat"
        Me.cmdThoat.Size = New System.Drawing.Size(66, 24)
        Me.cmdThoat.TabIndex = 10
        Me.cmdThoat.Text = "Thoát"
        Me.cmdThoat.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdThoat.UseVisualStyleBackColor = True
        '
        'cmdLuu
        '
        Me.cmdLuu.AutoSize = True
        Me.cmdLuu.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.cmdLuu.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdLuu.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.cmdLuu.Image = CType(resources.GetObject("cmdLuu.Image"), System.Drawing.Image)
        Me.cmdLuu.Location = New System.Drawing.Point(200, 232)
        Me.cmdLuu.Name = "cmdLuu"
        Me.cmdLuu.Size = New System.Drawing.Size(77, 24)
        Me.cmdLuu.TabIndex = 9
        Me.cmdLuu.Text = "Đăng ký"
        Me.cmdLuu.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdLuu.UseVisualStyleBackColor = True
        '
        'frmKichHoat
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(465, 278)
        Me.Controls.Add(Me.chkDT)
        Me.Controls.Add(Me.chkKhongTH)
        Me.Controls.Add(Me.chkCoTH)
        Me.Controls.Add(Me.cobNam)
        Me.Controls.Add(Me.txtsodk)
        Me.Controls.Add(Me.txtsobq)
        Me.Controls.Add(Me.txtTenKH)
        Me.Controls.Add(Me.lblHoten)
        Me.Controls.Add(Me.txtIDBQ)
        Me.Controls.Add(Me.txtDienthoai)
        Me.Controls.Add(Me.lblIDBQ)
        Me.Controls.Add(Me.lblDienthoai)
        Me.Controls.Add(Me.txtDiaChi)
        Me.Controls.Add(Me.lblDiachi)
        Me.Controls.Add(Me.lblTenphanmem)
        Me.Controls.Add(Me.LabelControl1)
        Me.Controls.Add(Me.LabelControl3)
        Me.Controls.Add(Me.LabelControl2)
        Me.Controls.Add(Me.lblStrLoi)
        Me.Controls.Add(Me.lblVersion)
        Me.Controls.Add(Me.cmdGuiYC)
        Me.Controls.Add(Me.cmdThoat)
        Me.Controls.Add(Me.cmdLuu)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmKichHoat"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Đăng ký phần mềm"
        CType(Me.txtsodk.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtsobq.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTenKH.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDienthoai.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cobNam.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDiaChi.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkCoTH.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkKhongTH.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkDT.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtIDBQ.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtsodk As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtsobq As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cmdLuu As System.Windows.Forms.Button
    Friend WithEvents cmdThoat As System.Windows.Forms.Button
    Friend WithEvents lblVersion As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblTenphanmem As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblHoten As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtTenKH As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblDienthoai As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtDienthoai As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cobNam As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents lblDiachi As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtDiaChi As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblStrLoi As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cmdGuiYC As System.Windows.Forms.Button
    Friend WithEvents chkCoTH As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkKhongTH As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkDT As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents lblIDBQ As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtIDBQ As DevExpress.XtraEditors.TextEdit
End Class
