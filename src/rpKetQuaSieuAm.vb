' Just before this DevExpress report prints, it restyles its labels' fonts, visibility and
' colours, writes the application version into a label and can replace the logo, all from ts_
' settings read at that moment. A single BeforePrint handler does all of this, so the settings in
' force when printing starts are the ones applied.
Imports DevExpress.XtraReports.UI


Partial Public Class rpKetQuaSieuAm


    Private Sub rpKetQuaSieuAm_BeforePrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles Me.BeforePrint
        ' An empty font name keeps every designer font. Otherwise headings get bold at the base
        ' size plus 2, key fields get bold at the base size, and the rest share ts_myFontrp. With
        ' a base size of 10, headings print at 12.
        If ts_fontNamerp <> "" Then
            lblDonVi.Font = New Font(ts_fontNamerp, ts_fontsizerp + 2, FontStyle.Bold)
            lblDiachiDV.Font = ts_myFontrp
            lblDienthoaiDV.Font = ts_myFontrp

            lblTuade.Font = New Font(ts_fontNamerp, ts_fontsizerp + 2, FontStyle.Bold)

            lblMaBN.Font = New Font(ts_fontNamerp, ts_fontsizerp, FontStyle.Bold)
            lblSoPhieu.Font = New Font(ts_fontNamerp, ts_fontsizerp, FontStyle.Bold)
            lblNgay.Font = New Font(ts_fontNamerp, ts_fontsizerp, FontStyle.Bold)

            lblTenMau.Font = New Font(ts_fontNamerp, ts_fontsizerp + 2, FontStyle.Bold)

            lblHoTenBN.Font = New Font(ts_fontNamerp, ts_fontsizerp, FontStyle.Bold)
            lblNgaySinh.Font = ts_myFontrp
            lblGioiTinh.Font = ts_myFontrp
            lblDiaChi.Font = ts_myFontrp
            lblDienThoai.Font = ts_myFontrp

            lblChandoan.Font = New Font(ts_fontNamerp, ts_fontsizerp, FontStyle.Bold)
            lblKetLuan.Font = New Font(ts_fontNamerp, ts_fontsizerp, FontStyle.Bold)
            lblDeNghi.Font = ts_myFontrp
            lblSogan.Font = New Font(ts_fontNamerp, ts_fontsizerp, FontStyle.Bold)

            lblNgayin.Font = New Font(ts_fontNamerp, ts_fontsizerp, FontStyle.Italic)

            lblBS.Font = New Font(ts_fontNamerp, ts_fontsizerp, FontStyle.Bold)
            lblHoTenBS.Font = New Font(ts_fontNamerp, ts_fontsizerp, FontStyle.Bold)

        End If

        ' Only the value 1 shows this label; any other value hides it.
        If ts_sogan4d = 1 Then
            lblSogan.Visible = True
        Else
            lblSogan.Visible = False
        End If

        ' If both this flag and ts_ansophieurp are 1, the labels are greyed and then hidden, so
        ' hiding wins.
        If ts_mosophieurp = 1 Then
            lblMaBN.ForeColor = Color.Gainsboro
            lblSoPhieu.ForeColor = Color.Gainsboro
            lblNgay.ForeColor = Color.Gainsboro
        End If

        If ts_ansophieurp = 1 Then
            lblMaBN.Visible = False
            lblSoPhieu.Visible = False
            lblNgay.Visible = False
        End If

        lblVersion.Text = "Phần mềm " & ts_tenphanmem & " version: " & String.Format("{0}.{1:0}", My.Application.Info.Version.Major, My.Application.Info.Version.Minor)


        ' An empty path keeps the designer logo. Image.FromFile throws if the file is missing or
        ' is not a readable image; it reads the file into a copy and does not keep it open.
        If ts_pathlogo <> "" Then
            plogo.Image = AForge.Imaging.Image.FromFile(ts_pathlogo)
        End If

    End Sub

End Class
