' Maintains the detail lines of templates: GridView1 lists the rows of tbl_mausieuam, and clicking
' one loads that template's lines from tbl_chitietmausieuam into GridView2 through LoadMoTaSieuAm.
' Clicking a line copies it into the editor boxes, where Mới and Sửa set the moi or sua flag that
' cmdLuu_Click uses to choose between insert and update, and Bỏ qua restores the boxes from the
' row saved in indext. Every save, delete or reorder reloads GridView2 from the database. Cập nhật
' STT unlocks the Số TT column so lines can be renumbered in the grid, and Lưu STT writes each
' visible row's number back.
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraEditors
Imports System.Data.SqlClient

Public Class frmChiTietMauSieuAm
    ''' <summary>
    ''' Each load replaces these three objects, so after a template is clicked they hold the detail
    ''' lines, not the template list; gv keeps the DataView it was given.
    ''' </summary>
    Dim dt_table As New DataTable
    Dim dt_view As New DataView
    Dim dt_adapter As New SqlClient.SqlDataAdapter
    ''' <summary>
    ''' Edit mode flags: moi is set while a new line is typed and sua while an existing one is
    ''' changed; cmdLuu_Click acts on whichever is set, and both False means browsing.
    ''' </summary>
    Dim moi, sua As Boolean
    ''' <summary>
    ''' Row handle in GridView2 of the line last shown in the editor, set on row click, after an
    ''' insert and by the first-row fallbacks; Bỏ qua reads the line back from this handle.
    ''' </summary>
    Dim indext As Integer
    ''' <summary>
    ''' Scratch values shared by the two KeyPress handlers that capitalise the start of a sentence;
    ''' they carry nothing between keystrokes.
    ''' </summary>
    Dim cap, tc As Char, sp, id As Integer
    ''' <summary>
    ''' Passing True opens the line editor and hides both auto-filter rows, so a filter cannot be
    ''' typed mid-edit; a filter change fires the ColumnFilterChanged handlers, which clear the
    ''' boxes. txtMaSo is never enabled here, since its code comes from NextId2 or a grid row.
    ''' </summary>
    Private Sub MoText(ByVal gt As Boolean)
        txtSoCot.Enabled = gt
        txtMota.Enabled = gt
        txtDienGiai.Enabled = gt
        If gt = True Then
            GridView1.OptionsView.ShowAutoFilterRow = False
            GridView2.OptionsView.ShowAutoFilterRow = False
        Else
            GridView1.OptionsView.ShowAutoFilterRow = True
            GridView2.OptionsView.ShowAutoFilterRow = True
        End If
    End Sub
    ''' <summary>
    ''' Resets only the line editor; the chosen template in txtMaSoMau and txtTenMau is kept, and Số
    ''' cột goes back to 1, the lowest value TextRong accepts.
    ''' </summary>
    Private Sub XoaText()
        txtSoCot.Text = 1
        txtMaSo.Text = ""
        txtMota.Text = ""
        txtDienGiai.Text = ""
    End Sub
    ''' <summary>
    ''' Flags are in the order Mới, Lưu, Bỏ qua, Xóa, Sửa. The form uses (False, True, True, False,
    ''' False) while editing, (True, False, False, True, True) when a line is shown, and (True,
    ''' False, False, False, False) when a template is chosen but no line is shown.
    ''' </summary>
    Private Sub MoButton(ByVal m As Boolean, ByVal l As Boolean, ByVal bq As Boolean, ByVal x As Boolean, ByVal s As Boolean)
        cmdMoi.Enabled = m
        cmdLuu.Enabled = l
        cmdBoQua.Enabled = bq
        cmdXoa.Enabled = x
        cmdSua.Enabled = s
    End Sub
    ''' <summary>
    ''' Returns True on the first failed check, after a message and, where there is a box to fix,
    ''' moving focus to it. Số cột is read with Val, so text that is not a number gives 0 and fails
    ''' the range check; "3" gives 3 &gt; 2 and is rejected too.
    ''' </summary>
    Private Function TextRong() As Boolean
        If txtMaSo.Text = "" Then
            MsgBox("Chưa có mã số mẫu")
            Return True
        ElseIf txtSoCot.Text = "" Then
            MsgBox("Chưa có số cột hiễn thị")
            txtSoCot.Focus()
            Return True
        ElseIf txtMota.Text = "" Then
            MsgBox("Chưa có mô tả")
            txtMota.Focus()
            Return True
        ElseIf Val(txtSoCot.EditValue) > 2 Or Val(txtSoCot.EditValue) < 1 Then
            MsgBox("Số cột chỉ có thể là 1 hoặc 2")
            txtSoCot.Focus()
            Return True
        End If
        Return False
    End Function
    ''' <summary>
    ''' The aliases become the grid's field names, which GridView1.GetRowCellValue later uses. The
    ''' columns are indexed 0 to 3 in select order: Mã số, Tên mẫu, Kết luận, Lời dặn. The last two
    ''' are hidden but still loaded and still filter by Contains.
    ''' </summary>
    Private Sub LoadSieuAm()
        Dim sql As String
        sql = "select maso as [Mã số], ten as [Tên mẫu], ketluan as [Kết luận], loidan as [Lời dặn] from tbl_mausieuam order by stt"
        dt_adapter = New SqlClient.SqlDataAdapter(sql, ModuleBien.connectstring)
        dt_table = New DataTable("tbl_mausieuam")
        dt_adapter.Fill(dt_table)
        dt_view = New DataView(dt_table)
        gv.DataSource = dt_view
        GridView1.Columns(0).MinWidth = 50
        GridView1.Columns(0).MaxWidth = 50
        GridView1.Columns(2).Visible = False
        GridView1.Columns(3).Visible = False
        GridView1.Columns(0).OptionsFilter.AutoFilterCondition = DevExpress.XtraGrid.Columns.AutoFilterCondition.Contains
        GridView1.Columns(1).OptionsFilter.AutoFilterCondition = DevExpress.XtraGrid.Columns.AutoFilterCondition.Contains
        GridView1.Columns(2).OptionsFilter.AutoFilterCondition = DevExpress.XtraGrid.Columns.AutoFilterCondition.Contains
        GridView1.Columns(3).OptionsFilter.AutoFilterCondition = DevExpress.XtraGrid.Columns.AutoFilterCondition.Contains
    End Sub
    ''' <summary>
    ''' The template code is bound as a parameter and the rows are sorted by stt, the order Lưu STT
    ''' writes. Column indexes 0 to 4 follow the select list, so index 4 is Số TT, the only column
    ''' cmdCapNhatSTT_Click later makes editable. Each call rebuilds the rows, so a stored row
    ''' handle such as indext may then point at a different line.
    ''' </summary>
    Private Sub LoadMoTaSieuAm(ByVal mamau As String)
        Dim sql As String
        sql = "select mamota as [Mã số], sc as [Số cột], tenmota as [Mô tả], diengiai as [Diễn giải], stt as [Số TT] from tbl_chitietmausieuam where mamau=@mamau order by stt"
        dt_adapter = New SqlClient.SqlDataAdapter(sql, ModuleBien.connectstring)
        dt_adapter.SelectCommand.Parameters.AddWithValue("@mamau", mamau)
        dt_table = New DataTable("tbl_chitietmausieuam")
        dt_adapter.Fill(dt_table)
        dt_view = New DataView(dt_table)
        gv1.DataSource = dt_view
        GridView2.Columns(0).Width = 100
        GridView2.Columns(1).Width = 100
        GridView2.Columns(2).Width = 250
        GridView2.Columns(3).Width = 400
        GridView2.Columns(4).Width = 50
        GridView2.Columns(0).OptionsFilter.AutoFilterCondition = DevExpress.XtraGrid.Columns.AutoFilterCondition.Contains
        GridView2.Columns(1).OptionsFilter.AutoFilterCondition = DevExpress.XtraGrid.Columns.AutoFilterCondition.Contains
        GridView2.Columns(2).OptionsFilter.AutoFilterCondition = DevExpress.XtraGrid.Columns.AutoFilterCondition.Contains
        GridView2.Columns(3).OptionsFilter.AutoFilterCondition = DevExpress.XtraGrid.Columns.AutoFilterCondition.Contains
        GridView2.Columns(0).OptionsColumn.AllowEdit = False
        GridView2.Columns(1).OptionsColumn.AllowEdit = False
        GridView2.Columns(2).OptionsColumn.AllowEdit = False
        GridView2.Columns(3).OptionsColumn.AllowEdit = False
        GridView2.Columns(4).OptionsColumn.AllowEdit = False
    End Sub
    ''' <summary>
    ''' Every button except Thoát starts disabled and the editor locked; a row click in GridView1
    ''' enables Mới once a template is chosen.
    ''' </summary>
    Private Sub frmChiTietMauSieuAm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        moi = False
        sua = False
        MoText(False)
        MoButton(False, False, False, False, False)

        LoadSieuAm()
        GridView1.Appearance.FocusedRow.BackColor = Color.FromArgb(ts_maugA, ts_maugR, ts_maugG, ts_maugB)
        GridView2.Appearance.FocusedRow.BackColor = Color.FromArgb(ts_maugA, ts_maugR, ts_maugG, ts_maugB)
        SetFont()
    End Sub
    ''' <summary>
    ''' Fonts change only when ts_myFont has a name. Focused and selected grid rows use a bold font
    ''' one point smaller than ts_fontsize.
    ''' </summary>
    Private Sub SetFont()
        If ts_myFont.Name <> "" Then
            Me.Font = ts_myFont
            LayoutControl1.Font = ts_myFont
            LayoutControlItem1.AppearanceItemCaption.Font = ts_myFont
            LayoutControlItem2.AppearanceItemCaption.Font = ts_myFont
            LayoutControlItem3.AppearanceItemCaption.Font = ts_myFont

            LayoutControlItem5.AppearanceItemCaption.Font = ts_myFont
            LayoutControlItem6.AppearanceItemCaption.Font = ts_myFont

            Me.lblSoCot.AppearanceItemCaption.Font = ts_myFont

            txtMaSoMau.Font = ts_myFont
            txtSoCot.Font = ts_myFont
            txtTenMau.Font = ts_myFont

            txtMaSo.Font = ts_myFont
            txtMota.Font = ts_myFont
            txtDienGiai.Font = ts_myFont

            txtMaSoMau.Properties.Appearance.Font = ts_myFont
            txtMaSoMau.Properties.AppearanceDisabled.Font = ts_myFont
            txtMaSoMau.Properties.AppearanceFocused.Font = ts_myFont
            txtMaSoMau.Properties.AppearanceReadOnly.Font = ts_myFont

            txtTenMau.Properties.Appearance.Font = ts_myFont
            txtTenMau.Properties.AppearanceDisabled.Font = ts_myFont
            txtTenMau.Properties.AppearanceFocused.Font = ts_myFont
            txtTenMau.Properties.AppearanceReadOnly.Font = ts_myFont

            txtMaSo.Properties.Appearance.Font = ts_myFont
            txtMaSo.Properties.AppearanceDisabled.Font = ts_myFont
            txtMaSo.Properties.AppearanceFocused.Font = ts_myFont
            txtMaSo.Properties.AppearanceReadOnly.Font = ts_myFont

            txtMota.Properties.Appearance.Font = ts_myFont
            txtMota.Properties.AppearanceDisabled.Font = ts_myFont
            txtMota.Properties.AppearanceFocused.Font = ts_myFont
            txtMota.Properties.AppearanceReadOnly.Font = ts_myFont

            txtDienGiai.Properties.Appearance.Font = ts_myFont
            txtDienGiai.Properties.AppearanceDisabled.Font = ts_myFont
            txtDienGiai.Properties.AppearanceFocused.Font = ts_myFont
            txtDienGiai.Properties.AppearanceReadOnly.Font = ts_myFont

            cmdMoi.Font = ts_myFont
            cmdLuu.Font = ts_myFont
            cmdBoQua.Font = ts_myFont
            cmdXoa.Font = ts_myFont
            cmdSua.Font = ts_myFont
            cmdThoat.Font = ts_myFont

            cmdCapNhatSTT.Font = ts_myFont
            cmdLuuSTT.Font = ts_myFont
            cmdBoQuaSTT.Font = ts_myFont

            GridView1.Appearance.HeaderPanel.Font = ts_myFont
            GridView1.Appearance.Row.Font = ts_myFont
            GridView1.Appearance.HideSelectionRow.Font = New Font(ts_fontName, ts_fontsize - 1, FontStyle.Bold)
            GridView1.Appearance.FocusedCell.Font = New Font(ts_fontName, ts_fontsize - 1, FontStyle.Bold)
            GridView1.Appearance.FocusedRow.Font = New Font(ts_fontName, ts_fontsize - 1, FontStyle.Bold)

            GridView2.Appearance.HeaderPanel.Font = ts_myFont
            GridView2.Appearance.Row.Font = ts_myFont
            GridView2.Appearance.HideSelectionRow.Font = New Font(ts_fontName, ts_fontsize - 1, FontStyle.Bold)
            GridView2.Appearance.FocusedCell.Font = New Font(ts_fontName, ts_fontsize - 1, FontStyle.Bold)
            GridView2.Appearance.FocusedRow.Font = New Font(ts_fontName, ts_fontsize - 1, FontStyle.Bold)
        End If
        ' Runs whether or not the font changed: each button's Left is the previous button's Left
        ' plus its Width, so they sit edge to edge. For example, cmdMoi at Left 10 with Width 80
        ' puts cmdLuu at 90.
        cmdLuu.Left = cmdMoi.Left + cmdMoi.Width
        cmdBoQua.Left = cmdLuu.Left + cmdLuu.Width
        cmdXoa.Left = cmdBoQua.Left + cmdBoQua.Width
        cmdSua.Left = cmdXoa.Left + cmdXoa.Width
        cmdThoat.Left = cmdSua.Left + cmdSua.Width

        cmdLuuSTT.Left = cmdCapNhatSTT.Left + cmdCapNhatSTT.Width
        cmdBoQuaSTT.Left = cmdLuuSTT.Left + cmdLuuSTT.Width
    End Sub
    Private Sub cmdMoi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMoi.Click

        ' A new line needs a template, since the insert stores txtMaSoMau as its mamau.
        If txtMaSoMau.Text = "" Then
            MsgBox("Chưa chọn mẫu siêu âm")
            Exit Sub
        End If
        MoText(True)
        XoaText()
        MoButton(False, True, True, False, False)
        Dim xl As New ClsDuLieu
        ' NextId2 proposes the next mamota; cmdLuu_Click still checks it for a duplicate before
        ' inserting.
        txtMaSo.Text = xl.NextId2("tbl_chitietmausieuam", "mamota")
        txtSoCot.Text = 1
        txtSoCot.Focus()
        moi = True
        sua = False
    End Sub

    ''' <summary>
    ''' While adding, the boxes go back to the line at indext; if indext is negative they go to the
    ''' first row, and if the grid is empty they are cleared and only Mới stays enabled. While
    ''' editing, the line at indext is reloaded, so typed changes are dropped.
    ''' </summary>
    Private Sub cmdBoQua_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBoQua.Click
        MoText(False)
        If moi = True Then
            If indext >= 0 Then
                txtMaSo.Text = GridView2.GetRowCellValue(indext, "Mã số")
                txtSoCot.Text = GridView2.GetRowCellValue(indext, "Số cột")
                txtMota.Text = GridView2.GetRowCellValue(indext, "Mô tả")
                txtDienGiai.Text = GridView2.GetRowCellValue(indext, "Diễn giải")
                MoButton(True, False, False, True, True)
            Else
                If GridView2.RowCount > 0 Then
                    GridView2.Focus()
                    GridView2.FocusedRowHandle = 0
                    indext = 0
                    txtMaSo.Text = GridView2.GetRowCellValue(indext, "Mã số")
                    txtSoCot.Text = GridView2.GetRowCellValue(indext, "Số cột")
                    txtMota.Text = GridView2.GetRowCellValue(indext, "Mô tả")
                    txtDienGiai.Text = GridView2.GetRowCellValue(indext, "Diễn giải")
                    MoButton(True, False, False, True, True)
                Else
                    XoaText()
                    MoButton(True, False, False, False, False)
                End If
            End If
            moi = False
        Else
            txtMaSo.Text = GridView2.GetRowCellValue(indext, "Mã số")
            txtSoCot.Text = GridView2.GetRowCellValue(indext, "Số cột")
            txtMota.Text = GridView2.GetRowCellValue(indext, "Mô tả")
            txtDienGiai.Text = GridView2.GetRowCellValue(indext, "Diễn giải")
            MoButton(True, False, False, True, True)
            sua = False
        End If
    End Sub

    Private Sub cmdLuu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLuu.Click

        ' Nothing is written and the mode stays open when a required value is missing, so the user
        ' can correct it and press Lưu again.
        If TextRong() = True Then Exit Sub
        Dim xl As New ClsDuLieu
        Dim sql As String
        Dim data As SqlDataReader
        If moi = True Then
            ' A duplicate code gets a new NextId2 proposal and the method returns without saving,
            ' so a second press of Lưu is needed. The reader is closed on both paths before
            ' anything else runs.
            sql = "select mamota from tbl_chitietmausieuam where mamota='" & Replace(txtMaSo.Text, "'", "''") & "'"
            data = xl.ExeCuteReader(sql)
            If data.Read = True Then
                MsgBox("Mô tả trùng mã số")
                txtMaSo.Text = xl.NextId2("tbl_chitietmausieuam", "mamota")
                data.Close()
                Exit Sub
            End If
            data.Close()
            ' The values list has no column names, so it must match the table's column order:
            ' mamota, tenmota, diengiai, mamau, stt, sc. The new line gets stt one past the highest
            ' stt of the table (MaxStt), so it sorts after every line of its template, whatever
            ' gaps a delete left or a filter hides.
            sql = "insert into tbl_chitietmausieuam values('" & Replace(txtMaSo.Text, "'", "''") & "',N'" & Replace(txtMota.Text, "'", "''") & "',N'" & Replace(txtDienGiai.Text, "'", "''") & "',N'" & Replace(txtMaSoMau.Text, "'", "''") & "'," & xl.MaxStt("tbl_chitietmausieuam") & "," & Val(txtSoCot.EditValue) & ")"
            xl.ExeCuteNonquery(sql)
            LoadMoTaSieuAm(txtMaSoMau.Text)
            ' The new line is the last row, and the one Bỏ qua goes back to after an edit of it.
            indext = GridView2.RowCount - 1
            MsgBox("Lưu thành công")
            MoText(False)
            MoButton(True, False, False, True, True)
            moi = False
            cmdMoi.Focus()
        End If
        ' cmdMoi_Click and cmdSua_Click each clear the other flag, so only one of these two blocks
        ' runs per click.
        If sua = True Then
            ' Only tenmota, diengiai and sc change; the row is found by mamota alone, and its
            ' mamau and stt stay as they were.
            sql = "update tbl_chitietmausieuam set tenmota=N'" & Replace(txtMota.Text, "'", "''") & "',diengiai=N'" & Replace(txtDienGiai.Text, "'", "''") & "', sc=" & Val(txtSoCot.EditValue) & " where mamota='" & Replace(txtMaSo.Text, "'", "''") & "'"
            xl.ExeCuteNonquery(sql)
            LoadMoTaSieuAm(txtMaSoMau.Text)
            MsgBox("Sửa thành công")
            MoText(False)
            MoButton(True, False, False, True, True)
            sua = False
            cmdMoi.Focus()
        End If
    End Sub

    Private Sub cmdSua_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSua.Click

        ' With no line shown, the first row is loaded into the boxes but edit mode is not entered;
        ' pressing Sửa again then edits that row.
        If txtMaSo.Text = "" Then
            MsgBox("Chưa chọn mẫu siêu âm cần sửa")
            If GridView2.RowCount > 0 Then
                GridView2.Focus()
                GridView2.FocusedRowHandle = 0
                indext = 0
                txtMaSo.Text = GridView2.GetRowCellValue(indext, "Mã số")
                txtSoCot.Text = GridView2.GetRowCellValue(indext, "Số cột")
                txtMota.Text = GridView2.GetRowCellValue(indext, "Mô tả")
                txtDienGiai.Text = GridView2.GetRowCellValue(indext, "Diễn giải")
            End If
            Exit Sub
        End If
        MoText(True)
        MoButton(False, True, True, False, False)
        txtSoCot.Focus()
        moi = False
        sua = True
    End Sub

    ''' <summary>
    ''' A new template filter may hide the chosen template, so the template and line boxes are
    ''' cleared. Mới stays enabled, but cmdMoi_Click then stops at its empty-template check.
    ''' </summary>
    Private Sub GridView1_ColumnFilterChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridView1.ColumnFilterChanged
        MoButton(True, False, False, False, False)
        txtMaSoMau.Text = ""
        txtTenMau.Text = ""
        XoaText()
    End Sub

    ''' <summary>
    ''' Only the line editor is cleared; the chosen template stays, so Mới can still add to it.
    ''' </summary>
    Private Sub GridView2_ColumnFilterChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridView2.ColumnFilterChanged
        MoButton(True, False, False, False, False)
        XoaText()
    End Sub

    ''' <summary>
    ''' Row handles start at 0, so the indicator shows handle + 1 (handle 4 shows "5"). Negative
    ''' handles, such as the auto-filter row, keep their default text.
    ''' </summary>
    Private Sub GridView1_CustomDrawRowIndicator(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowIndicatorCustomDrawEventArgs) Handles GridView1.CustomDrawRowIndicator
        Dim rowIndex As Integer = e.RowHandle
        If rowIndex < 0 Then Return
        rowIndex += 1
        e.Info.DisplayText = rowIndex.ToString
    End Sub
    Private Sub GridView2_ColumnUnboundExpressionChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.ColumnEventArgs) Handles GridView2.ColumnUnboundExpressionChanged

    End Sub
    ''' <summary>
    ''' Same 1-based numbering for the line grid, so the indicator shows position on screen, not the
    ''' stored stt.
    ''' </summary>
    Private Sub GridView2_CustomDrawRowIndicator(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowIndicatorCustomDrawEventArgs) Handles GridView2.CustomDrawRowIndicator
        Dim rowIndex As Integer = e.RowHandle
        If rowIndex < 0 Then Return
        rowIndex += 1
        e.Info.DisplayText = rowIndex.ToString
    End Sub

    Private Sub cmdXoa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdXoa.Click
        Dim xl As ClsDuLieu
        Dim sql As String
        ' Same first-row fallback as Sửa: a second press of Xóa then asks to delete that row.
        If txtMaSo.Text = "" Then
            MsgBox("Chưa chọn mô tả cần xóa")
            If GridView2.RowCount > 0 Then
                GridView2.Focus()
                GridView2.FocusedRowHandle = 0
                indext = 0
                txtMaSo.Text = GridView2.GetRowCellValue(indext, "Mã số")
                txtSoCot.Text = GridView2.GetRowCellValue(indext, "Số cột")
                txtMota.Text = GridView2.GetRowCellValue(indext, "Mô tả")
                txtDienGiai.Text = GridView2.GetRowCellValue(indext, "Diễn giải")
            End If
            Exit Sub
        End If
        ' The row is deleted by mamota only. After the reload, no line is shown, so only Mới is
        ' left enabled.
        If MsgBoxResult.Yes = MsgBox("Bạn có chắc xóa mô tả này không?", MsgBoxStyle.YesNo) Then
            xl = New ClsDuLieu
            sql = "delete from tbl_chitietmausieuam where mamota='" & Replace(txtMaSo.Text, "'", "''") & "'"
            xl.ExeCuteNonquery(sql)
            LoadMoTaSieuAm(txtMaSoMau.Text)
            MoButton(True, False, False, False, False)
            XoaText()
            cmdMoi.Focus()
        End If
    End Sub

    Private Sub GridView1_FocusedRowChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles GridView1.FocusedRowChanged

    End Sub
    Private Sub GridView2_FocusedRowChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles GridView2.FocusedRowChanged

    End Sub


    Private Sub GridView1_RowClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowClickEventArgs) Handles GridView1.RowClick
        ' Ignored while Lưu is enabled, which MoButton sets only during add or edit, so the
        ' template cannot be switched under an unsaved line.
        If GridView1.FocusedRowHandle >= 0 And cmdLuu.Enabled = False Then
            txtMaSoMau.Text = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "Mã số")
            txtSoCot.Text = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "Số cột")
            txtTenMau.Text = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "Tên mẫu")
            txtDienGiai.Text = GridView2.GetRowCellValue(indext, "Diễn giải")
            LoadMoTaSieuAm(txtMaSoMau.Text)
            MoButton(True, False, False, False, False)
        End If
    End Sub

    Private Sub GridView2_RowClick(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowClickEventArgs) Handles GridView2.RowClick
        ' Mới is disabled in add and edit mode, so clicking a line cannot overwrite the boxes
        ' mid-edit. The clicked handle is kept in indext for Bỏ qua.
        If GridView2.FocusedRowHandle >= 0 And cmdMoi.Enabled = True Then
            indext = GridView2.FocusedRowHandle
            txtMaSo.Text = GridView2.GetRowCellValue(indext, "Mã số")
            txtSoCot.Text = GridView2.GetRowCellValue(indext, "Số cột")
            txtMota.Text = GridView2.GetRowCellValue(indext, "Mô tả")
            txtDienGiai.Text = GridView2.GetRowCellValue(indext, "Diễn giải")
            If sua = False Then
                cmdSua.Enabled = True
                cmdXoa.Enabled = True
            End If
        End If
    End Sub


    ''' <summary>
    ''' Each focused button or box is painted with the ts_mau colour, and its Leave handler sets
    ''' BackColor to Nothing to return to the default.
    ''' </summary>
    Private Sub cmdBoQua_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBoQua.Enter
        cmdBoQua.BackColor = Color.FromArgb(ts_mauA, ts_mauR, ts_mauG, ts_mauB)
    End Sub
    Private Sub cmdBoQua_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBoQua.Leave
        cmdBoQua.BackColor = Nothing
    End Sub
    Private Sub cmdThoat_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdThoat.Enter
        cmdThoat.BackColor = Color.FromArgb(ts_mauA, ts_mauR, ts_mauG, ts_mauB)
    End Sub
    Private Sub cmdThoat_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdThoat.Leave
        cmdThoat.BackColor = Nothing
    End Sub
    Private Sub cmdLuu_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLuu.Enter
        cmdLuu.BackColor = Color.FromArgb(ts_mauA, ts_mauR, ts_mauG, ts_mauB)
    End Sub

    Private Sub cmdLuu_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLuu.Leave
        cmdLuu.BackColor = Nothing
    End Sub

    Private Sub cmdMoi_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMoi.Enter
        cmdMoi.BackColor = Color.FromArgb(ts_mauA, ts_mauR, ts_mauG, ts_mauB)
    End Sub
    Private Sub cmdMoi_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMoi.Leave
        cmdMoi.BackColor = Nothing
    End Sub
    Private Sub cmdSua_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSua.Enter
        cmdSua.BackColor = Color.FromArgb(ts_mauA, ts_mauR, ts_mauG, ts_mauB)
    End Sub

    Private Sub cmdSua_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSua.Leave
        cmdSua.BackColor = Nothing
    End Sub
    Private Sub cmdXoa_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdXoa.Enter
        cmdXoa.BackColor = Color.FromArgb(ts_mauA, ts_mauR, ts_mauG, ts_mauB)
    End Sub
    Private Sub cmdXoa_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdXoa.Leave
        cmdXoa.BackColor = Nothing
    End Sub
    Private Sub txtSoCot_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSoCot.Enter
        txtSoCot.BackColor = Color.FromArgb(ts_mauA, ts_mauR, ts_mauG, ts_mauB)
    End Sub
    Private Sub txtSoCot_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSoCot.KeyDown
        ' Enter moves focus along Số cột, Mô tả, Diễn giải and then Lưu, so a line can be typed
        ' without the mouse.
        If e.KeyCode = Keys.Enter Then txtMota.Focus()
    End Sub
    Private Sub txtMota_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMota.Enter
        txtMota.BackColor = Color.FromArgb(ts_mauA, ts_mauR, ts_mauG, ts_mauB)
    End Sub
    Private Sub txtMoTa_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtMota.KeyDown
        If e.KeyCode = Keys.Enter Then txtDienGiai.Focus()
    End Sub
    Private Sub txtDienGiai_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDienGiai.Enter
        txtDienGiai.BackColor = Color.FromArgb(ts_mauA, ts_mauR, ts_mauG, ts_mauB)
    End Sub
    Private Sub txtDienGiai_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDienGiai.KeyDown
        If e.KeyCode = Keys.Enter Then cmdLuu.Focus()
    End Sub

    Private Sub cmdThoat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdThoat.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Starts renumbering: the filter row is hidden, the Số TT column is unlocked, and the editor
    ''' opens on the first row. The add/edit buttons are not changed here.
    ''' </summary>
    Private Sub cmdCapNhatSTT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCapNhatSTT.Click
        cmdCapNhatSTT.Enabled = False
        cmdLuuSTT.Enabled = True
        cmdBoQuaSTT.Enabled = True
        GridView2.OptionsView.ShowAutoFilterRow = False
        GridView2.Columns(4).OptionsColumn.AllowEdit = True
        GridView2.FocusedRowHandle = 0
        GridView2.FocusedColumn = GridView2.Columns("Số TT")
        GridView2.ShowEditor()
    End Sub
    Private Sub cmdLuuSTT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLuuSTT.Click
        Dim sql As String
        ' Each row is matched by both mamota and mamau, so only lines of the template in
        ' txtMaSoMau change.
        sql = "update tbl_chitietmausieuam set stt=@stt where mamota=@mamota and mamau=@mamau"
        ' One connection serves every update. Rows 0 to RowCount - 1 are the rows the view shows,
        ' so with a filter on, only the filtered lines are written.
        Using cn As New SqlConnection(ModuleBien.connectstring)
            cn.Open()
            For i As Integer = 0 To GridView2.RowCount - 1
                Using cmd As New SqlCommand(sql, cn)
                    cmd.Parameters.AddWithValue("@stt", GridView2.GetRowCellValue(i, "Số TT"))
                    cmd.Parameters.AddWithValue("@mamota", GridView2.GetRowCellValue(i, "Mã số"))
                    cmd.Parameters.AddWithValue("@mamau", txtMaSoMau.Text)
                    cmd.ExecuteNonQuery()
                End Using
            Next
        End Using
        MsgBox("Cập nhật số thứ tự thành công")

        cmdCapNhatSTT.Enabled = True
        cmdLuuSTT.Enabled = False
        cmdBoQuaSTT.Enabled = False
        GridView2.Columns(4).OptionsColumn.AllowEdit = False
        ' The reload sorts the lines by the new stt values and locks the column again.
        LoadMoTaSieuAm(txtMaSoMau.Text)
        GridView2.OptionsView.ShowAutoFilterRow = True
    End Sub

    ''' <summary>
    ''' Leaves renumber mode without writing. Numbers typed in the grid are not reverted here and
    ''' stay on screen until the next LoadMoTaSieuAm.
    ''' </summary>
    Private Sub cmdBoQuaSTT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBoQuaSTT.Click
        cmdCapNhatSTT.Enabled = True
        cmdLuuSTT.Enabled = False
        cmdBoQuaSTT.Enabled = False
        GridView2.Columns(4).OptionsColumn.AllowEdit = False
        GridView2.OptionsView.ShowAutoFilterRow = True
    End Sub


    Private Sub txtMota_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMota.KeyPress

        ' The typed key becomes upper case when the caret is at the start, or when it follows a
        ' space or tab and, going back over spaces and tabs, a full stop is found. For "Gan to. "
        ' with the caret at 8, character 8 is a space and character 7 is '.', so the key is
        ' raised; for "Gan to " the walk stops at 'o' and the key stays as typed.
        cap = Char.ToUpper(e.KeyChar)
        ' SelectionStart counts from 0, while Mid counts from 1, so Mid(text, sp, 1) is the
        ' character just before the caret.
        sp = txtMota.SelectionStart
        If sp = 0 Then
            e.KeyChar = cap
        Else
            If Mid(txtMota.Text, sp, 1) = " " Or Mid(txtMota.Text, sp, 1) = vbTab Then
                id = sp
                ' The walk goes on past a full stop and stops at the next character that is not a
                ' space or tab. When it runs out of text, as with only leading spaces, id ends
                ' below 2 and the key is raised.
                Do Until id < 1
                    tc = Mid(txtMota.Text, id, 1)
                    If tc = "." Then
                        e.KeyChar = cap
                    ElseIf tc <> " " And tc <> ControlChars.Tab Then
                        Exit Do
                    End If
                    id = id - 1
                Loop
                If id < 2 Then e.KeyChar = cap
            End If
        End If


    End Sub

    Private Sub txtMota_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMota.Leave
        txtMota.BackColor = Nothing
    End Sub
    Private Sub txtSoCot_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSoCot.Leave
        txtSoCot.BackColor = Nothing
    End Sub

    Private Sub txtDienGiai_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDienGiai.KeyPress

        ' The same sentence-capitalising rule as for Mô tả, applied to Diễn giải, using the same
        ' class-level scratch fields.
        cap = Char.ToUpper(e.KeyChar)
        sp = txtDienGiai.SelectionStart
        If sp = 0 Then
            e.KeyChar = cap
        Else
            If Mid(txtDienGiai.Text, sp, 1) = " " Or Mid(txtDienGiai.Text, sp, 1) = vbTab Then
                id = sp
                Do Until id < 1
                    tc = Mid(txtDienGiai.Text, id, 1)
                    If tc = "." Then
                        e.KeyChar = cap
                    ElseIf tc <> " " And tc <> ControlChars.Tab Then
                        Exit Do
                    End If
                    id = id - 1
                Loop
                If id < 2 Then e.KeyChar = cap
            End If
        End If
    End Sub

    Private Sub txtDienGiai_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDienGiai.Leave
        txtDienGiai.BackColor = Nothing
    End Sub

    Private Sub GridView2_ValidatingEditor(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.BaseContainerValidateEditorEventArgs) Handles GridView2.ValidatingEditor

        ' Only the Số TT column is checked. A value that is not a string makes TryCast give
        ' Nothing, so TryParse fails and the cell is rejected. "3" is accepted, "0" or "-2" fails
        ' the > 0 check, and "abc" fails the parse.
        If GridView2.FocusedColumn.FieldName = "Số TT" Then
            Dim vl As Integer
            If Not Integer.TryParse(TryCast(e.Value, String), vl) Then
                e.Valid = False
                e.ErrorText = "Lỗi!, số thứ tự phải là số"
            Else
                If vl <= 0 Then
                    e.Valid = False
                    e.ErrorText = "Lỗi!, số thứ tự phải >0"
                End If
            End If
        End If
    End Sub


    ''' <summary>
    ''' gv1 is the control showing GridView2. Enter moves focus down one line and stops at the last
    ''' row, which makes typing numbers in renumber mode faster; Handled keeps the grid from also
    ''' acting on the key.
    ''' </summary>
    Private Sub gv1_ProcessGridKey(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles gv1.ProcessGridKey
        If e.KeyCode = Keys.Enter Then
            If GridView2.FocusedRowHandle < GridView2.RowCount - 1 Then
                GridView2.FocusedRowHandle += 1
            End If
            e.Handled = True
        End If
    End Sub
End Class
