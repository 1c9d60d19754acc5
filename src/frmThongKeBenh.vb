' Shows a list of patient visits from the view vTKBenhNhan for one month, a date range or a whole
' year, and prints it as a report. The mode combo decides which date editors are enabled, and
' KhoaControl clears and locks all of them before each mode switch. Viewing builds three strings
' from the same choice: a SQL WHERE clause for the grid query, a report filter kept in dkloc and a
' caption kept in ngay. Printing relies on those two fields, so it reflects the period last
' viewed, and it runs only once the grid holds rows.
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Data.SqlClient

Public Class frmThongKeBenh

    ''' <summary>
    ''' All three are replaced on every view: the grid binds to dt_view over dt_table, and
    ''' dt_adapter is rebuilt with each query's SQL.
    ''' </summary>
    Private dt_table As New DataTable
    Private dt_view As New DataView
    Private dt_adapter As New SqlDataAdapter
    ''' <summary>
    ''' dkloc and ngay are written only by cmdXem_Click and read only by cmdIn_Click, so they stay
    ''' Nothing until the first successful view.
    ''' </summary>
    Dim dkloc, ngay As String

    ''' <summary>
    ''' Starts in month mode with the current month preselected and focused, then applies the
    ''' configured fonts and layout.
    ''' </summary>
    Private Sub frmThongKeBenh_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        KhoaControl()
        cobHinhThuc.Text = "Tháng"
        dThang.Enabled = True
        dThang.EditValue = Now.Date
        dThang.Select()
        ' The focused grid row uses the ts_maug colour components, which are separate from the
        ' ts_mau highlight used by the editors and buttons.
        GridView1.Appearance.FocusedRow.BackColor = Color.FromArgb(ts_maugA, ts_maugR, ts_maugG, ts_maugB)

        Call SetFont()
    End Sub
    ''' <summary>
    ''' The global font is applied only when one is configured (its name is not empty). Focus and
    ''' selection states get the same font one point smaller and bold. The layout part always runs:
    ''' it chains each control's Left to the right edge of the previous control, so wider text under
    ''' a larger font pushes later controls right instead of overlapping them.
    ''' </summary>
    Private Sub SetFont()
        If ts_myFont.Name <> "" Then
            Me.Font = ts_myFont
            lblBC.Font = ts_myFont
            cobHinhThuc.Font = ts_myFont
            lblNam.Font = ts_myFont
            dNam.Font = ts_myFont
            lblThang.Font = ts_myFont
            dThang.Font = ts_myFont
            lblTuNgay.Font = ts_myFont
            dTuNgay.Font = ts_myFont
            dDenNgay.Font = ts_myFont

            cmdXem.Font = ts_myFont
            cmdIn.Font = ts_myFont
            cmdDong.Font = ts_myFont

            GridView1.Appearance.GroupRow.Font = ts_myFont
            GridView1.Appearance.GroupPanel.Font = ts_myFont
            GridView1.Appearance.HeaderPanel.Font = ts_myFont
            GridView1.Appearance.Row.Font = ts_myFont
            GridView1.Appearance.SelectedRow.Font = ts_myFont
            GridView1.Appearance.HeaderPanel.Font = ts_myFont
            GridView1.Appearance.Row.Font = ts_myFont
            GridView1.Appearance.HideSelectionRow.Font = New Font(ts_fontName, ts_fontsize - 1, System.Drawing.FontStyle.Bold)
            GridView1.Appearance.FocusedCell.Font = New Font(ts_fontName, ts_fontsize - 1, System.Drawing.FontStyle.Bold)
            GridView1.Appearance.FocusedRow.Font = New Font(ts_fontName, ts_fontsize - 1, System.Drawing.FontStyle.Bold)
        End If
        cobHinhThuc.Left = lblBC.Left + lblBC.Width
        lblNam.Left = cobHinhThuc.Left + cobHinhThuc.Width
        dNam.Left = lblNam.Left + lblNam.Width
        ' dThang lines up with the combo, the start date with dNam, and the end date follows the
        ' start date, so each mode's editors reuse the horizontal positions of the header
        ' controls.
        dThang.Left = cobHinhThuc.Left
        lblTuNgay.Left = lblNam.Left
        dTuNgay.Left = dNam.Left
        dDenNgay.Left = dTuNgay.Left + dTuNgay.Width
        cmdXem.Left = dDenNgay.Left + dDenNgay.Width
        cmdIn.Left = cmdXem.Left + cmdXem.Width
        cmdDong.Left = cmdIn.Left + cmdIn.Width
    End Sub
    ''' <summary>
    ''' Disables and empties all four date editors. After a mode switch, only the editors that the
    ''' new mode re-enables hold a value, and the empty-text checks in cmdXem_Click catch anything
    ''' left unset.
    ''' </summary>
    Private Sub KhoaControl()
        dNam.Enabled = False
        dThang.Enabled = False
        dTuNgay.Enabled = False
        dDenNgay.Enabled = False
        dNam.Text = ""
        dThang.Text = ""
        dTuNgay.Text = ""
        dDenNgay.Text = ""
    End Sub

    ''' <summary>
    ''' Performs the same reset as SelectedIndexChanged: every click or selection discards typed
    ''' dates and puts today's date into the editors of the chosen mode. Combo text that matches no
    ''' mode leaves all editors locked.
    ''' </summary>
    Private Sub cobHinhThuc_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cobHinhThuc.Click
        KhoaControl()
        Select Case cobHinhThuc.Text
            Case "Tháng"
                dThang.Enabled = True
                dThang.EditValue = Now.Date
            Case "Giai đoạn"
                dTuNgay.Enabled = True
                dDenNgay.Enabled = True
                dTuNgay.EditValue = Now.Date
                dDenNgay.EditValue = Now.Date
            Case "Cả năm"
                dNam.Enabled = True
                dNam.EditValue = Now.Date
        End Select
    End Sub

    ''' <summary>
    ''' The Enter/Leave pairs throughout the form tint the focused control with the ts_mau colour
    ''' and restore the default with Nothing (an empty colour) when focus leaves.
    ''' </summary>
    Private Sub cobHinhThuc_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cobHinhThuc.Enter
        Me.cobHinhThuc.BackColor = Color.FromArgb(ts_mauA, ts_mauR, ts_mauG, ts_mauB)
    End Sub

    Private Sub cobHinhThuc_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cobHinhThuc.KeyDown
        ' Pressing Enter jumps straight to the first editor of the current mode; other keys keep
        ' the default combo behaviour.
        If e.KeyCode = Keys.Enter Then
            Select Case cobHinhThuc.Text
                Case "Tháng"
                    dThang.Focus()
                Case "Giai đoạn"
                    dTuNgay.Focus()
                Case "Cả năm"
                    dNam.Focus()
            End Select
        End If
    End Sub

    Private Sub cobHinhThuc_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cobHinhThuc.Leave
        Me.cobHinhThuc.BackColor = Nothing
    End Sub

    Private Sub cobHinhThuc_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cobHinhThuc.SelectedIndexChanged
        KhoaControl()
        Select Case cobHinhThuc.Text
            Case "Tháng"
                dThang.Enabled = True
                dThang.EditValue = Now.Date
            Case "Giai đoạn"
                dTuNgay.Enabled = True
                dDenNgay.Enabled = True
                dTuNgay.EditValue = Now.Date
                dDenNgay.EditValue = Now.Date
            Case "Cả năm"
                dNam.Enabled = True
                dNam.EditValue = Now.Date
        End Select
    End Sub

    Private Sub cmdXem_Click(sender As Object, e As System.EventArgs) Handles cmdXem.Click
        ' Each check shows a message, focuses the offending control and stops without touching the
        ' grid, so the previous result and the saved dkloc and ngay stay as they were.
        If cobHinhThuc.Text = "" Then
            MsgBox("Chưa chọn loại báo cáo")
            cobHinhThuc.Focus()
            Exit Sub
        End If
        Dim dk, sql As String
        dk = ""
        Select Case cobHinhThuc.Text
            Case "Tháng"
                If dThang.Text = "" Then
                    MsgBox("Chưa chọn tháng báo cáo")
                    dThang.Focus()
                    Exit Sub
                End If
                ' For month 3 of a chosen year Y, this gives the clause month([Ngày khám]) = 3 and
                ' year([Ngày khám])=Y. It also gives the report filter Tháng = 3 and Năm=Y, which
                ' uses the view's own month and year columns, and the caption Tháng 3 năm Y.
                dk = " where month([Ngày khám]) = " & dThang.DateTime.Month & " and year([Ngày khám])=" & dThang.DateTime.Year
                dkloc = "Tháng = " & dThang.DateTime.Month & " and Năm=" & dThang.DateTime.Year
                ngay = "Tháng " & dThang.DateTime.Month & " năm " & dThang.DateTime.Year
            Case "Giai đoạn"
                If dTuNgay.Text = "" Then
                    MsgBox("Chưa chọn ngày đầu của giai đoạn báo cáo")
                    dTuNgay.Focus()
                    Exit Sub
                End If

                If dDenNgay.Text = "" Then
                    MsgBox("Chưa chọn ngày cuối của giai đoạn báo cáo")
                    dDenNgay.Focus()
                    Exit Sub
                End If

                ' A start date after the end date is rejected. Equal dates pass and select a
                ' single day, because BETWEEN includes both ends.
                If dTuNgay.EditValue > dDenNgay.EditValue Then
                    MsgBox("Ngày của giai đoạn báo cáo không hợp lệ")
                    dDenNgay.Focus()
                    Exit Sub
                End If
                ' [Ngày khám] is mm/dd/yyyy text, so both filters compare it as yyyyMMdd text, e.g.
                ' day 5 of month 3 of 2026 becomes '20260305', which orders like the dates do.
                dk = " where CONVERT(varchar, CONVERT(datetime, [Ngày khám], 101), 112) BETWEEN '" + Format(dTuNgay.EditValue, "yyyyMMdd") + "' and '" + Format(dDenNgay.EditValue, "yyyyMMdd") + "'"
                ' The report filter rebuilds the same yyyyMMdd text in DevExpress criteria syntax.
                ' It concatenates characters 6 to 9, then 0 to 1, then 3 to 4 of the text, using
                ' zero-based Substring positions, and compares the result with BETWEEN (low,
                ' high).
                dkloc = "Concat(Substring([Ngày khám], 6, 4), Substring([Ngày khám], 0, 2), Substring([Ngày khám], 3, 2)) BETWEEN ('" & Format(dTuNgay.EditValue, "yyyyMMdd") & "' , '" & Format(dDenNgay.EditValue, "yyyyMMdd") & "')"
                ngay = "Từ ngày " & Format(dTuNgay.EditValue, "MM/dd/yyyy") & " đến " & Format(dDenNgay.EditValue, "MM/dd/yyyy")
            Case "Cả năm"
                If dNam.Text = "" Then
                    MsgBox("Chưa chọn năm báo cáo")
                    dNam.Focus()
                    Exit Sub
                End If
                ' A whole-year report uses only the year held by dNam; its month and day are
                ' ignored.
                dk = " where year([Ngày khám])=" & dNam.DateTime.Year
                dkloc = "Năm=" & dNam.DateTime.Year
                ngay = "Năm " & dNam.DateTime.Year
        End Select

        ' Columns are later addressed by their position in this list, so index 6 is [Ngày khám]
        ' and index 7 is [Số phiếu]. Reordering or adding columns here shifts every width and
        ' filter setting below. Rows are sorted by stt, which is not one of the selected columns.
        sql = "SELECT [Mã BN], [Họ tên], Tuổi, [Giới tính], [Địa chỉ], [Điện thoại], [Ngày khám], [Số phiếu], [Chỉ định], [Kết luận] FROM dbo.vTKBenhNhan" & dk & " order by stt"
        ' A fresh adapter, table and view are created each time, so the grid never mixes rows from
        ' an earlier period.
        dt_adapter = New SqlDataAdapter(sql, connectstring)
        dt_table = New DataTable("vTKBenhNhan")
        dt_adapter.Fill(dt_table)
        dt_view = New DataView(dt_table)
        gv1.DataSource = dt_view
        ' Pins columns 0, 2, 3, 5, 6 and 7 to fixed widths by making their minimum and maximum
        ' equal; the text-heavy columns 1, 4, 8 and 9 stay free to size.
        GridView1.Columns(0).MinWidth = 50
        GridView1.Columns(0).MaxWidth = 50
        GridView1.Columns(2).MinWidth = 50
        GridView1.Columns(2).MaxWidth = 50
        GridView1.Columns(3).MinWidth = 70
        GridView1.Columns(3).MaxWidth = 70
        GridView1.Columns(5).MinWidth = 80
        GridView1.Columns(5).MaxWidth = 80
        GridView1.Columns(6).MinWidth = 80
        GridView1.Columns(6).MaxWidth = 80
        GridView1.Columns(7).MinWidth = 60
        GridView1.Columns(7).MaxWidth = 60
        ' The auto-filter row matches substrings in the first eight columns; columns 8 and 9 keep
        ' the grid's default condition.
        GridView1.Columns(0).OptionsFilter.AutoFilterCondition = DevExpress.XtraGrid.Columns.AutoFilterCondition.Contains
        GridView1.Columns(1).OptionsFilter.AutoFilterCondition = DevExpress.XtraGrid.Columns.AutoFilterCondition.Contains
        GridView1.Columns(2).OptionsFilter.AutoFilterCondition = DevExpress.XtraGrid.Columns.AutoFilterCondition.Contains
        GridView1.Columns(3).OptionsFilter.AutoFilterCondition = DevExpress.XtraGrid.Columns.AutoFilterCondition.Contains
        GridView1.Columns(4).OptionsFilter.AutoFilterCondition = DevExpress.XtraGrid.Columns.AutoFilterCondition.Contains
        GridView1.Columns(5).OptionsFilter.AutoFilterCondition = DevExpress.XtraGrid.Columns.AutoFilterCondition.Contains
        GridView1.Columns(6).OptionsFilter.AutoFilterCondition = DevExpress.XtraGrid.Columns.AutoFilterCondition.Contains
        GridView1.Columns(7).OptionsFilter.AutoFilterCondition = DevExpress.XtraGrid.Columns.AutoFilterCondition.Contains
        ' A day-first display format for this column.
        GridView1.Columns(6).DisplayFormat.FormatString = "dd/MM/yyyy"
        GridView1.Columns(6).DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
    End Sub

    ''' <summary>
    ''' Numbers data rows from 1 in the indicator column, so row handle 0 shows 1. Negative handles,
    ''' used for group and special rows, keep their default text.
    ''' </summary>
    Private Sub GridView1_CustomDrawRowIndicator(sender As Object, e As RowIndicatorCustomDrawEventArgs) Handles GridView1.CustomDrawRowIndicator
        Dim RowHandle As Integer
        RowHandle = e.RowHandle
        If RowHandle >= 0 Then
            RowHandle = RowHandle + 1
            e.Info.DisplayText = RowHandle.ToString
        End If
    End Sub

    Private Sub cmdDong_Click(sender As Object, e As System.EventArgs) Handles cmdDong.Click
        Me.Close()
    End Sub

    Private Sub cmdIn_Click(sender As Object, e As System.EventArgs) Handles cmdIn.Click
        ' Printing needs a viewed result, because only cmdXem_Click binds data to the grid; this
        ' check therefore also guarantees that dkloc and ngay were set.
        If GridView1.RowCount <= 0 Then
            MsgBox("Không có số liệu in")
            Exit Sub
        End If
        Dim report As New xtraBaoCaoBenh
        ' The report applies dkloc as a filter over its own query of the whole view. That query
        ' selects every column, including the month and year fields that dkloc refers to, which
        ' the grid query leaves out.
        report.FilterString = dkloc
        report.lblNgayTK.Text = ngay

        Dim l_conn As New DevExpress.DataAccess.ConnectionParameters.MsSqlConnectionParameters(servername, databasename, taikhoankn, matkhaukn, DevExpress.DataAccess.ConnectionParameters.MsSqlAuthorizationType.SqlServer)
        Dim sqlDataSource As New DevExpress.DataAccess.Sql.SqlDataSource(l_conn)
        Dim Q1 As New DevExpress.DataAccess.Sql.CustomSqlQuery
        Q1.Name = "vTKBenhNhan"
        Q1.Sql = "SELECT * FROM vTKBenhNhan order by stt"
        sqlDataSource.Queries.Add(Q1)
        report.DataSource = sqlDataSource
        report.DataMember = "vTKBenhNhan"

        ' The document is built before the viewer is shown, so the splash below covers only
        ' handing the report to frmIn and opening it.
        report.CreateDocument()

        ' The splash message is set before frmFlash.Show, and DoEvents lets the splash paint
        ' before frmIn opens as a child of frmMain. The splash is closed once the viewer has
        ' focus, and a second DoEvents repaints after it goes away.
        ts_nhanflash = "Đang nạp dữ liệu..." + vbCr + "Vui lòng đợi"
        frmIn.DocumentViewer1.DocumentSource = report
        frmFlash.Show()
        Application.DoEvents()

        frmIn.MdiParent = frmMain
        frmIn.Show()
        frmIn.Focus()
        frmFlash.Close()
        Application.DoEvents()
    End Sub

    Private Sub cmdXem_Enter(sender As Object, e As System.EventArgs) Handles cmdXem.Enter
        Me.cmdXem.BackColor = Color.FromArgb(ts_mauA, ts_mauR, ts_mauG, ts_mauB)
    End Sub

    Private Sub cmdXem_Leave(sender As Object, e As System.EventArgs) Handles cmdXem.Leave
        Me.cmdXem.BackColor = Nothing
    End Sub

    Private Sub cmdDong_Enter(sender As Object, e As System.EventArgs) Handles cmdDong.Enter
        Me.cmdDong.BackColor = Color.FromArgb(ts_mauA, ts_mauR, ts_mauG, ts_mauB)
    End Sub

    Private Sub cmdDong_Leave(sender As Object, e As System.EventArgs) Handles cmdDong.Leave
        Me.cmdDong.BackColor = Nothing
    End Sub

    Private Sub cmdIn_Enter(sender As Object, e As System.EventArgs) Handles cmdIn.Enter
        Me.cmdIn.BackColor = Color.FromArgb(ts_mauA, ts_mauR, ts_mauG, ts_mauB)
    End Sub

    Private Sub cmdIn_Leave(sender As Object, e As System.EventArgs) Handles cmdIn.Leave
        Me.cmdIn.BackColor = Nothing
    End Sub

    ''' <summary>
    ''' The date editors use the same focus-colour pattern as the combo and the buttons.
    ''' </summary>
    Private Sub dDenNgay_Enter(sender As Object, e As System.EventArgs) Handles dDenNgay.Enter
        Me.dDenNgay.BackColor = Color.FromArgb(ts_mauA, ts_mauR, ts_mauG, ts_mauB)
    End Sub

    Private Sub dDenNgay_Leave(sender As Object, e As System.EventArgs) Handles dDenNgay.Leave
        Me.dDenNgay.BackColor = Nothing
    End Sub

    Private Sub dNam_Enter(sender As Object, e As System.EventArgs) Handles dNam.Enter
        Me.dNam.BackColor = Color.FromArgb(ts_mauA, ts_mauR, ts_mauG, ts_mauB)
    End Sub

    Private Sub dNam_Leave(sender As Object, e As System.EventArgs) Handles dNam.Leave
        Me.dNam.BackColor = Nothing
    End Sub

    Private Sub dThang_Enter(sender As Object, e As System.EventArgs) Handles dThang.Enter
        Me.dThang.BackColor = Color.FromArgb(ts_mauA, ts_mauR, ts_mauG, ts_mauB)
    End Sub

    Private Sub dThang_Leave(sender As Object, e As System.EventArgs) Handles dThang.Leave
        Me.dThang.BackColor = Nothing
    End Sub

    Private Sub dTuNgay_Enter(sender As Object, e As System.EventArgs) Handles dTuNgay.Enter
        Me.dTuNgay.BackColor = Color.FromArgb(ts_mauA, ts_mauR, ts_mauG, ts_mauB)
    End Sub

    ''' <summary>
    ''' Leaving any editor resets its colour to the default, so the highlight follows focus from
    ''' control to control.
    ''' </summary>
    Private Sub dTuNgay_Leave(sender As Object, e As System.EventArgs) Handles dTuNgay.Leave
        Me.dTuNgay.BackColor = Nothing
    End Sub
End Class
