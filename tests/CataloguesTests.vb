Imports System.Reflection
Imports DevExpress.XtraGrid
Imports wspeldedex

' The main window as a window and the catalogue and settings forms, driven through their own
' buttons and grids. Each test starts behind the licence check with the configuration that
' frmMain's start loads (Khoidong). frmMain is the program's own default instance, left unshown:
' showing it runs the whole start, whose licence form cannot be left without ending the process.
Public Class CataloguesTests
    Implements IDisposable

    Private ReadOnly db As New ClsDuLieu
    Private Const Yes As DialogResult = DialogResult.None, No As DialogResult = DialogResult.No
    ''' <summary>
    ''' These are the non-public instance members reached by reflection below: frmMain's Khoidong,
    ''' DataGridView's ProcessCmdKey and LinkLabel's OnLinkClicked.
    ''' </summary>
    Private Const Flags As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance

    ' A fresh database and the state frmMain's start leaves behind the licence check.
    Private Function Start() As frmMain
        ' Each step sets up what the next uses: a fresh database, then the licence state, then an
        ' empty message record. Khoidong runs last, on the default frmMain, which is the instance
        ' the child forms below take as their parent.
        NewDatabase()
        BehindLicenceCheck()
        Dialogs.Reset()
        Dim m As frmMain = wspeldedex.My.MyProject.Forms.frmMain
        GetType(frmMain).GetMethod("Khoidong", Flags).Invoke(m, Nothing)
        Return m
    End Function

    ''' <summary>
    ''' Shows the form and pumps messages briefly, so that work the form posts while showing, such
    ''' as its Shown event, has run before the test reads the form.
    ''' </summary>
    Private Shared Function Open(Of T As Form)(ByVal f As T) As T
        f.Show()
        Dialogs.Pump(100)
        Return f
    End Function

    Private Function Scalar(ByVal sql As String) As String
        Return db.ExeCuteScalar(sql)
    End Function

    ' Types text into a cell's editor and presses Enter.
    Private Shared Sub TypeCell(ByVal gc As GridControl, ByVal row As Integer, ByVal field As String, ByVal text As String)
        ' Works on the DataGridView that Grid returns for the GridControl. The cell is found by
        ' column name, such as 'Số TT', and by row index.
        Dim g As DataGridView = Grid(gc)
        g.CurrentCell = g(g.Columns(field).Index, row)
        g.BeginEdit(True)
        g.EditingControl.Text = text
        ' ProcessCmdKey takes the message by reference, but only the key matters here. Enter
        ' commits the edit and runs the grid's validation, so a refused value leaves the cell in
        ' edit mode, as TemplateLineChecksItsFieldsCodeAndNumbers checks.
        Dim msg As New Message
        GetType(DataGridView).GetMethod("ProcessCmdKey", Flags).Invoke(g, {msg, Keys.Enter})
    End Sub

    ' Types a row into the new item row under the grid's rows.
    Private Shared Sub TypeNewRow(ByVal gc As GridControl, ParamArray texts As String())
        ' The visible text boxes in the grid's panels, in control order, are the cells of the new
        ' item row. The texts fill them from the first, an empty string included; boxes beyond the
        ' last text keep what they hold.
        Dim boxes As List(Of TextBox) = gc.Controls.OfType(Of Panel)().SelectMany(Function(p) p.Controls.OfType(Of TextBox)()).Where(Function(b) b.Visible).ToList()
        ' Focus in the first box starts the new row; callers move focus to cmdLuu before saving
        ' what was typed.
        boxes(0).Focus()
        For i As Integer = 0 To texts.Length - 1
            boxes(i).Text = texts(i)
        Next
    End Sub

    ' A click on a nav bar link.
    Private Shared Function ClickLink(ByVal bar As Control, ByVal caption As String) As Boolean
        ' Searches depth first through the bar's controls and raises OnLinkClicked, with its first
        ' link, on the first LinkLabel whose text is exactly the caption. It returns False when
        ' nothing matches, which the callers assert against.
        For Each c As Control In bar.Controls
            Dim l As LinkLabel = TryCast(c, LinkLabel)
            If l IsNot Nothing AndAlso l.Text = caption Then
                GetType(LinkLabel).GetMethod("OnLinkClicked", Flags).Invoke(l, {New LinkLabelLinkClickedEventArgs(l.Links(0))})
                Return True
            End If
            If ClickLink(c, caption) Then Return True
        Next
        Return False
    End Function

    ''' <summary>
    ''' Returns the index of the first row whose cell in field equals value as text. Nothing and
    ''' DBNull compare as an empty string, and -1 means no row, as the hidden 'version' parameter
    ''' shows.
    ''' </summary>
    Private Shared Function RowOf(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal field As String, ByVal value As String) As Integer
        For i As Integer = 0 To view.RowCount - 1
            If Convert.ToString(view.GetRowCellValue(i, field)) = value Then Return i
        Next
        Return -1
    End Function

    ''' <summary>
    ''' xUnit calls this after each test. Open forms are copied to a list first because disposing
    ''' one removes it from Application.OpenForms. The default instances the tests used directly are
    ''' then dropped, so the next test's My.Forms builds new ones.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            f.Dispose()
        Next
        With wspeldedex.My.MyProject.Forms
            .frmMain = Nothing : .frmThamSo = Nothing : .frmCauHinh = Nothing
        End With
    End Sub

    ''' <summary>
    ''' Checks the main window behind the licence check: its status bar, its fonts, each form opened
    ''' from its menu item and its nav bar link, hiding the left menu, and the three ways to quit.
    ''' </summary>
    <Fact>
    Public Sub MainWindowOpensEachFormFromNavBarAndMenuHidesTheMenuAndExits()
        Dim m As frmMain = Start()
        ' Items 0, 2 and 4 hold the holder, the licence kind and the term; Items(1) is a '|'
        ' separator, as the parameter test shows.
        Assert.Equal({"Cấp cho: ", "Bản dùng thử", "Hạn dùng: 0"}, {m.StatusStrip1.Items(0).Text, m.StatusStrip1.Items(2).Text, m.StatusStrip1.Items(4).Text})
        Assert.Equal(Color.DarkRed, m.StatusStrip1.Items(4).BackColor)
        Assert.Equal("Arial", ts_fontName)
        Assert.Same(ts_myFont, m.mnStrip.Font)
        ' Each form opens from its nav bar link and from its menu item as a child of the main window.
        Dim fs As wspeldedex.My.MyProject.MyForms = wspeldedex.My.MyProject.Forms
        ' Each entry joins a nav bar caption, a menu item and a getter of the form's default
        ' instance. The getter is called again after each click because My.Forms builds a new
        ' instance once the old one is disposed.
        Dim joins As New List(Of Tuple(Of String, ToolStripMenuItem, Func(Of Form))) From {
            Tuple.Create("Tham số hệ thống", m.mnThamSo, New Func(Of Form)(Function() fs.frmThamSo)),
            Tuple.Create("Mẫu siêu âm", m.mnMauSieuAm, New Func(Of Form)(Function() fs.frmMauSieuAm)),
            Tuple.Create("Chi tiết mẫu siêu âm", m.mnChiTietMau, New Func(Of Form)(Function() fs.frmChiTietMauSieuAm)),
            Tuple.Create("Bác sĩ", m.mnBacSi, New Func(Of Form)(Function() fs.frmBacSi)),
            Tuple.Create("Khai báo địa chỉ", m.mnDiaChi, New Func(Of Form)(Function() fs.frmDiaChi)),
            Tuple.Create("Siêu âm", m.mnSieuAm, New Func(Of Form)(Function() fs.frmDangKy)),
            Tuple.Create("Báo cáo bệnh", m.mnBaoCaoBenh, New Func(Of Form)(Function() fs.frmThongKeBenh))}
        For Each j As Tuple(Of String, ToolStripMenuItem, Func(Of Form)) In joins
            j.Item2.PerformClick()
            Dim first As Form = j.Item3.Invoke()
            Assert.Same(m, first.MdiParent)
            ' Closing the child disposes it, so the link must open a new instance, which NotSame
            ' checks, again as a child of m.
            first.Close()
            Assert.True(ClickLink(m.barLeft, j.Item1))
            Assert.NotSame(first, j.Item3.Invoke())
            Assert.Same(m, j.Item3.Invoke().MdiParent)
        Next
        ' Seven children stay open, the one each link opened; the ones the menu opened were
        ' closed.
        Assert.Equal(7, m.MdiChildren.Length)
        Assert.DoesNotContain(Application.OpenForms.Cast(Of Form)(), Function(f) TypeOf f Is frmFlash)
        ' Hiding the left menu shifts the MDI client left, and showing the menu again must put the
        ' client back exactly where it was.
        Dim client As MdiClient = m.Controls.OfType(Of MdiClient)().First()
        Dim left As Integer = client.Left
        m.mnAnMenuTrai.PerformClick()
        Assert.True(m.mnAnMenuTrai.Checked)
        Assert.True(client.Left < left)
        m.mnAnMenuTrai.PerformClick()
        Assert.False(m.mnAnMenuTrai.Checked)
        Assert.Equal(left, client.Left)
        ' Thoát (nav bar and menu) and Kết thúc ask about a backup (the other developer's); No closes
        ' the window. A window that was never shown has no handle and would close without asking.
        For Each quit As Action(Of frmMain) In {Sub(w As frmMain) ClickLink(w.barLeft, "Thoát"), Sub(w As frmMain) w.mnThoat.PerformClick(), Sub(w As frmMain) w.mnKetThuc.PerformClick()}
            ' Each quit works on fs.frmMain, which is a new default instance once the previous
            ' pass has disposed the last one. Reading Handle creates its window, and the answer No
            ' lets it close after the question.
            Dim w As frmMain = fs.frmMain
            Assert.NotEqual(IntPtr.Zero, w.Handle)
            Dialogs.Reset(No)
            quit(w)
            Assert.True(w.IsDisposed)
            Assert.StartsWith("Thoát khỏi chương trình", Dialogs.LastMessage)
        Next
    End Sub

    <Fact>
    Public Sub TemplatesAreAddedEditedCancelledAndDeleted()
        Start()
        db.ExeCuteNonquery("insert into tbl_MauSieuAm values('01',N'TỔNG QUÁT',N'Bình thường',N'')")
        Dim f As frmMauSieuAm = Open(New frmMauSieuAm)
        Assert.Equal(1, f.GridView1.RowCount)
        ' Mới proposes the code after the stored ones: with '01' stored it gives '02'.
        f.cmdMoi.PerformClick()
        Assert.Equal("02", f.txtMaSo.Text)
        f.txtTenMau.Text = "PHỤ KHOA" : f.txtKetLuan.Text = "Chưa phát hiện bất thường" : f.txtLoiDan.Text = "Tái khám sau 1 tháng"
        f.cmdLuu.PerformClick()
        Assert.Equal("Lưu thành công", Dialogs.LastMessage)
        Assert.Equal("Tái khám sau 1 tháng", Scalar("select loidan from tbl_MauSieuAm where maso='02' and ten=N'PHỤ KHOA'"))
        Assert.Equal(2, f.GridView1.RowCount)
        ClickRow(f.gv, 1)
        f.cmdSua.PerformClick()
        f.txtKetLuan.Text = "Viêm nhẹ"
        f.cmdLuu.PerformClick()
        Assert.Equal("Sửa thành công", Dialogs.LastMessage)
        Assert.Equal("Viêm nhẹ", Scalar("select ketluan from tbl_MauSieuAm where maso='02'"))
        ' Bỏ qua on an edit of row 0 drops the typed name and puts back the one stored for '01'.
        ClickRow(f.gv, 0)
        f.cmdSua.PerformClick()
        f.txtTenMau.Text = "KHÁC"
        f.cmdBoQua.PerformClick()
        Assert.Equal("TỔNG QUÁT", f.txtTenMau.Text)
        Assert.True(f.cmdMoi.Enabled And f.cmdSua.Enabled And Not f.cmdLuu.Enabled)
        ' Row 0, '01', is still selected, so Xóa deletes it after its question; '02' stays and the
        ' code box is emptied.
        f.cmdXoa.PerformClick()
        Assert.Equal("Bạn có chắc xóa mẫu siêu âm này không?", Dialogs.LastMessage)
        Assert.Equal("02", Scalar("select maso from tbl_MauSieuAm"))
        Assert.Equal(1, f.GridView1.RowCount)
        Assert.Equal("", f.txtMaSo.Text)
    End Sub

    <Fact>
    Public Sub CancellingAnEditOfAJustSavedTemplateShowsThatTemplate()
        Start()
        db.ExeCuteNonquery("insert into tbl_MauSieuAm values('01',N'TỔNG QUÁT',N'',N'')")
        Dim f As frmMauSieuAm = Open(New frmMauSieuAm)
        ' Row 0 is selected before Mới, so Bỏ qua below must show the template just saved, '02',
        ' not the row clicked earlier.
        ClickRow(f.gv, 0)
        f.cmdMoi.PerformClick()
        f.txtTenMau.Text = "PHỤ KHOA"
        f.cmdLuu.PerformClick()
        f.cmdSua.PerformClick()
        f.txtTenMau.Text = "KHÁC"
        f.cmdBoQua.PerformClick()
        Assert.Equal({"02", "PHỤ KHOA"}, {f.txtMaSo.Text, f.txtTenMau.Text})
    End Sub

    <Fact>
    Public Sub TemplateSaveRefusesAnEmptyNameAndUsedCodesAndNames()
        Start()
        db.ExeCuteNonquery("insert into tbl_MauSieuAm values('01',N'TỔNG QUÁT',N'',N'')")
        Dim f As frmMauSieuAm = Open(New frmMauSieuAm)
        ' The name checks come first: Lưu with no name, then with a name already stored, each
        ' refused with its own message.
        f.cmdMoi.PerformClick()
        f.cmdLuu.PerformClick()
        Assert.Equal("Chưa có họ tên mẫu", Dialogs.LastMessage)
        f.txtTenMau.Text = "TỔNG QUÁT"
        f.cmdLuu.PerformClick()
        Assert.Equal("Mẫu siêu âm trùng tên", Dialogs.LastMessage)
        ' Another workstation takes the proposed code: a fresh one is given and saved on the next Lưu.
        db.ExeCuteNonquery("insert into tbl_MauSieuAm values('02',N'SẢN KHOA',N'',N'')")
        f.txtTenMau.Text = "PHỤ KHOA"
        f.cmdLuu.PerformClick()
        Assert.Equal("Mẫu siêu âm trùng mã số", Dialogs.LastMessage)
        ' The refusal hands over the next free code, '03' with '01' and '02' stored, so the
        ' following Lưu needs no other change.
        Assert.Equal("03", f.txtMaSo.Text)
        f.cmdLuu.PerformClick()
        Assert.Equal("PHỤ KHOA", Scalar("select ten from tbl_MauSieuAm where maso='03'"))
        ' Row 2 is '03'. Renaming it to a name another template has is refused, and the stored row
        ' and the count of three stay as they were.
        ClickRow(f.gv, 2)
        f.cmdSua.PerformClick()
        f.txtTenMau.Text = "SẢN KHOA"
        f.cmdLuu.PerformClick()
        Assert.Equal("Mẫu siêu âm trùng tên", Dialogs.LastMessage)
        Assert.Equal("PHỤ KHOA", Scalar("select ten from tbl_MauSieuAm where maso='03'"))
        Assert.Equal("3", Scalar("select count(*) from tbl_MauSieuAm"))
    End Sub

    <Fact>
    Public Sub TemplateLinesAreAddedEditedDeletedAndRenumbered()
        Start()
        db.ExeCuteNonquery("insert into tbl_MauSieuAm values('01',N'TỔNG QUÁT',N'',N'')")
        db.ExeCuteNonquery("insert into tbl_ChiTietMauSieuAm values('01',N'Gan',N'Không to',N'01',1,1)")
        db.ExeCuteNonquery("insert into tbl_ChiTietMauSieuAm values('02',N'Mật',N'Không sỏi',N'01',2,1)")
        Dim f As frmChiTietMauSieuAm = Open(New frmChiTietMauSieuAm)
        ' Mới stays off until a template is picked in the upper grid.
        Assert.False(f.cmdMoi.Enabled)
        ClickRow(f.gv, 0)
        Assert.Equal("01", f.txtMaSoMau.Text)
        Assert.Equal(2, f.GridView2.RowCount)
        f.cmdMoi.PerformClick()
        Assert.Equal("03", f.txtMaSo.Text)
        f.txtSoCot.Text = "2" : f.txtMota.Text = "Lách" : f.txtDienGiai.Text = "Bình thường"
        f.cmdLuu.PerformClick()
        Assert.Equal("Lưu thành công", Dialogs.LastMessage)
        ' The new line is the third of template '01': stt 3, one past its two lines, and sc 2 from
        ' txtSoCot.
        Assert.Equal("Lách|01|3|2", String.Join("|", db.GetTable("select tenmota, mamau, stt, sc from tbl_ChiTietMauSieuAm where mamota='03'").Rows(0).ItemArray))
        ClickRow(f.gv1, 0)
        f.cmdSua.PerformClick()
        f.txtDienGiai.Text = "Không to, bờ đều"
        f.cmdLuu.PerformClick()
        Assert.Equal("Sửa thành công", Dialogs.LastMessage)
        Assert.Equal("Không to, bờ đều", Scalar("select diengiai from tbl_ChiTietMauSieuAm where mamota='01'"))
        ClickRow(f.gv1, 1)
        f.cmdXoa.PerformClick()
        Assert.Equal("0", Scalar("select count(*) from tbl_ChiTietMauSieuAm where mamota='02'"))
        ' After '02' is deleted, the lower grid holds '01' and '03'.
        Assert.Equal(2, f.GridView2.RowCount)
        ' Renumbering: the numbers typed in the grid are saved by Lưu STT and dropped by Bỏ qua STT.
        f.cmdCapNhatSTT.PerformClick()
        ' Row 0 is '01' and row 1 is '03'. Typing 2 and 1 swaps them, so after Lưu STT the order
        ' by stt is 03,01 and the reloaded grid shows '03' first.
        TypeCell(f.gv1, 0, "Số TT", "2")
        TypeCell(f.gv1, 1, "Số TT", "1")
        f.cmdLuuSTT.PerformClick()
        Assert.Equal("Cập nhật số thứ tự thành công", Dialogs.LastMessage)
        Assert.Equal("03,01", String.Join(",", db.GetTable("select mamota from tbl_ChiTietMauSieuAm order by stt").Rows.Cast(Of DataRow)().Select(Function(r) r(0))))
        Assert.Equal("03", f.GridView2.GetRowCellValue(0, "Mã số"))
        f.cmdCapNhatSTT.PerformClick()
        TypeCell(f.gv1, 0, "Số TT", "5")
        f.cmdBoQuaSTT.PerformClick()
        ' Bỏ qua STT drops the typed 5, so '03' keeps stt 1 and the buttons return to Cập nhật STT
        ' on and Lưu STT off.
        Assert.Equal("1", Scalar("select stt from tbl_ChiTietMauSieuAm where mamota='03'"))
        Assert.True(f.cmdCapNhatSTT.Enabled And Not f.cmdLuuSTT.Enabled)
    End Sub

    <Fact>
    Public Sub ANewTemplateLineAfterADeleteIsNumberedLast()
        Start()
        db.ExeCuteNonquery("insert into tbl_MauSieuAm values('01',N'TỔNG QUÁT',N'',N'')")
        db.ExeCuteNonquery("insert into tbl_ChiTietMauSieuAm values('01',N'Gan',N'',N'01',1,1)")
        db.ExeCuteNonquery("insert into tbl_ChiTietMauSieuAm values('02',N'Mật',N'',N'01',2,1)")
        db.ExeCuteNonquery("insert into tbl_ChiTietMauSieuAm values('03',N'Lách',N'',N'01',3,1)")
        Dim f As frmChiTietMauSieuAm = Open(New frmChiTietMauSieuAm)
        ClickRow(f.gv, 0)
        ClickRow(f.gv1, 0)
        f.cmdXoa.PerformClick()
        f.cmdMoi.PerformClick()
        f.txtMota.Text = "Tụy"
        f.cmdLuu.PerformClick()
        Assert.Equal("Lưu thành công", Dialogs.LastMessage)
        ' After the delete the lines hold stt 2 and 3. A new number counted as rows plus one would
        ' be 3, tie with Lách and make this count 2; only a number past the largest gives 1.
        Assert.Equal("1", Scalar("select count(*) from tbl_ChiTietMauSieuAm where stt>=(select stt from tbl_ChiTietMauSieuAm where mamota='04')"))
    End Sub

    <Fact>
    Public Sub CancellingAnEditOfAJustSavedTemplateLineShowsThatLine()
        Start()
        db.ExeCuteNonquery("insert into tbl_MauSieuAm values('01',N'TỔNG QUÁT',N'',N'')")
        db.ExeCuteNonquery("insert into tbl_ChiTietMauSieuAm values('01',N'Gan',N'',N'01',1,1)")
        Dim f As frmChiTietMauSieuAm = Open(New frmChiTietMauSieuAm)
        ClickRow(f.gv, 0)
        ClickRow(f.gv1, 0)
        f.cmdMoi.PerformClick()
        f.txtMota.Text = "Lách"
        f.cmdLuu.PerformClick()
        f.cmdSua.PerformClick()
        f.txtMota.Text = "Thận"
        f.cmdBoQua.PerformClick()
        Assert.Equal({"02", "Lách"}, {f.txtMaSo.Text, f.txtMota.Text})
    End Sub

    <Fact>
    Public Sub TemplateLineChecksItsFieldsCodeAndNumbers()
        Start()
        db.ExeCuteNonquery("insert into tbl_MauSieuAm values('01',N'TỔNG QUÁT',N'',N'')")
        db.ExeCuteNonquery("insert into tbl_ChiTietMauSieuAm values('01',N'Gan',N'',N'01',1,1)")
        Dim f As frmChiTietMauSieuAm = Open(New frmChiTietMauSieuAm)
        ClickRow(f.gv, 0)
        f.cmdMoi.PerformClick()
        Dim said As New List(Of String)
        ' Each pair is a column count and a description. The empty count is checked before the
        ' description, and 3 and 0 both fall outside 1 or 2.
        For Each t As String() In {({"", "Gan"}), ({"1", ""}), ({"3", "Lách"}), ({"0", "Lách"})}
            f.txtSoCot.Text = t(0) : f.txtMota.Text = t(1)
            f.cmdLuu.PerformClick()
            said.Add(Dialogs.LastMessage)
        Next
        Assert.Equal({"Chưa có số cột hiễn thị", "Chưa có mô tả", "Số cột chỉ có thể là 1 hoặc 2", "Số cột chỉ có thể là 1 hoặc 2"}, said)
        ' The clashing line '02' belongs to another template, '09', so codes are checked across
        ' all templates. The refusal offers '03' and saves nothing for '01'.
        db.ExeCuteNonquery("insert into tbl_ChiTietMauSieuAm values('02',N'Thận',N'',N'09',1,1)")
        f.txtSoCot.Text = "1"
        f.cmdLuu.PerformClick()
        Assert.Equal("Mô tả trùng mã số", Dialogs.LastMessage)
        Assert.Equal("03", f.txtMaSo.Text)
        Assert.Equal("1", Scalar("select count(*) from tbl_ChiTietMauSieuAm where mamau='01'"))
        f.cmdBoQua.PerformClick()
        ' A number that is not a whole number of at least 1 stays in its cell, unsaved.
        f.cmdCapNhatSTT.PerformClick()
        ' CancelEdit leaves each refused value before the next is typed, so stt is still 1 when
        ' Lưu STT runs.
        For Each bad As String In {"0", "một"}
            TypeCell(f.gv1, 0, "Số TT", bad)
            Assert.True(Grid(f.gv1).IsCurrentCellInEditMode)
            Grid(f.gv1).CancelEdit()
        Next
        f.cmdLuuSTT.PerformClick()
        Assert.Equal("1", Scalar("select stt from tbl_ChiTietMauSieuAm where mamota='01'"))
    End Sub

    <Fact>
    Public Sub DoctorsAreAddedEditedCancelledAndDeleted()
        Start()
        Dim f As frmBacSi = Open(New frmBacSi)
        f.cmdMoi.PerformClick()
        f.cmdLuu.PerformClick()
        Assert.Equal("Chưa nhập tên bác sĩ", Dialogs.LastMessage)
        f.cmdBoQua.PerformClick()
        For Each name As String In {"Nguyễn Văn An", "Trần Thị Bình"}
            f.cmdMoi.PerformClick()
            f.txtTenBS.Text = name
            f.cmdLuu.PerformClick()
            Assert.Equal("Thêm thành công", Dialogs.LastMessage)
        Next
        Assert.Equal("Trần Thị Bình", Scalar("select tenbs from tbl_BacSi where mabs='02'"))
        ' After each add the new row is focused, so the second doctor, '02', is row 1.
        Assert.Equal(1, f.GridView1.FocusedRowHandle)
        ClickRow(f.gv1, 0)
        f.cmdSua.PerformClick()
        f.txtTenBS.Text = "Nguyễn Văn Anh"
        f.cmdLuu.PerformClick()
        Assert.Equal("Cập nhật thành công", Dialogs.LastMessage)
        Assert.Equal("Nguyễn Văn Anh", Scalar("select tenbs from tbl_BacSi where mabs='01'"))
        f.cmdMoi.PerformClick()
        f.txtTenBS.Text = "Lê Văn Cường"
        f.cmdBoQua.PerformClick()
        ' Bỏ qua on a new doctor empties the code and locks the name box again.
        Assert.Equal("", f.txtMaBS.Text)
        Assert.False(f.txtTenBS.Enabled)
        ClickRow(f.gv1, 1)
        ' With No the delete is declined and both doctors stay.
        Dialogs.Reset(No)
        f.cmdXoa.PerformClick()
        Assert.Equal("2", Scalar("select count(*) from tbl_BacSi"))
        Dialogs.Reset(Yes, Yes)
        f.cmdXoa.PerformClick()
        Assert.Equal("Xóa thành công", Dialogs.LastMessage)
        ' Row 1 was the one selected, so '02' goes and '01' stays.
        Assert.Equal("01", Scalar("select mabs from tbl_BacSi"))
        Assert.Equal(1, f.GridView1.RowCount)
    End Sub

    <Fact>
    Public Sub AddressAbbreviationsAreRewrittenAndExpandInPatients()
        Start()
        Dim f As frmDiaChi = Open(New frmDiaChi)
        ' These are the eleven stored addresses plus the new item row.
        Assert.Equal(11 + 1, f.GridView1.RowCount)
        TypeCell(f.gv, 0, "Địa chỉ", "Thị trấn Gò Quao")
        ClickRow(f.gv, 1)
        ' Row 1 is the address coded 'vpa', which the count below finds gone; the table ends with
        ' 11 rows: 11 stored, less 1 deleted, plus 1 new.
        f.cmdXoaDong.PerformClick()
        TypeNewRow(f.gv, "gq", "Gò Quao, Kiên Giang")
        ' Focus moves to Lưu before the click, as a user's click would move it, so the new row's
        ' boxes are left before saving.
        f.cmdLuu.Focus()
        f.cmdLuu.PerformClick()
        Assert.Equal("Cập nhật thành công", Dialogs.LastMessage)
        Assert.Equal("11", Scalar("select count(*) from tbl_diachi"))
        Assert.Equal("0", Scalar("select count(*) from tbl_diachi where tenviettat='vpa'"))
        Assert.Equal("Thị trấn Gò Quao", Scalar("select tendiachi from tbl_diachi where tenviettat='ttgq'"))
        Dim p As frmDangKy = Open(New frmDangKy)
        p.cmdBnMoi.PerformClick()
        ' Typing 'gq' and then leaving the address box replaces the text with the address stored
        ' for that code.
        p.txtDiachi.Focus()
        p.txtDiachi.Text = "gq"
        p.txtDienThoai.Focus()
        Assert.Equal("Gò Quao, Kiên Giang", p.txtDiachi.Text)
    End Sub

    <Fact>
    Public Sub AddressSaveNamesTheRowsOfARepeatedAbbreviation()
        Start()
        Dim f As frmDiaChi = Open(New frmDiaChi)
        TypeCell(f.gv, 2, "Tên viết tắt", "ttgq")
        f.cmdLuu.PerformClick()
        ' Grid rows 0 and 2 now share 'ttgq'. The message counts rows from 1, so it names rows 1
        ' and 3, and nothing is saved.
        Assert.Equal("Tên viết tắt bị trùng tại dòng 1 và dòng 3", Dialogs.LastMessage)
        Assert.Equal("1", Scalar("select count(*) from tbl_diachi where tenviettat='ttgq'"))
        Assert.Equal("11", Scalar("select count(*) from tbl_diachi"))
    End Sub

    <Fact>
    Public Sub AnAddressWithoutAbbreviationIsSaved()
        Start()
        Dim f As frmDiaChi = Open(New frmDiaChi)
        TypeNewRow(f.gv, "", "Long Thạnh, Giồng Riềng")
        f.cmdLuu.Focus()
        f.cmdLuu.PerformClick()
        Assert.Equal("Cập nhật thành công", Dialogs.LastMessage)
        ' The row is stored with an empty short code, not refused, which raises the count from 11
        ' to 12.
        Assert.Equal("", Scalar("select tenviettat from tbl_diachi where tendiachi=N'Long Thạnh, Giồng Riềng'"))
        Assert.Equal("12", Scalar("select count(*) from tbl_diachi"))
    End Sub

    <Fact>
    Public Sub AddressSaveWithAFilterKeepsTheAddressesFilteredOut()
        Start()
        Dim f As frmDiaChi = Open(New frmDiaChi)
        ' The auto-filter box of the short code, the first column shown.
        Grid(f.gv).Controls.OfType(Of TextBox)().First(Function(b) b.Visible).Text = "vp"
        ' The filter 'vp' leaves two addresses and the new item row; Lưu must keep the nine
        ' addresses it hides.
        Assert.Equal(2 + 1, f.GridView1.RowCount)
        f.cmdLuu.PerformClick()
        Assert.Equal("Cập nhật thành công", Dialogs.LastMessage)
        Assert.Equal("11", Scalar("select count(*) from tbl_diachi"))
    End Sub

    <Fact>
    Public Sub AddressSaveThatFailsKeepsTheStoredAddresses()
        Start()
        ' SQL Server refuses a short code longer than tenviettat's nvarchar(50); SQLite under the
        ' stand-in keeps any length, so the column is given that limit as a check.
        db.ExeCuteNonquery("alter table tbl_diachi add constraint CK_tbl_diachi_tenviettat check (len(tenviettat)<=50)")
        Dim f As frmDiaChi = Open(New frmDiaChi)
        ' Row 5 gets 51 characters, one past the check. The exception leaves Lưu, and the stored
        ' rows, 'tq' among them, are as before.
        TypeCell(f.gv, 5, "Tên viết tắt", New String("x"c, 51))
        Assert.ThrowsAny(Of Exception)(Sub() f.cmdLuu.PerformClick())
        Assert.Equal("11", Scalar("select count(*) from tbl_diachi"))
        Assert.Equal("1", Scalar("select count(*) from tbl_diachi where tenviettat='tq'"))
    End Sub

    <Fact>
    Public Sub ParametersAreUpdatedCheckedAndTakeEffect()
        Dim m As frmMain = Start()
        ' Added with 0 in its last column, the 'version' row is left out of the grid: the grid has
        ' one row fewer than the table, and RowOf finds no row for it.
        db.ExeCuteNonquery("insert into tbl_Thamso values('version',N'Phiên bản',N'9','string',0)")
        Dim f As frmThamSo = Open(wspeldedex.My.MyProject.Forms.frmThamSo)
        Assert.Equal(CInt(Scalar("select count(*) from tbl_Thamso")) - 1, f.GridView1.RowCount)
        Assert.Equal(-1, RowOf(f.GridView1, "Mã TS", "version"))
        ClickRow(f.gv, RowOf(f.GridView1, "Mã TS", "sohinhkq"))
        f.cmdCapNhat.PerformClick()
        ' A value that is not a number is refused for sohinhkq. Bỏ qua then restores the stored 1
        ' and locks the box.
        f.txtGT.Text = "hai"
        f.cmdLuu.PerformClick()
        Assert.Equal("Giá trị tham số phải là kiểu số", Dialogs.LastMessage)
        f.cmdBoQua.PerformClick()
        Assert.Equal("1", f.txtGT.Text)
        Assert.False(f.txtGT.Enabled)
        f.cmdCapNhat.PerformClick()
        f.txtGT.Text = "2"
        f.cmdLuu.PerformClick()
        ' Saving updates the global ts_sohinhkq at once, with no restart.
        Assert.Equal(2, ts_sohinhkq)
        ClickRow(f.gv, RowOf(f.GridView1, "Mã TS", "tendv"))
        f.cmdCapNhat.PerformClick()
        f.txtGT.Text = "Phòng khám Hòa Bình"
        f.cmdLuu.PerformClick()
        Assert.Equal("Cập nhật thành công", Dialogs.LastMessage)
        Assert.Equal("Phòng khám Hòa Bình", Scalar("select giatri from tbl_Thamso where mats='tendv'"))
        Assert.Equal("Phòng khám Hòa Bình", ts_tendonvi)
        ' The unit name reaches the global and the main window's status bar, whose Items(1) is the
        ' '|' between the holder and the licence kind.
        Assert.Equal("Cấp cho: Phòng khám Hòa Bình", m.StatusStrip1.Items(0).Text)
        Assert.Equal("|", m.StatusStrip1.Items(1).Text)
    End Sub

    <Fact>
    Public Sub DisplaySettingsAreStoredAndAppliedToTheOpenForms()
        Dim m As frmMain = Start()
        Dim t As frmThamSo = Open(wspeldedex.My.MyProject.Forms.frmThamSo)
        ' The font dialog comes up as CommonDialog's non-public DialogForm, the type FormActions
        ' is keyed on.
        Dim fontForm As Type = GetType(CommonDialog).GetNestedType("DialogForm", BindingFlags.NonPublic)
        Dim shown As String = Nothing
        Dim chosen As New List(Of String)
        ' The font dialog: a font (the last but n of its list) and a size chosen in its lists, then OK.
        Dim pick As Func(Of Integer, String, Action(Of Form)) = Function(n, size) Sub(d) d.BeginInvoke(New MethodInvoker(
            Sub()
                ' Through BeginInvoke this runs once the dialog is up. The size list is the one
                ' holding that size, and the font list is the other one without 'Regular'. The
                ' font at Count-1-n is chosen, so pick(0,…) takes the last font and pick(1,…) the
                ' one before, and its name is kept in chosen.
                Dim lists As List(Of ListBox) = d.Controls.OfType(Of ListBox)().ToList()
                Dim sizes As ListBox = lists.First(Function(l) l.FindStringExact(size) >= 0)
                Dim fonts As ListBox = lists.First(Function(l) l IsNot sizes AndAlso l.FindStringExact("Regular") < 0)
                fonts.SelectedIndex = fonts.Items.Count - 1 - n
                sizes.SelectedIndex = sizes.FindStringExact(size)
                chosen.Add(fonts.Text)
                d.Controls.OfType(Of Button)().First(Function(b) b.Text = "OK").PerformClick()
            End Sub))
        ' This action also waits through BeginInvoke until frmCauHinh is up. It first records what
        ' the form shows, then changes the colours, both fonts, the size and the two boxes,
        ' accepts and leaves.
        Dialogs.FormActions(GetType(frmCauHinh)) = Sub(x) x.BeginInvoke(New MethodInvoker(
            Sub()
                Dim c As frmCauHinh = DirectCast(x, frmCauHinh)
                shown = String.Join("|", c.txtFontName.Text, c.txtFontSize.Text, c.txtFontSizerp.Text, c.txtRong.Text, c.txtCao.Text, c.chkSogan4d.Checked, c.colorMGrid.Color.ToArgb())
                c.colorMtext.Color = Color.FromArgb(255, 200, 220, 240)
                c.colorMGrid.Color = Color.FromArgb(255, 10, 120, 200)
                c.colorTieuDe.Color = Color.FromArgb(255, 180, 0, 0)
                Dialogs.FormActions(fontForm) = pick(0, "12")
                c.cmdChon.PerformClick()
                Dialogs.FormActions(fontForm) = pick(1, "16")
                c.cmdChonrp.PerformClick()
                c.txtRong.Text = "400" : c.txtCao.Text = "320"
                c.chkSogan4d.Checked = False : c.chkAnSophieu.Checked = True
                c.cmdChapNhan.PerformClick()
                c.cmdThoat.PerformClick()
            End Sub))
        t.cmdCauHinh.PerformClick()
        ' This is the configuration before the change: Arial 9, report size 14, 350 by 300,
        ' sogan4d on and a white grid colour.
        Assert.Equal("Arial|9|14|350|300|True|" & Color.White.ToArgb(), shown)
        Assert.Equal("Chập nhật thành công", Dialogs.LastMessage)
        ' Keys are lower-cased so the lookups below do not depend on the case macf is stored in.
        Dim cfg As Dictionary(Of String, String) = db.GetTable("select macf, gt from tbl_config").Rows.Cast(Of DataRow)().ToDictionary(Function(r) CStr(r(0)).ToLower(), Function(r) CStr(r(1)))
        ' Colours are stored one channel per row, for example 200, 220 and 240 for the text
        ' colour.
        Assert.Equal({"200", "220", "240", "10", "120", "200", "180", "0"}, {cfg("colortextr"), cfg("colortextg"), cfg("colortextb"), cfg("colorgridr"), cfg("colorgridg"), cfg("colorgridb"), cfg("colortieuder"), cfg("colortieudeb")})
        ' The two picks must give different fonts, so that fontname and fontnamerp can be told
        ' apart.
        Assert.Equal(2, chosen.Distinct().Count())
        ' Check boxes are stored as 0 and 1: sogan4d was unchecked and ansophieurp was checked.
        Assert.Equal({chosen(0), "12", chosen(1), "16", "400", "320", "0", "1"}, {cfg("fontname"), cfg("fontsize"), cfg("fontnamerp"), cfg("fontsizerp"), cfg("sizewith"), cfg("sizeheight"), cfg("sogan4d"), cfg("ansophieurp")})
        Assert.Equal({chosen(0), chosen(1)}, {ts_myFont.Name, ts_myFontrp.Name})
        Assert.Equal(180, ts_colortieudeR)
        ' The open frmThamSo takes the new font object itself and the new grid colour, as does the
        ' main window's menu, which was never shown.
        Assert.Same(ts_myFont, t.Font)
        Assert.Equal(Color.FromArgb(255, 10, 120, 200), t.GridView1.Appearance.FocusedRow.BackColor)
        Assert.Same(ts_myFont, m.mnStrip.Font)
        ' Forms opened afterwards follow the new configuration too.
        Dim bs As frmBacSi = Open(New frmBacSi)
        Assert.Same(ts_myFont, bs.Font)
        Assert.Equal(Color.FromArgb(255, 10, 120, 200), bs.GridView1.Appearance.FocusedRow.BackColor)
    End Sub

    ' frmMain shown as a window (its start detached, since Start already did its work): a tab for
    ' each open form, and Tham số waits until the last one closes.
    <Fact>
    Public Sub TabsFollowTheOpenFormsAndThamSoWaitsForTheLastToClose()
        Start()
        Dim m As frmMain = ShowMainWindow()
        m.mnBacSi.PerformClick()
        m.mnMauSieuAm.PerformClick()
        Assert.Equal(2, m.XtraTabbedMdiManager1.Pages.Count)
        ' While any child is open, Tham số is off both on the nav bar and in the menu; both come
        ' back only once the last child closes.
        Assert.False(m.barThamSo.Enabled Or m.mnThamSo.Enabled)
        wspeldedex.My.MyProject.Forms.frmBacSi.Close()
        Assert.Equal(1, m.XtraTabbedMdiManager1.Pages.Count)
        Assert.False(m.barThamSo.Enabled Or m.mnThamSo.Enabled)
        wspeldedex.My.MyProject.Forms.frmMauSieuAm.Close()
        Assert.Equal(0, m.XtraTabbedMdiManager1.Pages.Count)
        Assert.True(m.barThamSo.Enabled And m.mnThamSo.Enabled)
    End Sub

    ' A database from before version8 still has the sheet tables under their first names.
    <Fact>
    Public Sub TheUpdateTakesADatabaseWithTheFirstSheetTableNames()
        NewDatabase(False)
        Dialogs.Reset()
        db.ExeCuteNonquery("sp_rename tbl_ChiTietPhieuSieuAm, tbl_ChiTietPhieuKham")
        db.ExeCuteNonquery("sp_rename tbl_PhieuSieuAm, tbl_PhieuKham")
        ' With ts_FileVersion at 0, ShowDialog must bring the renamed database to FileVersion 9
        ' and leave vTKBenhNhan and vLocBN readable; both views are empty here.
        ts_FileVersion = 0
        Using f As New frmUpdate
            f.ShowDialog()
        End Using
        Assert.Equal("9", Scalar("select FileVersion from tbl_update"))
        Assert.Equal("0", Scalar("select count(*) from vTKBenhNhan"))
        Assert.Equal("0", Scalar("select count(*) from vLocBN"))
    End Sub
End Class
