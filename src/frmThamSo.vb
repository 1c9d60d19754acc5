' Lists the rows of tbl_thamso, except the one whose code is 'version', in a grid sorted by stt,
' and lets the user edit one value at a time. In browse mode, clicking a row copies its code, name
' and value into three text boxes. The update button switches to edit mode, and save writes the
' value back, reloads the grid, re-reads the parameters and refreshes the main form's status text.
' The shared field index remembers the last row clicked, so cancel can restore the boxes from it.
' Fonts and highlight colours come from global ts_ settings.
Imports System.Data.SqlClient
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraEditors.Repository
Public Class frmThamSo
    Dim dt_table As New DataTable
    Dim dt_view As New DataView
    Dim dt_adapter As New SqlDataAdapter
    ''' <summary>
    ''' Row handle of the last row clicked in browse mode, read back by cancel. It starts at 0, so
    ''' cancelling before any click restores the values of row handle 0.
    ''' </summary>
    Dim index As Integer
    Private Sub LoadThamSo()
        'Load nhóm chức năng
        Dim sql As String
        ' The aliases become the grid's field names. RowClick and cancel read cells by these exact
        ' strings, so renaming an alias here breaks them.
        sql = "select mats as [Mã TS], tents as [Tên tham số], giatri as [Giá trị tham số] from tbl_thamso where mats<>'version' order by stt"
        ' Each call builds a new adapter, table and view and rebinds the grid, which is why save
        ' can reuse this method to show the stored value.
        dt_adapter = New SqlDataAdapter(sql, connectstring)
        dt_table = New DataTable("tbl_thamso")
        dt_adapter.Fill(dt_table)
        dt_view = New DataView(dt_table)
        gv.DataSource = dt_view
        ' Column positions follow the select list: 0 is the code and 1 is the name. The code
        ' column is pinned at 100 wide, and both columns filter by substring in the auto-filter
        ' row.
        GridView1.Columns(0).MinWidth = 100
        GridView1.Columns(0).MaxWidth = 100
        GridView1.Columns(0).OptionsFilter.AutoFilterCondition = DevExpress.XtraGrid.Columns.AutoFilterCondition.Contains
        GridView1.Columns(1).OptionsFilter.AutoFilterCondition = DevExpress.XtraGrid.Columns.AutoFilterCondition.Contains

    End Sub
    Private Sub frmThamSo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadThamSo()
        GridView1.Appearance.FocusedRow.BackColor = Color.FromArgb(ts_maugA, ts_maugR, ts_maugG, ts_maugB)
        SetFont()
    End Sub
    Sub SetFont()
        ' The font settings apply only when the global font has a name, but the button sizing
        ' below always runs.
        If ts_myFont.Name <> "" Then

            Me.Font = ts_myFont
            LayoutControlItem1.AppearanceItemCaption.Font = ts_myFont
            LayoutControlItem2.AppearanceItemCaption.Font = ts_myFont
            LayoutControlItem3.AppearanceItemCaption.Font = ts_myFont
            txtMaTS.Font = ts_myFont
            txtTenTS.Font = ts_myFont
            txtGT.Font = ts_myFont
            txtMaTS.Properties.Appearance.Font = ts_myFont
            txtMaTS.Properties.AppearanceDisabled.Font = ts_myFont
            txtMaTS.Properties.AppearanceFocused.Font = ts_myFont
            txtMaTS.Properties.AppearanceReadOnly.Font = ts_myFont
            txtTenTS.Properties.Appearance.Font = ts_myFont
            txtTenTS.Properties.AppearanceDisabled.Font = ts_myFont
            txtTenTS.Properties.AppearanceFocused.Font = ts_myFont
            txtTenTS.Properties.AppearanceReadOnly.Font = ts_myFont
            txtGT.Properties.Appearance.Font = ts_myFont
            txtGT.Properties.AppearanceDisabled.Font = ts_myFont
            txtGT.Properties.AppearanceFocused.Font = ts_myFont
            txtGT.Properties.AppearanceReadOnly.Font = ts_myFont
            cmdCapNhat.Font = ts_myFont
            cmdLuu.Font = ts_myFont
            cmdBoQua.Font = ts_myFont
            cmdDong.Font = ts_myFont
            cmdCauHinh.Font = ts_myFont
            GridView1.Appearance.HeaderPanel.Font = ts_myFont
            GridView1.Appearance.Row.Font = ts_myFont
            ' Selected and focused rows use a bold font one unit smaller than ts_fontsize, so a
            ' size of 10 gives 9 bold.
            GridView1.Appearance.HideSelectionRow.Font = New Font(ts_fontName, ts_fontsize - 1, FontStyle.Bold)
            GridView1.Appearance.FocusedCell.Font = New Font(ts_fontName, ts_fontsize - 1, FontStyle.Bold)
            GridView1.Appearance.FocusedRow.Font = New Font(ts_fontName, ts_fontsize - 1, FontStyle.Bold)

        End If
        ' Each button takes its CalcBestSize. The buttons are then laid out edge to edge from
        ' cmdCapNhat's position.
        Dim mySize As Size
        mySize = cmdCapNhat.CalcBestSize
        cmdCapNhat.Width = mySize.Width
        cmdCapNhat.Height = mySize.Height
        mySize = cmdLuu.CalcBestSize
        cmdLuu.Width = mySize.Width
        cmdLuu.Height = mySize.Height
        mySize = cmdBoQua.CalcBestSize
        cmdBoQua.Width = mySize.Width
        cmdBoQua.Height = mySize.Height
        mySize = cmdDong.CalcBestSize
        cmdDong.Width = mySize.Width
        cmdDong.Height = mySize.Height
        mySize = cmdCauHinh.CalcBestSize
        cmdCauHinh.Width = mySize.Width
        cmdCauHinh.Height = mySize.Height
        ' Order matters because each Left reads the previous button's. If cmdCapNhat sits at 10
        ' with width 80, cmdLuu starts at 90.
        cmdLuu.Left = cmdCapNhat.Left + cmdCapNhat.Width
        cmdBoQua.Left = cmdLuu.Left + cmdLuu.Width
        cmdCauHinh.Left = cmdBoQua.Left + cmdBoQua.Width
        cmdDong.Left = cmdCauHinh.Left + cmdCauHinh.Width
    End Sub
    ''' <summary>
    ''' Enters edit mode. Disabling cmdCapNhat also stops RowClick from overwriting the boxes while
    ''' the user types, and hiding the filter row keeps filtering out of the edit.
    ''' </summary>
    Private Sub cmdCapNhat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCapNhat.Click
        cmdLuu.Enabled = True
        cmdBoQua.Enabled = True
        cmdCapNhat.Enabled = False
        txtGT.Enabled = True
        GridView1.OptionsView.ShowAutoFilterRow = False
        txtGT.Focus()
    End Sub

    ''' <summary>
    ''' Leaves edit mode and discards the typed value by reloading the three boxes from the row
    ''' handle held in index.
    ''' </summary>
    Private Sub cmdBoQua_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBoQua.Click
        cmdLuu.Enabled = False
        cmdBoQua.Enabled = False
        cmdCapNhat.Enabled = True
        txtGT.Enabled = False
        txtMaTS.Text = GridView1.GetRowCellValue(index, "Mã TS")
        txtTenTS.Text = GridView1.GetRowCellValue(index, "Tên tham số")
        txtGT.Text = GridView1.GetRowCellValue(index, "Giá trị tham số")
        GridView1.OptionsView.ShowAutoFilterRow = True
    End Sub

    Private Sub cmdDong_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDong.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Save runs only in edit mode, after a type check, and then returns the form to browse mode.
    ''' </summary>
    Private Sub cmdLuu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLuu.Click
        Dim cls As New ClsDuLieu
        Dim sql As String
        ' A returned row means this code is marked kieu='int', so its value must be numeric.
        ' Single quotes are doubled to keep the literal intact.
        sql = "select kieu from tbl_thamso where mats='" + txtMaTS.Text.Replace("'", "''") + "' and kieu='int'"
        Dim dta As SqlDataReader
        dta = cls.ExeCuteReader(sql)
        If dta.Read Then
            ' A value such as "12" passes. A value such as "abc" shows the message and leaves the
            ' form in edit mode with nothing written.
            If Not IsNumeric(txtGT.Text) Then
                MsgBox("Giá trị tham số phải là kiểu số")
                txtGT.Focus()
                dta.Close()
                Exit Sub
            Else
                dta.Close()
            End If
        Else
            dta.Close()
        End If
        ' The code reaches this point only when the value passed the check or the code is not
        ' int-typed.
        dta.Close()
        ' The value is written as an N-prefixed Unicode literal with quotes doubled, matched by
        ' parameter code.
        sql = "update tbl_thamso set giatri=N'" + txtGT.Text.Replace("'", "''") + "' where mats='" + txtMaTS.Text.Replace("'", "''") + "'"
        cls.ExeCuteNonquery(sql)

        ' Reloads so the grid shows the stored value. The buttons and the filter row are then
        ' reset to browse mode.
        LoadThamSo()
        MsgBox("Cập nhật thành công")
        txtGT.Enabled = False
        cmdCapNhat.Enabled = True
        cmdLuu.Enabled = False
        cmdBoQua.Enabled = False
        GridView1.OptionsView.ShowAutoFilterRow = True
        ' Called before the status text below, which reads ts_tendonvi.
        cls.DocThamSo()
        ' The status item is found by position: the first of frmMain.StatusStrip1.
        frmMain.StatusStrip1.Items(0).Text = "Cấp cho: " + ts_tendonvi
    End Sub

    ''' <summary>
    ''' Shows 1-based row numbers, so handle 0 displays "1". Negative handles keep their default
    ''' text. The local index shadows the field and leaves it untouched.
    ''' </summary>
    Private Sub GridView1_CustomDrawRowIndicator(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowIndicatorCustomDrawEventArgs) Handles GridView1.CustomDrawRowIndicator
        Dim index As Integer = e.RowHandle
        If index >= 0 Then
            index += 1
            e.Info.DisplayText = index.ToString()
        End If
    End Sub

    Private Sub GridView1_FocusedRowChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles GridView1.FocusedRowChanged
    End Sub

    ''' <summary>
    ''' Copies only for data rows (handle &gt;= 0) and only in browse mode. It also records the
    ''' handle for cancel.
    ''' </summary>
    Private Sub GridView1_RowClick(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowClickEventArgs) Handles GridView1.RowClick
        If GridView1.FocusedRowHandle >= 0 And cmdCapNhat.Enabled = True Then
            index = GridView1.FocusedRowHandle
            txtMaTS.Text = GridView1.GetRowCellValue(index, "Mã TS")
            txtTenTS.Text = GridView1.GetRowCellValue(index, "Tên tham số")
            txtGT.Text = GridView1.GetRowCellValue(index, "Giá trị tham số")
        End If
    End Sub

    ''' <summary>
    ''' Each Enter/Leave pair paints the focused control with the global ARGB highlight, and
    ''' Color.Empty returns it to its default colour.
    ''' </summary>
    Private Sub cmdBoQua_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdBoQua.Enter
        cmdBoQua.BackColor = Color.FromArgb(ts_mauA, ts_mauR, ts_mauG, ts_mauB)
    End Sub

    Private Sub cmdBoQua_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdBoQua.Leave
        cmdBoQua.BackColor = Color.Empty
    End Sub

    Private Sub cmdCapNhat_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCapNhat.Enter
        cmdCapNhat.BackColor = Color.FromArgb(ts_mauA, ts_mauR, ts_mauG, ts_mauB)
    End Sub

    Private Sub cmdCapNhat_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCapNhat.Leave
        cmdCapNhat.BackColor = Color.Empty
    End Sub

    ''' <summary>
    ''' Shared by two buttons, so the handler colours whichever button raised the event through the
    ''' sender cast.
    ''' </summary>
    Private Sub cmdDong_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDong.Enter, cmdCauHinh.Enter
        CType(sender, DevExpress.XtraEditors.SimpleButton).BackColor = Color.FromArgb(ts_mauA, ts_mauR, ts_mauG, ts_mauB)
    End Sub

    Private Sub cmdDong_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDong.Leave, cmdCauHinh.Leave
        CType(sender, DevExpress.XtraEditors.SimpleButton).BackColor = Color.Empty
    End Sub

    Private Sub cmdLuu_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdLuu.Enter
        cmdLuu.BackColor = Color.FromArgb(ts_mauA, ts_mauR, ts_mauG, ts_mauB)
    End Sub

    Private Sub cmdLuu_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdLuu.Leave
        cmdLuu.BackColor = Color.Empty
    End Sub

    Private Sub txtGT_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGT.Enter
        txtGT.BackColor = Color.FromArgb(ts_mauA, ts_mauR, ts_mauG, ts_mauB)
    End Sub

    Private Sub txtGT_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGT.Leave
        txtGT.BackColor = Color.Empty
    End Sub

    Private Sub cmdCauHinh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCauHinh.Click
        ' Opens the configuration form modally, and this form waits until it closes.
        frmCauHinh.ShowDialog()
    End Sub
End Class
