Imports System.IO
Imports System.Reflection
Imports wspeldedex

' The jobs of frmDangKy (patients), driven through the form's default instance as frmMain opens
' it, behind the licence check, against the SQL Server stand-in.
Public Class PatientsTests
    Implements IDisposable
    ''' <summary>
    ''' The program's own data class, used beside the form to seed the test database and to read
    ''' back what the form wrote.
    ''' </summary>
    Private ReadOnly dl As New ClsDuLieu
    Private f As frmDangKy

    ' The default instance of a form (My.Forms), the one frmMain opens and frmSieuAm reads.
    Private Shared Function DefaultForm(Of T)() As T
        ' My.MyProject.Forms is not public to the test assembly, so it is reached by reflection.
        ' The property named after T then returns the VB default instance of that form, creating
        ' it on first access.
        Dim forms = GetType(frmMain).Assembly.GetType("wspeldedex.My.MyProject").GetProperty("Forms", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing)
        Return CType(forms.GetType().GetProperty(GetType(T).Name).GetValue(forms), T)
    End Function

    ' A new database, the settings frmMain loads, an image folder, then the form shown.
    Private Sub Open(Optional ByVal sql As String = "")
        ' The database comes first because the seeding SQL and the settings are read from it. The
        ' optional sql runs before LoadConfig, so a tbl_config row it inserts is loaded.
        NewDatabase() : BehindLicenceCheck()
        If sql <> "" Then dl.ExeCuteNonquery(sql)
        ' Each database gets its own image folder under Root, named after the database, so image
        ' files from one test never reach another. DocThamSo reads this row back into ts_pathhinh,
        ' and the folder is created from that value.
        dl.ExeCuteNonquery("update tbl_thamso set giatri=N'" & Path.Combine(Root, "hinh" & databasename) & "' where mats='duongdanluuhinh'")
        dl.LoadConfig() : dl.DocThamSo()
        Directory.CreateDirectory(ts_pathhinh)
        ' The form's font comes from the font name and size settings just read.
        ts_myFont = New Font(ts_fontName, ts_fontsize)
        ' Reset comes before the main window opens, so Messages and Answers start empty for the
        ' form's own boxes.
        Dialogs.Reset()
        ' The main window as its start-up leaves it (that start-up is another job's), then its menu item.
        ShowMainWindow().mnSieuAm.PerformClick() : Pump(300)
        ' mnSieuAm opens frmDangKy's default instance, and the test takes that same instance, so
        ' it drives exactly what the menu showed.
        f = DefaultForm(Of frmDangKy)()
    End Sub

    ''' <summary>
    ''' xUnit makes a new PatientsTests per test and disposes it afterwards. Forms are disposed
    ''' newest first, the reverse of OpenForms. Afterwards ts_dongform and ts_macdinhgt are put back
    ''' to False and 0, so a test that set a default gender leaves nothing behind.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        ts_dongform = True ' no backup question from the main window
        For Each o In Application.OpenForms.Cast(Of Form)().Reverse().ToList()
            o.Dispose()
        Next
        ts_dongform = False : ts_macdinhgt = 0
    End Sub

    ''' <summary>
    ''' Inserts straight into tbl_benhnhan with age 40, gender Nam, and an empty phone and history.
    ''' Values are pasted into the SQL text, so ma and ten must not contain a quote.
    ''' </summary>
    Private Sub AddPatient(ByVal ma As String, ByVal ten As String)
        dl.ExeCuteNonquery("insert into tbl_benhnhan(mabn,hoten,tuoi,diachi,gioitinh,dienthoai,tiensubenh) values('" & ma & "',N'" & ten & "',40,N'Rạch Giá',N'Nam','','')")
    End Sub

    ''' <summary>
    ''' Adds sheet sp for patient ma on day ngay, given as yyyy/MM/dd text. Template 01 and doctor
    ''' 01 are created the first time they are needed. The conclusion is "KL " followed by the sheet
    ''' number, which later asserts look for. The sheet gets one detail line.
    ''' </summary>
    Private Sub AddSheet(ByVal sp As String, ByVal ma As String, ByVal ngay As String)
        dl.ExeCuteNonquery("if not exists(select * from tbl_mausieuam where maso='01') insert into tbl_mausieuam(maso,ten,ketluan,loidan) values('01',N'Bụng','','')")
        dl.ExeCuteNonquery("if not exists(select * from tbl_bacsi where mabs='01') insert into tbl_bacsi(mabs,tenbs) values('01',N'Bs An')")
        dl.ExeCuteNonquery("insert into tbl_phieusieuam(sophieu,mabn,ngayk,mamau,ketluan,loidan,hentaikham,mabs,hinh1,hinh2,hinh3,hinh4,chonhinh1,chonhinh2,chonhinh3,chonhinh4,chandoan) " &
                           "values('" & sp & "','" & ma & "','" & ngay & "','01',N'KL " & sp & "','','','01','','','','',0,0,0,0,'')")
        dl.ExeCuteNonquery("insert into tbl_chitietphieusieuam values('01',N'Gan',N'Bình thường','" & sp & "',1,1)")
    End Sub

    Private Function Rows(ByVal gv As DevExpress.XtraGrid.Views.Grid.GridView, ByVal field As String) As String
        ' Reads one column's values in display order, joined by commas. For example, three rows
        ' with codes 03, 02 and 01 give "03,02,01".
        Return String.Join(",", Enumerable.Range(0, gv.RowCount).Select(Function(i) Convert.ToString(gv.GetRowCellValue(i, field))))
    End Function

    ' Focus moved from one field to the next, so Leave runs.
    Private Sub Tab(ByVal from As Control, ByVal [to] As Control)
        ' Pump lets the focus change run its events, so the first field's Leave handler has
        ' finished before the test asserts.
        from.Focus() : Pump(50) : [to].Focus() : Pump(50)
    End Sub

    <Fact>
    Public Sub ListShowsNewestFirstAndFiltersByExamDate()
        ' Three patients, two of them with sheets, are listed by code, newest first. With the
        ' filter on, the date picker is enabled and shows today. Setting it to the first sheet's
        ' day leaves only patient 01. With the filter off, the date clears and all three return.
        Open()
        AddPatient("01", "Lê Văn A") : AddPatient("02", "Trần Thị B") : AddPatient("03", "Phạm Văn C")
        AddSheet("01", "01", "2026/03/05 10:00:00") : AddSheet("02", "03", "2026/03/06 9:00:00")
        f.cmdXem.PerformClick()
        Assert.Equal("03,02,01", Rows(f.GridView1, "Mã BN"))
        f.chkLoc.Checked = True
        Assert.True(f.dNgayLoc.Enabled)
        Assert.Equal(Now.Date, f.dNgayLoc.EditValue)
        f.dNgayLoc.EditValue = New Date(2026, 3, 5)
        f.cmdXem.PerformClick()
        Assert.Equal("01", Rows(f.GridView1, "Mã BN"))
        f.chkLoc.Checked = False
        Assert.Equal("", f.dNgayLoc.Text)
        f.cmdXem.PerformClick()
        Assert.Equal(3, f.GridView1.RowCount)
        ' The auto-filter box over Họ tên keeps the names that contain its text and clears the choice.
        ClickRow(f.gv1, 1)
        Dim g = f.gv1.Controls.OfType(Of DataGridView)().Single()
        ' The column 1 filter box is the visible TextBox whose left edge lies inside column 1's
        ' display rectangle. Typing "văn" keeps patients 03 and 01, whose names contain "Văn" (the
        ' match ignores case), still newest first.
        g.Controls.OfType(Of TextBox)().Single(Function(b) b.Visible AndAlso b.Left > g.GetColumnDisplayRectangle(1, False).Left AndAlso b.Left < g.GetColumnDisplayRectangle(1, False).Right).Text = "văn"
        Assert.Equal("03,01", Rows(f.GridView1, "Mã BN"))
        Assert.Equal("", f.txtMaBN.Text)
        Assert.False(f.cmdSuaBN.Enabled OrElse f.cmdXoaBN.Enabled)
    End Sub

    <Fact>
    Public Sub NewPatientGetsTheNextCodeAndTheDefaultGender()
        ' A macdinhgt row of 1 makes Nữ the default gender. With only patient 07 present, the new
        ' code is 08, so the code is the highest existing code plus one in two digits, not the row
        ' count plus one.
        Open("insert into tbl_config values(N'macdinhgt',N'Giới tính mặc định','1')")
        AddPatient("07", "Lê Văn A")
        f.cmdBnMoi.PerformClick()
        Assert.Equal("08", f.txtMaBN.Text)
        Assert.Equal("Nữ", f.cobGT.Text)
        Assert.True(f.txtHoTen.Enabled AndAlso f.cmdLuuBN.Enabled AndAlso f.cmdBoQuaBN.Enabled)
        Assert.False(f.cmdBnMoi.Enabled OrElse f.cmdXoaBN.Enabled OrElse f.chkLoc.Enabled)
    End Sub

    <Fact>
    Public Sub SaveRefusesEachMissingOrWrongField()
        ' Each click stops at the first failing check, in the order name, age, gender, address. An
        ' age of 0 is refused as invalid. No patient row is written by any of the four clicks.
        Open()
        f.cmdBnMoi.PerformClick()
        f.cmdLuuBN.PerformClick()
        f.txtHoTen.Text = "Lê Văn A" : f.txtTuoi.Text = "0"
        f.cmdLuuBN.PerformClick()
        f.txtTuoi.Text = "35" : f.cobGT.Text = ""
        f.cmdLuuBN.PerformClick()
        f.cobGT.Text = "Nam"
        f.cmdLuuBN.PerformClick()
        Assert.Equal({"Chưa nhập họ tên bệnh nhân", "Tuổi không hợp lệ", "Chưa chọn giới tính bệnh nhân", "Chưa nhập địa chỉ bệnh nhân"}, Dialogs.Messages)
        Assert.Equal("0", dl.ExeCuteScalar("select count(*) from tbl_benhnhan"))
    End Sub

    <Fact>
    Public Sub SaveInsertsThePatientAndListsItFirst()
        ' With patient 01 present, the new patient gets 02. Gender Nam and occupation Làm ruộng
        ' are stored although the test never typed them. The saved row is listed first and focused
        ' (handle 0), and the buttons for the sheet, edit and delete become enabled.
        Open()
        AddPatient("01", "Lê Văn A")
        f.cmdBnMoi.PerformClick()
        f.txtHoTen.Text = "Trần Thị B" : f.txtTuoi.Text = "28" : f.txtDiachi.Text = "Rạch Giá"
        f.txtDienThoai.Text = "0901" : f.txtTienSu.Text = "Không"
        f.cmdLuuBN.PerformClick()
        Dim r = dl.GetTable("select hoten,tuoi,diachi,gioitinh,dienthoai,tiensubenh,nghenghiep from tbl_benhnhan where mabn='02'").Rows(0)
        Assert.Equal({"Trần Thị B", "28", "Rạch Giá", "Nam", "0901", "Không", "Làm ruộng"}, r.ItemArray.Select(Function(x) x.ToString()))
        Assert.Equal("02,01", Rows(f.GridView1, "Mã BN"))
        Assert.Equal(0, f.GridView1.FocusedRowHandle)
        Assert.False(f.txtHoTen.Enabled OrElse f.cmdLuuBN.Enabled)
        Assert.True(f.cmdSieuAm.Enabled AndAlso f.cmdSuaBN.Enabled AndAlso f.cmdXoaBN.Enabled)
    End Sub

    <Fact>
    Public Sub NameGetsCapitalsAndAGenderGuessedFromThi()
        ' On leaving the name field, each word gets a capital. If the gender is empty, a name
        ' containing "thị" gives Nữ and any other name gives Nam. In the third case the gender is
        ' already set, so it is kept even though the name contains "thị".
        Open()
        f.cmdBnMoi.PerformClick()
        f.cobGT.Text = ""
        f.txtHoTen.Text = "nguyễn thị an"
        Tab(f.txtHoTen, f.txtTuoi)
        Assert.Equal("Nguyễn Thị An", f.txtHoTen.Text)
        Assert.Equal("Nữ", f.cobGT.Text)
        f.cobGT.Text = "" : f.txtHoTen.Text = "lê văn bình"
        Tab(f.txtHoTen, f.txtTuoi)
        Assert.Equal("Lê Văn Bình", f.txtHoTen.Text)
        Assert.Equal("Nam", f.cobGT.Text)
        f.txtHoTen.Text = "võ thị cúc"
        Tab(f.txtHoTen, f.txtTuoi)
        Assert.Equal("Nam", f.cobGT.Text)
    End Sub

    <Fact>
    Public Sub AddressAbbreviationIsExpandedOnLeaving()
        ' On leaving the address field, a known abbreviation is replaced by its full address text,
        ' and other text is left as typed.
        Open()
        f.cmdBnMoi.PerformClick()
        f.txtDiachi.Text = "vpa"
        Tab(f.txtDiachi, f.txtDienThoai)
        Assert.Equal("Vĩnh Phước A, H. Gò Quao, T. Kiên Giang", f.txtDiachi.Text)
        f.txtDiachi.Text = "Số 5 Trần Phú"
        Tab(f.txtDiachi, f.txtDienThoai)
        Assert.Equal("Số 5 Trần Phú", f.txtDiachi.Text)
    End Sub

    <Fact>
    Public Sub EditAndSaveUpdatesThePatient()
        ' In the newest-first list, row 1 is patient 01. Saving the edit updates that row without
        ' adding one, so the count stays at 2. Focus stays on row 1, which now shows the new name.
        Open()
        AddPatient("01", "Lê Văn A") : AddPatient("02", "Trần Văn B")
        f.cmdXem.PerformClick()
        ClickRow(f.gv1, 1)
        Assert.Equal("01", f.txtMaBN.Text)
        f.cmdSuaBN.PerformClick()
        Assert.True(f.txtHoTen.Enabled AndAlso f.cmdLuuBN.Enabled)
        f.txtHoTen.Text = "Lê Văn Anh" : f.txtTuoi.Text = "41"
        f.cmdLuuBN.PerformClick()
        Assert.Equal({"Lê Văn Anh", "41"}, dl.GetTable("select hoten, tuoi from tbl_benhnhan where mabn='01'").Rows(0).ItemArray.Select(Function(x) x.ToString()))
        Assert.Equal("2", dl.ExeCuteScalar("select count(*) from tbl_benhnhan"))
        Assert.Equal(1, f.GridView1.FocusedRowHandle)
        Assert.Equal("Lê Văn Anh", f.GridView1.GetRowCellValue(1, "Họ tên"))
    End Sub

    <Fact>
    Public Sub SkipLeavesEditingWithoutSaving()
        ' Bỏ qua locks the fields and brings back Mới and the filter, and nothing is inserted.
        Open()
        f.cmdBnMoi.PerformClick()
        f.txtHoTen.Text = "Lê Văn A" : f.txtTuoi.Text = "30" : f.txtDiachi.Text = "Rạch Giá"
        f.cmdBoQuaBN.PerformClick()
        Assert.False(f.txtHoTen.Enabled OrElse f.cmdLuuBN.Enabled OrElse f.cmdBoQuaBN.Enabled)
        Assert.True(f.cmdBnMoi.Enabled AndAlso f.chkLoc.Enabled)
        Assert.Equal("0", dl.ExeCuteScalar("select count(*) from tbl_benhnhan"))
    End Sub

    <Fact>
    Public Sub DeleteOfAPatientWithoutSheets()
        ' Row 0 is patient 02. The first delete is answered No and keeps both patients. The second
        ' gets the default Yes, then the success box. Afterwards only 01 is listed, the code field
        ' is empty and delete is disabled.
        Open()
        AddPatient("01", "Lê Văn A") : AddPatient("02", "Trần Văn B")
        f.cmdXem.PerformClick()
        ClickRow(f.gv1, 0)
        Dialogs.Reset(DialogResult.No)
        f.cmdXoaBN.PerformClick()
        Assert.Equal("2", dl.ExeCuteScalar("select count(*) from tbl_benhnhan"))
        Dialogs.Reset()
        f.cmdXoaBN.PerformClick()
        Assert.Equal({"Bạn có chắc xóa bệnh nhân này không?(Y/N)", "Xoa thành công"}, Dialogs.Messages)
        Assert.Equal("01", Rows(f.GridView1, "Mã BN"))
        Assert.Equal("", f.txtMaBN.Text)
        Assert.False(f.cmdXoaBN.Enabled)
    End Sub

    <Fact>
    Public Sub DeleteOfAPatientWithSheetsTakesSheetsAndImages()
        ' Row 1 is patient 01, who owns sheets 01 and 02. Image files are named sheet number,
        ' underscore, slot. With every box answered by default, deleting him removes his sheets,
        ' their detail lines and the files 01_01, 01_04 and 02_02. Sheet 03 of patient 02 and its
        ' image remain, and the history grid is left empty.
        Open()
        AddPatient("01", "Lê Văn A") : AddPatient("02", "Trần Văn B")
        AddSheet("01", "01", "2026/03/05 10:00:00") : AddSheet("02", "01", "2026/03/06 10:00:00") : AddSheet("03", "02", "2026/03/06 11:00:00")
        Dim images = {"01_01", "01_04", "02_02", "03_01"}.Select(Function(n) ts_pathhinh & "\" & n & ".jpg").ToList()
        images.ForEach(Sub(p) File.WriteAllText(p, "x"))
        f.cmdXem.PerformClick()
        ClickRow(f.gv1, 1)
        Dialogs.Reset()
        f.cmdXoaBN.PerformClick()
        Assert.StartsWith("Bệnh nhân này có phiếu siêu âm", Dialogs.Messages(0))
        Assert.Equal("02", dl.ExeCuteScalar("select mabn from tbl_benhnhan"))
        Assert.Equal("03", dl.ExeCuteScalar("select sophieu from tbl_phieusieuam"))
        Assert.Equal("1", dl.ExeCuteScalar("select count(*) from tbl_chitietphieusieuam"))
        Assert.Equal({False, False, False, True}, images.Select(Function(p) File.Exists(p)))
        Assert.Equal(0, f.GridView2.RowCount)
    End Sub

    <Fact>
    Public Sub HistoryOfAPatientShowsOnRowClickOrKey()
        ' Clicking patient 01 lists his sheets newest first, 02 then 01. Clicking a sheet fills
        ' its number and date and enables Xem kết quả.
        Open()
        AddPatient("01", "Lê Văn A") : AddPatient("02", "Trần Thị B")
        AddSheet("01", "01", "2026/03/05 10:00:00") : AddSheet("02", "01", "2026/03/07 08:30:00") : AddSheet("03", "02", "2026/03/06 11:00:00")
        f.cmdXem.PerformClick()
        ClickRow(f.gv1, 1)
        Assert.Equal("Lê Văn A", f.txtHoTen.Text)
        Assert.Equal("02,01", Rows(f.GridView2, "Số phiếu"))
        Assert.Equal("KL 02", f.GridView2.GetRowCellValue(0, "Kết luận"))
        ClickRow(f.gv2, 1)
        Assert.Equal("01", f.txtSP.Text)
        Assert.Equal(New Date(2026, 3, 5, 10, 0, 0), f.dNgaylap.EditValue)
        Assert.True(f.cmdXemKQ.Enabled)
        Dim g = f.gv1.Controls.OfType(Of DataGridView)().Single()
        f.GridView1.FocusedRowHandle = 0
        ' OnKeyUp is protected, so it is invoked by reflection to raise the grid's KeyUp with
        ' focus already on row 0. This loads patient 02's history and clears the sheet choice.
        GetType(Control).GetMethod("OnKeyUp", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(g, {New KeyEventArgs(Keys.Up)})
        Assert.Equal("Trần Thị B", f.txtHoTen.Text)
        Assert.Equal("03", Rows(f.GridView2, "Số phiếu"))
        Assert.Equal("", f.txtSP.Text)
        Assert.False(f.cmdXemKQ.Enabled)
    End Sub

    <Fact>
    Public Sub SieuAmAndXemKetQuaOpenTheSheetForm()
        ' Siêu âm opens frmSieuAm's default instance for a new sheet of the chosen patient.
        ' Because patient 01 already has sheet 01, the new sheet number is 02.
        Open()
        AddPatient("01", "Lê Văn A") : AddPatient("02", "Trần Thị B")
        AddSheet("01", "01", "2026/03/05 10:00:00")
        f.cmdXem.PerformClick()
        ClickRow(f.gv1, 1)
        f.cmdSieuAm.PerformClick() : Pump(300)
        Dim s = DefaultForm(Of frmSieuAm)()
        Assert.True(s.Visible)
        Assert.Equal("01", s.txtMaBN.Text)
        Assert.Equal("Lê Văn A", s.txtHoTen.Text)
        Assert.Equal("02", s.txtSoPhieu.Text)
        ClickRow(f.gv2, 0)
        f.cmdXemKQ.PerformClick() : Pump(300)
        ' The default instance is read again after the second button, so the check applies to the
        ' form Xem kết quả showed, which holds sheet 01 and its conclusion.
        s = DefaultForm(Of frmSieuAm)()
        Assert.True(s.Visible)
        Assert.Equal("01", s.txtSoPhieu.Text)
        Assert.Equal("KL 01", s.txtKetLuan.Text)
    End Sub

    <Fact>
    Public Sub DemoLimitRefusesThe51stPatient()
        ' There is no licence and 50 patients exist (01 to 50). The new patient still gets code
        ' 51, but saving is refused with the demo limit box, and the count stays at 50.
        Open()
        For i = 1 To 50
            AddPatient(i.ToString("00"), "Bệnh nhân " & i)
        Next
        f.cmdBnMoi.PerformClick()
        Assert.Equal("51", f.txtMaBN.Text)
        f.txtHoTen.Text = "Lê Văn A" : f.txtTuoi.Text = "30" : f.txtDiachi.Text = "Rạch Giá"
        f.cmdLuuBN.PerformClick()
        Assert.StartsWith("Phiên bản demo chỉ cho phép đăng ký tối đa 50 bệnh nhân", Dialogs.LastMessage)
        Assert.Equal("50", dl.ExeCuteScalar("select count(*) from tbl_benhnhan"))
    End Sub
End Class
