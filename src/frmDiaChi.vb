Imports DevExpress.XtraGrid.Views.Grid
Imports System.Data.SqlClient

Public Class frmDiaChi
    Dim dt_table As New DataTable
    Dim dt_view As New DataView
    Dim dt_adapter As New SqlDataAdapter
    Dim moi, sua As Boolean
    Dim indext As Integer
    Private Sub LoadDiaChi()
        Dim sqlstr As String = "select stt as [Số TT], tenviettat as [Tên viết tắt], tendiachi as [Địa chỉ] from tbl_diachi order by stt"
        dt_adapter = New SqlDataAdapter(sqlstr, connectstring)
        dt_table = New DataTable("tbl_diachi")
        dt_adapter.Fill(dt_table)
        dt_view = New DataView(dt_table)
        gv.DataSource = dt_view
        ' Columns are addressed by position in the select: 0 is stt, 1 the short code, 2 the
        ' address.
        GridView1.Columns(0).MinWidth = 50
        GridView1.Columns(0).MaxWidth = 50
        GridView1.Columns(1).MinWidth = 150
        GridView1.Columns(1).MaxWidth = 150
        GridView1.Columns(0).Visible = False
        GridView1.Columns(0).OptionsFilter.AutoFilterCondition = DevExpress.XtraGrid.Columns.AutoFilterCondition.Contains
        GridView1.Columns(1).OptionsFilter.AutoFilterCondition = DevExpress.XtraGrid.Columns.AutoFilterCondition.Contains
        GridView1.Columns(2).OptionsFilter.AutoFilterCondition = DevExpress.XtraGrid.Columns.AutoFilterCondition.Contains
    End Sub

    Private Sub frmDiaChi_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadDiaChi()
        GridView1.Appearance.FocusedRow.BackColor = Color.FromArgb(ts_maugA, ts_maugR, ts_maugG, ts_maugB)
        SetFont()
    End Sub
    Private Sub SetFont()
        If ts_myFont.Name <> "" Then
            Me.Font = ts_myFont
            cmdLuu.Font = ts_myFont
            cmdXoaDong.Font = ts_myFont
            cmdThoat.Font = ts_myFont

            Me.GridView1.Appearance.HeaderPanel.Font = ts_myFont
            Me.GridView1.Appearance.Row.Font = ts_myFont
            Me.GridView1.Appearance.HideSelectionRow.Font = New System.Drawing.Font(ts_fontName, ts_fontsize - 1, System.Drawing.FontStyle.Bold)
            Me.GridView1.Appearance.FocusedCell.Font = New System.Drawing.Font(ts_fontName, ts_fontsize - 1, System.Drawing.FontStyle.Bold)
            Me.GridView1.Appearance.FocusedRow.Font = New System.Drawing.Font(ts_fontName, ts_fontsize - 1, System.Drawing.FontStyle.Bold)
        End If
        cmdXoaDong.Left = cmdLuu.Left + cmdLuu.Width
        cmdThoat.Left = cmdXoaDong.Left + cmdXoaDong.Width
    End Sub
    Private Function CheckTenVietTat() As Boolean
        For dong As Integer = 0 To GridView1.RowCount - 2
            For dong1 As Integer = 0 To GridView1.RowCount - 2
                ' Cells are looked up by the aliases in the select of LoadDiaChi, so renaming an
                ' alias there breaks this check and the insert. An empty short code (a null cell)
                ' is compared as "", the text the insert writes for it. The first duplicate pair
                ' found is reported and stops the check; with no duplicates the function ends
                ' without a Return and gives False.
                If dong <> dong1 And Convert.ToString(GridView1.GetRowCellValue(dong, "Tên viết tắt")) = Convert.ToString(GridView1.GetRowCellValue(dong1, "Tên viết tắt")) Then
                    MsgBox("Tên viết tắt bị trùng tại dòng " & (dong + 1) & " và dòng " & (dong1 + 1))
                    Return True
                End If
            Next
        Next
    End Function

    Private Sub cmdLuu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLuu.Click
        ' Every stored row is rebuilt from the grid's rows, so rows hidden by a filter must be
        ' shown again first or they would be deleted.
        GridView1.ClearColumnsFilter()
        If CheckTenVietTat() Then
            Exit Sub
        End If

        Dim tp As New ClsDuLieu
        Dim strSQL As String
        ' The check runs first, so a duplicate leaves the stored table untouched; past this point
        ' every stored row is deleted and rebuilt from the grid, in one batch and one transaction:
        ' with xact_abort on, a failing insert rolls back the delete and the inserts before it.
        strSQL = "set xact_abort on begin tran delete from tbl_diachi"

        ' Rows 0 to RowCount - 2 are written, the same range CheckTenVietTat checks, so the two
        ' loops must stay in step.
        For dong As Integer = 0 To GridView1.RowCount - 2
            ' The insert names no columns, so tbl_diachi must accept exactly these two values:
            ' short code, then address. Quotes are doubled to stay inside the N'...' literal, e.g.
            ' a'b becomes a''b.
            strSQL &= " insert into tbl_diachi values(N'" & Replace(Convert.ToString(GridView1.GetRowCellValue(dong, "Tên viết tắt")), "'", "''") & "',N'" & Replace(Convert.ToString(GridView1.GetRowCellValue(dong, "Địa chỉ")), "'", "''") & "')"
        Next
        tp.ExeCuteNonquery(strSQL & " commit tran")
        LoadDiaChi()
        MsgBox("Cập nhật thành công")
    End Sub

    Private Sub GridView1_CustomDrawRowIndicator(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowIndicatorCustomDrawEventArgs) Handles GridView1.CustomDrawRowIndicator
        Dim rowHandle As Integer = e.RowHandle
        ' Negative handles are special rows and keep their own text; data row handle 0 shows "1".
        If rowHandle >= 0 Then
            rowHandle += 1
            e.Info.DisplayText = rowHandle.ToString()
        End If
    End Sub

    Private Sub cmdThoat_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdThoat.Enter, cmdXoaDong.Enter
        CType(sender, Button).BackColor = Color.FromArgb(ts_mauA, ts_mauR, ts_mauG, ts_mauB)
    End Sub

    Private Sub cmdThoat_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdThoat.Leave, cmdXoaDong.Leave
        CType(sender, Button).BackColor = Nothing
    End Sub

    Private Sub cmdLuu_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdLuu.Enter
        Me.cmdLuu.BackColor = Color.FromArgb(ts_mauA, ts_mauR, ts_mauG, ts_mauB)
    End Sub

    Private Sub cmdLuu_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdLuu.Leave
        Me.cmdLuu.BackColor = Nothing
    End Sub

    Private Sub cmdThoat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdThoat.Click
        Me.Close()
    End Sub

    Private Sub gv_ProcessGridKey(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles gv.ProcessGridKey
        If e.KeyCode = Keys.Enter Then
            If GridView1.FocusedRowHandle <= GridView1.RowCount - 1 Then
                GridView1.FocusedRowHandle += 1
            End If
            ' Handled stops the grid's own Enter processing after moving down one row.
            e.Handled = True
        End If
    End Sub

    Private Sub cmdXoaDong_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdXoaDong.Click
        If GridView1.FocusedRowHandle >= 0 Then
            GridView1.DeleteRow(GridView1.FocusedRowHandle)
            ' The stored table changes only when cmdLuu is pressed.
            GridView1.UpdateCurrentRow()
        End If
    End Sub
End Class
