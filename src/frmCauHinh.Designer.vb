<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCauHinh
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
        Me.gGiaoDien = New DevExpress.XtraEditors.GroupControl
        Me.cmdChon = New System.Windows.Forms.Button
        Me.colorMGrid = New DevExpress.XtraEditors.ColorPickEdit
        Me.txtFontSize = New System.Windows.Forms.TextBox
        Me.colorMtext = New DevExpress.XtraEditors.ColorPickEdit
        Me.txtFontName = New System.Windows.Forms.TextBox
        Me.lblFontSize = New System.Windows.Forms.Label
        Me.lblMG = New System.Windows.Forms.Label
        Me.lblFontName = New System.Windows.Forms.Label
        Me.lblMT = New System.Windows.Forms.Label
        Me.cmdThoat = New System.Windows.Forms.Button
        Me.gReport = New DevExpress.XtraEditors.GroupControl
        Me.lblBS = New System.Windows.Forms.Label
        Me.lblSogan = New System.Windows.Forms.Label
        Me.lblKL = New System.Windows.Forms.Label
        Me.lblDetail = New System.Windows.Forms.Label
        Me.colorBS = New DevExpress.XtraEditors.ColorPickEdit
        Me.colorSgan = New DevExpress.XtraEditors.ColorPickEdit
        Me.colorKL = New DevExpress.XtraEditors.ColorPickEdit
        Me.colorDetail = New DevExpress.XtraEditors.ColorPickEdit
        Me.colorBN = New DevExpress.XtraEditors.ColorPickEdit
        Me.colorTenPhieu = New DevExpress.XtraEditors.ColorPickEdit
        Me.colorTieuDe = New DevExpress.XtraEditors.ColorPickEdit
        Me.lblBN = New System.Windows.Forms.Label
        Me.lblTenP = New System.Windows.Forms.Label
        Me.lblTieude = New System.Windows.Forms.Label
        Me.chkAnSophieu = New System.Windows.Forms.CheckBox
        Me.cmdChonrp = New System.Windows.Forms.Button
        Me.chkMoSophieu = New System.Windows.Forms.CheckBox
        Me.txtCao = New System.Windows.Forms.TextBox
        Me.chkSogan4d = New System.Windows.Forms.CheckBox
        Me.txtFontSizerp = New System.Windows.Forms.TextBox
        Me.txtRong = New System.Windows.Forms.TextBox
        Me.txtFontNamerp = New System.Windows.Forms.TextBox
        Me.lblFontSizerp = New System.Windows.Forms.Label
        Me.lblCao = New System.Windows.Forms.Label
        Me.lblFontNamerp = New System.Windows.Forms.Label
        Me.lblRong = New System.Windows.Forms.Label
        Me.FontDialog1 = New System.Windows.Forms.FontDialog
        Me.cmdChapNhan = New System.Windows.Forms.Button
        CType(Me.gGiaoDien, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gGiaoDien.SuspendLayout()
        CType(Me.colorMGrid.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.colorMtext.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gReport, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gReport.SuspendLayout()
        CType(Me.colorBS.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.colorSgan.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.colorKL.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.colorDetail.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.colorBN.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.colorTenPhieu.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.colorTieuDe.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'gGiaoDien
        '
        Me.gGiaoDien.Controls.Add(Me.cmdChon)
        Me.gGiaoDien.Controls.Add(Me.colorMGrid)
        Me.gGiaoDien.Controls.Add(Me.txtFontSize)
        Me.gGiaoDien.Controls.Add(Me.colorMtext)
        Me.gGiaoDien.Controls.Add(Me.txtFontName)
        Me.gGiaoDien.Controls.Add(Me.lblFontSize)
        Me.gGiaoDien.Controls.Add(Me.lblMG)
        Me.gGiaoDien.Controls.Add(Me.lblFontName)
        Me.gGiaoDien.Controls.Add(Me.lblMT)
        Me.gGiaoDien.Location = New System.Drawing.Point(12, 12)
        Me.gGiaoDien.Name = "gGiaoDien"
        Me.gGiaoDien.Size = New System.Drawing.Size(516, 89)
        Me.gGiaoDien.TabIndex = 3
        Me.gGiaoDien.Text = "Định dạng cấu hình giao diện"
        '
        'cmdChon
        '
        Me.cmdChon.AutoSize = True
        Me.cmdChon.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.cmdChon.Location = New System.Drawing.Point(475, 27)
        Me.cmdChon.Name = "cmdChon"
        Me.cmdChon.Size = New System.Drawing.Size(29, 23)
        Me.cmdChon.TabIndex = 4
        Me.cmdChon.Text = "..."
        Me.cmdChon.UseVisualStyleBackColor = True
        '
        'colorMGrid
        '
        Me.colorMGrid.EditValue = System.Drawing.Color.Empty
        Me.colorMGrid.Location = New System.Drawing.Point(123, 55)
        Me.colorMGrid.Name = "colorMGrid"
        Me.colorMGrid.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.colorMGrid.Size = New System.Drawing.Size(130, 20)
        Me.colorMGrid.TabIndex = 6
        '
        'txtFontSize
        '
        Me.txtFontSize.Location = New System.Drawing.Point(343, 55)
        Me.txtFontSize.Name = "txtFontSize"
        Me.txtFontSize.ReadOnly = True
        Me.txtFontSize.Size = New System.Drawing.Size(89, 21)
        Me.txtFontSize.TabIndex = 3
        '
        'colorMtext
        '
        Me.colorMtext.EditValue = System.Drawing.Color.Empty
        Me.colorMtext.Location = New System.Drawing.Point(123, 28)
        Me.colorMtext.Name = "colorMtext"
        Me.colorMtext.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.colorMtext.Size = New System.Drawing.Size(130, 20)
        Me.colorMtext.TabIndex = 5
        '
        'txtFontName
        '
        Me.txtFontName.Location = New System.Drawing.Point(343, 28)
        Me.txtFontName.Name = "txtFontName"
        Me.txtFontName.ReadOnly = True
        Me.txtFontName.Size = New System.Drawing.Size(132, 21)
        Me.txtFontName.TabIndex = 2
        '
        'lblFontSize
        '
        Me.lblFontSize.Location = New System.Drawing.Point(261, 59)
        Me.lblFontSize.Name = "lblFontSize"
        Me.lblFontSize.Size = New System.Drawing.Size(50, 13)
        Me.lblFontSize.TabIndex = 1
        Me.lblFontSize.Text = "Font size"
        '
        'lblMG
        '
        Me.lblMG.Location = New System.Drawing.Point(6, 59)
        Me.lblMG.Name = "lblMG"
        Me.lblMG.Size = New System.Drawing.Size(50, 13)
        Me.lblMG.TabIndex = 3
        Me.lblMG.Text = "Màu lưới"
        '
        'lblFontName
        '
        Me.lblFontName.AutoSize = True
        Me.lblFontName.Location = New System.Drawing.Point(261, 32)
        Me.lblFontName.Name = "lblFontName"
        Me.lblFontName.Size = New System.Drawing.Size(58, 13)
        Me.lblFontName.TabIndex = 0
        Me.lblFontName.Text = "Font name"
        '
        'lblMT
        '
        Me.lblMT.AutoSize = True
        Me.lblMT.Location = New System.Drawing.Point(6, 32)
        Me.lblMT.Name = "lblMT"
        Me.lblMT.Size = New System.Drawing.Size(68, 13)
        Me.lblMT.TabIndex = 4
        Me.lblMT.Text = "Màu textbox"
        '
        'cmdThoat
        '
        Me.cmdThoat.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdThoat.Location = New System.Drawing.Point(453, 317)
        Me.cmdThoat.Name = "cmdThoat"
        Me.cmdThoat.Size = New System.Drawing.Size(75, 23)
        Me.cmdThoat.TabIndex = 6
        Me.cmdThoat.Text = "Thoát"
        Me.cmdThoat.UseVisualStyleBackColor = True
        '
        'gReport
        '
        Me.gReport.Controls.Add(Me.lblBS)
        Me.gReport.Controls.Add(Me.lblSogan)
        Me.gReport.Controls.Add(Me.lblKL)
        Me.gReport.Controls.Add(Me.lblDetail)
        Me.gReport.Controls.Add(Me.colorBS)
        Me.gReport.Controls.Add(Me.colorSgan)
        Me.gReport.Controls.Add(Me.colorKL)
        Me.gReport.Controls.Add(Me.colorDetail)
        Me.gReport.Controls.Add(Me.colorBN)
        Me.gReport.Controls.Add(Me.colorTenPhieu)
        Me.gReport.Controls.Add(Me.colorTieuDe)
        Me.gReport.Controls.Add(Me.lblBN)
        Me.gReport.Controls.Add(Me.lblTenP)
        Me.gReport.Controls.Add(Me.lblTieude)
        Me.gReport.Controls.Add(Me.chkAnSophieu)
        Me.gReport.Controls.Add(Me.cmdChonrp)
        Me.gReport.Controls.Add(Me.chkMoSophieu)
        Me.gReport.Controls.Add(Me.txtCao)
        Me.gReport.Controls.Add(Me.chkSogan4d)
        Me.gReport.Controls.Add(Me.txtFontSizerp)
        Me.gReport.Controls.Add(Me.txtRong)
        Me.gReport.Controls.Add(Me.txtFontNamerp)
        Me.gReport.Controls.Add(Me.lblFontSizerp)
        Me.gReport.Controls.Add(Me.lblCao)
        Me.gReport.Controls.Add(Me.lblFontNamerp)
        Me.gReport.Controls.Add(Me.lblRong)
        Me.gReport.Location = New System.Drawing.Point(12, 107)
        Me.gReport.Name = "gReport"
        Me.gReport.Size = New System.Drawing.Size(516, 204)
        Me.gReport.TabIndex = 7
        Me.gReport.Text = "Định dạng cấu hình trang in"
        '
        'lblBS
        '
        Me.lblBS.AutoSize = True
        Me.lblBS.Location = New System.Drawing.Point(6, 172)
        Me.lblBS.Name = "lblBS"
        Me.lblBS.Size = New System.Drawing.Size(54, 13)
        Me.lblBS.TabIndex = 10
        Me.lblBS.Text = "Màu TTBS"
        '
        'lblSogan
        '
        Me.lblSogan.AutoSize = True
        Me.lblSogan.Location = New System.Drawing.Point(6, 149)
        Me.lblSogan.Name = "lblSogan"
        Me.lblSogan.Size = New System.Drawing.Size(80, 13)
        Me.lblSogan.TabIndex = 10
        Me.lblSogan.Text = "Màu chữ sogan"
        '
        'lblKL
        '
        Me.lblKL.AutoSize = True
        Me.lblKL.Location = New System.Drawing.Point(6, 124)
        Me.lblKL.Name = "lblKL"
        Me.lblKL.Size = New System.Drawing.Size(68, 13)
        Me.lblKL.TabIndex = 9
        Me.lblKL.Text = "Màu kết luận"
        '
        'lblDetail
        '
        Me.lblDetail.AutoSize = True
        Me.lblDetail.Location = New System.Drawing.Point(6, 99)
        Me.lblDetail.Name = "lblDetail"
        Me.lblDetail.Size = New System.Drawing.Size(56, 13)
        Me.lblDetail.TabIndex = 8
        Me.lblDetail.Text = "Màu detail"
        '
        'colorBS
        '
        Me.colorBS.EditValue = System.Drawing.Color.Empty
        Me.colorBS.Location = New System.Drawing.Point(123, 168)
        Me.colorBS.Name = "colorBS"
        Me.colorBS.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.colorBS.Size = New System.Drawing.Size(130, 20)
        Me.colorBS.TabIndex = 5
        '
        'colorSgan
        '
        Me.colorSgan.EditValue = System.Drawing.Color.Empty
        Me.colorSgan.Location = New System.Drawing.Point(123, 145)
        Me.colorSgan.Name = "colorSgan"
        Me.colorSgan.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.colorSgan.Size = New System.Drawing.Size(130, 20)
        Me.colorSgan.TabIndex = 5
        '
        'colorKL
        '
        Me.colorKL.EditValue = System.Drawing.Color.Empty
        Me.colorKL.Location = New System.Drawing.Point(123, 120)
        Me.colorKL.Name = "colorKL"
        Me.colorKL.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.colorKL.Size = New System.Drawing.Size(130, 20)
        Me.colorKL.TabIndex = 5
        '
        'colorDetail
        '
        Me.colorDetail.EditValue = System.Drawing.Color.Empty
        Me.colorDetail.Location = New System.Drawing.Point(123, 95)
        Me.colorDetail.Name = "colorDetail"
        Me.colorDetail.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.colorDetail.Size = New System.Drawing.Size(130, 20)
        Me.colorDetail.TabIndex = 5
        '
        'colorBN
        '
        Me.colorBN.EditValue = System.Drawing.Color.Empty
        Me.colorBN.Location = New System.Drawing.Point(123, 72)
        Me.colorBN.Name = "colorBN"
        Me.colorBN.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.colorBN.Size = New System.Drawing.Size(130, 20)
        Me.colorBN.TabIndex = 5
        '
        'colorTenPhieu
        '
        Me.colorTenPhieu.EditValue = System.Drawing.Color.Empty
        Me.colorTenPhieu.Location = New System.Drawing.Point(123, 49)
        Me.colorTenPhieu.Name = "colorTenPhieu"
        Me.colorTenPhieu.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.colorTenPhieu.Size = New System.Drawing.Size(130, 20)
        Me.colorTenPhieu.TabIndex = 5
        '
        'colorTieuDe
        '
        Me.colorTieuDe.EditValue = System.Drawing.Color.Empty
        Me.colorTieuDe.Location = New System.Drawing.Point(123, 24)
        Me.colorTieuDe.Name = "colorTieuDe"
        Me.colorTieuDe.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.colorTieuDe.Size = New System.Drawing.Size(130, 20)
        Me.colorTieuDe.TabIndex = 5
        '
        'lblBN
        '
        Me.lblBN.AutoSize = True
        Me.lblBN.Location = New System.Drawing.Point(6, 76)
        Me.lblBN.Name = "lblBN"
        Me.lblBN.Size = New System.Drawing.Size(55, 13)
        Me.lblBN.TabIndex = 7
        Me.lblBN.Text = "Màu TTBN"
        '
        'lblTenP
        '
        Me.lblTenP.AutoSize = True
        Me.lblTenP.Location = New System.Drawing.Point(6, 53)
        Me.lblTenP.Name = "lblTenP"
        Me.lblTenP.Size = New System.Drawing.Size(75, 13)
        Me.lblTenP.TabIndex = 6
        Me.lblTenP.Text = "Màu tên phiếu"
        '
        'lblTieude
        '
        Me.lblTieude.AutoSize = True
        Me.lblTieude.Location = New System.Drawing.Point(6, 28)
        Me.lblTieude.Name = "lblTieude"
        Me.lblTieude.Size = New System.Drawing.Size(63, 13)
        Me.lblTieude.TabIndex = 5
        Me.lblTieude.Text = "Màu tiêu đề"
        '
        'chkAnSophieu
        '
        Me.chkAnSophieu.AutoSize = True
        Me.chkAnSophieu.Location = New System.Drawing.Point(261, 170)
        Me.chkAnSophieu.Name = "chkAnSophieu"
        Me.chkAnSophieu.Size = New System.Drawing.Size(183, 17)
        Me.chkAnSophieu.TabIndex = 2
        Me.chkAnSophieu.Text = "Ẩn số phiếu trên kết quả siêu âm"
        Me.chkAnSophieu.UseVisualStyleBackColor = True
        '
        'cmdChonrp
        '
        Me.cmdChonrp.AutoSize = True
        Me.cmdChonrp.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.cmdChonrp.Location = New System.Drawing.Point(474, 23)
        Me.cmdChonrp.Name = "cmdChonrp"
        Me.cmdChonrp.Size = New System.Drawing.Size(29, 23)
        Me.cmdChonrp.TabIndex = 4
        Me.cmdChonrp.Text = "..."
        Me.cmdChonrp.UseVisualStyleBackColor = True
        '
        'chkMoSophieu
        '
        Me.chkMoSophieu.AutoSize = True
        Me.chkMoSophieu.Location = New System.Drawing.Point(261, 147)
        Me.chkMoSophieu.Name = "chkMoSophieu"
        Me.chkMoSophieu.Size = New System.Drawing.Size(184, 17)
        Me.chkMoSophieu.TabIndex = 1
        Me.chkMoSophieu.Text = "Mờ số phiếu trên kết quả siêu âm"
        Me.chkMoSophieu.UseVisualStyleBackColor = True
        '
        'txtCao
        '
        Me.txtCao.Location = New System.Drawing.Point(402, 95)
        Me.txtCao.Name = "txtCao"
        Me.txtCao.Size = New System.Drawing.Size(100, 21)
        Me.txtCao.TabIndex = 3
        '
        'chkSogan4d
        '
        Me.chkSogan4d.AutoSize = True
        Me.chkSogan4d.Location = New System.Drawing.Point(261, 122)
        Me.chkSogan4d.Name = "chkSogan4d"
        Me.chkSogan4d.Size = New System.Drawing.Size(181, 17)
        Me.chkSogan4d.TabIndex = 0
        Me.chkSogan4d.Text = "Hiện dòng chữ dưới hình kết quả"
        Me.chkSogan4d.UseVisualStyleBackColor = True
        '
        'txtFontSizerp
        '
        Me.txtFontSizerp.Location = New System.Drawing.Point(343, 49)
        Me.txtFontSizerp.Name = "txtFontSizerp"
        Me.txtFontSizerp.ReadOnly = True
        Me.txtFontSizerp.Size = New System.Drawing.Size(89, 21)
        Me.txtFontSizerp.TabIndex = 3
        '
        'txtRong
        '
        Me.txtRong.Location = New System.Drawing.Point(402, 72)
        Me.txtRong.Name = "txtRong"
        Me.txtRong.Size = New System.Drawing.Size(100, 21)
        Me.txtRong.TabIndex = 2
        '
        'txtFontNamerp
        '
        Me.txtFontNamerp.Location = New System.Drawing.Point(343, 24)
        Me.txtFontNamerp.Name = "txtFontNamerp"
        Me.txtFontNamerp.ReadOnly = True
        Me.txtFontNamerp.Size = New System.Drawing.Size(132, 21)
        Me.txtFontNamerp.TabIndex = 2
        '
        'lblFontSizerp
        '
        Me.lblFontSizerp.AutoSize = True
        Me.lblFontSizerp.Location = New System.Drawing.Point(261, 53)
        Me.lblFontSizerp.Name = "lblFontSizerp"
        Me.lblFontSizerp.Size = New System.Drawing.Size(50, 13)
        Me.lblFontSizerp.TabIndex = 1
        Me.lblFontSizerp.Text = "Font size"
        '
        'lblCao
        '
        Me.lblCao.AutoSize = True
        Me.lblCao.Location = New System.Drawing.Point(261, 99)
        Me.lblCao.Name = "lblCao"
        Me.lblCao.Size = New System.Drawing.Size(77, 13)
        Me.lblCao.TabIndex = 1
        Me.lblCao.Text = "Chiều cao hình"
        '
        'lblFontNamerp
        '
        Me.lblFontNamerp.AutoSize = True
        Me.lblFontNamerp.Location = New System.Drawing.Point(261, 28)
        Me.lblFontNamerp.Name = "lblFontNamerp"
        Me.lblFontNamerp.Size = New System.Drawing.Size(58, 13)
        Me.lblFontNamerp.TabIndex = 0
        Me.lblFontNamerp.Text = "Font name"
        '
        'lblRong
        '
        Me.lblRong.AutoSize = True
        Me.lblRong.Location = New System.Drawing.Point(261, 76)
        Me.lblRong.Name = "lblRong"
        Me.lblRong.Size = New System.Drawing.Size(82, 13)
        Me.lblRong.TabIndex = 0
        Me.lblRong.Text = "Chiều rộng hình"
        '
        'FontDialog1
        '
        Me.FontDialog1.Color = System.Drawing.SystemColors.ControlText
        '
        'cmdChapNhan
        '
        Me.cmdChapNhan.Location = New System.Drawing.Point(355, 317)
        Me.cmdChapNhan.Name = "cmdChapNhan"
        Me.cmdChapNhan.Size = New System.Drawing.Size(75, 23)
        Me.cmdChapNhan.TabIndex = 5
        Me.cmdChapNhan.Text = "Chấp nhận"
        Me.cmdChapNhan.UseVisualStyleBackColor = True
        '
        'frmCauHinh
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(538, 348)
        Me.Controls.Add(Me.gReport)
        Me.Controls.Add(Me.cmdThoat)
        Me.Controls.Add(Me.cmdChapNhan)
        Me.Controls.Add(Me.gGiaoDien)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCauHinh"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Cấu hình giao diện"
        CType(Me.gGiaoDien, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gGiaoDien.ResumeLayout(False)
        Me.gGiaoDien.PerformLayout()
        CType(Me.colorMGrid.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.colorMtext.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gReport, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gReport.ResumeLayout(False)
        Me.gReport.PerformLayout()
        CType(Me.colorBS.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.colorSgan.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.colorKL.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.colorDetail.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.colorBN.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.colorTenPhieu.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.colorTieuDe.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gGiaoDien As DevExpress.XtraEditors.GroupControl
    Friend WithEvents colorMGrid As DevExpress.XtraEditors.ColorPickEdit
    Friend WithEvents colorMtext As DevExpress.XtraEditors.ColorPickEdit
    Friend WithEvents lblMG As System.Windows.Forms.Label
    Friend WithEvents lblMT As System.Windows.Forms.Label
    Friend WithEvents cmdChon As System.Windows.Forms.Button
    Friend WithEvents txtFontSize As System.Windows.Forms.TextBox
    Friend WithEvents txtFontName As System.Windows.Forms.TextBox
    Friend WithEvents lblFontSize As System.Windows.Forms.Label
    Friend WithEvents lblFontName As System.Windows.Forms.Label
    Friend WithEvents cmdThoat As System.Windows.Forms.Button
    Friend WithEvents gReport As DevExpress.XtraEditors.GroupControl
    Friend WithEvents txtCao As System.Windows.Forms.TextBox
    Friend WithEvents txtRong As System.Windows.Forms.TextBox
    Friend WithEvents lblCao As System.Windows.Forms.Label
    Friend WithEvents lblRong As System.Windows.Forms.Label
    Friend WithEvents FontDialog1 As System.Windows.Forms.FontDialog
    Friend WithEvents chkMoSophieu As System.Windows.Forms.CheckBox
    Friend WithEvents chkSogan4d As System.Windows.Forms.CheckBox
    Friend WithEvents chkAnSophieu As System.Windows.Forms.CheckBox
    Friend WithEvents cmdChonrp As System.Windows.Forms.Button
    Friend WithEvents txtFontSizerp As System.Windows.Forms.TextBox
    Friend WithEvents txtFontNamerp As System.Windows.Forms.TextBox
    Friend WithEvents lblFontSizerp As System.Windows.Forms.Label
    Friend WithEvents lblFontNamerp As System.Windows.Forms.Label
    Friend WithEvents lblSogan As System.Windows.Forms.Label
    Friend WithEvents lblKL As System.Windows.Forms.Label
    Friend WithEvents lblDetail As System.Windows.Forms.Label
    Friend WithEvents lblBN As System.Windows.Forms.Label
    Friend WithEvents lblTenP As System.Windows.Forms.Label
    Friend WithEvents lblTieude As System.Windows.Forms.Label
    Friend WithEvents cmdChapNhan As System.Windows.Forms.Button
    Friend WithEvents colorSgan As DevExpress.XtraEditors.ColorPickEdit
    Friend WithEvents colorKL As DevExpress.XtraEditors.ColorPickEdit
    Friend WithEvents colorDetail As DevExpress.XtraEditors.ColorPickEdit
    Friend WithEvents colorBN As DevExpress.XtraEditors.ColorPickEdit
    Friend WithEvents colorTenPhieu As DevExpress.XtraEditors.ColorPickEdit
    Friend WithEvents colorTieuDe As DevExpress.XtraEditors.ColorPickEdit
    Friend WithEvents lblBS As System.Windows.Forms.Label
    Friend WithEvents colorBS As DevExpress.XtraEditors.ColorPickEdit
End Class
