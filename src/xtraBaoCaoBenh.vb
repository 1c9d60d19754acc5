''' <summary>
''' Fills in the report's header and footer text just before it prints. It points the data source at
''' the shared connection string, applies the configured report font to the labels and tables, and
''' fills in the logo, unit name, address, phone, a place-and-date line and a version line from
''' shared settings.
''' </summary>
Public Class xtraBaoCaoBenh

    Private Sub SetFont()
        ' With an empty font name, every control keeps its designer font. The unit name and title
        ' are set two points larger than the rest.
        If ts_fontNamerp <> "" Then
            lblTenDV.Font = New Font(ts_fontNamerp, ts_fontsizerp + 2, FontStyle.Bold)
            lblDiaChi.Font = ts_myFontrp
            lblDienThoai.Font = ts_myFontrp
            lblTuaDe.Font = New Font(ts_fontNamerp, ts_fontsizerp + 2, FontStyle.Bold)
            lblNgayTK.Font = New Font(ts_fontNamerp, ts_fontsizerp, FontStyle.Italic)
            XrTable2.Font = New Font(ts_fontNamerp, ts_fontsizerp, FontStyle.Bold)
            XrTable1.Font = New Font(ts_fontNamerp, ts_fontsizerp, FontStyle.Regular)
            lblNgayIn.Font = New Font(ts_fontNamerp, ts_fontsizerp, FontStyle.Italic)
            lblLapBang.Font = New Font(ts_fontNamerp, ts_fontsizerp, FontStyle.Bold)
        End If
    End Sub
    Private Sub xtraBaoCaoBenh_BeforePrint(sender As Object, e As System.Drawing.Printing.PrintEventArgs) Handles Me.BeforePrint
        SqlDataSource1.Connection.ConnectionString = connectstring
        SetFont()
        Dim strngay As String
        Dim strThang As String
        ' Day and month are zero-padded to two digits, so the 5th becomes "05".
        If Now.Day < 10 Then
            strngay = "0" & Now.Day
        Else
            strngay = CStr(Now.Day)
        End If
        If Now.Month < 10 Then
            strThang = "0" & Now.Month
        Else
            strThang = CStr(Now.Month)
        End If
        Me.pLogo.ImageUrl = ts_pathlogo
        lblTenDV.Text = ts_tendonvi
        lblDiaChi.Text = ts_diachidonvi
        lblDienThoai.Text = ts_dienthoaidv
        lblNgayIn.Text = ts_diadanh & ", ngày " & strngay & " tháng " & strThang & " năm " & Now.Year
        ' Only the major and minor version parts are shown, so version 2.3 reads "2.3".
        lblVerSion.Text = "Phần mềm siêu âm " & ts_tenphanmem & " version " & String.Format("{0}.{1:0}", My.Application.Info.Version.Major, My.Application.Info.Version.Minor)
    End Sub

End Class
