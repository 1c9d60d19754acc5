' Maintains the doctor table tbl_bacsi through a DevExpress grid and two text boxes. LoadBS fills
' the grid, and a row click copies the chosen row into the text boxes and records its handle in
' index. Moi or Sua sets the moi or sua flag and unlocks Luu and BoQua, and Luu then runs an
' INSERT or UPDATE according to that flag, reloads the grid and refocuses a row. Xoa deletes by
' the code in txtMaBS after a Yes/No prompt. KhoaButton sets which buttons are enabled at each
' step.
Imports System.Data.SqlClient
Imports DevExpress.XtraNavBar
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid

Public Class frmBacSi
    ''' <summary>
    ''' The flag that is True chooses which statement cmdLuu_Click runs; each handler that sets one
    ''' flag clears the other, so they are never both True.
    ''' </summary>
    Dim moi, sua As Boolean
    Dim cl As New ClsDuLieu
    ''' <summary>
    ''' Row handle from the last row click, used after an update to refocus the edited row once the
    ''' grid has been reloaded.
    ''' </summary>
    Dim index As Integer
    ''' <summary>
    ''' LoadBS replaces the table, view and adapter with new instances on every call.
    ''' </summary>
    Dim dt_table As New DataTable
    Dim dt_view As New DataView
    Dim dt_adapter As New SqlDataAdapter
    Private Sub frmBacSi_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub
    Private Sub frmBacSi_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The focused-row colour is built from ARGB parts held outside this form.
        GridView1.Appearance.FocusedRow.BackColor = Color.FromArgb(ts_maugA, ts_maugR, ts_maugG, ts_maugB)
        ' Start state: only Moi is enabled; Xoa and Sua come on after a row click.
        Me.KhoaButton(True, False, False, False, False)
        txtTenBS.Enabled = False
        Call SetFont()
        Call LoadBS()
        cmdMoi.Focus()

    End Sub
    Private Sub SetFont()
        If ts_myFont.Name <> "" Then
            With Me
                .Font = ts_myFont
                .LayoutControl1.Font = ts_myFont
                .LayoutControlItem1.AppearanceItemCaption.Font = ts_myFont
                .LayoutControlItem2.AppearanceItemCaption.Font = ts_myFont
                .txtMaBS.Font = ts_myFont
                .txtTenBS.Font = ts_myFont
                With txtTenBS.Properties
                    .Appearance.Font = ts_myFont
                    .AppearanceDisabled.Font = ts_myFont
                    .AppearanceFocused.Font = ts_myFont
                    .AppearanceReadOnly.Font = ts_myFont

                End With
                With txtMaBS.Properties
                    .Appearance.Font = ts_myFont
                    .AppearanceDisabled.Font = ts_myFont
                    .AppearanceFocused.Font = ts_myFont
                    .AppearanceReadOnly.Font = ts_myFont
                End With
                .cmdMoi.Font = ts_myFont
                .cmdLuu.Font = ts_myFont
                .cmdBoQua.Font = ts_myFont
                .cmdXoa.Font = ts_myFont
                .cmdSua.Font = ts_myFont
                .cmdDong.Font = ts_myFont
                .GridView1.Appearance.HeaderPanel.Font = ts_myFont
                .GridView1.Appearance.Row.Font = ts_myFont
                ' Selected, focused-cell and focused rows use a bold font one size unit below
                ' ts_fontsize.
                .GridView1.Appearance.HideSelectionRow.Font = New Font(ts_fontName, ts_fontsize - 1, FontStyle.Bold)
                .GridView1.Appearance.FocusedCell.Font = New Font(ts_fontName, ts_fontsize - 1, FontStyle.Bold)
                .GridView1.Appearance.FocusedRow.Font = New Font(ts_fontName, ts_fontsize - 1, FontStyle.Bold)
            End With
        End If
        ' Each button starts at the right edge of the one before it, in the order Moi, Luu, BoQua,
        ' Xoa, Sua, Dong, so they stay side by side after a font change alters their widths; for
        ' example, Moi at 10 with width 80 puts Luu at 90.
        cmdLuu.Left = cmdMoi.Left + cmdMoi.Width
        cmdBoQua.Left = cmdLuu.Left + cmdLuu.Width
        cmdXoa.Left = cmdBoQua.Left + cmdBoQua.Width
        cmdSua.Left = cmdXoa.Left + cmdXoa.Width
        cmdDong.Left = cmdSua.Left + cmdSua.Width
    End Sub
    Private Sub LoadBS()
        Dim sql As String
        ' The aliases "Mã BS" and "Tên BS" are the column names that GetRowCellValue and
        ' Columns(...) use below, so renaming them here breaks those lookups; rows are shown in
        ' stt order.
        sql = "SELECT mabs as [Mã BS], tenbs as [Tên BS] from tbl_bacsi order by stt"

        dt_adapter = New SqlDataAdapter(sql, connectstring)
        dt_table = New DataTable("tbl_bacsi")
        dt_adapter.Fill(dt_table)

        dt_view = New DataView(dt_table)

        gv1.DataSource = dt_view
        ' The code column is fixed at 100 pixels, and the auto-filter on both columns matches
        ' substrings.
        GridView1.Columns(0).MinWidth = 100
        GridView1.Columns(0).MaxWidth = 100
        GridView1.Columns(0).OptionsFilter.AutoFilterCondition = DevExpress.XtraGrid.Columns.AutoFilterCondition.Contains
        GridView1.Columns(1).OptionsFilter.AutoFilterCondition = DevExpress.XtraGrid.Columns.AutoFilterCondition.Contains
    End Sub

    Private Sub GridView1_CustomDrawRowIndicator(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowIndicatorCustomDrawEventArgs) Handles GridView1.CustomDrawRowIndicator
        ' Row handles are zero-based, so handle 0 is shown as 1; negative handles are skipped and
        ' keep their default text.
        Dim i As Integer = e.RowHandle
        If i >= 0 Then
            i = i + 1
            e.Info.DisplayText = i.ToString()
        End If
    End Sub
    ''' <summary>
    ''' The arguments enable, in order, Moi, Luu, BoQua, Xoa and Sua; Dong is never changed here.
    ''' </summary>
    Private Sub KhoaButton(ByVal m As Boolean, ByVal l As Boolean, ByVal bq As Boolean, ByVal x As Boolean, ByVal s As Boolean)
        cmdMoi.Enabled = m
        cmdLuu.Enabled = l
        cmdBoQua.Enabled = bq
        cmdXoa.Enabled = x
        cmdSua.Enabled = s
    End Sub
    Private Sub cmdMoi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMoi.Click
        ' Enters add mode: the name becomes editable and the new code comes from cl.NextId2 for
        ' the mabs column of tbl_bacsi.
        txtTenBS.Enabled = True
        Call KhoaButton(False, True, True, False, False)
        txtMaBS.Text = ""
        txtTenBS.Text = ""
        txtMaBS.Text = cl.NextId2("tbl_bacsi", "mabs")
        txtTenBS.Focus()
        moi = True
        sua = False
    End Sub

    Private Sub cmdLuu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLuu.Click
        Dim sql As String
        ' With no code, the code is refilled but nothing is saved, so the user must press Luu
        ' again; with no name, focus returns to the name box.
        If txtMaBS.Text = "" Then
            MsgBox("Chưa có mã bác sĩ")
            txtMaBS.Text = cl.NextId2("tbl_bacsi", "mabs")
        ElseIf (txtTenBS.Text = "") Then
            MsgBox("Chưa nhập tên bác sĩ")
            txtTenBS.Focus()
        Else
            If moi = True Then
                ' Single quotes are doubled so an apostrophe cannot end the SQL literal, and the N
                ' prefix keeps the name as Unicode text; with no column list, the values go into
                ' the table's columns in their declared order.
                sql = "insert into tbl_bacsi values('" + txtMaBS.Text.Replace("'", "''") + "',N'" + txtTenBS.Text.Replace("'", "''") + "')"
                cl.ExeCuteNonquery(sql)
                Call LoadBS()
                MsgBox("Thêm thành công")
                KhoaButton(True, False, False, True, True)
                txtTenBS.Enabled = False
                ' Focuses the last grid row, which is where the new record appears when it sorts
                ' last by stt.
                GridView1.FocusedRowHandle = GridView1.RowCount - 1
                GridView1.FocusedColumn = GridView1.Columns("Mã BS")
                GridView1.SelectRow(GridView1.RowCount - 1)
                moi = False
                cmdMoi.Focus()
            End If
            If sua = True Then
                sql = "update tbl_bacsi set tenbs=N'" & txtTenBS.Text.Replace("'", "''") + _
                "' where mabs='" + txtMaBS.Text.Replace("'", "''") + "'"
                cl.ExeCuteNonquery(sql)
                Call LoadBS()
                MsgBox("Cập nhật thành công")
                KhoaButton(True, False, False, True, True)
                txtTenBS.Enabled = False
                ' Reuses the handle saved by the last row click; it points at the same record only
                ' if the reload kept the row order.
                GridView1.FocusedRowHandle = index
                GridView1.FocusedColumn = GridView1.Columns("Mã BS")
                GridView1.SelectRow(index)
                sua = False
                cmdMoi.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Cancels add or edit: both flags are cleared and the text boxes are emptied, so a later Xoa
    ''' finds no code.
    ''' </summary>
    Private Sub cmdBoQua_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBoQua.Click
        KhoaButton(True, False, False, False, False)
        txtTenBS.Enabled = False
        txtMaBS.Text = ""
        txtTenBS.Text = ""
        moi = False
        sua = False
        cmdMoi.Focus()
    End Sub

    Private Sub cmdXoa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdXoa.Click
        Dim sql As String
        ' The code comes from a row click or stays from the last save; an empty box means nothing
        ' is selected.
        If (txtMaBS.Text = "") Then
            MsgBox("Chưa chọn dữ liệu xóa")
            GridView1.Focus()
        Else
            If vbYes = MsgBox("Bạn muốn xóa bác sĩ này không? (Y/N)", MsgBoxStyle.YesNo) Then
                ' The same quote doubling as in cmdLuu_Click is applied to the key.
                sql = "delete tbl_bacsi where mabs='" & txtMaBS.Text.Replace("'", "''") & "'"
                cl.ExeCuteNonquery(sql)
                LoadBS()
                MsgBox("Xóa thành công")
                ' The boxes are cleared so that another Xoa cannot target the code just deleted.
                txtMaBS.Text = ""
                txtTenBS.Text = ""
                KhoaButton(True, False, False, False, False)
                cmdMoi.Focus()
            End If
        End If
    End Sub

    Private Sub cmdSua_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSua.Click
        ' Edit mode unlocks only the name; txtMaBS keeps the key that the UPDATE uses in its WHERE
        ' clause.
        txtTenBS.Enabled = True
        KhoaButton(False, True, True, False, False)
        txtTenBS.Focus()
        sua = True
        moi = False
    End Sub

    Private Sub cmdDong_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDong.Click
        Me.Close()
    End Sub

    Private Sub GridView1_FocusedRowChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles GridView1.FocusedRowChanged

    End Sub

    Private Sub GridView1_RowClick(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowClickEventArgs) Handles GridView1.RowClick
        ' cmdMoi is enabled only outside add or edit mode, so clicks made while editing do not
        ' overwrite the text boxes; And evaluates both conditions.
        If GridView1.FocusedRowHandle >= 0 And cmdMoi.Enabled = True Then
            txtMaBS.Text = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "Mã BS")
            txtTenBS.Text = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "Tên BS")
            index = GridView1.FocusedRowHandle
            If sua = False Then
                cmdSua.Enabled = True
                cmdXoa.Enabled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Each Enter handler paints the control with the configured highlight colour, and the matching
    ''' Leave handler resets it to Color.Empty, the default.
    ''' </summary>
    Private Sub txtTenBS_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTenBS.Enter
        txtTenBS.BackColor = Color.FromArgb(ts_mauA, ts_mauR, ts_mauG, ts_mauB)
    End Sub

    Private Sub txtTenBS_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTenBS.KeyDown
        ' Enter in the name box moves focus to Luu rather than saving directly.
        If e.KeyCode = Keys.Enter Then
            cmdLuu.Focus()
        End If
    End Sub

    Private Sub txtTenBS_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTenBS.Leave
        txtTenBS.BackColor = Color.Empty
    End Sub

    Private Sub cmdMoi_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdMoi.Enter
        cmdMoi.BackColor = Color.FromArgb(ts_mauA, ts_mauR, ts_mauG, ts_mauB)
    End Sub

    Private Sub cmdMoi_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdMoi.Leave
        cmdMoi.BackColor = Color.Empty
    End Sub

    Private Sub cmdLuu_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdLuu.Enter
        cmdLuu.BackColor = Color.FromArgb(ts_mauA, ts_mauR, ts_mauG, ts_mauB)
    End Sub

    Private Sub cmdLuu_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdLuu.Leave
        cmdLuu.BackColor = Color.Empty
    End Sub

    Private Sub cmdBoQua_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdBoQua.Enter
        cmdBoQua.BackColor = Color.FromArgb(ts_mauA, ts_mauR, ts_mauG, ts_mauB)
    End Sub

    Private Sub cmdBoQua_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdBoQua.Leave
        cmdBoQua.BackColor = Color.Empty
    End Sub

    Private Sub cmdXoa_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdXoa.Enter
        cmdXoa.BackColor = Color.FromArgb(ts_mauA, ts_mauR, ts_mauG, ts_mauB)
    End Sub

    Private Sub cmdXoa_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdXoa.Leave
        cmdXoa.BackColor = Color.Empty
    End Sub

    Private Sub cmdSua_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSua.Enter
        cmdSua.BackColor = Color.FromArgb(ts_mauA, ts_mauR, ts_mauG, ts_mauB)
    End Sub

    Private Sub cmdSua_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSua.Leave
        cmdSua.BackColor = Color.Empty
    End Sub

    Private Sub cmdDong_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDong.Enter
        cmdDong.BackColor = Color.FromArgb(ts_mauA, ts_mauR, ts_mauG, ts_mauB)
    End Sub

    Private Sub cmdDong_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDong.Leave
        cmdDong.BackColor = Color.Empty
    End Sub

End Class
