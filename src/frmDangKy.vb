''' <summary>
''' Registers patients and browses their ultrasound history. Patients from tbl_benhnhan (through the
''' views vloadbn or vLocBN) fill GridView1. Clicking a row or releasing a key on it copies the row
''' into the edit fields and loads that patient's slips from tbl_Phieusieuam into GridView2. Picking
''' a slip there enables opening frmSieuAm to view it. cmdBnMoi_Click and cmdSuaBN_Click set the
''' moi/sua flags that decide whether cmdLuuBN_Click inserts or updates. KhoaButonBN and KhoaTextBN
''' switch the form between an idle state and an editing state, and while editing, the enabled save
''' button makes the grid handlers ignore clicks.
''' </summary>
Public Class frmDangKy
    ''' <summary>
    ''' moi is set by cmdBnMoi_Click and sua by cmdSuaBN_Click, and each of those clears the other.
    ''' Saving or cancelling clears the flag, so cmdLuuBN_Click runs at most one of its insert and
    ''' update branches.
    ''' </summary>
    Dim moi, sua As Boolean
    Public spchon As String
    Public ngaychon As String
    ''' <summary>
    ''' indexbn is the GridView1 row handle of the last patient taken from the grid. Save uses it to
    ''' refocus that row after LoadBN rebinds the grid.
    ''' </summary>
    Dim indexbn, indexp As Integer
    ''' <summary>
    ''' Code of the patient whose slips GridView2 should show. Cancel reloads the history from it,
    ''' and delete sets it to "" to empty the slip grid.
    ''' </summary>
    Dim mabnchon As String
    ''' <summary>
    ''' LoadBN and LoadQuaTrinhK share these three fields and replace them on every call. After a
    ''' history load, dt_view holds the slips, not the patient list; each grid keeps its own
    ''' DataSource reference.
    ''' </summary>
    Dim dt_table As New DataTable
    Dim dt_view As New DataView
    Dim dt_adapter As New SqlClient.SqlDataAdapter
    ''' <summary>
    ''' Scratch values for the KeyPress auto-capitalisation: cap is the typed key upper-cased, tc
    ''' the character being scanned, sp the caret position and id the scan index.
    ''' </summary>
    Dim cap, tc As Char
    Dim sp, id As Integer

    ''' <summary>
    ''' Doubles every single quote so the value can sit inside a '...' SQL literal, so a quote typed
    ''' as ' reaches the server as ''. Every typed text concatenated into SQL in this form passes
    ''' through here.
    ''' </summary>
    Private Function SqlStr(ByVal s As String) As String
        Return Replace(s, "'", "''")
    End Function

    ''' <summary>
    ''' Each Enter handler selects the whole text so typing replaces it, and tints the box with the
    ''' ts_mau colour. The matching Leave handler sets BackColor back to Nothing.
    ''' </summary>
    Private Sub txtHoTen_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtHoTen.Enter
        txtHoTen.SelectionStart = 0
        txtHoTen.SelectionLength = Len(txtHoTen.Text)
        txtHoTen.BackColor = Color.FromArgb(ts_mauA, ts_mauR, ts_mauG, ts_mauB)
    End Sub

    ''' <summary>
    ''' The KeyDown handlers move Enter along a fixed order: name, age, address, gender, phone,
    ''' history, then the save button. The user can fill a record without the mouse.
    ''' </summary>
    Private Sub txtHoTen_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtHoTen.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtTuoi.Focus()
        End If
    End Sub

    Private Sub txtTuoi_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTuoi.Enter
        txtTuoi.SelectionStart = 0
        txtTuoi.SelectionLength = Len(txtTuoi.Text)
        txtTuoi.BackColor = Color.FromArgb(ts_mauA, ts_mauR, ts_mauG, ts_mauB)
    End Sub

    Private Sub txtTuoi_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTuoi.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtDiachi.Focus()
        End If
    End Sub

    Private Sub txtDiaChi_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDiachi.Enter
        txtDiachi.SelectionStart = 0
        txtDiachi.SelectionLength = Len(txtDiachi.Text)
        txtDiachi.BackColor = Color.FromArgb(ts_mauA, ts_mauR, ts_mauG, ts_mauB)
    End Sub

    Private Sub txtDiaChi_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDiachi.KeyDown
        If e.KeyCode = Keys.Enter Then
            cobGT.Focus()
        End If
    End Sub

    Private Sub cobGT_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cobGT.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtDienThoai.Focus()
        End If
    End Sub

    Private Sub txtDienThoai_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDienThoai.Enter
        txtDienThoai.SelectionStart = 0
        txtDienThoai.SelectionLength = Len(txtDienThoai.Text)
        txtDienThoai.BackColor = Color.FromArgb(ts_mauA, ts_mauR, ts_mauG, ts_mauB)
    End Sub

    Private Sub txtDienThoai_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDienThoai.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtTienSu.Focus()
        End If
    End Sub

    Private Sub txtTienSu_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTienSu.Enter
        txtTienSu.SelectionStart = 0
        txtTienSu.SelectionLength = Len(txtTienSu.Text)
        txtTienSu.BackColor = Color.FromArgb(ts_mauA, ts_mauR, ts_mauG, ts_mauB)
    End Sub

    Private Sub txtTienSu_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTienSu.KeyDown
        If e.KeyCode = Keys.Enter Then
            cmdLuuBN.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Builds the patient list from one of two views, both sorted by stt descending so the newest
    ''' registrations come first. Save depends on this order when it focuses row 0 after an insert.
    ''' </summary>
    Private Sub LoadBN()

        Dim sq As String
        If chkLoc.Checked Then
            ' With the filter box checked, only patients examined on the dNgayLoc day are listed.
            ' The date is written month first (MM/dd/yyyy) whatever the UI culture.
            sq = "SELECT [Mã BN], [Họ tên], Tuổi, GT, [Địa chỉ], [Điện thoại], [Tiền sử] FROM dbo.vLocBN where [Ngày khám]='" & Format(dNgayLoc.EditValue, "MM/dd/yyyy") & "' order by stt desc"
            dt_adapter = New SqlClient.SqlDataAdapter(sq, connectstring)
            dt_table = New DataTable("vlocBN")
            dt_adapter.Fill(dt_table)
            dt_view = New DataView(dt_table)
        Else
            sq = "select [Mã BN], [Họ tên], Tuổi, GT, [Địa chỉ], [Điện thoại], [Tiền sử] from vloadbn order by stt desc"
            dt_adapter = New SqlClient.SqlDataAdapter(sq, connectstring)
            dt_table = New DataTable("vloadbn")
            dt_adapter.Fill(dt_table)
            dt_view = New DataView(dt_table)
        End If


        ' Columns are addressed by position, in the order of the SELECT list: code, name, age,
        ' gender, address, phone, history. Reordering the query would apply these widths and
        ' filters to the wrong columns.
        gv1.DataSource = dt_view
        GridView1.Columns(0).MinWidth = 50
        GridView1.Columns(1).MinWidth = 150
        ' Age and gender are pinned to exactly 40 pixels, because MinWidth and MaxWidth are equal.
        GridView1.Columns(2).MinWidth = 40 : GridView1.Columns(2).MaxWidth = 40
        GridView1.Columns(3).MinWidth = 40 : GridView1.Columns(3).MaxWidth = 40
        GridView1.Columns(4).MinWidth = 200
        GridView1.Columns(5).MinWidth = 100
        GridView1.Columns(6).MinWidth = 200
        ' The auto filter row matches any part of a cell, not just its start.
        GridView1.Columns(0).OptionsFilter.AutoFilterCondition = DevExpress.XtraGrid.Columns.AutoFilterCondition.Contains
        GridView1.Columns(1).OptionsFilter.AutoFilterCondition = DevExpress.XtraGrid.Columns.AutoFilterCondition.Contains
        GridView1.Columns(2).OptionsFilter.AutoFilterCondition = DevExpress.XtraGrid.Columns.AutoFilterCondition.Contains
        GridView1.Columns(3).OptionsFilter.AutoFilterCondition = DevExpress.XtraGrid.Columns.AutoFilterCondition.Contains
        GridView1.Columns(4).OptionsFilter.AutoFilterCondition = DevExpress.XtraGrid.Columns.AutoFilterCondition.Contains
        GridView1.Columns(5).OptionsFilter.AutoFilterCondition = DevExpress.XtraGrid.Columns.AutoFilterCondition.Contains
        GridView1.Columns(6).OptionsFilter.AutoFilterCondition = DevExpress.XtraGrid.Columns.AutoFilterCondition.Contains
    End Sub

    ''' <summary>
    ''' Starts in the idle state: only new, filter check and view are enabled, and all fields are
    ''' locked. A missing image folder only raises a warning, and the form still opens.
    ''' </summary>
    Private Sub frmDangKy_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        GridView1.Appearance.FocusedRow.BackColor = Color.FromArgb(ts_maugA, ts_maugR, ts_maugG, ts_maugB)
        GridView2.Appearance.FocusedRow.BackColor = Color.FromArgb(ts_maugA, ts_maugR, ts_maugG, ts_maugB)
        KhoaButonBN(True, False, False, False, False, False, True, True, False)
        KhoaTextBN(False, False, False, False, False, False)
        moi = False
        sua = False
        LoadBN()
        ' ts_pathhinh holds the slip images that delete removes, so its absence is reported here
        ' first.
        If Not System.IO.Directory.Exists(ts_pathhinh) Then
            MsgBox("Đường dẫn lưu hình không tồn tại")
        End If
        SetFont()
        cmdBnMoi.Select()

    End Sub

    ''' <summary>
    ''' Runs only when ts_myFont has a name; otherwise the designer fonts stay. After the font is
    ''' changed, controls whose width depends on it are re-laid left to right, each placed at the
    ''' previous control's Left + Width.
    ''' </summary>
    Private Sub SetFont()
        If ts_myFont.Name <> "" Then
            Me.Font = ts_myFont

            LayoutControlItem1.AppearanceItemCaption.Font = ts_myFont
            LayoutControlItem2.AppearanceItemCaption.Font = ts_myFont
            LayoutControlItem3.AppearanceItemCaption.Font = ts_myFont
            LayoutControlItem4.AppearanceItemCaption.Font = ts_myFont
            LayoutControlItem5.AppearanceItemCaption.Font = ts_myFont
            LayoutControlItem6.AppearanceItemCaption.Font = ts_myFont
            lblSP.Font = ts_myFont
            txtSP.Font = ts_myFont
            cmdXemKQ.Font = ts_myFont
            txtMaBN.Font = ts_myFont
            txtHoTen.Font = ts_myFont
            txtTuoi.Font = ts_myFont
            txtDiachi.Font = ts_myFont
            cobGT.Font = ts_myFont
            txtDienThoai.Font = ts_myFont
            lblTienSu.Font = ts_myFont
            lblNgayLap.Font = ts_myFont
            txtTienSu.Font = ts_myFont
            ' The history box fills what PanelControl4 leaves beside its label, after the panel's
            ' left and right margins.
            txtTienSu.Width = PanelControl4.Width - lblTienSu.Width - PanelControl4.Margin.Left - PanelControl4.Margin.Right
            txtTienSu.Left = lblTienSu.Left + lblTienSu.Width
            cmdBnMoi.Font = ts_myFont
            cmdLuuBN.Font = ts_myFont
            cmdBoQuaBN.Font = ts_myFont
            cmdSieuAm.Font = ts_myFont
            cmdXoaBN.Font = ts_myFont
            cmdSuaBN.Font = ts_myFont
            cmdThoat.Font = ts_myFont
            cmdXem.Font = ts_myFont
            chkLoc.Font = ts_myFont
            dNgayLoc.Font = ts_myFont
            dNgaylap.Font = ts_myFont
            GridView1.Appearance.HeaderPanel.Font = ts_myFont
            GridView1.Appearance.Row.Font = ts_myFont

            ' Focused and selected rows use a bold face one point smaller than ts_fontsize, so a
            ' size of 10 gives bold 9.
            GridView1.Appearance.HideSelectionRow.Font = New Drawing.Font(ts_fontName, ts_fontsize - 1, FontStyle.Bold)
            GridView1.Appearance.FocusedCell.Font = New Drawing.Font(ts_fontName, ts_fontsize - 1, FontStyle.Bold)
            GridView1.Appearance.FocusedRow.Font = New Drawing.Font(ts_fontName, ts_fontsize - 1, FontStyle.Bold)
            PanelControl2.Appearance.Font = ts_myFont
            GridView2.Appearance.HeaderPanel.Font = ts_myFont
            GridView2.Appearance.Row.Font = ts_myFont
            GridView2.Appearance.HideSelectionRow.Font = New Drawing.Font(ts_fontName, ts_fontsize - 1, FontStyle.Bold)
            GridView2.Appearance.FocusedCell.Font = New Drawing.Font(ts_fontName, ts_fontsize - 1, FontStyle.Bold)
            GridView2.Appearance.FocusedRow.Font = New Drawing.Font(ts_fontName, ts_fontsize - 1, FontStyle.Bold)
            ' The buttons are chained in a row starting from cmdBnMoi's current position, so none
            ' overlap after resizing.
            cmdLuuBN.Left = cmdBnMoi.Left + cmdBnMoi.Width
            cmdBoQuaBN.Left = cmdLuuBN.Left + cmdLuuBN.Width
            cmdSieuAm.Left = cmdBoQuaBN.Left + cmdBoQuaBN.Width
            cmdXoaBN.Left = cmdSieuAm.Left + cmdSieuAm.Width
            cmdSuaBN.Left = cmdXoaBN.Left + cmdXoaBN.Width
            cmdThoat.Left = cmdSuaBN.Left + cmdSuaBN.Width

            txtSP.Left = lblSP.Left + lblSP.Width
            lblNgayLap.Left = txtSP.Left + txtSP.Width
            dNgaylap.Left = lblNgayLap.Left + lblNgayLap.Width
            ' The filter check box is sized to its caption, and the date picker and view button
            ' follow it directly.
            Dim bestSize As Size = chkLoc.CalcBestSize
            chkLoc.Width = bestSize.Width
            chkLoc.Height = bestSize.Height
            dNgayLoc.Left = chkLoc.Width
            cmdXem.Left = chkLoc.Width + dNgayLoc.Width
        End If

    End Sub

    ''' <summary>
    ''' The parameters are new, cancel, save, delete, ultrasound, edit, filter check, view and view
    ''' result, in that order, which differs from the assignment order below. The form uses three
    ''' patterns: idle (T,F,F,F,F,F,T,T,F), editing (F,T,T,F,F,F,F,F,F) and after a save
    ''' (T,F,F,T,T,T,T,T,F).
    ''' </summary>
    Private Sub KhoaButonBN(ByVal m As Boolean, ByVal bq As Boolean, ByVal l As Boolean, ByVal x As Boolean, ByVal sa As Boolean, ByVal s As Boolean, ByVal ck As Boolean, ByVal xm As Boolean, ByVal xkq As Boolean)
        cmdBnMoi.Enabled = m 'cmdBnMoi
        cmdLuuBN.Enabled = l
        cmdSieuAm.Enabled = sa
        cmdBoQuaBN.Enabled = bq 'cmdBoqua
        cmdXoaBN.Enabled = x 'cmdxoa
        cmdSuaBN.Enabled = s 'cmdsua
        cmdXem.Enabled = xm 'cmd xem nhom
        chkLoc.Enabled = ck 'check loc nhom
        ' The date picker is live only when the filter box is enabled and also checked.
        If Not ck Then
            dNgayLoc.Enabled = False
        Else
            If chkLoc.Checked = False Then
                dNgayLoc.Enabled = False
            Else
                dNgayLoc.Enabled = True
            End If
        End If
        cmdXemKQ.Enabled = xkq
    End Sub

    ''' <summary>
    ''' Besides locking the fields, the gender flag alone decides the filter rows of both grids.
    ''' They are hidden while fields are editable and shown when fields are locked.
    ''' </summary>
    Private Sub KhoaTextBN(ByVal ht As Boolean, ByVal t As Boolean, ByVal dc As Boolean, ByVal gt As Boolean, ByVal dt As Boolean, ByVal ts As Boolean)
        txtHoTen.Enabled = ht
        txtTuoi.Enabled = t
        txtDiachi.Enabled = dc
        cobGT.Enabled = gt
        txtDienThoai.Enabled = dt
        txtTienSu.Enabled = ts
        If gt Then
            GridView1.OptionsView.ShowAutoFilterRow = False
            GridView2.OptionsView.ShowAutoFilterRow = False
        Else
            GridView1.OptionsView.ShowAutoFilterRow = True
            GridView2.OptionsView.ShowAutoFilterRow = True
        End If
    End Sub

    ''' <summary>
    ''' Clears the displayed record, including its code, but leaves moi, sua and the button state
    ''' untouched.
    ''' </summary>
    Private Sub XoaTextBN()
        txtMaBN.Text = ""
        txtHoTen.Text = ""
        txtTuoi.Text = ""
        txtDiachi.Text = ""
        cobGT.Text = ""
        txtDienThoai.Text = ""
        txtTienSu.Text = ""
    End Sub

    ''' <summary>
    ''' Lists the slips of one patient with the template name joined from tbl_MauSieuAm, newest
    ''' first. Callers pass "" to empty the grid, since that code matches only slips stored with an
    ''' empty mabn.
    ''' </summary>
    Public Sub LoadQuaTrinhK(ByVal mabn As String)
        Dim sq As String = "SELECT p.ngayk AS [Ngày khám], p.sophieu AS [Số phiếu], m.ten AS [Chỉ định], p.ketluan AS [Kết luận], p.loidan as [Lời dặn] FROM dbo.tbl_Phieusieuam AS p INNER JOIN dbo.tbl_MauSieuAm AS m ON p.mamau = m.maso WHERE p.mabn = '" & SqlStr(mabn) & "' ORDER BY [Ngày khám] DESC"

        dt_adapter = New SqlClient.SqlDataAdapter(sq, connectstring)
        dt_table = New DataTable("tbl_phieusieuam")
        dt_adapter.Fill(dt_table)
        dt_view = New DataView(dt_table)
        gv2.DataSource = dt_view

        ' As in LoadBN, the columns are positional in SELECT order: exam time, slip number,
        ' indication, conclusion, advice.
        GridView2.Columns(0).MinWidth = 130
        GridView2.Columns(1).MinWidth = 60
        GridView2.Columns(2).MinWidth = 200
        GridView2.Columns(3).MinWidth = 200
        GridView2.Columns(4).MinWidth = 200
        GridView2.Columns(0).OptionsFilter.AutoFilterCondition = DevExpress.XtraGrid.Columns.AutoFilterCondition.Contains
        GridView2.Columns(1).OptionsFilter.AutoFilterCondition = DevExpress.XtraGrid.Columns.AutoFilterCondition.Contains
        GridView2.Columns(2).OptionsFilter.AutoFilterCondition = DevExpress.XtraGrid.Columns.AutoFilterCondition.Contains
        GridView2.Columns(3).OptionsFilter.AutoFilterCondition = DevExpress.XtraGrid.Columns.AutoFilterCondition.Contains
        GridView2.Columns(4).OptionsFilter.AutoFilterCondition = DevExpress.XtraGrid.Columns.AutoFilterCondition.Contains
        ' The exam column shows time before date, in the form HH:mm:ss dd/MM/yyyy.
        GridView2.Columns(0).DisplayFormat.FormatString = "HH:mm:ss dd/MM/yyyy"
        GridView2.Columns(0).DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
        ' Any slip chosen earlier belongs to the old list, so its number, its date and the view
        ' result button are reset.
        txtSP.Text = ""
        dNgaylap.Text = ""
        cmdXemKQ.Enabled = False

    End Sub

    ''' <summary>
    ''' Order matters here: XoaTextBN clears every field, so the new code from NextId2 must be
    ''' written after it.
    ''' </summary>
    Private Sub cmdBnMoi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBnMoi.Click
        Dim dl As New ClsDuLieu
        LoadQuaTrinhK("")
        KhoaTextBN(True, True, True, True, True, True)
        KhoaButonBN(False, True, True, False, False, False, False, False, False)
        XoaTextBN()
        txtMaBN.Text = dl.NextId2("tbl_benhnhan", "mabn")
        ' Unchecking the filter makes the reload after save list all patients, so the new row can
        ' be found at the top.
        chkLoc.Checked = False
        ' The gender default is Nam when ts_macdinhgt is 0 and Nữ for any other value. Because the
        ' box is already filled, txtHoTen_Leave will not guess gender for a new patient.
        If ts_macdinhgt = 0 Then cobGT.Text = "Nam" Else cobGT.Text = "Nữ"
        txtHoTen.Focus()
        moi = True
        sua = False
    End Sub

    ''' <summary>
    ''' Validates the fields and then either inserts or updates depending on moi/sua. Afterwards it
    ''' returns to the post-save state with the patient's row focused.
    ''' </summary>
    Private Sub cmdLuuBN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLuuBN.Click
        Dim dl As New ClsDuLieu
        ' Without ts_banquyen, registration stops once the largest stt reaches 50. For example, a
        ' top stt of 50 refuses the save, while 49 lets it through. The reader is closed on every
        ' branch before continuing.
        If Not ts_banquyen Then
            Dim sq1 As String = "select  top 1 stt from tbl_benhnhan group by stt order by stt desc"
            Dim dr As SqlClient.SqlDataReader = dl.ExeCuteReader(sq1)
            If dr.Read Then
                If dr.GetValue(0) >= 50 Then
                    MsgBox("Phiên bản demo chỉ cho phép đăng ký tối đa 50 bệnh nhân. Hãy đăng ký bản quyền để sử dụng đầy đủ tính năng của phần mềm. Vui lòng liên hệ 0900 000 000 hoặc truy cập website vendor.example để biết thêm chi tiết")
                    dr.Close()
                    Exit Sub
                End If
                dr.Close()
            Else
                dr.Close()
            End If
        End If
        If txtMaBN.Text = "" Then
            MsgBox("Chưa có mã bệnh nhân")
            Exit Sub
        End If
        If txtHoTen.Text = "" Then
            MsgBox("Chưa nhập họ tên bệnh nhân")
            txtHoTen.Focus()
            Exit Sub
        End If
        ' Val reads the leading number, so "25" or "25 tuổi" give 25 and pass. Empty or
        ' non-numeric text gives 0 and is rejected.
        If Val(txtTuoi.EditValue) <= 0 Then
            MsgBox("Tuổi không hợp lệ")
            txtTuoi.Focus()
            Exit Sub
        End If

        If cobGT.Text = "" Then
            MsgBox("Chưa chọn giới tính bệnh nhân")
            cobGT.Focus()
            Exit Sub
        End If
        If txtDiachi.Text = "" Then
            MsgBox("Chưa nhập địa chỉ bệnh nhân")
            txtDiachi.Focus()
            Exit Sub
        End If
        If moi Then
            Dim sq1 As String
            ' The VALUES list is positional and must follow tbl_benhnhan's column order. The last
            ' four values are the same literals for every new patient.
            sq1 = "insert into tbl_benhnhan values(" _
                                & "N'" & SqlStr(txtMaBN.Text) & "'," _
                                & "N'" & SqlStr(txtHoTen.Text) & "'," _
                                & Val(txtTuoi.EditValue) & "," _
                                & "N'" & SqlStr(txtDiachi.Text) & "'," _
                                & "N'" & SqlStr(cobGT.Text) & "'," _
                                & "N'" & SqlStr(txtDienThoai.Text) & "'," _
                                & "N'" & SqlStr(txtTienSu.Text) & "'," _
                                & "N't',N'',N'Làm ruộng',N'Kinh')"
            dl.ExeCuteNonquery(sq1)
            LoadBN()
            KhoaTextBN(False, False, False, False, False, False)
            KhoaButonBN(True, False, False, True, True, True, True, True, False)
            cmdSieuAm.Focus()
            moi = False
            ' Row 0 is taken to be the new patient, because LoadBN sorts the newest stt first.
            indexbn = 0
            GridView1.FocusedRowHandle = indexbn
            GridView1.SelectRow(indexbn)
        End If

        If sua Then
            Dim sq1 As String
            ' Matches on mabn, which the user cannot edit, so the update changes only the record
            ' that was loaded.
            sq1 = "update tbl_benhnhan set " _
                                & "hoten=N'" & SqlStr(txtHoTen.Text) & "', " _
                                & "tuoi=" & Val(txtTuoi.EditValue) _
                                & ",diachi=N'" & SqlStr(txtDiachi.Text) _
                                & "',gioitinh=N'" & SqlStr(cobGT.Text) & "'," _
                                & "dienthoai=N'" & SqlStr(txtDienThoai.Text) _
                                & "',tiensubenh=N'" & SqlStr(txtTienSu.Text) _
                                & "' where mabn='" & SqlStr(txtMaBN.Text) _
                                & "'"
            dl.ExeCuteNonquery(sq1)
            LoadBN()
            KhoaTextBN(False, False, False, False, False, False)
            KhoaButonBN(True, False, False, True, True, True, True, True, False)
            cmdSieuAm.Focus()
            sua = False
            ' The update adds no rows and keeps the same sort, so the saved row handle is
            ' refocused.
            GridView1.FocusedRowHandle = indexbn
            GridView1.SelectRow(indexbn)
        End If
        ' The next cancel then reloads the history of the record just saved.
        mabnchon = txtMaBN.Text
    End Sub

    ''' <summary>
    ''' A changed filter changes which rows are visible, so the displayed record and its buttons are
    ''' dropped back to the idle state.
    ''' </summary>
    Private Sub GridView1_ColumnFilterChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridView1.ColumnFilterChanged

        KhoaButonBN(True, False, False, False, False, False, True, True, False)
        XoaTextBN()

    End Sub

    ''' <summary>
    ''' Row handles start at 0 and the indicator shows them from 1, so handle 0 shows "1". Negative
    ''' handles, such as the filter row, keep the default text.
    ''' </summary>
    Private Sub GridView1_CustomDrawRowIndicator(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowIndicatorCustomDrawEventArgs) Handles GridView1.CustomDrawRowIndicator
        Dim rowHandle As Integer = e.RowHandle
        If rowHandle >= 0 Then
            rowHandle += 1
            e.Info.DisplayText = rowHandle.ToString
        End If
    End Sub

    ''' <summary>
    ''' A changed slip filter may hide the chosen slip, so its number is cleared and viewing is
    ''' disabled.
    ''' </summary>
    Private Sub GridView2_ColumnFilterChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridView2.ColumnFilterChanged
        txtSP.Text = ""
        cmdXemKQ.Enabled = False
    End Sub

    Private Sub GridView2_CustomDrawRowIndicator(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowIndicatorCustomDrawEventArgs) Handles GridView2.CustomDrawRowIndicator
        Dim rowHandle As Integer = e.RowHandle
        If rowHandle >= 0 Then
            rowHandle += 1
            e.Info.DisplayText = rowHandle.ToString
        End If
    End Sub

    Private Sub GridView1_FocusedRowChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles GridView1.FocusedRowChanged

    End Sub

    ''' <summary>
    ''' Mirrors GridView1_RowClick so arrow keys also load a patient. The save-button check keeps
    ''' the fields being edited from being overwritten. The cell names must equal the aliases in
    ''' LoadBN's SELECT.
    ''' </summary>
    Private Sub GridView1_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GridView1.KeyUp
        If GridView1.FocusedRowHandle >= 0 And cmdLuuBN.Enabled = False Then
            txtMaBN.Text = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "Mã BN").ToString
            txtHoTen.Text = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "Họ tên").ToString
            txtTuoi.Text = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "Tuổi").ToString
            txtDiachi.Text = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "Địa chỉ").ToString
            cobGT.Text = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "GT").ToString
            txtDienThoai.Text = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "Điện thoại").ToString
            txtTienSu.Text = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "Tiền sử").ToString
            indexbn = GridView1.FocusedRowHandle
            mabnchon = txtMaBN.Text
            cmdSieuAm.Enabled = True
            cmdSuaBN.Enabled = True
            cmdXoaBN.Enabled = True
            LoadQuaTrinhK(mabnchon)
        End If
    End Sub

    ''' <summary>
    ''' Same body as GridView1_KeyUp, so any change must be made in both handlers.
    ''' </summary>
    Private Sub GridView1_RowClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowClickEventArgs) Handles GridView1.RowClick
        If GridView1.FocusedRowHandle >= 0 And cmdLuuBN.Enabled = False Then
            txtMaBN.Text = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "Mã BN").ToString
            txtHoTen.Text = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "Họ tên").ToString
            txtTuoi.Text = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "Tuổi").ToString
            txtDiachi.Text = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "Địa chỉ").ToString
            cobGT.Text = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "GT").ToString
            txtDienThoai.Text = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "Điện thoại").ToString
            txtTienSu.Text = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "Tiền sử").ToString
            indexbn = GridView1.FocusedRowHandle
            mabnchon = txtMaBN.Text
            cmdSieuAm.Enabled = True
            cmdSuaBN.Enabled = True
            cmdXoaBN.Enabled = True
            LoadQuaTrinhK(mabnchon)
        End If
    End Sub

    ''' <summary>
    ''' Locks the fields and restores the idle buttons and the history of mabnchon. Field text is
    ''' not reloaded.
    ''' </summary>
    Private Sub cmdBoQuaBN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBoQuaBN.Click
        LoadQuaTrinhK(mabnchon)
        KhoaTextBN(False, False, False, False, False, False)
        KhoaButonBN(True, False, False, False, False, False, True, True, False)
        cmdBnMoi.Focus()
        moi = False
        sua = False
    End Sub

    ''' <summary>
    ''' Needs a selected code and an existing image folder before anything is deleted. The check on
    ''' slips decides which confirmation is shown. File.Delete ignores a missing file but fails on a
    ''' missing folder, so the folder test comes first.
    ''' </summary>
    Private Sub cmdXoaBN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdXoaBN.Click
        If txtMaBN.Text = "" Then
            MsgBox("Chưa chọn bệnh nhân cần xóa")
            gv1.Focus()
        Else
            If Not System.IO.Directory.Exists(ts_pathhinh) Then
                MsgBox("Đường dẫn lưu hình không tồn tại")
            Else
                Dim dl As New ClsDuLieu
                Dim sql As String
                sql = "select * from tbl_phieusieuam where mabn='" & SqlStr(txtMaBN.Text) & "'"
                Dim dres As SqlClient.SqlDataReader = dl.ExeCuteReader(sql)
                ' Any row in tbl_phieusieuam for this code switches to the stronger warning about
                ' losing slips.
                If dres.Read Then
                    dres.Close()
                    If MsgBoxResult.Yes = MsgBox("Bệnh nhân này có phiếu siêu âm" & Chr(13) & "Nếu xóa bệnh này thì các phiếu siêu âm sẽ mất. Bạn muốn xóa không?(Y/N)", MsgBoxStyle.YesNo) Then
                        Dim sq As String
                        sq = "delete tbl_benhnhan where mabn='" & SqlStr(txtMaBN.Text) & "'"
                        dl.ExeCuteNonquery(sq)
                        ' Image names come from all the rows bound to GridView2, including those its
                        ' filter row hides, so this relies on that grid holding the scans of the
                        ' patient in txtMaBN. Each scan has up to four files, <Số phiếu>_01.jpg to
                        ' _04.jpg, under ts_pathhinh.
                        For Each r As DataRow In CType(gv2.DataSource, DataView).Table.Rows
                            System.IO.File.Delete(ts_pathhinh & "\" & r("Số phiếu").ToString & "_01.jpg")
                            System.IO.File.Delete(ts_pathhinh & "\" & r("Số phiếu").ToString & "_02.jpg")
                            System.IO.File.Delete(ts_pathhinh & "\" & r("Số phiếu").ToString & "_03.jpg")
                            System.IO.File.Delete(ts_pathhinh & "\" & r("Số phiếu").ToString & "_04.jpg")
                        Next
                        ' The image files are deleted before LoadQuaTrinhK("") replaces gv2's
                        ' DataSource, because their slip numbers are read from it.
                        XoaTextBN()
                        LoadBN()
                        KhoaButonBN(True, False, False, False, False, False, True, True, False)
                        mabnchon = ""
                        LoadQuaTrinhK(mabnchon)
                        MsgBox("Xoa thành công")

                    Else : Exit Sub
                    End If

                Else
                    dres.Close()
                    If MsgBoxResult.Yes = MsgBox("Bạn có chắc xóa bệnh nhân này không?(Y/N)", MsgBoxStyle.YesNo) Then
                        Dim sq As String
                        sq = "delete tbl_benhnhan where mabn='" & SqlStr(txtMaBN.Text) & "'"
                        dl.ExeCuteNonquery(sq)
                        XoaTextBN()
                        KhoaButonBN(True, False, False, False, False, False, True, True, False)

                        LoadBN()
                        mabnchon = ""
                        LoadQuaTrinhK(mabnchon)
                        MsgBox("Xoa thành công")
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Edits the record currently shown. indexbn from the last grid selection is what save
    ''' refocuses afterwards.
    ''' </summary>
    Private Sub cmdSuaBN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSuaBN.Click
        KhoaTextBN(True, True, True, True, True, True)
        KhoaButonBN(False, True, True, False, False, False, False, False, False)
        txtHoTen.Focus()
        moi = False
        sua = True
    End Sub

    ''' <summary>
    ''' ProperCase upper-cases the first letter of each word and lower-cases the rest. Gender is
    ''' guessed only when the box is empty: Nữ if the upper-cased name contains "THỊ" anywhere,
    ''' otherwise Nam.
    ''' </summary>
    Private Sub txtHoTen_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtHoTen.Leave
        txtHoTen.Text = StrConv(txtHoTen.Text, VbStrConv.ProperCase)
        If cobGT.Text = "" Then
            If InStr(UCase(txtHoTen.Text), "THỊ") > 0 Then
                cobGT.Text = "Nữ"
            Else
                cobGT.Text = "Nam"
            End If
        End If
        txtHoTen.BackColor = Nothing
    End Sub

    ''' <summary>
    ''' Upper-cases the typed character at the start of the text or at the start of a sentence.
    ''' SelectionStart counts from 0 and Mid from 1, so Mid(text, sp, 1) is the character just
    ''' before the caret. Only a space or tab there starts the backward scan.
    ''' </summary>
    Private Sub txtTienSu_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTienSu.KeyPress
        cap = Char.ToUpper(e.KeyChar)
        sp = txtTienSu.SelectionStart
        If (sp = 0) Then
            e.KeyChar = cap
        Else
            If (Mid(txtTienSu.Text, sp, 1) = " " Or Mid(txtTienSu.Text, sp, 1) = vbTab) Then
                id = sp
                ' The scan walks left over spaces and tabs and stops at the first other character;
                ' a "." met on the way sets the capital. With "ab. " and the caret at 4, it passes
                ' the space, finds ".", then stops at "b".
                While (id >= 1)
                    tc = Mid(txtTienSu.Text, id, 1)
                    If (tc = ".") Then
                        e.KeyChar = cap
                    ElseIf tc <> " " And tc <> vbTab Then
                        Exit While
                    End If
                    id -= 1
                End While
                ' A scan that ends at position 1 or runs off the start also capitalises. This
                ' covers text that is only blanks, and "a " with the caret at 2.
                If id < 2 Then e.KeyChar = cap
            End If
        End If
    End Sub

    Private Sub txtTienSu_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTienSu.Leave
        ' On leaving, ProperCase recases every word of the history, whatever the KeyPress handler
        ' produced.
        txtTienSu.Text = StrConv(txtTienSu.Text, VbStrConv.ProperCase)
        txtTienSu.BackColor = Nothing
    End Sub

    ''' <summary>
    ''' Same sentence-start capitalisation as txtTienSu_KeyPress, applied to the address box.
    ''' </summary>
    Private Sub txtDiachi_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDiachi.KeyPress
        cap = Char.ToUpper(e.KeyChar)
        sp = txtDiachi.SelectionStart
        If (sp = 0) Then
            e.KeyChar = cap
        Else
            If (Mid(txtDiachi.Text, sp, 1) = " " Or Mid(txtDiachi.Text, sp, 1) = vbTab) Then
                id = sp
                While (id >= 1)
                    tc = Mid(txtDiachi.Text, id, 1)
                    If (tc = ".") Then
                        e.KeyChar = cap
                    ElseIf tc <> " " And tc <> vbTab Then
                        Exit While
                    End If
                    id -= 1
                End While
                If id < 2 Then e.KeyChar = cap
            End If
        End If
    End Sub

    ''' <summary>
    ''' Expands an abbreviation: when the text exactly equals some tenviettat in tbl_diachi, it is
    ''' replaced by the third column (ordinal 2) of the first matching row. This relies on the
    ''' column order of SELECT *. Empty text skips the lookup.
    ''' </summary>
    Private Sub txtDiachi_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDiachi.Leave
        If txtDiachi.Text <> "" Then
            Dim dl As New ClsDuLieu
            Dim sq As String = "select * from tbl_diachi where tenviettat=N'" & SqlStr(txtDiachi.Text) & "'"
            Dim dre As SqlClient.SqlDataReader = dl.ExeCuteReader(sq)
            If dre.Read Then txtDiachi.Text = dre.GetString(2)
            dre.Close()
        End If
        txtDiachi.BackColor = Nothing
    End Sub

    Private Sub cmdThoat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdThoat.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Passes the intent "sieuammoi" to frmSieuAm through the shared ts_bienchon. An open instance
    ''' is closed first so the form opens again with the new intent, maximised as an MDI child of
    ''' frmMain.
    ''' </summary>
    Private Sub cmdSieuAm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSieuAm.Click
        If txtMaBN.Text = "" Then MsgBox("Chưa chọn bệnh nhân siêu âm") : Exit Sub
        ts_bienchon = "sieuammoi"
        If frmSieuAm.Visible Then frmSieuAm.Close()
        frmSieuAm.WindowState = FormWindowState.Maximized
        frmSieuAm.MdiParent = frmMain
        frmSieuAm.Show()
        frmSieuAm.Focus()
    End Sub

    ''' <summary>
    ''' Reloads the list using the current filter box and date.
    ''' </summary>
    Private Sub cmdXem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdXem.Click
        LoadBN()
    End Sub

    ''' <summary>
    ''' Takes the slip number and exam date from the clicked slip while not editing. It also fills
    ''' the shared ngayin, thangin and namin. Day and month are padded to two digits, so day 5 gives
    ''' "05" and day 12 gives "12".
    ''' </summary>
    Private Sub GridView2_RowClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowClickEventArgs) Handles GridView2.RowClick
        If GridView2.FocusedRowHandle >= 0 And cmdLuuBN.Enabled = False Then
            Me.txtSP.Text = GridView2.GetRowCellValue(GridView2.FocusedRowHandle, "Số phiếu").ToString
            dNgaylap.EditValue = GridView2.GetRowCellValue(GridView2.FocusedRowHandle, "Ngày khám")
            'ngay in 
            cmdXemKQ.Enabled = True
            If dNgaylap.DateTime.Day >= 10 Then
                ngayin = dNgaylap.DateTime.Day
            Else
                ngayin = "0" & dNgaylap.DateTime.Day
            End If
            If dNgaylap.DateTime.Month >= 10 Then
                thangin = dNgaylap.DateTime.Month
            Else
                thangin = "0" & dNgaylap.DateTime.Month
            End If
            namin = dNgaylap.DateTime.Year

        End If
    End Sub

    ''' <summary>
    ''' Checking the box only enables the picker and sets it to today; the list changes after cmdXem
    ''' is pressed. Unchecking disables and empties the picker.
    ''' </summary>
    Private Sub chkLoc_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkLoc.CheckStateChanged
        If chkLoc.Checked Then
            dNgayLoc.Enabled = True
            dNgayLoc.EditValue = Now.Date
        Else : dNgayLoc.Enabled = False
            dNgayLoc.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Needs a slip chosen in GridView2, and opens frmSieuAm with the intent "sieuamcu" in the same
    ''' way as cmdSieuAm_Click.
    ''' </summary>
    Private Sub cmdXemKQ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdXemKQ.Click
        If txtSP.Text = "" Then MsgBox("Chưa chọn phiếu siêu âm xem kết quả") : Exit Sub

        ts_bienchon = "sieuamcu"
        If frmSieuAm.Visible Then frmSieuAm.Close()
        frmSieuAm.WindowState = FormWindowState.Maximized
        frmSieuAm.MdiParent = frmMain
        frmSieuAm.Show()
        frmSieuAm.Focus()
    End Sub

    ''' <summary>
    ''' The Enter/Leave pairs below tint the focused control with the ts_mau colour and reset it on
    ''' leaving. This applies to each button, the code box, gender, age, phone and the filter date.
    ''' </summary>
    Private Sub cmdBnMoi_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdBnMoi.Enter
        cmdBnMoi.BackColor = Color.FromArgb(ts_mauA, ts_mauR, ts_mauG, ts_mauB)
    End Sub

    Private Sub cmdBnMoi_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdBnMoi.Leave
        cmdBnMoi.BackColor = Nothing
    End Sub

    Private Sub cmdLuuBN_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdLuuBN.Enter
        cmdLuuBN.BackColor = Color.FromArgb(ts_mauA, ts_mauR, ts_mauG, ts_mauB)
    End Sub

    Private Sub cmdLuuBN_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdLuuBN.Leave
        cmdLuuBN.BackColor = Nothing
    End Sub

    Private Sub cmdBoQuaBN_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdBoQuaBN.Enter
        cmdBoQuaBN.BackColor = Color.FromArgb(ts_mauA, ts_mauR, ts_mauG, ts_mauB)
    End Sub

    Private Sub cmdBoQuaBN_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdBoQuaBN.Leave
        cmdBoQuaBN.BackColor = Nothing
    End Sub

    Private Sub cmdSieuAm_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSieuAm.Enter
        cmdSieuAm.BackColor = Color.FromArgb(ts_mauA, ts_mauR, ts_mauG, ts_mauB)
    End Sub

    Private Sub cmdSieuAm_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSieuAm.Leave
        cmdSieuAm.BackColor = Nothing
    End Sub

    Private Sub cmdXoaBN_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdXoaBN.Enter
        cmdXoaBN.BackColor = Color.FromArgb(ts_mauA, ts_mauR, ts_mauG, ts_mauB)
    End Sub

    Private Sub cmdXoaBN_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdXoaBN.Leave
        cmdXoaBN.BackColor = Nothing
    End Sub

    Private Sub cmdSuaBN_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSuaBN.Enter
        cmdSuaBN.BackColor = Color.FromArgb(ts_mauA, ts_mauR, ts_mauG, ts_mauB)
    End Sub

    Private Sub cmdSuaBN_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSuaBN.Leave
        cmdSuaBN.BackColor = Nothing
    End Sub

    Private Sub cmdThoat_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdThoat.Enter
        cmdThoat.BackColor = Color.FromArgb(ts_mauA, ts_mauR, ts_mauG, ts_mauB)
    End Sub

    Private Sub cmdThoat_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdThoat.Leave
        cmdThoat.BackColor = Nothing
    End Sub

    Private Sub cmdXem_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdXem.Enter
        cmdXem.BackColor = Color.FromArgb(ts_mauA, ts_mauR, ts_mauG, ts_mauB)
    End Sub

    Private Sub cmdXem_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdXem.Leave
        cmdXem.BackColor = Nothing
    End Sub

    Private Sub cmdXemKQ_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdXemKQ.Enter
        cmdXemKQ.BackColor = Color.FromArgb(ts_mauA, ts_mauR, ts_mauG, ts_mauB)
    End Sub

    Private Sub cmdXemKQ_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdXemKQ.Leave
        cmdXemKQ.BackColor = Nothing
    End Sub

    Private Sub txtMaBN_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMaBN.Enter
        txtMaBN.BackColor = Color.FromArgb(ts_mauA, ts_mauR, ts_mauG, ts_mauB)
    End Sub

    Private Sub txtMaBN_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMaBN.Leave
        txtMaBN.BackColor = Nothing
    End Sub

    Private Sub txtTuoi_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTuoi.Leave
        txtTuoi.BackColor = Nothing
    End Sub

    Private Sub cobGT_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cobGT.Enter
        cobGT.BackColor = Color.FromArgb(ts_mauA, ts_mauR, ts_mauG, ts_mauB)
    End Sub

    Private Sub cobGT_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cobGT.Leave
        cobGT.BackColor = Nothing
    End Sub

    Private Sub txtDienThoai_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDienThoai.Leave
        txtDienThoai.BackColor = Nothing
    End Sub

    Private Sub dNgayLoc_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles dNgayLoc.Enter
        dNgayLoc.BackColor = Color.FromArgb(ts_mauA, ts_mauR, ts_mauG, ts_mauB)
    End Sub

    Private Sub dNgayLoc_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles dNgayLoc.Leave
        dNgayLoc.BackColor = Nothing
    End Sub

End Class
