' Maintains the template rows of tbl_mausieuam (maso, ten, ketluan, loidan) through a DevExpress
' grid, four text boxes and the New, Save, Cancel, Delete and Edit buttons. The flags moi and sua
' tell Save whether to insert or update, and indext holds the grid row whose values Cancel puts
' back into the text boxes. Every load, save and delete ends by calling LoadSieuAm, which rebuilds
' the grid from the table. MoText and MoButton together switch the form between browsing and
' editing. All SQL is built as strings with single quotes doubled and is run through ClsDuLieu.
Imports System.Data.SqlClient
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraEditors
Public Class frmMauSieuAm

    ''' <summary>
    ''' Each LoadSieuAm assigns new instances to these three fields instead of refilling the old
    ''' ones, and the grid is bound to dt_view.
    ''' </summary>
    Dim dt_table As New DataTable
    Dim dt_view As New DataView
    Dim dt_adapter As New SqlDataAdapter

    ''' <summary>
    ''' moi is set by New and sua by Edit, each handler clearing the other flag; a successful Save
    ''' or a Cancel clears the flag that was set.
    ''' </summary>
    Dim moi, sua As Boolean
    ''' <summary>
    ''' Grid row handle of the record shown in the text boxes. It is set by a row click, by the
    ''' row-0 fallback in Cancel, Edit and Delete, and after an insert. It starts at 0, the Integer
    ''' default.
    ''' </summary>
    Dim indext As Integer
    ''' <summary>
    ''' gt True means editing. The filter row is hidden then and shown again while browsing; a
    ''' filter change clears the text boxes and resets the buttons.
    ''' </summary>
    Private Sub MoText(ByVal gt As Boolean)
        txtTenMau.Enabled = gt
        txtKetLuan.Enabled = gt
        txtLoiDan.Enabled = gt

        If gt Then
            GridView1.OptionsView.ShowAutoFilterRow = False
        Else
            GridView1.OptionsView.ShowAutoFilterRow = True
        End If
    End Sub
    ''' <summary>
    ''' txtMaSo is never enabled by MoText, so it is only filled by code, either from NextId2 or
    ''' from the grid.
    ''' </summary>
    Private Sub XoaText()
        txtMaSo.Text = ""

        txtTenMau.Text = ""
        txtKetLuan.Text = ""
        txtLoiDan.Text = ""
    End Sub
    ''' <summary>
    ''' Arguments in order: New, Save, Cancel, Delete, Edit. The form uses three patterns:
    ''' (T,F,F,F,F) with nothing selected, (F,T,T,F,F) while editing, and (T,F,F,T,T) with a record
    ''' shown. cmdThoat is never touched.
    ''' </summary>
    Private Sub MoButton(ByVal m As Boolean, ByVal l As Boolean, ByVal bq As Boolean, ByVal x As Boolean, ByVal s As Boolean)
        cmdMoi.Enabled = m
        cmdLuu.Enabled = l
        cmdBoQua.Enabled = bq
        cmdXoa.Enabled = x
        cmdSua.Enabled = s

    End Sub
    ''' <summary>
    ''' Returns True when validation fails, so callers stop. The test is an exact "" comparison, so
    ''' a name of only spaces passes here.
    ''' </summary>
    Private Function TextRong() As Boolean
        ' No Focus call, because the code box is filled by code and is not enabled for typing.
        If txtMaSo.Text = "" Then
            MsgBox("Chưa có mã số mẫu")
            Return True
        End If
        If txtTenMau.Text = "" Then
            MsgBox("Chưa có họ tên mẫu")
            txtTenMau.Focus()
            Return True
        End If
        Return False
    End Function
    Private Sub LoadSieuAm()
        Dim lenh As String
        ' The bracketed aliases are the column captions that every GetRowCellValue call looks up;
        ' renaming an alias breaks those reads. Rows come back ordered by stt, which is not shown
        ' in the grid.
        lenh = "select maso as [Mã số], ten as [Tên mẫu], ketluan as [Kết luận], loidan as [Lời dặn] from tbl_mausieuam order by stt"
        dt_adapter = New SqlDataAdapter(lenh, connectstring)
        dt_table = New DataTable("tbl_mausieuam")
        dt_adapter.Fill(dt_table)
        dt_view = New DataView(dt_table)
        gv.DataSource = dt_view

        ' Columns are addressed by position, so the order of the select list decides which column
        ' gets the fixed 50-pixel width: the code column.
        GridView1.Columns(0).MinWidth = 50
        GridView1.Columns(0).MaxWidth = 50

        ' Contains makes the auto-filter row match text anywhere in a cell, not just at the start.
        GridView1.Columns(0).OptionsFilter.AutoFilterCondition = DevExpress.XtraGrid.Columns.AutoFilterCondition.Contains
        GridView1.Columns(1).OptionsFilter.AutoFilterCondition = DevExpress.XtraGrid.Columns.AutoFilterCondition.Contains
        GridView1.Columns(2).OptionsFilter.AutoFilterCondition = DevExpress.XtraGrid.Columns.AutoFilterCondition.Contains
        GridView1.Columns(3).OptionsFilter.AutoFilterCondition = DevExpress.XtraGrid.Columns.AutoFilterCondition.Contains
    End Sub
    ''' <summary>
    ''' Starts in browse mode with only New enabled, then fills the grid.
    ''' </summary>
    Private Sub frmMauSieuAm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        moi = False
        sua = False

        MoText(False)
        MoButton(True, False, False, False, False)

        LoadSieuAm()
        cmdMoi.Focus()

        ' Focused-row colour is built from the shared ts_maug values in alpha, red, green, blue
        ' order.
        GridView1.Appearance.FocusedRow.BackColor = Color.FromArgb(ts_maugA, ts_maugR, ts_maugG, ts_maugB)
        SetFont()
    End Sub
    Private Sub SetFont()
        ' The custom font is applied only when ts_myFont has a name. The grid's focused and
        ' selection fonts are built one point smaller and bold: a ts_fontsize of 12 gives 11-point
        ' bold.
        If ts_myFont.Name <> "" Then
            Me.Font = ts_myFont

            LayoutControlItem1.AppearanceItemCaption.Font = ts_myFont
            LayoutControlItem2.AppearanceItemCaption.Font = ts_myFont
            LayoutControlItem3.AppearanceItemCaption.Font = ts_myFont
            LayoutControlItem4.AppearanceItemCaption.Font = ts_myFont

            txtMaSo.Font = ts_myFont
            txtTenMau.Font = ts_myFont
            txtKetLuan.Font = ts_myFont
            txtLoiDan.Font = ts_myFont

            txtMaSo.Properties.Appearance.Font = ts_myFont
            txtMaSo.Properties.AppearanceDisabled.Font = ts_myFont
            txtMaSo.Properties.AppearanceFocused.Font = ts_myFont
            txtMaSo.Properties.AppearanceReadOnly.Font = ts_myFont

            txtTenMau.Properties.Appearance.Font = ts_myFont
            txtTenMau.Properties.AppearanceDisabled.Font = ts_myFont
            txtTenMau.Properties.AppearanceFocused.Font = ts_myFont
            txtTenMau.Properties.AppearanceReadOnly.Font = ts_myFont

            txtKetLuan.Properties.Appearance.Font = ts_myFont
            txtKetLuan.Properties.AppearanceDisabled.Font = ts_myFont
            txtKetLuan.Properties.AppearanceFocused.Font = ts_myFont
            txtKetLuan.Properties.AppearanceReadOnly.Font = ts_myFont

            txtLoiDan.Properties.Appearance.Font = ts_myFont
            txtLoiDan.Properties.AppearanceDisabled.Font = ts_myFont
            txtLoiDan.Properties.AppearanceFocused.Font = ts_myFont
            txtLoiDan.Properties.AppearanceReadOnly.Font = ts_myFont

            cmdMoi.Font = ts_myFont
            cmdLuu.Font = ts_myFont
            cmdBoQua.Font = ts_myFont
            cmdXoa.Font = ts_myFont
            cmdSua.Font = ts_myFont
            cmdThoat.Font = ts_myFont

            GridView1.Appearance.HeaderPanel.Font = ts_myFont
            GridView1.Appearance.Row.Font = ts_myFont
            GridView1.Appearance.HideSelectionRow.Font = New Font(ts_fontName, ts_fontsize - 1, FontStyle.Bold)
            GridView1.Appearance.FocusedCell.Font = New Font(ts_fontName, ts_fontsize - 1, FontStyle.Bold)
            GridView1.Appearance.FocusedRow.Font = New Font(ts_fontName, ts_fontsize - 1, FontStyle.Bold)
        End If

        ' This runs whatever the font. Each button is placed at the previous button's Left plus
        ' its Width, so wider buttons after a font change sit edge to edge. For example, cmdMoi at
        ' 10 with width 80 puts cmdLuu at 90.
        cmdLuu.Left = cmdMoi.Left + cmdMoi.Width
        cmdBoQua.Left = cmdLuu.Left + cmdLuu.Width
        cmdXoa.Left = cmdBoQua.Left + cmdBoQua.Width
        cmdSua.Left = cmdXoa.Left + cmdXoa.Width
        cmdThoat.Left = cmdSua.Left + cmdSua.Width
    End Sub

    ''' <summary>
    ''' Clears and unlocks the boxes, then fills the code from NextId2 for tbl_mausieuam.maso. The
    ''' code is taken now, but Save checks it again before inserting.
    ''' </summary>
    Private Sub cmdMoi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMoi.Click
        MoText(True)
        XoaText()

        MoButton(False, True, True, False, False)
        Dim excute As New ClsDuLieu
        txtMaSo.Text = excute.NextId2("tbl_mausieuam", "maso")

        txtTenMau.Focus()
        moi = True
        sua = False
    End Sub

    ''' <summary>
    ''' Leaves edit mode and refills the boxes from the grid rather than from the database.
    ''' </summary>
    Private Sub cmdBoQua_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBoQua.Click
        MoText(False)
        ' New mode: uses row indext if it is not negative, otherwise row 0 if the grid has rows,
        ' otherwise blanks everything with only New enabled.
        If moi Then
            If indext >= 0 Then
                txtMaSo.Text = GridView1.GetRowCellValue(indext, "Mã số")
                txtTenMau.Text = GridView1.GetRowCellValue(indext, "Tên mẫu")
                txtKetLuan.Text = GridView1.GetRowCellValue(indext, "Kết luận")
                txtLoiDan.Text = GridView1.GetRowCellValue(indext, "Lời dặn")
                MoButton(True, False, False, True, True)
            ElseIf GridView1.RowCount > 0 Then
                GridView1.Focus()
                GridView1.FocusedRowHandle = 0
                indext = 0

                txtMaSo.Text = GridView1.GetRowCellValue(indext, "Mã số")
                txtTenMau.Text = GridView1.GetRowCellValue(indext, "Tên mẫu")
                txtKetLuan.Text = GridView1.GetRowCellValue(indext, "Kết luận")
                txtLoiDan.Text = GridView1.GetRowCellValue(indext, "Lời dặn")

                MoButton(True, False, False, True, True)
            Else
                XoaText()
                MoButton(True, False, False, False, False)
            End If
            moi = False
        Else
            ' Edit mode: puts back the values of the row being edited, which drops any typed
            ' changes.
            txtMaSo.Text = GridView1.GetRowCellValue(indext, "Mã số")
            txtTenMau.Text = GridView1.GetRowCellValue(indext, "Tên mẫu")
            txtKetLuan.Text = GridView1.GetRowCellValue(indext, "Kết luận")
            txtLoiDan.Text = GridView1.GetRowCellValue(indext, "Lời dặn")
            MoButton(True, False, False, True, True)
            sua = False
        End If
    End Sub

    ''' <summary>
    ''' Validation runs first. The moi block then inserts and the sua block updates; both are
    ''' checked in turn.
    ''' </summary>
    Private Sub cmdLuu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLuu.Click
        If TextRong() Then
            Exit Sub
        End If
        Dim excute As New ClsDuLieu
        If moi Then
            Dim lenh As String
            ' A duplicate code check runs first. On a match a fresh code is fetched and the method
            ' exits, so the user must press Save again.
            lenh = "select maso from tbl_mausieuam where maso='" & Replace(txtMaSo.Text, "'", "''") & "'"
            Dim dta As SqlDataReader
            dta = excute.ExeCuteReader(lenh)
            If dta.Read Then
                MsgBox("Mẫu siêu âm trùng mã số")
                txtMaSo.Text = excute.NextId2("tbl_mausieuam", "maso")
                dta.Close()

                Exit Sub
            Else
                dta.Close()
                ' The name check compares the trimmed name, while the insert below writes
                ' txtTenMau.Text as typed.
                lenh = "select maso from tbl_mausieuam where ten=N'" & Replace(Trim(txtTenMau.Text), "'", "''") & "'"
                Dim dts As SqlDataReader
                dts = excute.ExeCuteReader(lenh)
                If dts.Read Then
                    MsgBox("Mẫu siêu âm trùng tên")
                    txtTenMau.Focus()
                    dts.Close()
                    Exit Sub
                Else
                    dts.Close()
                    dta.Close()
                    ' The values are positional, in the order maso, ten, ketluan, loidan, with no
                    ' column list. The N prefix keeps the Vietnamese text as Unicode literals.
                    lenh = "insert into tbl_mausieuam values('" & Replace(txtMaSo.Text, "'", "''") & "',N'" & Replace(txtTenMau.Text, "'", "''") & "',N'" & Replace(txtKetLuan.Text, "'", "''") & "',N'" & Replace(txtLoiDan.Text, "'", "''") & "')"
                    excute.ExeCuteNonquery(lenh)

                    LoadSieuAm()
                    ' The new template sorts last under order by stt, and is the row Bỏ qua goes
                    ' back to after an edit of it.
                    indext = GridView1.RowCount - 1
                    MsgBox("Lưu thành công")
                    MoText(False)
                    MoButton(True, False, False, True, True)
                    moi = False
                    cmdMoi.Focus()
                End If
            End If
        End If
        ' After a successful insert moi is already False and sua was never set, so this block is
        ' skipped.
        If sua Then
            Dim lenh As String
            ''kiểm tra trùng
            lenh = "select maso from tbl_mausieuam where ten=N'" & Replace(Trim(txtTenMau.Text), "'", "''") & "' and maso<>'" & Replace(Trim(txtMaSo.Text), "'", "''") & "'"
            Dim dts As SqlDataReader

            dts = excute.ExeCuteReader(lenh)
            If dts.Read Then
                MsgBox("Mẫu siêu âm trùng tên")
                txtTenMau.Focus()
                dts.Close()
                Exit Sub
            Else
                dts.Close()
                ' maso is only used in the where clause; an edit never changes a template's code.
                lenh = "update tbl_mausieuam set ten=N'" & Replace(txtTenMau.Text, "'", "''") & "',ketluan=N'" & Replace(txtKetLuan.Text, "'", "''") & "',loidan=N'" & Replace(txtLoiDan.Text, "'", "''") & "' where maso='" & Replace(txtMaSo.Text, "'", "''") & "'"
                excute.ExeCuteNonquery(lenh)

                LoadSieuAm()
                MsgBox("Sửa thành công")
                MoText(False)
                MoButton(True, False, False, True, True)
                sua = False
                cmdMoi.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' With no code shown, this only loads row 0 into the boxes and does not enter edit mode; the
    ''' user must press Edit again.
    ''' </summary>
    Private Sub cmdSua_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSua.Click
        If txtMaSo.Text = "" Then
            MsgBox("Chưa chọn mẫu siêu âm cần sửa")
            If GridView1.RowCount > 0 Then
                GridView1.Focus()
                GridView1.FocusedRowHandle = 0
                indext = 0

                txtMaSo.Text = GridView1.GetRowCellValue(indext, "Mã số")
                txtTenMau.Text = GridView1.GetRowCellValue(indext, "Tên mẫu")
                txtKetLuan.Text = GridView1.GetRowCellValue(indext, "Kết luận")
                txtLoiDan.Text = GridView1.GetRowCellValue(indext, "Lời dặn")

            End If
        Else
            MoText(True)
            MoButton(False, True, True, False, False)
            txtTenMau.Focus()

            moi = False
            sua = True
        End If

    End Sub

    ''' <summary>
    ''' Under a filter, DevExpress row handles index the visible rows, so the shown record and
    ''' indext may no longer line up. The boxes are cleared and Edit and Delete are disabled until a
    ''' row is clicked.
    ''' </summary>
    Private Sub GridView1_ColumnFilterChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridView1.ColumnFilterChanged
        MoButton(True, False, False, False, False)
        XoaText()
    End Sub

    ''' <summary>
    ''' Numbers the indicator column 1-based: handle 0 shows "1". Negative handles, such as the
    ''' filter row, keep their default text.
    ''' </summary>
    Private Sub GridView1_CustomDrawRowIndicator(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowIndicatorCustomDrawEventArgs) Handles GridView1.CustomDrawRowIndicator
        Dim hang As Integer = e.RowHandle
        If hang >= 0 Then
            hang = hang + 1
            e.Info.DisplayText = hang.ToString
        End If
    End Sub

    ''' <summary>
    ''' With no code shown, this behaves like Edit: it loads row 0. Otherwise it deletes by maso
    ''' after a Yes/No confirmation, then reloads and clears the boxes.
    ''' </summary>
    Private Sub cmdXoa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdXoa.Click
        If txtMaSo.Text = "" Then
            MsgBox("Chưa chọn mẫu siêu âm cần xóa")
            If GridView1.RowCount > 0 Then
                GridView1.Focus()
                GridView1.FocusedRowHandle = 0
                indext = 0

                txtMaSo.Text = GridView1.GetRowCellValue(indext, "Mã số")
                txtTenMau.Text = GridView1.GetRowCellValue(indext, "Tên mẫu")
                txtKetLuan.Text = GridView1.GetRowCellValue(indext, "Kết luận")
                txtLoiDan.Text = GridView1.GetRowCellValue(indext, "Lời dặn")

            End If
        Else
            If MsgBoxResult.Yes = MsgBox("Bạn có chắc xóa mẫu siêu âm này không?", MsgBoxStyle.YesNo) Then
                Dim excute As New ClsDuLieu
                Dim lenh As String
                lenh = "delete from tbl_mausieuam where maso='" & Replace(txtMaSo.Text, "'", "''") & "'"
                excute.ExeCuteNonquery(lenh)
                LoadSieuAm()
                MoButton(True, False, False, False, False)
                XoaText()

                cmdMoi.Focus()
            End If
        End If
    End Sub

    Private Sub GridView1_FocusedRowChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles GridView1.FocusedRowChanged

    End Sub

    ''' <summary>
    ''' Only acts while New is enabled, which is false during New and Edit, so clicking rows cannot
    ''' overwrite text being edited. Edit and Delete are re-enabled only when not editing.
    ''' </summary>
    Private Sub GridView1_RowClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowClickEventArgs) Handles GridView1.RowClick
        If GridView1.FocusedRowHandle >= 0 And cmdMoi.Enabled Then
            indext = GridView1.FocusedRowHandle
            txtMaSo.Text = GridView1.GetRowCellValue(indext, "Mã số")
            txtTenMau.Text = GridView1.GetRowCellValue(indext, "Tên mẫu")
            txtKetLuan.Text = GridView1.GetRowCellValue(indext, "Kết luận")
            txtLoiDan.Text = GridView1.GetRowCellValue(indext, "Lời dặn")
            If Not sua Then
                cmdSua.Enabled = True
                cmdXoa.Enabled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Each Enter handler tints the focused control with the shared ts_mau colour. The matching
    ''' Leave handler sets BackColor to Nothing, which restores the default.
    ''' </summary>
    Private Sub cmdBoQua_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdBoQua.Enter
        cmdBoQua.BackColor = Color.FromArgb(ts_mauA, ts_mauR, ts_mauG, ts_mauB)
    End Sub

    Private Sub cmdBoQua_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdBoQua.Leave
        cmdBoQua.BackColor = Nothing
    End Sub

    Private Sub cmdThoat_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdThoat.Enter
        cmdThoat.BackColor = Color.FromArgb(ts_mauA, ts_mauR, ts_mauG, ts_mauB)
    End Sub

    Private Sub cmdThoat_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdThoat.Leave
        cmdThoat.BackColor = Nothing
    End Sub

    Private Sub cmdLuu_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdLuu.Enter
        cmdLuu.BackColor = Color.FromArgb(ts_mauA, ts_mauR, ts_mauG, ts_mauB)
    End Sub

    Private Sub cmdLuu_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdLuu.Leave
        cmdLuu.BackColor = Nothing
    End Sub

    Private Sub cmdMoi_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdMoi.Enter
        cmdMoi.BackColor = Color.FromArgb(ts_mauA, ts_mauR, ts_mauG, ts_mauB)
    End Sub

    Private Sub cmdMoi_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdMoi.Leave
        cmdMoi.BackColor = Nothing
    End Sub

    Private Sub cmdSua_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSua.Enter
        cmdSua.BackColor = Color.FromArgb(ts_mauA, ts_mauR, ts_mauG, ts_mauB)
    End Sub

    Private Sub cmdSua_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSua.Leave
        cmdSua.BackColor = Nothing
    End Sub

    Private Sub cmdXoa_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdXoa.Enter
        cmdXoa.BackColor = Color.FromArgb(ts_mauA, ts_mauR, ts_mauG, ts_mauB)
    End Sub

    Private Sub cmdXoa_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdXoa.Leave
        cmdXoa.BackColor = Nothing
    End Sub

    Private Sub txtTenMau_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTenMau.Enter
        txtTenMau.BackColor = Color.FromArgb(ts_mauA, ts_mauR, ts_mauG, ts_mauB)
    End Sub

    ''' <summary>
    ''' Enter moves focus from the name to the conclusion, then the advice box, then Save.
    ''' </summary>
    Private Sub txtTenMau_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTenMau.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtKetLuan.Focus()
        End If
    End Sub

    Private Sub txtKetLuan_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtKetLuan.Enter
        txtKetLuan.BackColor = Color.FromArgb(ts_mauA, ts_mauR, ts_mauG, ts_mauB)
    End Sub

    Private Sub txtKetLuan_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKetLuan.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtLoiDan.Focus()
        End If
    End Sub

    Private Sub txtLoiDan_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLoiDan.Enter
        txtLoiDan.BackColor = Color.FromArgb(ts_mauA, ts_mauR, ts_mauG, ts_mauB)
    End Sub

    Private Sub txtLoiDan_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtLoiDan.KeyDown
        If e.KeyCode = Keys.Enter Then
            cmdLuu.Focus()
        End If
    End Sub

    Private Sub cmdThoat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdThoat.Click
        Me.Close()
    End Sub

    Private Sub txtTenMau_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTenMau.Leave
        txtTenMau.BackColor = Nothing
    End Sub

    Private Sub txtKetLuan_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtKetLuan.Leave
        txtKetLuan.BackColor = Nothing
    End Sub

    Private Sub txtLoiDan_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLoiDan.Leave
        txtLoiDan.BackColor = Nothing
    End Sub
End Class
