''' <summary>
''' Styles a result report just before it prints, using report-wide settings held in variables
''' outside this class. When a report font name is set, labels get fonts built from that name and
''' base size, and colours built from ARGB setting groups. Then, in every case, flags grey out or
''' hide the patient code, slip number and date labels, the footer shows the version, and a logo
''' loads if a path is set.
''' </summary>
Public Class rpKetQuaCLS
 
    ''' <summary>
    ''' Runs on BeforePrint, so the fonts, colours and images set here are in place before the
    ''' report's pages are laid out.
    ''' </summary>
    Private Sub rpKetQuaCLS_BeforePrint(sender As Object, e As System.Drawing.Printing.PrintEventArgs) Handles Me.BeforePrint
        '---font chữ report
        If ts_fontNamerp <> "" Then
            ' Header unit name, title and form name use the base size plus two, e.g. base 10 gives
            ' 12-point bold.
            lblDonVi.Font = New System.Drawing.Font(ts_fontNamerp, ts_fontsizerp + 2, System.Drawing.FontStyle.Bold)
            ' Plain text labels share the single ts_myFontrp object rather than building a new
            ' font each.
            lblDiaChiDV.Font = ts_myFontrp
            lblDienThoaiDV.Font = ts_myFontrp
            lblThongtin.Font = New System.Drawing.Font(ts_fontNamerp, ts_fontsizerp, System.Drawing.FontStyle.Bold)

            lblKetQua.Font = New System.Drawing.Font(ts_fontNamerp, ts_fontsizerp, System.Drawing.FontStyle.Bold)

            lblMaBN.Font = New System.Drawing.Font(ts_fontNamerp, ts_fontsizerp, System.Drawing.FontStyle.Bold)
            lblSoPhieu.Font = New System.Drawing.Font(ts_fontNamerp, ts_fontsizerp, System.Drawing.FontStyle.Bold)
            lblNgay.Font = New System.Drawing.Font(ts_fontNamerp, ts_fontsizerp, System.Drawing.FontStyle.Bold)
            '--tua de

            lblTuade.Font = New System.Drawing.Font(ts_fontNamerp, ts_fontsizerp + 2, System.Drawing.FontStyle.Bold)
            ' Color.FromArgb takes alpha, red, green, blue in that order; each must be 0 to 255,
            ' or it throws ArgumentException and printing stops here.
            lblTuade.ForeColor = Color.FromArgb(ts_colortieudeA, ts_colortieudeR, ts_colortieudeG, ts_colortieudeB)
            '--ten phieu
            lblTenMau.Font = New System.Drawing.Font(ts_fontNamerp, ts_fontsizerp + 2, System.Drawing.FontStyle.Bold)
            lblTenMau.ForeColor = Color.FromArgb(ts_colortenphieuA, ts_colortenphieuR, ts_colortenphieuG, ts_colortenphieuB)

            '--ten bệnh nhân
            lblHoTenBN.Font = New System.Drawing.Font(ts_fontNamerp, ts_fontsizerp, System.Drawing.FontStyle.Bold)
            ' All patient detail labels use the same patient colour group, so changing one setting
            ' recolours the whole block.
            lblHoTenBN.ForeColor = Color.FromArgb(ts_colorbnA, ts_colorbnR, ts_colorbnG, ts_colorbnB)
            lblNgaySinh.Font = ts_myFontrp
            lblNgaySinh.ForeColor = Color.FromArgb(ts_colorbnA, ts_colorbnR, ts_colorbnG, ts_colorbnB)
            lblGioiTinh.Font = ts_myFontrp
            lblGioiTinh.ForeColor = Color.FromArgb(ts_colorbnA, ts_colorbnR, ts_colorbnG, ts_colorbnB)
            lblDiaChi.Font = ts_myFontrp
            lblDiaChi.ForeColor = Color.FromArgb(ts_colorbnA, ts_colorbnR, ts_colorbnG, ts_colorbnB)
            lblDienThoai.Font = ts_myFontrp
            lblDienThoai.ForeColor = Color.FromArgb(ts_colorbnA, ts_colorbnR, ts_colorbnG, ts_colorbnB)
            '--chan doan
            lblChandoan.Font = New System.Drawing.Font(ts_fontNamerp, ts_fontsizerp, System.Drawing.FontStyle.Bold)
            lblChandoan.ForeColor = Color.FromArgb(ts_colorketluanA, ts_colorketluanR, ts_colorketluanG, ts_colorketluanB)

            '--detail--- ket qua
            lblMoTa.Font = New System.Drawing.Font(ts_fontNamerp, ts_fontsizerp, System.Drawing.FontStyle.Bold)
            lblMoTa.ForeColor = Color.FromArgb(ts_colordetailA, ts_colordetailR, ts_colordetailG, ts_colordetailB)

            lblDienGiai.Font = ts_myFontrp
            lblDienGiai.ForeColor = Color.FromArgb(ts_colordetailA, ts_colordetailR, ts_colordetailG, ts_colordetailB)
            '--ket luan
            lblKetLuan.Font = New System.Drawing.Font(ts_fontNamerp, ts_fontsizerp, System.Drawing.FontStyle.Bold)
            lblKetLuan.ForeColor = Color.FromArgb(ts_colorketluanA, ts_colorketluanR, ts_colorketluanG, ts_colorketluanB)

            lblDeNghi.Font = ts_myFontrp
            lblDeNghi.ForeColor = Color.FromArgb(ts_colorketluanA, ts_colorketluanR, ts_colorketluanG, ts_colorketluanB)
            ' The print date is the only italic label; the signing doctor labels share their own
            ' colour group.
            lblNgayin.Font = New System.Drawing.Font(ts_fontNamerp, ts_fontsizerp, System.Drawing.FontStyle.Italic)
            lblBS.Font = New System.Drawing.Font(ts_fontNamerp, ts_fontsizerp, System.Drawing.FontStyle.Bold)
            lblBS.ForeColor = Color.FromArgb(ts_colorbsA, ts_colorbsR, ts_colorbsG, ts_colorbsB)
            lblHoTenBS.Font = New System.Drawing.Font(ts_fontNamerp, ts_fontsizerp, System.Drawing.FontStyle.Bold)
            lblHoTenBS.ForeColor = Color.FromArgb(ts_colorbsA, ts_colorbsR, ts_colorbsG, ts_colorbsB)
        End If
        '--an so phieu in
        If ts_mosophieurp = 1 Then
            Me.lblMaBN.ForeColor = Color.Gainsboro
            Me.lblSoPhieu.ForeColor = Color.Gainsboro
            Me.lblNgay.ForeColor = Color.Gainsboro
        End If
        If ts_ansophieurp = 1 Then
            Me.lblMaBN.Visible = False
            Me.lblSoPhieu.Visible = False
            Me.lblNgay.Visible = False
        End If
        lblVersion.Text = "Phần mềm " + ts_tenphanmem + " version: " + String.Format("{0}.{1:0}", My.Application.Info.Version.Major, My.Application.Info.Version.Minor)
        ' The logo loads only when a path is configured; otherwise the picture box keeps its
        ' designer image.
        If ts_pathlogo <> "" Then
            ' FromFile throws if the file is missing or not an image; it reads the file into a
            ' copy and closes it, so the file is not kept open while the image is in use.
            plogo.Image = AForge.Imaging.Image.FromFile(ts_pathlogo)
        End If
    End Sub
End Class
