Imports System.IO
Imports wspeldedex
Imports DevExpress.XtraReports.UI

' Printing: a saved sheet's landscape and portrait results from frmSieuAm, and frmThongKeBenh's
' statistics, each shown in frmIn as an MDI child of frmMain (whose default instance is made but
' never shown, so its start does not run).
Public Class PrintingTests
    Private ReadOnly cls As New ClsDuLieu

    ' A database with a doctor, a template, patient 00001 and his saved sheet 01 (chosen images
    ' flagged by chon, files _01 red, _02 blue, _03 lime), the settings loaded as frmMain's start
    ' does, after the given tbl_config values are written as frmCauHinh writes them.
    Private Sub SavedSheet(chon As String, ParamArray config As String())
        ' Config arguments come in (macf, gt) pairs and are written before LoadConfig reads them.
        ' The chon argument is pasted as the four chonhinh flags of the sheet insert.
        NewDatabase()
        BehindLicenceCheck()
        For i = 0 To config.Length - 1 Step 2
            cls.ExeCuteNonquery("update tbl_config set gt=N'" & config(i + 1) & "' where macf='" & config(i) & "'")
        Next
        ' ts_pathhinh is needed now to write the images, and DocThamSo reads the same value back
        ' from tbl_thamso.
        ts_pathhinh = Path.Combine(Root, "hinh" & databasename)
        Directory.CreateDirectory(ts_pathhinh)
        cls.ExeCuteNonquery("update tbl_thamso set giatri=N'" & ts_pathhinh & "' where mats='duongdanluuhinh'")
        cls.LoadConfig() : cls.DocThamSo()
        ts_myFont = New Font(ts_fontName, ts_fontsize) : ts_myFontrp = New Font(ts_fontNamerp, ts_fontsizerp)
        cls.ExeCuteNonquery("insert into tbl_bacsi values('01',N'Trần Thị Bình')")
        cls.ExeCuteNonquery("insert into tbl_mausieuam values('01',N'Siêu âm bụng',N'Bình thường',N'Không')")
        cls.ExeCuteNonquery("insert into tbl_benhnhan values(N'00001',N'Nguyễn Văn An',40,N'Gò Quao',N'Nam',N'0901',N'',N't',N'',N'Làm ruộng',N'Kinh')")
        cls.ExeCuteNonquery("insert into tbl_phieusieuam values('01','00001','2026/3/15 9:5:4','01',N'Gan nhiễm mỡ',N'Ăn nhạt',N'','01','01_01.jpg','01_02.jpg','01_03.jpg',''," & chon & ",N'Đau bụng')")
        ' Each finding is a triple of name, description and column count. The loop inserts it with
        ' mamota "0" plus i and order i, giving column counts 2, 2 and 1.
        Dim lines = {"Thận phải", "Không sỏi", "2", "Thận trái", "Có sỏi", "2", "Gan", "Kích thước bình thường", "1"}
        For i = 0 To 2
            cls.ExeCuteNonquery("insert into tbl_chitietphieusieuam values('0" & i & "',N'" & lines(3 * i) & "',N'" & lines(3 * i + 1) & "','01'," & i & "," & lines(3 * i + 2) & ")")
        Next
        SaveImage(ts_pathhinh & "\01_01.jpg", Color.Red) : SaveImage(ts_pathhinh & "\01_02.jpg", Color.Blue) : SaveImage(ts_pathhinh & "\01_03.jpg", Color.Lime)
        ' The patient and sheet are typed into frmDangKy's default instance, which frmSieuAm reads
        ' when it opens. ts_bienchon "sieuamcu" makes it open the saved sheet.
        Dim dk = wspeldedex.My.MyProject.Forms.frmDangKy
        dk.txtMaBN.Text = "00001" : dk.txtHoTen.Text = "Nguyễn Văn An" : dk.txtTuoi.Text = "40" : dk.cobGT.Text = "Nam"
        dk.txtDiachi.Text = "Gò Quao" : dk.txtDienThoai.Text = "0901" : dk.txtSP.Text = "01" : dk.dNgaylap.EditValue = New Date(2026, 3, 15)
        ts_bienchon = "sieuamcu"
    End Sub

    Private Shared Sub SaveImage(file As String, c As Color)
        ' A solid 64 by 48 JPEG of one colour, so its presence on the page can be measured by
        ' counting pixels of that colour.
        Using b As New Bitmap(64, 48), g = Graphics.FromImage(b)
            g.Clear(c) : b.Save(file, Imaging.ImageFormat.Jpeg)
        End Using
    End Sub

    ' The report of the one preview open in frmMain, checked to be its MDI child.
    Private Shared Function Preview() As XtraReport
        ' Single fails when no preview or more than one preview is open, so every print check must
        ' leave exactly one frmIn child.
        Dim f = wspeldedex.My.MyProject.Forms.frmMain.MdiChildren.OfType(Of frmIn)().Single()
        Assert.Same(wspeldedex.My.MyProject.Forms.frmMain, f.MdiParent)
        Return CType(f.DocumentViewer1.DocumentSource, XtraReport)
    End Function

    ''' <summary>
    ''' Closes any previews left open, so the next Preview call finds only the new one.
    ''' </summary>
    Private Shared Sub ClosePreviews()
        For Each f In wspeldedex.My.MyProject.Forms.frmMain.MdiChildren.OfType(Of frmIn)().ToList()
            f.Close() : f.Dispose()
        Next
    End Sub

    ' Sampled pixels of the page near the colour c.
    Private Shared Function Pixels(p As ReportPage, c As Color) As Integer
        ' Every second pixel in each direction is sampled, which is a quarter of the page. A pixel
        ' counts when the summed channel differences from c are below 60. For example, a
        ' JPEG-shifted blue (10,5,240) differs by 10+5+15=30 and is counted.
        Dim n = 0
        For x = 0 To p.Image.Width - 1 Step 2
            For y = 0 To p.Image.Height - 1 Step 2
                Dim q = p.Image.GetPixel(x, y)
                If Math.Abs(CInt(q.R) - c.R) + Math.Abs(CInt(q.G) - c.G) + Math.Abs(CInt(q.B) - c.B) < 60 Then n += 1
            Next
        Next
        Return n
    End Function

    ' Opens the saved sheet as frmDangKy's Xem kết quả does (it opens for editing), leaves the
    ' editing with Bỏ qua and clicks a print button.
    Private Function PrintSheet(button As Func(Of frmSieuAm, Button)) As frmSieuAm
        ' The sheet opens for editing, so Bỏ qua leaves editing before the print button is
        ' clicked. No box may appear along the way.
        ClosePreviews()
        Dialogs.Reset()
        Dim f As New frmSieuAm
        f.Show()
        f.cmdBoQua.PerformClick()
        button(f).PerformClick()
        Dialogs.Pump(100)
        Assert.Empty(Dialogs.Messages)
        Return f
    End Function

    <Fact>
    Public Sub LandscapePrintLaysOutTheSavedSheetWithTheSettings()
        ' The title colour is ARGB(255,0,0,128). The colorsogan entries give no alpha, so that
        ' colour ends up with alpha 0. mosophieurp 1 shows the code, number and date lines.
        ' fontNamerp sets the report font.
        SavedSheet("0,1,0,0", "colortieudeA", "255", "colortieudeR", "0", "colortieudeG", "0", "colortieudeB", "128", "colorsoganR", "10", "colorsoganG", "20", "colorsoganB", "30",
                   "mosophieurp", "1", "fontNamerp", "DejaVu Serif")
        ' The logo path is stored in tbl_thamso, and DocThamSo reads it again before printing.
        Dim logo = Path.Combine(ts_pathhinh, "logo.png")
        Using b As New Bitmap(40, 40), g = Graphics.FromImage(b)
            g.Clear(Color.Magenta) : b.Save(logo, Imaging.ImageFormat.Png)
        End Using
        cls.ExeCuteNonquery("update tbl_thamso set giatri=N'" & logo & "' where mats='logo'")
        cls.DocThamSo()
        Using f = PrintSheet(Function(x) x.cmdInMauNgang)
            Dim rpt = CType(Preview(), rpKetQuaSieuAm)
            ' Landscape A4 in hundredths of an inch.
            Assert.Equal(New Size(1169, 827), rpt.PageSize)
            Dim page = rpt.Pages.Single()
            For Each t In {"Phòng khám ngoài giờ ABC", "Địa chỉ: Gò Quao, Kiên Giang", "SIÊU ÂM BỤNG", "Bệnh nhân: Nguyễn Văn An", "Tuổi: 40",
                           "Giới tính: Nam", "Chẩn đoán: Đau bụng", "Thận phải: ", "Có sỏi", "Gan: ", "Kích thước bình thường",
                           "Kết luận: Gan nhiễm mỡ", "Đề nghị: Ăn nhạt", "Trần Thị Bình", "Mã BN: 00001", "Số phiếu: 01", "Ngày: 15/03/2026"}
                Assert.Contains(t, page.Texts)
            Next
            Assert.Contains(page.Texts, Function(t) t.StartsWith("Gò Quao, ngày "))
            ' Số cột 2: the two kidney lines share one line in thirds; Số cột 1: the liver line below.
            Dim lbl = Function(n As String) rpt.Detail.Controls.Single(Function(c) c.Name = n)
            Assert.Equal(lbl("lblmota1").TopF, lbl("lblmota2").TopF)
            Assert.True(lbl("lblmota2").LeftF > lbl("lbldiengiai1").LeftF)
            Assert.True(lbl("lblmota3").TopF > lbl("lblmota1").TopF)
            ' A single-column finding's description width: (1169 - 28 - 26) / 2 - 200 = 1115 / 2 -
            ' 200 = 357.5.
            Assert.Equal((1169 - 28 - 26) / 2 - 200, lbl("lbldiengiai3").WidthF, 2)
            Assert.Equal(Color.FromArgb(255, 0, 0, 128), rpt.lblTuade.ForeColor)
            Assert.Equal(Color.FromArgb(0, 10, 20, 30), rpt.lblSogan.ForeColor)
            Assert.Equal("DejaVu Serif", rpt.lblHoTenBN.Font.Name)
            Assert.Equal(Color.Gainsboro, rpt.lblMaBN.ForeColor)
            ' One image: the chosen second one; and the logo.
            Assert.True(Pixels(page, Color.Blue) > 10000)
            Assert.True(Pixels(page, Color.Red) < 2000)
            Assert.True(Pixels(page, Color.Magenta) > 500)
            f.Close()
        End Using
        ClosePreviews()
    End Sub

    <Fact>
    Public Sub LandscapePrintStartsTheLineAfterASingleColumnFindingBelowIt()
        ' A column count of 1 on the first kidney line puts it alone on its line with the full
        ' single-column width. The second kidney line starts the next line at left 5, and the
        ' liver line goes below that.
        SavedSheet("0,1,0,0")
        ' Số cột 1, 2, 1: the first kidney line alone on its line, the second below it.
        cls.ExeCuteNonquery("update tbl_chitietphieusieuam set sc=1 where mamota='00'")
        Using f = PrintSheet(Function(x) x.cmdInMauNgang)
            Dim rpt = CType(Preview(), rpKetQuaSieuAm)
            Dim lbl = Function(n As String) rpt.Detail.Controls.Single(Function(c) c.Name = n)
            Assert.Equal((1169 - 28 - 26) / 2 - 200, lbl("lbldiengiai1").WidthF, 2)
            Assert.True(lbl("lblmota2").TopF > lbl("lblmota1").TopF)
            Assert.Equal(5, lbl("lblmota2").LeftF, 2)
            Assert.True(lbl("lblmota3").TopF > lbl("lblmota2").TopF)
            f.Close()
        End Using
        ClosePreviews()
    End Sub

    <Fact>
    Public Sub PortraitPrintListsTheFindingsFromTheDatabase()
        ' ansophieurp 1 hides the code and number lines. sohinhkq 2 prints two images, which chon
        ' "1,0,1,0" makes the first and third: red and lime, without blue.
        SavedSheet("1,0,1,0", "ansophieurp", "1")
        cls.ExeCuteNonquery("update tbl_thamso set giatri=N'2' where mats='sohinhkq'")
        cls.DocThamSo()
        Using f = PrintSheet(Function(x) x.cmdInMauDung)
            Dim rpt = CType(Preview(), rpKetQuaCLS)
            ' Portrait A4 in hundredths of an inch.
            Assert.Equal(New Size(827, 1169), rpt.PageSize)
            Dim page = rpt.Pages.Single()
            ' The findings are printed as table rows in the order they are stored.
            Assert.Equal({"Thận phải|Không sỏi", "Thận trái|Có sỏi", "Gan|Kích thước bình thường"}, page.Rows.Select(Function(r) String.Join("|", r)))
            For Each t In {"Bệnh nhân: Nguyễn Văn An", "Chẩn đoán: Đau bụng", "Kết luận: Gan nhiễm mỡ", "Trần Thị Bình", "BÁC SĨ CHỈ ĐỊNH"}
                Assert.Contains(t, page.Texts)
            Next
            ' No follow-up: the advice alone.
            Assert.Contains("Đề nghị: Ăn nhạt", page.Texts)
            Assert.DoesNotContain("Mã BN: 00001", page.Texts)
            Assert.DoesNotContain("Số phiếu: 01", page.Texts)
            ' Two images: the first and the next chosen one.
            Assert.True(Pixels(page, Color.Red) > 10000)
            Assert.True(Pixels(page, Color.Lime) > 10000)
            Assert.True(Pixels(page, Color.Blue) < 2000)
            f.Close()
        End Using
        ClosePreviews()
    End Sub

    ' Patient k with a sheet k of the given day (the program's own insert shapes).
    Private Sub AddSheet(k As Integer, day As Date)
        ' Patient k gets a five-digit code, sheet k a two-digit number, age k and gender Nữ. The
        ' day is written as yyyy/M/d text with a fixed time.
        Dim ma = k.ToString("00000"), sp = k.ToString("00")
        cls.ExeCuteNonquery("insert into tbl_benhnhan values(N'" & ma & "',N'Bệnh nhân " & k & "'," & k & ",N'Gò Quao',N'Nữ',N'09',N'',N't',N'',N'Làm ruộng',N'Kinh')")
        cls.ExeCuteNonquery("insert into tbl_phieusieuam values('" & sp & "','" & ma & "','" & day.ToString("yyyy/M/d") & " 9:5:4','01',N'KL " & k & "',N'',N'','01','','','','',0,0,0,0,N'')")
        cls.ExeCuteNonquery("insert into tbl_chitietphieusieuam values('01',N'Gan',N'Bình thường','" & sp & "',0,1)")
    End Sub

    ''' <summary>
    ''' Sheet k falls on days(k - 1) and belongs to patient k, so the names in the grid show which
    ''' days the report kept.
    ''' </summary>
    Private Function Statistics(ParamArray days As Date()) As frmThongKeBenh
        NewDatabase()
        BehindLicenceCheck()
        cls.LoadConfig() : cls.DocThamSo()
        ts_myFont = New Font(ts_fontName, ts_fontsize) : ts_myFontrp = New Font(ts_fontNamerp, ts_fontsizerp)
        cls.ExeCuteNonquery("insert into tbl_bacsi values('01',N'Trần Thị Bình')")
        cls.ExeCuteNonquery("insert into tbl_mausieuam values('01',N'Siêu âm bụng',N'Bình thường',N'Không')")
        For k = 1 To days.Length
            AddSheet(k, days(k - 1))
        Next
        ClosePreviews()
        Dialogs.Reset()
        Dim f As New frmThongKeBenh
        f.Show()
        Return f
    End Function

    Private Shared Function GridNames(f As frmThongKeBenh) As String()
        ' Reads the Họ tên column in display order.
        Return Enumerable.Range(0, f.GridView1.RowCount).Select(Function(i) CStr(f.GridView1.GetRowCellValue(i, "Họ tên"))).ToArray()
    End Function

    <Fact>
    Public Sub StatisticsOfAMonthFillTheGridAndPrintItsRows()
        ' Five sheets: three in the chosen month, one the month after and one a year earlier.
        ' Before Xem the grid is empty, so In refuses with "Không có số liệu in" and opens no
        ' preview.
        Using f = Statistics(#3/2/2026#, #4/1/2026#, #3/31/2026#, #3/5/2025#, #3/9/2026#)
            Dim numbers As New Dictionary(Of Integer, String)
            ' Records the row number text that the grid draws for each row handle. The Pump after
            ' Xem lets that painting happen.
            AddHandler f.GridView1.CustomDrawRowIndicator, Sub(s, e) numbers(e.RowHandle) = e.Info.DisplayText
            f.cmdIn.PerformClick()
            Assert.Equal({"Không có số liệu in"}, Dialogs.Messages)
            Assert.Empty(wspeldedex.My.MyProject.Forms.frmMain.MdiChildren)

            f.dThang.EditValue = #3/20/2026#
            f.cmdXem.PerformClick()
            Dialogs.Pump(200)
            ' Only patients 1, 3 and 5 fall in the chosen month and year, and their row numbers
            ' run 1, 2, 3.
            Assert.Equal({"Bệnh nhân 1", "Bệnh nhân 3", "Bệnh nhân 5"}, GridNames(f))
            Assert.Equal({"1", "2", "3"}, {numbers(0), numbers(1), numbers(2)})

            f.cmdIn.PerformClick()
            Dim page = CType(Preview(), xtraBaoCaoBenh).Pages.Single()
            Assert.Contains("Tháng 3 năm 2026", page.Texts)
            Assert.Contains("Phòng khám ngoài giờ ABC", page.Texts)
            ' The first printed row is checked in full, and the rest only by their number and
            ' name.
            Assert.Equal({"1|Bệnh nhân 1|1|Nữ|Gò Quao|09|03/02/2026|01|Siêu âm bụng|KL 1", "2|Bệnh nhân 3", "3|Bệnh nhân 5"},
                         page.Rows.Select(Function(r, i) String.Join("|", If(i = 0, r, r.Take(2)))))
            f.Close()
        End Using
        ClosePreviews()
    End Sub

    <Fact>
    Public Sub StatisticsOfAPeriodCheckItsEndsAndRunOverPages()
        ' 22 sheets: days 1 to 20 of one month, one in a later month and one a year earlier.
        Dim days = Enumerable.Range(1, 20).Select(Function(d) New Date(2026, 3, d)).Concat({#5/1/2026#, #1/1/2025#}).ToArray()
        Using f = Statistics(days)
            f.cobHinhThuc.SelectedIndex = 1
            ' An end before the start is refused with the invalid-period box, and the grid stays
            ' empty.
            f.dTuNgay.EditValue = #3/5/2026# : f.dDenNgay.EditValue = #3/4/2026#
            f.cmdXem.PerformClick()
            Assert.Equal({"Ngày của giai đoạn báo cáo không hợp lệ"}, Dialogs.Messages)
            Assert.Equal(0, f.GridView1.RowCount)

            ' From day 5 to the end of the next month keeps days 5 to 20, which is 16 rows. The
            ' later-month sheet lies outside.
            f.dDenNgay.EditValue = #4/30/2026#
            f.cmdXem.PerformClick()
            Assert.Equal(16, f.GridView1.RowCount)
            f.cmdIn.PerformClick()
            Dim rpt = CType(Preview(), xtraBaoCaoBenh)
            Assert.Contains("Từ ngày 03/05/2026 đến 04/30/2026", rpt.Pages(0).Texts)
            ' The rows of the grid over two pages: the header on each, numbers run on over both.
            Assert.Equal(2, rpt.Pages.Count)
            Assert.Equal(GridNames(f), rpt.Pages.SelectMany(Function(p) p.Rows).Select(Function(r) r(1)))
            Assert.Equal(Enumerable.Range(1, 16).Select(Function(i) i.ToString()), rpt.Pages.SelectMany(Function(p) p.Rows).Select(Function(r) r(0)))
            Assert.Contains("Số TT", rpt.Pages(1).Texts)
            Assert.Contains("Lập bảng", rpt.Pages(1).Texts)
            Assert.DoesNotContain("Lập bảng", rpt.Pages(0).Texts)

            f.cobHinhThuc.SelectedIndex = 2
            f.dNam.EditValue = #6/1/2026#
            f.cmdXem.PerformClick()
            ' The year view keeps the 20 sheets plus the later-month one, giving 21, and drops the
            ' one from the year before.
            Assert.Equal(21, f.GridView1.RowCount)
            f.Close()
        End Using
        ClosePreviews()
    End Sub

    <Fact>
    Public Sub StatisticsOfAPeriodOverAYearEndKeepItsDays()
        ' The period crosses a year end. Sheets on its first and last day (patients 2 and 3) are
        ' kept, while those one day outside, and those a year outside, are not.
        Using f = Statistics(#12/19/2025#, #12/20/2025#, #1/10/2026#, #1/11/2026#, #12/25/2024#, #1/5/2027#)
            f.cobHinhThuc.SelectedIndex = 1
            f.dTuNgay.EditValue = #12/20/2025# : f.dDenNgay.EditValue = #1/10/2026#
            f.cmdXem.PerformClick()
            Assert.Equal({"Bệnh nhân 2", "Bệnh nhân 3"}, GridNames(f))
            f.cmdIn.PerformClick()
            Assert.Empty(Dialogs.Messages)
            Assert.Equal(GridNames(f), CType(Preview(), xtraBaoCaoBenh).Pages.Single().Rows.Select(Function(r) r(1)))
            f.Close()
        End Using
        ClosePreviews()
    End Sub
End Class
