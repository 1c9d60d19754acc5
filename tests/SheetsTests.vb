Imports System.IO
Imports System.Reflection
Imports wspeldedex
Imports wspeldedex.My

' The ultrasound sheet (frmSieuAm), opened from frmDangKy inside frmMain as the program does, behind
' the licence check, with the SQL Server stand-in, the video device stand-in and an image folder of
' the test's own.
Public Class SheetsTests
    Implements IDisposable

    ''' <summary>
    ''' Runs the seeding SQL and the checks against the fresh database that Prepare creates for each
    ''' test.
    ''' </summary>
    Private ReadOnly db As New ClsDuLieu
    ''' <summary>
    ''' Set by Prepare and written into the 'duongdanluuhinh' setting. The tests delete it to make
    ''' Lưu and Xóa refuse with the missing-folder message.
    ''' </summary>
    Private folder As String

    ''' <summary>
    ''' Reads the default instance through MyProject.Forms, so each access returns the same form
    ''' until Dispose sets it to Nothing.
    ''' </summary>
    Private Shared ReadOnly Property Dk As frmDangKy
        Get
            Return MyProject.Forms.frmDangKy
        End Get
    End Property

    Private Shared ReadOnly Property Sa As frmSieuAm
        Get
            Return MyProject.Forms.frmSieuAm
        End Get
    End Property

    ' A fresh database (with two doctors and three templates unless told), an image folder, the
    ' settings read as frmMain's start reads them, frmMain's window, frmDangKy opened from its menu
    ' and a patient saved there.
    Private Sub Prepare(Optional ByVal seed As Boolean = True)
        ' The database and the licence check come first, because everything after this reads
        ' settings from that database.
        NewDatabase() : BehindLicenceCheck()
        ' Clears the recorded dialogs, so assertions such as Assert.Empty(Dialogs.Messages) see
        ' only this test's messages.
        Dialogs.Reset()
        ' The database name makes the folder unique for each test's fresh database.
        folder = Path.Combine(Root, "hinh-" & databasename)
        Directory.CreateDirectory(folder)
        ' Doubling single quotes keeps the path valid inside the SQL literal; a path containing
        ' a'b becomes a''b.
        db.ExeCuteNonquery("update tbl_thamso set giatri=N'" + folder.Replace("'", "''") + "' where mats='duongdanluuhinh'")
        ' Prepare(False) leaves the doctor and template lists empty, which
        ' LuuRefusesAMissingEntryOrImageFolder needs to reach its first two refusals.
        If seed Then AddCatalogues()
        ' The settings are read after the folder update, so ts_pathhinh, which Saved uses, points
        ' at this test's folder.
        db.LoadConfig() : db.DocThamSo()
        ts_myFont = New Font(ts_fontName, ts_fontsize, FontStyle.Regular)
        ' frmMain's start (connection, update, licence check, settings) is what the lines above did;
        ' its window is shown without running that again.
        ShowMainWindow().mnSieuAm.PerformClick()
        ' The patient is saved before the sheet opens, because the sheet shows that patient's name
        ' and the history grid lists that patient's sheets.
        Dk.cmdBnMoi.PerformClick()
        Dk.txtHoTen.Text = "Nguyễn Văn An" : Dk.txtTuoi.Text = "40" : Dk.txtDiachi.Text = "Gò Quao"
        Dk.cmdLuuBN.PerformClick()
    End Sub

    ' Doctors, templates and template lines, in the shapes frmBacSi, frmMauSieuAm and frmChiTietMauSieuAm insert.
    Private Sub AddCatalogues()
        ' The first doctor becomes the sheet's default; choosing index 1 elsewhere selects the
        ' second and saves mabs "02".
        db.ExeCuteNonquery("insert into tbl_bacsi values('01',N'Trần Thị Bình')")
        db.ExeCuteNonquery("insert into tbl_bacsi values('02',N'Lê Văn Cường')")
        ' Template '01' carries a conclusion and advice that fill the sheet. Template '03' has no
        ' lines, which the Enter test uses to skip the findings grid.
        db.ExeCuteNonquery("insert into tbl_mausieuam values('01',N'BỤNG TỔNG QUÁT',N'Chưa phát hiện bất thường',N'Tái khám sau 6 tháng')")
        db.ExeCuteNonquery("insert into tbl_mausieuam values('02',N'TUYẾN GIÁP',N'Tuyến giáp bình thường',N'')")
        db.ExeCuteNonquery("insert into tbl_mausieuam values('03',N'KHÁC',N'',N'')")
        ' The fourth value ties a line to its template and the fifth orders it. Three lines for
        ' '01' and one for '02' give the row counts the tests expect.
        db.ExeCuteNonquery("insert into tbl_chitietmausieuam values('01',N'Gan',N'Bờ đều',N'01',1,1)")
        db.ExeCuteNonquery("insert into tbl_chitietmausieuam values('02',N'Lách',N'Không to',N'01',2,1)")
        db.ExeCuteNonquery("insert into tbl_chitietmausieuam values('03',N'Thận',N'Không sỏi',N'01',3,1)")
        db.ExeCuteNonquery("insert into tbl_chitietmausieuam values('04',N'Thùy phải',N'Bình thường',N'02',1,1)")
    End Sub

    ''' <summary>
    ''' Closes every open sheet, then clears the default instances so the next test's
    ''' MyProject.Forms access builds new forms. Pumping lets the close messages run.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f In Application.OpenForms.OfType(Of frmSieuAm)().ToList()
            f.Close()
        Next
        MyProject.Forms.frmDangKy = Nothing
        MyProject.Forms.frmMain = Nothing
        Dialogs.Pump(50)
    End Sub

    ' frmDangKy's Siêu âm or Xem kết quả, then the live picture's first frame.
    Private Shared Sub Open(ByVal button As Button)
        ' The click opens the sheet. Waiting for a new frame and then pumping lets the form's load
        ' and the device's first picture finish before any assertion.
        button.PerformClick()
        NextFrame()
        Dialogs.Pump(100)
    End Sub

    ' Lets the form run until the live picture shows a new frame.
    Private Shared Sub NextFrame()
        ' Compares the Image reference, so any replacement counts as a new frame. After 5 seconds
        ' it stops waiting without failing and leaves the failure to the caller's assertions.
        Dim img = Sa.pHinh.Image, until = Now.AddSeconds(5)
        Do
            Dialogs.Pump(20)
        Loop While Sa.pHinh.Image Is img AndAlso Now < until
    End Sub

    ' Chẩn đoán filled, two pictures taken, the second ticked.
    Private Sub Fill()
        Sa.txtChandoan.Text = "Đau bụng"
        ' Waiting for a new frame between the two captures makes the second picture a different
        ' image from the first.
        Sa.cmdChup.PerformClick() : NextFrame()
        Sa.cmdChup.PerformClick() : Dialogs.Pump(50)
        Sa.chkChon2.Checked = True
    End Sub

    ' A saved sheet chosen in the patient's history and opened with Xem kết quả.
    Private Sub Reopen()
        ' Row 0 is the only saved sheet in every test that calls this.
        ClickRow(Dk.gv2, 0)
        Open(Dk.cmdXemKQ)
    End Sub

    ' A key pressed on the focused control (WM_KEYDOWN), as the message loop hands it on.
    Private Shared Sub Press(ByVal k As Keys)
        ' Walks the ActiveControl chain from the sheet down to the innermost focused control, such
        ' as the grid's editing box, which is where a real key would arrive.
        Dim c As Control = Sa
        While TypeOf c Is ContainerControl AndAlso CType(c, ContainerControl).ActiveControl IsNot Nothing
            c = CType(c, ContainerControl).ActiveControl
        End While
        ' 0x100 is WM_KEYDOWN. PreProcessMessage lets the form's dialog-key handling act first, as
        ' the message loop would. Only an unhandled key reaches WndProc, which is protected and so
        ' is invoked by reflection.
        Dim m = Message.Create(c.Handle, &H100, New IntPtr(k), IntPtr.Zero)
        If Not c.PreProcessMessage(m) Then GetType(Control).GetMethod("WndProc", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {m})
        Dialogs.Pump(50)
    End Sub

    ' The DataGridView inside a grid.
    ' Text typed into the focused findings cell, then Enter.
    Private Shared Sub TypeInCell(ByVal text As String)
        ' ShowEditor puts the focused cell into edit mode, so EditingControl is not Nothing. The
        ' Enter that follows commits the text and, as the Enter test shows, moves to the next row.
        Sa.GridView1.ShowEditor()
        Grid(Sa.gv).EditingControl.Text = text
        Press(Keys.Enter)
    End Sub

    ' The saved findings of every sheet (the tests save one).
    Private Function Lines() As String
        ' Ordering by sophieu and then stt keeps the joined string stable. Each row becomes
        ' code:text:order, and an empty table gives "".
        Dim t = db.GetTable("select mamota, diengiai, stt from tbl_chitietphieusieuam order by sophieu, stt")
        Return String.Join("|", t.Rows.Cast(Of DataRow)().Select(Function(r) r(0) & ":" & r(1) & ":" & r(2)))
    End Function

    Private Function Saved(ByVal name As String) As Boolean
        ' ts_pathhinh is the global that Prepare's settings read set to this test's folder.
        Return File.Exists(ts_pathhinh & "\" & name)
    End Function

    <Fact>
    Public Sub NewSheetStartsFromTheFirstTemplate()
        Prepare()
        Open(Dk.cmdSieuAm)
        Assert.Empty(Dialogs.Messages)
        ' "01" is the first number for an empty sheet table; with 50 sheets saved, the next is
        ' "51".
        Assert.Equal("01", Sa.txtSoPhieu.Text)
        Assert.Equal(Format(Now.Date, "dd/MM/yyyy"), Sa.txtNgayTH.Text)
        Assert.Equal("Nguyễn Văn An", Sa.txtHoTen.Text)
        Assert.Equal({"Trần Thị Bình", "Lê Văn Cường"}, Sa.cobTenBS.Items.Cast(Of String)())
        Assert.Equal("Trần Thị Bình", Sa.cobTenBS.Text)
        Assert.Equal("BỤNG TỔNG QUÁT", Sa.cobTenMau.Text)
        Assert.Equal("Gan,Lách,Thận", String.Join(",", Enumerable.Range(0, Sa.GridView1.RowCount).Select(Function(i) Sa.GridView1.GetRowCellValue(i, "Mô tả"))))
        ' Only column 2, the findings text, is editable; the description columns stay read-only.
        Assert.Equal({False, False, True}, Enumerable.Range(0, 3).Select(Function(i) Sa.GridView1.Columns(i).OptionsColumn.AllowEdit))
        Assert.Equal("Chưa phát hiện bất thường", Sa.txtKetLuan.Text)
        Assert.Equal("Tái khám sau 6 tháng", Sa.txtLoiDan.Text)
        Assert.True(Sa.cmdLuu.Enabled AndAlso Sa.cmdChup.Enabled AndAlso Not Sa.cmdXoa.Enabled)
        Assert.Equal(New Size(640, 480), Sa.pHinh.Image.Size)
    End Sub

    <Fact>
    Public Sub ChangingTheTemplateReloadsItsFindings()
        Prepare()
        Open(Dk.cmdSieuAm)
        ' Setting SelectedIndex fires the template change. The code box follows with "02", and the
        ' grid, conclusion and advice reload from that template.
        Sa.cobTenMau.SelectedIndex = 1
        Assert.Equal("02", Sa.cobMaMau.Text)
        Assert.Equal(1, Sa.GridView1.RowCount)
        Assert.Equal("Thùy phải", Sa.GridView1.GetRowCellValue(0, "Mô tả"))
        Assert.Equal("Tuyến giáp bình thường", Sa.txtKetLuan.Text)
        Assert.Equal("", Sa.txtLoiDan.Text)
    End Sub

    <Fact>
    Public Sub EnterMovesFromFieldToFieldAndThroughTheFindings()
        Prepare()
        Open(Dk.cmdSieuAm)
        Sa.cobTenBS.Focus()
        Press(Keys.Enter)
        Assert.True(Sa.cobTenMau.Focused)
        Press(Keys.Enter)
        Assert.True(Sa.txtChandoan.Focused)
        Press(Keys.Enter)
        ' CurrentCellAddress is (column, row), so (2, 0) is the findings cell of the first line,
        ' opened for editing.
        Assert.Equal(New Point(2, 0), Grid(Sa.gv).CurrentCellAddress)
        Assert.True(Grid(Sa.gv).IsCurrentCellInEditMode)
        TypeInCell("gan to")
        Assert.Equal(1, Sa.GridView1.FocusedRowHandle)
        ' The first letter is capitalised on commit, so "gan to" is stored as "Gan to".
        Assert.Equal("Gan to", Sa.GridView1.GetRowCellValue(0, "Diễn giải"))
        ' These two Enters pass rows 1 and 2; leaving the last row moves focus to the conclusion
        ' box.
        Press(Keys.Enter)
        Press(Keys.Enter)
        Assert.True(Sa.txtKetLuan.Focused)
        Press(Keys.Enter)
        Assert.True(Sa.txtLoiDan.Focused)
        Press(Keys.Enter)
        Assert.True(Sa.txtTaiKham.Focused)
        Press(Keys.Enter)
        Assert.True(Sa.cmdChup.Focused)
        ' Template '03' has no lines, so Enter from the diagnosis must jump straight to the
        ' conclusion.
        Sa.cobTenMau.SelectedIndex = 2
        Sa.txtChandoan.Focus()
        Press(Keys.Enter)
        Assert.True(Sa.txtKetLuan.Focused, "a template without findings")
    End Sub

    <Fact>
    Public Sub DienGiaiTakesCapitalsAtItsStartAndAfterEachFullStop()
        Prepare()
        Open(Dk.cmdSieuAm)
        Sa.txtChandoan.Focus()
        Press(Keys.Enter)
        ' Capitals go on the first letter and on a letter after ". ". With two spaces, "nhu" stays
        ' lower case. "- không" becomes "- Không" because the first letter, not the first
        ' character, is raised. In "1.5" no letter follows the dot.
        TypeInCell("gan to. bờ đều.  nhu mô sáng")
        TypeInCell("- không to")
        TypeInCell("kt 1.5 cm. đều")
        Assert.Equal({"Gan to. Bờ đều.  nhu mô sáng", "- Không to", "Kt 1.5 cm. Đều"}, Enumerable.Range(0, 3).Select(Function(i) Sa.GridView1.GetRowCellValue(i, "Diễn giải")))
    End Sub

    <Fact>
    Public Sub ChupFillsTheFreeSlotsAndXEmptiesOne()
        Prepare()
        Open(Dk.cmdSieuAm)
        ' Each capture goes into the first empty slot as the very Image shown live. NextFrame
        ' makes each capture a new image, so four distinct images fill the four slots.
        Dim slots = {Sa.pHinh1, Sa.pHinh2, Sa.pHinh3, Sa.pHinh4}
        For i = 0 To 3
            Sa.cmdChup.PerformClick()
            Assert.Same(Sa.pHinh.Image, slots(i).Image)
            NextFrame()
        Next
        Assert.Equal(4, slots.Select(Function(p) p.Image).Distinct().Count())
        Assert.Empty(Dialogs.Messages)
        ' A fifth capture with all four slots full is refused with a message and changes nothing.
        Sa.cmdChup.PerformClick()
        Assert.Equal("Bạn phải xóa bớt hình mới chọn tiếp được", Dialogs.LastMessage)
        Sa.chkChon2.Checked = True
        ' Clearing slot 2 also unticks it, and its delete button is disabled once the form has
        ' processed its messages. The next capture then fills slot 2 as the only free slot.
        Sa.cmdXoa2.PerformClick()
        Assert.Null(Sa.pHinh2.Image)
        Assert.False(Sa.chkChon2.Checked)
        Dialogs.Pump(100)
        Assert.False(Sa.cmdXoa2.Enabled)
        Sa.cmdChup.PerformClick()
        Assert.Same(Sa.pHinh.Image, Sa.pHinh2.Image)
    End Sub

    <Fact>
    Public Sub EachNewFrameReleasesTheFramesItReplacesButNotATakenPicture()
        Prepare()
        Open(Dk.cmdSieuAm)
        Sa.cmdChup.PerformClick()
        ' The private field bmp holds the current frame; reading it by reflection lets the test
        ' check that the frame is released.
        Dim bmp = GetType(frmSieuAm).GetField("bmp", BindingFlags.NonPublic Or BindingFlags.Instance)
        NextFrame()
        Dim shown = Sa.pHinh.Image, still = CType(bmp.GetValue(Sa), Bitmap)
        NextFrame()
        ' A disposed System.Drawing image throws ArgumentException on Width. Both the replaced
        ' displayed frame and the earlier bmp must be disposed, while the captured picture in slot
        ' 1 must stay usable.
        Assert.Throws(Of ArgumentException)(Function() shown.Width)
        Assert.Throws(Of ArgumentException)(Function() still.Width)
        Assert.Equal(640, Sa.pHinh1.Image.Width)
    End Sub

    <Fact>
    Public Sub LuuRefusesAMissingEntryOrImageFolder()
        Prepare(False)
        Open(Dk.cmdSieuAm)
        ' With no doctors, the doctor box is empty, and Lưu refuses with the first of five checks:
        ' doctor, template, diagnosis, conclusion, folder.
        Assert.Equal("", Sa.cobTenBS.Text)
        Sa.cmdLuu.PerformClick()
        Assert.Equal("Chưa chọn bác sĩ siêu âm", Dialogs.LastMessage)
        db.ExeCuteNonquery("insert into tbl_bacsi values('01',N'Trần Thị Bình')")
        ' The sheet is opened again after each insert so its lists reload from the database.
        Open(Dk.cmdSieuAm)
        Sa.cmdLuu.PerformClick()
        Assert.Equal("Chưa chọn chỉ định siêu âm", Dialogs.LastMessage)
        db.ExeCuteNonquery("insert into tbl_mausieuam values('01',N'BỤNG TỔNG QUÁT',N'Chưa phát hiện bất thường',N'')")
        Open(Dk.cmdSieuAm)
        Sa.cmdLuu.PerformClick()
        Assert.Equal("Chưa có chẩn đoán", Dialogs.LastMessage)
        ' The template fills the conclusion, so it is cleared to reach the conclusion refusal.
        Sa.txtChandoan.Text = "Đau bụng" : Sa.txtKetLuan.Text = ""
        Sa.cmdLuu.PerformClick()
        Assert.Equal("Chưa có kết luận siêu âm", Dialogs.LastMessage)
        Sa.txtKetLuan.Text = "Bình thường"
        ' A captured picture gives Lưu something to write, so the missing folder is the only thing
        ' left to stop the save.
        Sa.cmdChup.PerformClick()
        Directory.Delete(folder)
        Sa.cmdLuu.PerformClick()
        Assert.Equal("Đường dẫn lưu hình không tồn tại", Dialogs.LastMessage)
        ' Exactly one message per refusal. No sheet row and no image file may exist, and Lưu stays
        ' available.
        Assert.Equal(5, Dialogs.Messages.Count)
        Assert.Equal("0", db.ExeCuteScalar("select count(*) from tbl_phieusieuam"))
        Assert.False(Saved("01_01.jpg"))
        Assert.True(Sa.cmdLuu.Enabled)
    End Sub

    <Fact>
    Public Sub LuuSavesTheSheetItsLinesAndImages()
        Prepare()
        Open(Dk.cmdSieuAm)
        Fill()
        Sa.cobTenBS.SelectedIndex = 1
        Sa.txtTaiKham.Text = "Sau 1 tháng"
        Sa.GridView1.SetRowCellValue(1, Sa.GridView1.Columns(2), "To độ 1")
        Sa.cmdLuu.PerformClick()
        Assert.Equal("Lưu thành công", Dialogs.LastMessage)
        Dim r = db.GetTable("select * from tbl_phieusieuam").Rows(0)
        ' Image names follow sheet_slot.jpg, so slot 2 is 01_02.jpg. chonhinh2 is 1 because Fill
        ' ticked slot 2. mabs is "02" from the second doctor.
        Assert.Equal({"01", "01", "01", "Chưa phát hiện bất thường", "Tái khám sau 6 tháng", "Sau 1 tháng", "02", "01_01.jpg", "01_02.jpg", "", "", "0", "1", "0", "0", "Đau bụng"},
                     {"sophieu", "mabn", "mamau", "ketluan", "loidan", "hentaikham", "mabs", "hinh1", "hinh2", "hinh3", "hinh4", "chonhinh1", "chonhinh2", "chonhinh3", "chonhinh4", "chandoan"}.Select(Function(c) r(c).ToString()))
        Assert.Equal(Now.Date, CDate(r("ngayk")).Date)
        Assert.Equal("01:Bờ đều:0|02:To độ 1:1|03:Không sỏi:2", Lines())
        Assert.True(Saved("01_01.jpg") AndAlso Saved("01_02.jpg") AndAlso Not Saved("01_03.jpg"))
        ' The file is read back to check that the saved picture has the frame's 640×480 size.
        Using b = AForge.Imaging.Image.FromFile(ts_pathhinh & "\01_02.jpg")
            Assert.Equal(New Size(640, 480), b.Size)
        End Using
        ' After a save the sheet becomes read-only, with Sửa and Xóa available. The patient's
        ' history grid then lists the new sheet.
        Assert.False(Sa.cmdLuu.Enabled OrElse Sa.txtChandoan.Enabled)
        Assert.True(Sa.cmdSua.Enabled AndAlso Sa.cmdXoa.Enabled)
        Assert.Equal(1, Dk.GridView2.RowCount)
        Assert.Equal("01", Dk.GridView2.GetRowCellValue(0, "Số phiếu"))
        Assert.Equal("BỤNG TỔNG QUÁT", Dk.GridView2.GetRowCellValue(0, "Chỉ định"))
    End Sub

    <Fact>
    Public Sub XemKetQuaReopensTheSavedSheet()
        Prepare()
        Open(Dk.cmdSieuAm)
        Fill()
        ' The template is changed before saving, so reopening must show template '02' with its
        ' single line and its conclusion, not the first template.
        Sa.cobTenMau.SelectedIndex = 1
        Sa.txtLoiDan.Text = "Ăn nhạt"
        Sa.cmdLuu.PerformClick()
        Reopen()
        Assert.Equal("01", Sa.txtSoPhieu.Text)
        Assert.Equal("Nguyễn Văn An", Sa.txtHoTen.Text)
        Assert.Equal("Trần Thị Bình", Sa.cobTenBS.Text)
        Assert.Equal("TUYẾN GIÁP", Sa.cobTenMau.Text)
        Assert.Equal("Đau bụng", Sa.txtChandoan.Text)
        Assert.Equal("Tuyến giáp bình thường", Sa.txtKetLuan.Text)
        Assert.Equal("Ăn nhạt", Sa.txtLoiDan.Text)
        Assert.Equal(1, Sa.GridView1.RowCount)
        Assert.Equal("Thùy phải", Sa.GridView1.GetRowCellValue(0, "Mô tả"))
        Assert.NotNull(Sa.pHinh1.Image) : Assert.NotNull(Sa.pHinh2.Image) : Assert.Null(Sa.pHinh3.Image)
        Assert.False(Sa.chkChon1.Checked) : Assert.True(Sa.chkChon2.Checked)
        Assert.True(Sa.cmdLuu.Enabled AndAlso Sa.txtChandoan.Enabled)
    End Sub

    <Fact>
    Public Sub SuaAndLuuUpdateTheSheetImagesAndLines()
        Prepare()
        Open(Dk.cmdSieuAm)
        Fill()
        Sa.cmdLuu.PerformClick()
        ' After Sửa, slot 1 is cleared. The two captures fill slot 1 and then slot 3, the first
        ' free slots, and slot 3 is ticked.
        Sa.cmdSua.PerformClick()
        Sa.txtChandoan.Text = "Đau hạ sườn phải"
        Sa.cmdXoa1.PerformClick()
        Sa.cmdChup.PerformClick()
        Sa.cmdChup.PerformClick()
        Sa.chkChon3.Checked = True
        Sa.GridView1.SetRowCellValue(0, Sa.GridView1.Columns(2), "Gan to")
        Sa.cmdLuu.PerformClick()
        Assert.Equal("Sửa thành công", Dialogs.LastMessage)
        Dim r = db.GetTable("select * from tbl_phieusieuam").Rows(0)
        Assert.Equal("Đau hạ sườn phải", r("chandoan"))
        Assert.Equal("01_01.jpg,01_02.jpg,01_03.jpg,", String.Join(",", {r("hinh1"), r("hinh2"), r("hinh3"), r("hinh4")}))
        Assert.Equal("0,1,1,0", String.Join(",", {r("chonhinh1"), r("chonhinh2"), r("chonhinh3"), r("chonhinh4")}))
        ' 01_01.jpg is rewritten with the new picture, and 01_03.jpg is added; no fourth file
        ' appears.
        Assert.True(Saved("01_01.jpg") AndAlso Saved("01_03.jpg") AndAlso Not Saved("01_04.jpg"))
        Assert.Equal("01:Gan to:0|02:Không to:1|03:Không sỏi:2", Lines())
        Reopen()
        ' Clearing slots 1 and 3 on the reopened sheet and saving removes their files but keeps
        ' 01_02.jpg. The sheet row and its three lines are updated, not duplicated.
        Sa.cmdXoa1.PerformClick() : Sa.cmdXoa3.PerformClick()
        Sa.cmdLuu.PerformClick()
        Assert.False(Saved("01_01.jpg") OrElse Saved("01_03.jpg"))
        Assert.True(Saved("01_02.jpg"))
        Assert.Equal("1", db.ExeCuteScalar("select count(*) from tbl_phieusieuam"))
        Assert.Equal(3, Lines().Split("|"c).Length)
    End Sub

    <Fact>
    Public Sub BoQuaDropsANewSheetOrTheChanges()
        Prepare()
        Open(Dk.cmdSieuAm)
        Fill()
        ' Bỏ qua on an unsaved sheet clears it and returns to the idle state, where only Mới is
        ' available and nothing has been written.
        Sa.cmdBoQua.PerformClick()
        Assert.Equal("", Sa.txtSoPhieu.Text & Sa.txtChandoan.Text)
        Assert.True(Sa.cmdMoi.Enabled)
        Assert.False(Sa.cmdLuu.Enabled OrElse Sa.cmdXoa.Enabled OrElse Sa.cobTenBS.Enabled)
        Assert.Equal("0", db.ExeCuteScalar("select count(*) from tbl_phieusieuam"))
        Sa.cmdMoi.PerformClick()
        Fill()
        Sa.cmdLuu.PerformClick()
        Reopen()
        ' Bỏ qua on a reopened, changed sheet restores the saved diagnosis, template and three
        ' lines, makes the findings read-only again, and leaves the database unchanged.
        Sa.txtChandoan.Text = "Khác"
        Sa.cobTenMau.SelectedIndex = 1
        Sa.cmdBoQua.PerformClick()
        Assert.Equal("Đau bụng", Sa.txtChandoan.Text)
        Assert.Equal("BỤNG TỔNG QUÁT", Sa.cobTenMau.Text)
        Assert.Equal(3, Sa.GridView1.RowCount)
        Assert.True(Sa.cmdSua.Enabled AndAlso Sa.cmdXoa.Enabled)
        Assert.False(Sa.GridView1.Columns(2).OptionsColumn.AllowEdit)
        Assert.Equal("Đau bụng", db.ExeCuteScalar("select chandoan from tbl_phieusieuam"))
    End Sub

    <Fact>
    Public Sub XoaRemovesTheSheetItsLinesAndImages()
        Prepare()
        Open(Dk.cmdSieuAm)
        Fill()
        Sa.cmdLuu.PerformClick()
        ' With the folder gone, Xóa refuses before asking for confirmation.
        Directory.Delete(folder)
        Sa.cmdXoa.PerformClick()
        Assert.Equal("Đường dẫn lưu hình không tồn tại", Dialogs.LastMessage)
        Directory.CreateDirectory(folder)
        ' The queued answer No to the confirmation keeps the sheet.
        Dialogs.Reset(DialogResult.No)
        Sa.cmdXoa.PerformClick()
        Assert.Equal("1", db.ExeCuteScalar("select count(*) from tbl_phieusieuam"))
        Dialogs.Reset(DialogResult.Yes)
        Sa.cmdXoa.PerformClick()
        ' After Yes, the sheet, its lines and its image files are removed, the form is cleared,
        ' and the patient's history grid is emptied.
        Assert.Equal("Bạn có chắc xóa mẫu siêu âm này không?", Dialogs.LastMessage)
        Assert.Equal("0", db.ExeCuteScalar("select count(*) from tbl_phieusieuam"))
        Assert.Equal("", Lines())
        Assert.False(Saved("01_01.jpg") OrElse Saved("01_02.jpg"))
        Assert.Null(Sa.pHinh2.Image)
        Assert.False(Sa.chkChon2.Checked)
        Assert.Equal("", Sa.txtSoPhieu.Text)
        Assert.Equal(0, Dk.GridView2.RowCount)
        Assert.False(Sa.cmdSua.Enabled OrElse Sa.cmdXoa.Enabled)
    End Sub

    <Fact>
    Public Sub XemHinhStartsTheChosenDeviceAndShowsItsPage()
        Prepare()
        Open(Dk.cmdSieuAm)
        ' Devices are listed as "index : name". The Form action records the title of the
        ' properties page that Xem hình opens and closes it, so the test does not wait on it.
        Assert.Equal({"1 : Stand-in Test Camera 1", "2 : Stand-in Test Camera 2"}, Sa.cobThietBi.Items.Cast(Of String)())
        Dim page As String = Nothing
        Dialogs.FormActions(GetType(Form)) = Sub(f)
                                                 page = f.Text
                                                 f.Close()
                                             End Sub
        Sa.cobThietBi.SelectedIndex = 1
        Sa.cmdViewHinh.PerformClick()
        Assert.Equal("Stand-in Test Camera 2 - Properties", page)
        NextFrame()
        ' A pixel near the bottom-left of the next frame must be greener than blue, which marks
        ' the second device's picture.
        Dim px = CType(Sa.pHinh.Image, Bitmap).GetPixel(1, Sa.pHinh.Image.Height - 2)
        Assert.True(px.G > px.B, "the second device's green picture")
    End Sub

    <Fact>
    Public Sub DemoLimitRefusesThe51stSheet()
        Prepare()
        For i = 1 To 50
            ' ToString("00") numbers the 50 sheets "01" to "50", so the next sheet is "51", one
            ' past the limit.
            db.ExeCuteNonquery("insert into tbl_phieusieuam values('" & i.ToString("00") & "','01','2026/1/2 9:5:4','01',N'',N'',N'','01','','','','',0,0,0,0,N'')")
        Next
        Open(Dk.cmdSieuAm)
        Assert.Equal("51", Sa.txtSoPhieu.Text)
        Fill()
        Sa.cmdLuu.PerformClick()
        Assert.StartsWith("Phiên bản demo chỉ cho phép lập tối đa 50 phiếu siêu âm", Dialogs.LastMessage)
        ' The refused save leaves the count at 50 and writes no image for sheet 51.
        Assert.Equal("50", db.ExeCuteScalar("select count(*) from tbl_phieusieuam"))
        Assert.False(Saved("51_01.jpg"))
    End Sub
End Class
