<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class rpKetQuaCLS
    Inherits DevExpress.XtraReports.UI.XtraReport

    'XtraReport overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Report Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Report Designer
    'It can be modified using the Report Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(rpKetQuaCLS))
        Dim MsSqlConnectionParameters1 As DevExpress.DataAccess.ConnectionParameters.MsSqlConnectionParameters = New DevExpress.DataAccess.ConnectionParameters.MsSqlConnectionParameters()
        Dim CustomSqlQuery1 As DevExpress.DataAccess.Sql.CustomSqlQuery = New DevExpress.DataAccess.Sql.CustomSqlQuery()
        Me.Detail = New DevExpress.XtraReports.UI.DetailBand()
        Me.XrTable1 = New DevExpress.XtraReports.UI.XRTable()
        Me.XrTableRow1 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.lblMoTa = New DevExpress.XtraReports.UI.XRTableCell()
        Me.lblDienGiai = New DevExpress.XtraReports.UI.XRTableCell()
        Me.lblDonVi = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblDiaChiDV = New DevExpress.XtraReports.UI.XRLabel()
        Me.plogo = New DevExpress.XtraReports.UI.XRPictureBox()
        Me.lblDienThoaiDV = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblSoPhieu = New DevExpress.XtraReports.UI.XRLabel()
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
        Me.TopMargin = New DevExpress.XtraReports.UI.TopMarginBand()
        Me.BottomMargin = New DevExpress.XtraReports.UI.BottomMarginBand()
        Me.lblVersion = New DevExpress.XtraReports.UI.XRLabel()
        Me.ReportHeader = New DevExpress.XtraReports.UI.ReportHeaderBand()
        Me.lblNgay = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblThongtin = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblKetQua = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblMaBN = New DevExpress.XtraReports.UI.XRLabel()
        Me.PageHeader = New DevExpress.XtraReports.UI.PageHeaderBand()
        Me.ReportFooter = New DevExpress.XtraReports.UI.ReportFooterBand()
        Me.PageFooter = New DevExpress.XtraReports.UI.PageFooterBand()
        Me.SqlDataSource1 = New DevExpress.DataAccess.Sql.SqlDataSource()
        Me.lblChandoan = New DevExpress.XtraReports.UI.XRLabel()
        CType(Me.XrTable1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'Detail
        '
        Me.Detail.BorderWidth = 2.0!
        Me.Detail.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrTable1})
        Me.Detail.HeightF = 30.20833!
        Me.Detail.Name = "Detail"
        Me.Detail.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.Detail.StylePriority.UseBorderWidth = False
        Me.Detail.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'XrTable1
        '
        Me.XrTable1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrTable1.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.XrTable1.Name = "XrTable1"
        Me.XrTable1.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow1})
        Me.XrTable1.SizeF = New System.Drawing.SizeF(757.9996!, 30.20833!)
        Me.XrTable1.StylePriority.UseFont = False
        Me.XrTable1.StylePriority.UseTextAlignment = False
        Me.XrTable1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrTableRow1
        '
        Me.XrTableRow1.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.lblMoTa, Me.lblDienGiai})
        Me.XrTableRow1.Name = "XrTableRow1"
        Me.XrTableRow1.Weight = 1.0R
        '
        'lblMoTa
        '
        Me.lblMoTa.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "CustomSqlQuery.tenmota")})
        Me.lblMoTa.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblMoTa.Name = "lblMoTa"
        Me.lblMoTa.StylePriority.UseFont = False
        Me.lblMoTa.Weight = 0.78836836750592746R
        '
        'lblDienGiai
        '
        Me.lblDienGiai.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "CustomSqlQuery.diengiai")})
        Me.lblDienGiai.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDienGiai.Name = "lblDienGiai"
        Me.lblDienGiai.StylePriority.UseFont = False
        Me.lblDienGiai.Weight = 1.2116316324940726R
        '
        'lblDonVi
        '
        Me.lblDonVi.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDonVi.ForeColor = System.Drawing.Color.Blue
        Me.lblDonVi.LocationFloat = New DevExpress.Utils.PointFloat(70.33326!, 0.0!)
        Me.lblDonVi.Name = "lblDonVi"
        Me.lblDonVi.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblDonVi.SizeF = New System.Drawing.SizeF(464.6667!, 23.0!)
        Me.lblDonVi.StylePriority.UseFont = False
        Me.lblDonVi.StylePriority.UseForeColor = False
        Me.lblDonVi.StylePriority.UseTextAlignment = False
        Me.lblDonVi.Text = "Đơn vị"
        Me.lblDonVi.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'lblDiaChiDV
        '
        Me.lblDiaChiDV.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDiaChiDV.ForeColor = System.Drawing.Color.Red
        Me.lblDiaChiDV.LocationFloat = New DevExpress.Utils.PointFloat(70.33326!, 23.00002!)
        Me.lblDiaChiDV.Name = "lblDiaChiDV"
        Me.lblDiaChiDV.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblDiaChiDV.SizeF = New System.Drawing.SizeF(464.6667!, 23.0!)
        Me.lblDiaChiDV.StylePriority.UseFont = False
        Me.lblDiaChiDV.StylePriority.UseForeColor = False
        Me.lblDiaChiDV.StylePriority.UseTextAlignment = False
        Me.lblDiaChiDV.Text = "Địa chỉ"
        Me.lblDiaChiDV.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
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
        'lblDienThoaiDV
        '
        Me.lblDienThoaiDV.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDienThoaiDV.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblDienThoaiDV.LocationFloat = New DevExpress.Utils.PointFloat(70.33332!, 45.99991!)
        Me.lblDienThoaiDV.Name = "lblDienThoaiDV"
        Me.lblDienThoaiDV.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblDienThoaiDV.SizeF = New System.Drawing.SizeF(464.6667!, 23.0!)
        Me.lblDienThoaiDV.StylePriority.UseFont = False
        Me.lblDienThoaiDV.StylePriority.UseForeColor = False
        Me.lblDienThoaiDV.StylePriority.UseTextAlignment = False
        Me.lblDienThoaiDV.Text = "Điện thoại"
        Me.lblDienThoaiDV.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'lblSoPhieu
        '
        Me.lblSoPhieu.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblSoPhieu.ForeColor = System.Drawing.Color.Black
        Me.lblSoPhieu.LocationFloat = New DevExpress.Utils.PointFloat(561.0415!, 23.00002!)
        Me.lblSoPhieu.Name = "lblSoPhieu"
        Me.lblSoPhieu.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblSoPhieu.SizeF = New System.Drawing.SizeF(206.9581!, 23.0!)
        Me.lblSoPhieu.StylePriority.UseFont = False
        Me.lblSoPhieu.StylePriority.UseForeColor = False
        Me.lblSoPhieu.StylePriority.UseTextAlignment = False
        Me.lblSoPhieu.Text = "lblSoPhieu"
        Me.lblSoPhieu.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'lblHoTenBS
        '
        Me.lblHoTenBS.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.lblHoTenBS.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblHoTenBS.LocationFloat = New DevExpress.Utils.PointFloat(479.7914!, 228.7084!)
        Me.lblHoTenBS.Name = "lblHoTenBS"
        Me.lblHoTenBS.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblHoTenBS.SizeF = New System.Drawing.SizeF(255.9166!, 23.0!)
        Me.lblHoTenBS.StylePriority.UseBorders = False
        Me.lblHoTenBS.StylePriority.UseFont = False
        Me.lblHoTenBS.StylePriority.UseTextAlignment = False
        Me.lblHoTenBS.Text = "lblHoTenBS"
        Me.lblHoTenBS.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'lblNgayin
        '
        Me.lblNgayin.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Italic)
        Me.lblNgayin.LocationFloat = New DevExpress.Utils.PointFloat(434.9998!, 75.1667!)
        Me.lblNgayin.Name = "lblNgayin"
        Me.lblNgayin.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblNgayin.SizeF = New System.Drawing.SizeF(332.9999!, 23.0!)
        Me.lblNgayin.StylePriority.UseFont = False
        Me.lblNgayin.StylePriority.UseTextAlignment = False
        Me.lblNgayin.Text = "lblNgayin"
        Me.lblNgayin.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'lblBS
        '
        Me.lblBS.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblBS.LocationFloat = New DevExpress.Utils.PointFloat(479.7915!, 98.16666!)
        Me.lblBS.Name = "lblBS"
        Me.lblBS.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblBS.SizeF = New System.Drawing.SizeF(255.9165!, 23.0!)
        Me.lblBS.StylePriority.UseFont = False
        Me.lblBS.StylePriority.UseTextAlignment = False
        Me.lblBS.Text = "PHỤ TRÁCH CHUYÊN MÔN"
        Me.lblBS.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'pic2
        '
        Me.pic2.BorderColor = System.Drawing.Color.Red
        Me.pic2.Borders = DevExpress.XtraPrinting.BorderSide.All
        Me.pic2.LocationFloat = New DevExpress.Utils.PointFloat(10.00001!, 121.0!)
        Me.pic2.Name = "pic2"
        Me.pic2.SizeF = New System.Drawing.SizeF(177.0833!, 130.7084!)
        Me.pic2.Sizing = DevExpress.XtraPrinting.ImageSizeMode.StretchImage
        Me.pic2.StylePriority.UseBorderColor = False
        Me.pic2.StylePriority.UseBorders = False
        '
        'pic1
        '
        Me.pic1.BorderColor = System.Drawing.Color.Red
        Me.pic1.Borders = DevExpress.XtraPrinting.BorderSide.All
        Me.pic1.LocationFloat = New DevExpress.Utils.PointFloat(267.2914!, 121.0!)
        Me.pic1.Name = "pic1"
        Me.pic1.SizeF = New System.Drawing.SizeF(173.9583!, 130.7084!)
        Me.pic1.Sizing = DevExpress.XtraPrinting.ImageSizeMode.StretchImage
        Me.pic1.StylePriority.UseBorderColor = False
        Me.pic1.StylePriority.UseBorders = False
        '
        'lblDeNghi
        '
        Me.lblDeNghi.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.lblDeNghi.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 38.62502!)
        Me.lblDeNghi.Name = "lblDeNghi"
        Me.lblDeNghi.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblDeNghi.SizeF = New System.Drawing.SizeF(767.9998!, 23.0!)
        Me.lblDeNghi.StylePriority.UseFont = False
        Me.lblDeNghi.StylePriority.UseTextAlignment = False
        Me.lblDeNghi.Text = "lblDeNghi"
        Me.lblDeNghi.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleJustify
        '
        'lblKetLuan
        '
        Me.lblKetLuan.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblKetLuan.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 15.625!)
        Me.lblKetLuan.Name = "lblKetLuan"
        Me.lblKetLuan.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblKetLuan.SizeF = New System.Drawing.SizeF(767.9998!, 23.0!)
        Me.lblKetLuan.StylePriority.UseFont = False
        Me.lblKetLuan.StylePriority.UseTextAlignment = False
        Me.lblKetLuan.Text = "lblKetLuan"
        Me.lblKetLuan.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleJustify
        '
        'lblDienThoai
        '
        Me.lblDienThoai.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.lblDienThoai.LocationFloat = New DevExpress.Utils.PointFloat(551.0416!, 213.4208!)
        Me.lblDienThoai.Name = "lblDienThoai"
        Me.lblDienThoai.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblDienThoai.SizeF = New System.Drawing.SizeF(206.9584!, 23.0!)
        Me.lblDienThoai.StylePriority.UseFont = False
        Me.lblDienThoai.StylePriority.UseTextAlignment = False
        Me.lblDienThoai.Text = "lblDienThoai"
        Me.lblDienThoai.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'lblDiaChi
        '
        Me.lblDiaChi.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDiaChi.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 213.4208!)
        Me.lblDiaChi.Name = "lblDiaChi"
        Me.lblDiaChi.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblDiaChi.SizeF = New System.Drawing.SizeF(551.0416!, 23.0!)
        Me.lblDiaChi.StylePriority.UseFont = False
        Me.lblDiaChi.StylePriority.UseTextAlignment = False
        Me.lblDiaChi.Text = "lblDiaChi"
        Me.lblDiaChi.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'lblGioiTinh
        '
        Me.lblGioiTinh.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.lblGioiTinh.LocationFloat = New DevExpress.Utils.PointFloat(586.4582!, 190.4206!)
        Me.lblGioiTinh.Name = "lblGioiTinh"
        Me.lblGioiTinh.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblGioiTinh.SizeF = New System.Drawing.SizeF(171.5417!, 23.0!)
        Me.lblGioiTinh.StylePriority.UseFont = False
        Me.lblGioiTinh.StylePriority.UseTextAlignment = False
        Me.lblGioiTinh.Text = "lblGioiTinh"
        Me.lblGioiTinh.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'lblNgaySinh
        '
        Me.lblNgaySinh.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.lblNgaySinh.LocationFloat = New DevExpress.Utils.PointFloat(387.4999!, 190.4206!)
        Me.lblNgaySinh.Name = "lblNgaySinh"
        Me.lblNgaySinh.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblNgaySinh.SizeF = New System.Drawing.SizeF(198.9583!, 23.00002!)
        Me.lblNgaySinh.StylePriority.UseFont = False
        Me.lblNgaySinh.StylePriority.UseTextAlignment = False
        Me.lblNgaySinh.Text = "lblNgaySinh"
        Me.lblNgaySinh.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'lblHoTenBN
        '
        Me.lblHoTenBN.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblHoTenBN.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 190.4206!)
        Me.lblHoTenBN.Name = "lblHoTenBN"
        Me.lblHoTenBN.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblHoTenBN.SizeF = New System.Drawing.SizeF(387.5!, 23.00001!)
        Me.lblHoTenBN.StylePriority.UseFont = False
        Me.lblHoTenBN.StylePriority.UseTextAlignment = False
        Me.lblHoTenBN.Text = "lblHoTenBN"
        Me.lblHoTenBN.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'lblTenMau
        '
        Me.lblTenMau.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.lblTenMau.LocationFloat = New DevExpress.Utils.PointFloat(102.0831!, 119.9584!)
        Me.lblTenMau.Name = "lblTenMau"
        Me.lblTenMau.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblTenMau.SizeF = New System.Drawing.SizeF(545.8336!, 23.00001!)
        Me.lblTenMau.StylePriority.UseFont = False
        Me.lblTenMau.StylePriority.UseTextAlignment = False
        Me.lblTenMau.Text = "lblTenMau"
        Me.lblTenMau.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'lblTuade
        '
        Me.lblTuade.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.lblTuade.LocationFloat = New DevExpress.Utils.PointFloat(102.0831!, 96.95835!)
        Me.lblTuade.Name = "lblTuade"
        Me.lblTuade.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblTuade.SizeF = New System.Drawing.SizeF(545.8336!, 23.0!)
        Me.lblTuade.StylePriority.UseFont = False
        Me.lblTuade.StylePriority.UseTextAlignment = False
        Me.lblTuade.Text = "lblTuade"
        Me.lblTuade.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'TopMargin
        '
        Me.TopMargin.HeightF = 25.0!
        Me.TopMargin.Name = "TopMargin"
        Me.TopMargin.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.TopMargin.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'BottomMargin
        '
        Me.BottomMargin.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.lblVersion})
        Me.BottomMargin.HeightF = 23.0!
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
        Me.ReportHeader.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.lblChandoan, Me.lblDonVi, Me.plogo, Me.lblDiaChiDV, Me.lblDienThoaiDV, Me.lblTuade, Me.lblDiaChi, Me.lblGioiTinh, Me.lblHoTenBN, Me.lblNgaySinh, Me.lblSoPhieu, Me.lblTenMau, Me.lblDienThoai, Me.lblNgay, Me.lblThongtin, Me.lblKetQua, Me.lblMaBN})
        Me.ReportHeader.HeightF = 302.2123!
        Me.ReportHeader.Name = "ReportHeader"
        '
        'lblNgay
        '
        Me.lblNgay.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblNgay.ForeColor = System.Drawing.Color.Black
        Me.lblNgay.LocationFloat = New DevExpress.Utils.PointFloat(561.0415!, 46.0!)
        Me.lblNgay.Name = "lblNgay"
        Me.lblNgay.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblNgay.SizeF = New System.Drawing.SizeF(206.9581!, 23.0!)
        Me.lblNgay.StylePriority.UseFont = False
        Me.lblNgay.StylePriority.UseForeColor = False
        Me.lblNgay.StylePriority.UseTextAlignment = False
        Me.lblNgay.Text = "lblNgay"
        Me.lblNgay.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'lblThongtin
        '
        Me.lblThongtin.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblThongtin.ForeColor = System.Drawing.Color.Red
        Me.lblThongtin.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 157.9167!)
        Me.lblThongtin.Name = "lblThongtin"
        Me.lblThongtin.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblThongtin.SizeF = New System.Drawing.SizeF(387.5!, 23.00001!)
        Me.lblThongtin.StylePriority.UseFont = False
        Me.lblThongtin.StylePriority.UseForeColor = False
        Me.lblThongtin.StylePriority.UseTextAlignment = False
        Me.lblThongtin.Text = "I. Thông tin bệnh nhân"
        Me.lblThongtin.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'lblKetQua
        '
        Me.lblKetQua.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblKetQua.ForeColor = System.Drawing.Color.Red
        Me.lblKetQua.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 269.2123!)
        Me.lblKetQua.Name = "lblKetQua"
        Me.lblKetQua.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblKetQua.SizeF = New System.Drawing.SizeF(387.5!, 23.00001!)
        Me.lblKetQua.StylePriority.UseFont = False
        Me.lblKetQua.StylePriority.UseForeColor = False
        Me.lblKetQua.StylePriority.UseTextAlignment = False
        Me.lblKetQua.Text = "II. Kết quả cận lâm sàng"
        Me.lblKetQua.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'lblMaBN
        '
        Me.lblMaBN.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblMaBN.ForeColor = System.Drawing.Color.Black
        Me.lblMaBN.LocationFloat = New DevExpress.Utils.PointFloat(561.0416!, 0.0!)
        Me.lblMaBN.Name = "lblMaBN"
        Me.lblMaBN.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblMaBN.SizeF = New System.Drawing.SizeF(206.9581!, 23.0!)
        Me.lblMaBN.StylePriority.UseFont = False
        Me.lblMaBN.StylePriority.UseForeColor = False
        Me.lblMaBN.StylePriority.UseTextAlignment = False
        Me.lblMaBN.Text = "Mã BN"
        Me.lblMaBN.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'PageHeader
        '
        Me.PageHeader.HeightF = 0.0!
        Me.PageHeader.Name = "PageHeader"
        '
        'ReportFooter
        '
        Me.ReportFooter.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.pic2, Me.pic1, Me.lblHoTenBS, Me.lblBS, Me.lblNgayin, Me.lblKetLuan, Me.lblDeNghi})
        Me.ReportFooter.HeightF = 251.7084!
        Me.ReportFooter.Name = "ReportFooter"
        '
        'PageFooter
        '
        Me.PageFooter.HeightF = 0.0!
        Me.PageFooter.Name = "PageFooter"
        '
        'SqlDataSource1
        '
        Me.SqlDataSource1.ConnectionName = "localhost_meltetiaConnection"
        MsSqlConnectionParameters1.AuthorizationType = DevExpress.DataAccess.ConnectionParameters.MsSqlAuthorizationType.SqlServer
        MsSqlConnectionParameters1.DatabaseName = "meltetia"
        MsSqlConnectionParameters1.ServerName = "localhost"
        Me.SqlDataSource1.ConnectionParameters = MsSqlConnectionParameters1
        Me.SqlDataSource1.Name = "SqlDataSource1"
        CustomSqlQuery1.Name = "CustomSqlQuery"
        CustomSqlQuery1.Sql = "SELECT tenmota, diengiai FROM dbo.tbl_ctkqsieuam ORDER BY stt"
        Me.SqlDataSource1.Queries.AddRange(New DevExpress.DataAccess.Sql.SqlQuery() {CustomSqlQuery1})
        Me.SqlDataSource1.ResultSchemaSerializable = resources.GetString("SqlDataSource1.ResultSchemaSerializable")
        '
        'lblChandoan
        '
        Me.lblChandoan.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblChandoan.ForeColor = System.Drawing.Color.Red
        Me.lblChandoan.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 236.4208!)
        Me.lblChandoan.Name = "lblChandoan"
        Me.lblChandoan.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblChandoan.SizeF = New System.Drawing.SizeF(758.0!, 23.00002!)
        Me.lblChandoan.StylePriority.UseFont = False
        Me.lblChandoan.StylePriority.UseForeColor = False
        Me.lblChandoan.StylePriority.UseTextAlignment = False
        Me.lblChandoan.Text = "Chẩn đoán"
        Me.lblChandoan.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'rpKetQuaCLS
        '
        Me.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.Detail, Me.TopMargin, Me.BottomMargin, Me.ReportHeader, Me.PageHeader, Me.ReportFooter, Me.PageFooter})
        Me.ComponentStorage.Add(Me.SqlDataSource1)
        Me.DataMember = "CustomSqlQuery"
        Me.DataSource = Me.SqlDataSource1
        Me.Margins = New System.Drawing.Printing.Margins(34, 25, 25, 23)
        Me.PageHeight = 1169
        Me.PageWidth = 827
        Me.PaperKind = System.Drawing.Printing.PaperKind.A4
        Me.ScriptLanguage = DevExpress.XtraReports.ScriptLanguage.VisualBasic
        Me.Version = "14.2"
        CType(Me.XrTable1, System.ComponentModel.ISupportInitialize).EndInit()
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
    Friend WithEvents lblHoTenBS As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblNgayin As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblBS As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents pic2 As DevExpress.XtraReports.UI.XRPictureBox
    Friend WithEvents pic1 As DevExpress.XtraReports.UI.XRPictureBox
    Friend WithEvents lblSoPhieu As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblDonVi As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblDiaChiDV As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents plogo As DevExpress.XtraReports.UI.XRPictureBox
    Friend WithEvents lblDienThoaiDV As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrTable1 As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents XrTableRow1 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents lblMoTa As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents lblDienGiai As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents SqlDataSource1 As DevExpress.DataAccess.Sql.SqlDataSource
    Friend WithEvents lblVersion As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblNgay As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblKetQua As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblThongtin As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblMaBN As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblChandoan As DevExpress.XtraReports.UI.XRLabel
End Class
