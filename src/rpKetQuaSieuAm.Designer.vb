<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class rpKetQuaSieuAm
    Inherits DevExpress.XtraReports.UI.XtraReport

    'XtraReport overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Designer
    'It can be modified using the Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(rpKetQuaSieuAm))
        Me.Detail = New DevExpress.XtraReports.UI.DetailBand()
        Me.lblMaBN = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblNgay = New DevExpress.XtraReports.UI.XRLabel()
        Me.pn1 = New DevExpress.XtraReports.UI.XRPanel()
        Me.pn2 = New DevExpress.XtraReports.UI.XRPanel()
        Me.lblSoPhieu = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblSogan = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblHoTenBS = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblNgayin = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblBS = New DevExpress.XtraReports.UI.XRLabel()
        Me.pic2 = New DevExpress.XtraReports.UI.XRPictureBox()
        Me.pic1 = New DevExpress.XtraReports.UI.XRPictureBox()
        Me.lblDeNghi = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblKetLuan = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblDienThoai = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblDiaChi = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblGioiTinh = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblNgaySinh = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblHoTenBN = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblTenMau = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblTuade = New DevExpress.XtraReports.UI.XRLabel()
        Me.plogo = New DevExpress.XtraReports.UI.XRPictureBox()
        Me.lblDienthoaiDV = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblDiachiDV = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblDonVi = New DevExpress.XtraReports.UI.XRLabel()
        Me.TopMargin = New DevExpress.XtraReports.UI.TopMarginBand()
        Me.BottomMargin = New DevExpress.XtraReports.UI.BottomMarginBand()
        Me.lblVersion = New DevExpress.XtraReports.UI.XRLabel()
        Me.ReportHeader = New DevExpress.XtraReports.UI.ReportHeaderBand()
        Me.PageHeader = New DevExpress.XtraReports.UI.PageHeaderBand()
        Me.ReportFooter = New DevExpress.XtraReports.UI.ReportFooterBand()
        Me.PageFooter = New DevExpress.XtraReports.UI.PageFooterBand()
        Me.lblChandoan = New DevExpress.XtraReports.UI.XRLabel()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'Detail
        '
        Me.Detail.BorderWidth = 2.0!
        Me.Detail.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.lblChandoan, Me.lblMaBN, Me.lblNgay, Me.pn1, Me.pn2, Me.lblSoPhieu, Me.lblSogan, Me.lblHoTenBS, Me.lblNgayin, Me.lblBS, Me.pic2, Me.pic1, Me.lblDeNghi, Me.lblKetLuan, Me.lblDienThoai, Me.lblDiaChi, Me.lblGioiTinh, Me.lblNgaySinh, Me.lblHoTenBN, Me.lblTenMau, Me.lblTuade, Me.plogo, Me.lblDienthoaiDV, Me.lblDiachiDV, Me.lblDonVi})
        Me.Detail.HeightF = 322.879!
        Me.Detail.Name = "Detail"
        Me.Detail.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.Detail.StylePriority.UseBorderWidth = False
        Me.Detail.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'lblMaBN
        '
        Me.lblMaBN.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblMaBN.ForeColor = System.Drawing.Color.Black
        Me.lblMaBN.LocationFloat = New DevExpress.Utils.PointFloat(901.8751!, 45.99988!)
        Me.lblMaBN.Name = "lblMaBN"
        Me.lblMaBN.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblMaBN.SizeF = New System.Drawing.SizeF(203.1249!, 23.0!)
        Me.lblMaBN.StylePriority.UseFont = False
        Me.lblMaBN.StylePriority.UseForeColor = False
        Me.lblMaBN.StylePriority.UseTextAlignment = False
        Me.lblMaBN.Text = "Mã BN"
        Me.lblMaBN.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'lblNgay
        '
        Me.lblNgay.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblNgay.ForeColor = System.Drawing.Color.Black
        Me.lblNgay.LocationFloat = New DevExpress.Utils.PointFloat(901.8751!, 0.0!)
        Me.lblNgay.Name = "lblNgay"
        Me.lblNgay.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblNgay.SizeF = New System.Drawing.SizeF(203.1249!, 23.0!)
        Me.lblNgay.StylePriority.UseFont = False
        Me.lblNgay.StylePriority.UseForeColor = False
        Me.lblNgay.StylePriority.UseTextAlignment = False
        Me.lblNgay.Text = "lblNgay"
        Me.lblNgay.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'pn1
        '
        Me.pn1.BorderColor = System.Drawing.Color.Empty
        Me.pn1.Borders = DevExpress.XtraPrinting.BorderSide.All
        Me.pn1.LocationFloat = New DevExpress.Utils.PointFloat(245.8333!, 272.648!)
        Me.pn1.Name = "pn1"
        Me.pn1.SizeF = New System.Drawing.SizeF(179.1667!, 48.23106!)
        Me.pn1.StylePriority.UseBorderColor = False
        Me.pn1.StylePriority.UseBorders = False
        '
        'pn2
        '
        Me.pn2.BorderColor = System.Drawing.Color.Empty
        Me.pn2.Borders = DevExpress.XtraPrinting.BorderSide.All
        Me.pn2.LocationFloat = New DevExpress.Utils.PointFloat(436.4583!, 272.648!)
        Me.pn2.Name = "pn2"
        Me.pn2.SizeF = New System.Drawing.SizeF(179.1667!, 48.23106!)
        Me.pn2.StylePriority.UseBorderColor = False
        Me.pn2.StylePriority.UseBorders = False
        '
        'lblSoPhieu
        '
        Me.lblSoPhieu.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblSoPhieu.ForeColor = System.Drawing.Color.Black
        Me.lblSoPhieu.LocationFloat = New DevExpress.Utils.PointFloat(901.8752!, 22.99989!)
        Me.lblSoPhieu.Name = "lblSoPhieu"
        Me.lblSoPhieu.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblSoPhieu.SizeF = New System.Drawing.SizeF(203.1249!, 23.0!)
        Me.lblSoPhieu.StylePriority.UseFont = False
        Me.lblSoPhieu.StylePriority.UseForeColor = False
        Me.lblSoPhieu.StylePriority.UseTextAlignment = False
        Me.lblSoPhieu.Text = "lblSoPhieu"
        Me.lblSoPhieu.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'lblSogan
        '
        Me.lblSogan.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblSogan.ForeColor = System.Drawing.Color.Red
        Me.lblSogan.LocationFloat = New DevExpress.Utils.PointFloat(659.375!, 218.4813!)
        Me.lblSogan.Name = "lblSogan"
        Me.lblSogan.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblSogan.SizeF = New System.Drawing.SizeF(100.0!, 23.0!)
        Me.lblSogan.StylePriority.UseFont = False
        Me.lblSogan.StylePriority.UseForeColor = False
        Me.lblSogan.StylePriority.UseTextAlignment = False
        Me.lblSogan.Text = "lblSogan"
        Me.lblSogan.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'lblHoTenBS
        '
        Me.lblHoTenBS.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblHoTenBS.LocationFloat = New DevExpress.Utils.PointFloat(659.375!, 299.879!)
        Me.lblHoTenBS.Name = "lblHoTenBS"
        Me.lblHoTenBS.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblHoTenBS.SizeF = New System.Drawing.SizeF(100.0!, 23.0!)
        Me.lblHoTenBS.StylePriority.UseFont = False
        Me.lblHoTenBS.StylePriority.UseTextAlignment = False
        Me.lblHoTenBS.Text = "lblHoTenBS"
        Me.lblHoTenBS.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'lblNgayin
        '
        Me.lblNgayin.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Italic)
        Me.lblNgayin.LocationFloat = New DevExpress.Utils.PointFloat(659.375!, 242.4397!)
        Me.lblNgayin.Name = "lblNgayin"
        Me.lblNgayin.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblNgayin.SizeF = New System.Drawing.SizeF(100.0!, 23.0!)
        Me.lblNgayin.StylePriority.UseFont = False
        Me.lblNgayin.StylePriority.UseTextAlignment = False
        Me.lblNgayin.Text = "lblNgayin"
        Me.lblNgayin.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'lblBS
        '
        Me.lblBS.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblBS.LocationFloat = New DevExpress.Utils.PointFloat(659.375!, 265.4397!)
        Me.lblBS.Name = "lblBS"
        Me.lblBS.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblBS.SizeF = New System.Drawing.SizeF(100.0!, 23.0!)
        Me.lblBS.StylePriority.UseFont = False
        Me.lblBS.StylePriority.UseTextAlignment = False
        Me.lblBS.Text = "lblBS"
        Me.lblBS.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'pic2
        '
        Me.pic2.BorderColor = System.Drawing.Color.Red
        Me.pic2.Borders = DevExpress.XtraPrinting.BorderSide.All
        Me.pic2.LocationFloat = New DevExpress.Utils.PointFloat(711.4583!, 96.3562!)
        Me.pic2.Name = "pic2"
        Me.pic2.SizeF = New System.Drawing.SizeF(100.0!, 111.5417!)
        Me.pic2.Sizing = DevExpress.XtraPrinting.ImageSizeMode.StretchImage
        Me.pic2.StylePriority.UseBorderColor = False
        Me.pic2.StylePriority.UseBorders = False
        '
        'pic1
        '
        Me.pic1.BorderColor = System.Drawing.Color.Red
        Me.pic1.Borders = DevExpress.XtraPrinting.BorderSide.All
        Me.pic1.LocationFloat = New DevExpress.Utils.PointFloat(596.875!, 96.3562!)
        Me.pic1.Name = "pic1"
        Me.pic1.SizeF = New System.Drawing.SizeF(100.0!, 111.5417!)
        Me.pic1.Sizing = DevExpress.XtraPrinting.ImageSizeMode.StretchImage
        Me.pic1.StylePriority.UseBorderColor = False
        Me.pic1.StylePriority.UseBorders = False
        '
        'lblDeNghi
        '
        Me.lblDeNghi.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.lblDeNghi.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 265.4397!)
        Me.lblDeNghi.Name = "lblDeNghi"
        Me.lblDeNghi.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblDeNghi.SizeF = New System.Drawing.SizeF(100.0!, 23.0!)
        Me.lblDeNghi.StylePriority.UseFont = False
        Me.lblDeNghi.StylePriority.UseTextAlignment = False
        Me.lblDeNghi.Text = "lblDeNghi"
        Me.lblDeNghi.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleJustify
        '
        'lblKetLuan
        '
        Me.lblKetLuan.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblKetLuan.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 242.4397!)
        Me.lblKetLuan.Name = "lblKetLuan"
        Me.lblKetLuan.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblKetLuan.SizeF = New System.Drawing.SizeF(100.0!, 23.0!)
        Me.lblKetLuan.StylePriority.UseFont = False
        Me.lblKetLuan.StylePriority.UseTextAlignment = False
        Me.lblKetLuan.Text = "lblKetLuan"
        Me.lblKetLuan.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleJustify
        '
        'lblDienThoai
        '
        Me.lblDienThoai.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.lblDienThoai.LocationFloat = New DevExpress.Utils.PointFloat(348.9583!, 171.5229!)
        Me.lblDienThoai.Name = "lblDienThoai"
        Me.lblDienThoai.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblDienThoai.SizeF = New System.Drawing.SizeF(186.0417!, 23.0!)
        Me.lblDienThoai.StylePriority.UseFont = False
        Me.lblDienThoai.StylePriority.UseTextAlignment = False
        Me.lblDienThoai.Text = "lblDienThoai"
        Me.lblDienThoai.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'lblDiaChi
        '
        Me.lblDiaChi.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDiaChi.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 171.5229!)
        Me.lblDiaChi.Name = "lblDiaChi"
        Me.lblDiaChi.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblDiaChi.SizeF = New System.Drawing.SizeF(348.9584!, 23.0!)
        Me.lblDiaChi.StylePriority.UseFont = False
        Me.lblDiaChi.StylePriority.UseTextAlignment = False
        Me.lblDiaChi.Text = "lblDiaChi"
        Me.lblDiaChi.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'lblGioiTinh
        '
        Me.lblGioiTinh.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.lblGioiTinh.LocationFloat = New DevExpress.Utils.PointFloat(400.0!, 148.523!)
        Me.lblGioiTinh.Name = "lblGioiTinh"
        Me.lblGioiTinh.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblGioiTinh.SizeF = New System.Drawing.SizeF(135.0!, 23.0!)
        Me.lblGioiTinh.StylePriority.UseFont = False
        Me.lblGioiTinh.StylePriority.UseTextAlignment = False
        Me.lblGioiTinh.Text = "lblGioiTinh"
        Me.lblGioiTinh.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'lblNgaySinh
        '
        Me.lblNgaySinh.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.lblNgaySinh.LocationFloat = New DevExpress.Utils.PointFloat(300.0!, 148.523!)
        Me.lblNgaySinh.Name = "lblNgaySinh"
        Me.lblNgaySinh.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblNgaySinh.SizeF = New System.Drawing.SizeF(100.0!, 23.0!)
        Me.lblNgaySinh.StylePriority.UseFont = False
        Me.lblNgaySinh.StylePriority.UseTextAlignment = False
        Me.lblNgaySinh.Text = "lblNgaySinh"
        Me.lblNgaySinh.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'lblHoTenBN
        '
        Me.lblHoTenBN.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblHoTenBN.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 148.523!)
        Me.lblHoTenBN.Name = "lblHoTenBN"
        Me.lblHoTenBN.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblHoTenBN.SizeF = New System.Drawing.SizeF(300.0!, 23.0!)
        Me.lblHoTenBN.StylePriority.UseFont = False
        Me.lblHoTenBN.StylePriority.UseTextAlignment = False
        Me.lblHoTenBN.Text = "lblHoTenBN"
        Me.lblHoTenBN.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'lblTenMau
        '
        Me.lblTenMau.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.lblTenMau.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 109.3562!)
        Me.lblTenMau.Name = "lblTenMau"
        Me.lblTenMau.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblTenMau.SizeF = New System.Drawing.SizeF(535.0!, 23.00001!)
        Me.lblTenMau.StylePriority.UseFont = False
        Me.lblTenMau.StylePriority.UseTextAlignment = False
        Me.lblTenMau.Text = "lblTenMau"
        Me.lblTenMau.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'lblTuade
        '
        Me.lblTuade.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.lblTuade.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 86.0!)
        Me.lblTuade.Name = "lblTuade"
        Me.lblTuade.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblTuade.SizeF = New System.Drawing.SizeF(535.0!, 23.0!)
        Me.lblTuade.StylePriority.UseFont = False
        Me.lblTuade.StylePriority.UseTextAlignment = False
        Me.lblTuade.Text = "lblTuade"
        Me.lblTuade.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'plogo
        '
        Me.plogo.Borders = DevExpress.XtraPrinting.BorderSide.All
        Me.plogo.Image = CType(resources.GetObject("plogo.Image"), System.Drawing.Image)
        Me.plogo.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.plogo.Name = "plogo"
        Me.plogo.SizeF = New System.Drawing.SizeF(70.33332!, 68.99997!)
        Me.plogo.Sizing = DevExpress.XtraPrinting.ImageSizeMode.StretchImage
        Me.plogo.StylePriority.UseBorders = False
        '
        'lblDienthoaiDV
        '
        Me.lblDienthoaiDV.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDienthoaiDV.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblDienthoaiDV.LocationFloat = New DevExpress.Utils.PointFloat(70.33332!, 45.99994!)
        Me.lblDienthoaiDV.Name = "lblDienthoaiDV"
        Me.lblDienthoaiDV.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblDienthoaiDV.SizeF = New System.Drawing.SizeF(464.6667!, 23.0!)
        Me.lblDienthoaiDV.StylePriority.UseFont = False
        Me.lblDienthoaiDV.StylePriority.UseForeColor = False
        Me.lblDienthoaiDV.StylePriority.UseTextAlignment = False
        Me.lblDienthoaiDV.Text = "Điện thoại"
        Me.lblDienthoaiDV.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'lblDiachiDV
        '
        Me.lblDiachiDV.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDiachiDV.ForeColor = System.Drawing.Color.Red
        Me.lblDiachiDV.LocationFloat = New DevExpress.Utils.PointFloat(70.33329!, 23.00002!)
        Me.lblDiachiDV.Name = "lblDiachiDV"
        Me.lblDiachiDV.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblDiachiDV.SizeF = New System.Drawing.SizeF(464.6667!, 23.0!)
        Me.lblDiachiDV.StylePriority.UseFont = False
        Me.lblDiachiDV.StylePriority.UseForeColor = False
        Me.lblDiachiDV.StylePriority.UseTextAlignment = False
        Me.lblDiachiDV.Text = "Địa chỉ"
        Me.lblDiachiDV.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'lblDonVi
        '
        Me.lblDonVi.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDonVi.ForeColor = System.Drawing.Color.Blue
        Me.lblDonVi.LocationFloat = New DevExpress.Utils.PointFloat(70.33329!, 0.0!)
        Me.lblDonVi.Name = "lblDonVi"
        Me.lblDonVi.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblDonVi.SizeF = New System.Drawing.SizeF(464.6667!, 23.0!)
        Me.lblDonVi.StylePriority.UseFont = False
        Me.lblDonVi.StylePriority.UseForeColor = False
        Me.lblDonVi.StylePriority.UseTextAlignment = False
        Me.lblDonVi.Text = "Đơn vị"
        Me.lblDonVi.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'TopMargin
        '
        Me.TopMargin.HeightF = 16.0!
        Me.TopMargin.Name = "TopMargin"
        Me.TopMargin.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.TopMargin.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'BottomMargin
        '
        Me.BottomMargin.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.lblVersion})
        Me.BottomMargin.HeightF = 24.74999!
        Me.BottomMargin.Name = "BottomMargin"
        Me.BottomMargin.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.BottomMargin.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'lblVersion
        '
        Me.lblVersion.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.lblVersion.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblVersion.SizeF = New System.Drawing.SizeF(512.1671!, 23.0!)
        Me.lblVersion.StylePriority.UseFont = False
        Me.lblVersion.StylePriority.UseTextAlignment = False
        Me.lblVersion.Text = "lblVersion"
        Me.lblVersion.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'ReportHeader
        '
        Me.ReportHeader.HeightF = 0.0!
        Me.ReportHeader.Name = "ReportHeader"
        '
        'PageHeader
        '
        Me.PageHeader.HeightF = 0.0!
        Me.PageHeader.Name = "PageHeader"
        '
        'ReportFooter
        '
        Me.ReportFooter.HeightF = 0.0!
        Me.ReportFooter.Name = "ReportFooter"
        '
        'PageFooter
        '
        Me.PageFooter.HeightF = 0.0!
        Me.PageFooter.Name = "PageFooter"
        '
        'lblChandoan
        '
        Me.lblChandoan.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblChandoan.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 196.5229!)
        Me.lblChandoan.Name = "lblChandoan"
        Me.lblChandoan.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblChandoan.SizeF = New System.Drawing.SizeF(535.0001!, 23.0!)
        Me.lblChandoan.StylePriority.UseFont = False
        Me.lblChandoan.StylePriority.UseTextAlignment = False
        Me.lblChandoan.Text = "lblChandoan"
        Me.lblChandoan.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'rpKetQuaSieuAm
        '
        Me.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.Detail, Me.TopMargin, Me.BottomMargin, Me.ReportHeader, Me.PageHeader, Me.ReportFooter, Me.PageFooter})
        Me.Landscape = True
        Me.Margins = New System.Drawing.Printing.Margins(28, 26, 16, 25)
        Me.PageHeight = 827
        Me.PageWidth = 1169
        Me.PaperKind = System.Drawing.Printing.PaperKind.A4
        Me.ScriptLanguage = DevExpress.XtraReports.ScriptLanguage.VisualBasic
        Me.Version = "14.2"
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub
    Friend WithEvents Detail As DevExpress.XtraReports.UI.DetailBand
    Friend WithEvents TopMargin As DevExpress.XtraReports.UI.TopMarginBand
    Friend WithEvents BottomMargin As DevExpress.XtraReports.UI.BottomMarginBand
    Friend WithEvents ReportHeader As DevExpress.XtraReports.UI.ReportHeaderBand
    Friend WithEvents PageHeader As DevExpress.XtraReports.UI.PageHeaderBand
    Friend WithEvents ReportFooter As DevExpress.XtraReports.UI.ReportFooterBand
    Friend WithEvents PageFooter As DevExpress.XtraReports.UI.PageFooterBand
    Friend WithEvents lblDeNghi As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblKetLuan As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblDienThoai As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblDiaChi As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblGioiTinh As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblNgaySinh As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblHoTenBN As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblTenMau As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblTuade As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblSogan As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblHoTenBS As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblNgayin As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblBS As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents pic2 As DevExpress.XtraReports.UI.XRPictureBox
    Friend WithEvents pic1 As DevExpress.XtraReports.UI.XRPictureBox
    Friend WithEvents pn2 As DevExpress.XtraReports.UI.XRPanel
    Friend WithEvents pn1 As DevExpress.XtraReports.UI.XRPanel
    Friend WithEvents lblSoPhieu As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblDiachiDV As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblDonVi As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents plogo As DevExpress.XtraReports.UI.XRPictureBox
    Friend WithEvents lblDienthoaiDV As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblNgay As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblMaBN As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblVersion As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblChandoan As DevExpress.XtraReports.UI.XRLabel
End Class
