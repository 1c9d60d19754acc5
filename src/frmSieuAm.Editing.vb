' Saves, edits and deletes one record in tbl_phieusieuam together with its detail rows in
' tbl_chitietphieusieuam, and keeps up to four captured images as JPEG files in the ts_pathhinh
' folder. cmdChup fills the four image slots pHinh1 to pHinh4 from pHinh, and cmdSua puts the form
' into edit mode. cmdLuu then inserts or updates depending on the shared flags moi and sua. cmdXoa
' removes the record and its image files. After each operation the form goes back to read mode,
' updates spcu and tenmau, and asks frmDangKy to reload the patient's history. The remaining
' handlers colour the focused control and move focus on Enter.
Imports System.Data.SqlClient
Imports System.IO
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class frmSieuAm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Converts a cell or text value into text for a quoted SQL literal. Nothing and DBNull become
    ''' "", and every single quote is doubled, so O'Hara becomes O''Hara and stays inside its '...'
    ''' delimiters.
    ''' </summary>
    Private Function ChuoiSql(ByVal giatri As Object) As String
        If giatri Is Nothing OrElse IsDBNull(giatri) Then Return ""
        Return CStr(giatri).Replace("'", "''")
    End Function

    Private Sub cmdLuu_Click(sender As System.Object, e As System.EventArgs) Handles cmdLuu.Click
        Dim sql As String
        Dim stt As Integer
        ' When TextRong returns True, nothing is saved.
        If TextRong() Then Exit Sub

        Dim db As New ClsDuLieu
        Dim docdulieu As SqlDataReader

        Dim cn1, cn2, cn3, cn4 As Integer

        sql = ""
        ' Without a licence flag, the highest stt in tbl_phieusieuam caps the number of reports.
        ' With a highest value of 49 the save continues, and at 50 it stops with a message. An
        ' empty table makes Read return False, and the save continues. Every branch closes the
        ' reader before leaving or going on.
        If ts_banquyen = False Then
            sql = "select  top 1 stt from tbl_phieusieuam group by stt order by stt desc"
            docdulieu = db.ExeCuteReader(sql)
            If docdulieu.Read Then
                If docdulieu.GetValue(0) >= 50 Then
                    MsgBox("Phiên bản demo chỉ cho phép lập tối đa 50 phiếu siêu âm. Hãy đăng ký bản quyền để sử dụng đầy đủ tính năng của phần mềm. Vui lòng liên hệ 0900 000 000 hoặc truy cập website phanmem.example để biết thêm chi tiết")
                    docdulieu.Close()
                    Exit Sub
                Else
                    docdulieu.Close()
                End If
            Else
                docdulieu.Close()
            End If
        End If
        ' Checked before either the insert or the update branch runs, so no database write happens
        ' when the image folder is missing.
        If Not Directory.Exists(ts_pathhinh) Then
            MsgBox("Đường dẫn lưu hình không tồn tại")
            Exit Sub
        End If

        ' Each checkbox becomes 1 or 0 and is later written unquoted as a numeric SQL literal.
        If chkChon1.Checked Then cn1 = 1 Else cn1 = 0
        If chkChon2.Checked Then cn2 = 1 Else cn2 = 0
        If chkChon3.Checked Then cn3 = 1 Else cn3 = 0
        If chkChon4.Checked Then cn4 = 1 Else cn4 = 0

        Dim hinh1, hinh2, hinh3, hinh4 As String
        ' Insert branch, taken for a new report.
        If moi Then

            ' Each filled slot is written as <report number>_0N.jpg; for report SA001 slot 1
            ' becomes ts_pathhinh\SA001_01.jpg. Only the bare file name goes into the database,
            ' and an empty slot stores "".
            If pHinh1.Image IsNot Nothing Then
                hinh1 = txtSoPhieu.Text & "_01.jpg"
                pHinh1.Image.Save(ts_pathhinh & "\" & txtSoPhieu.Text & "_01.jpg", Imaging.ImageFormat.Jpeg)
            Else
                hinh1 = ""
            End If

            If pHinh2.Image IsNot Nothing Then
                hinh2 = txtSoPhieu.Text & "_02.jpg"
                pHinh2.Image.Save(ts_pathhinh & "\" & txtSoPhieu.Text & "_02.jpg", Imaging.ImageFormat.Jpeg)
            Else
                hinh2 = ""
            End If

            If pHinh3.Image IsNot Nothing Then
                hinh3 = txtSoPhieu.Text & "_03.jpg"
                pHinh3.Image.Save(ts_pathhinh & "\" & txtSoPhieu.Text & "_03.jpg", Imaging.ImageFormat.Jpeg)
            Else
                hinh3 = ""
            End If

            If pHinh4.Image IsNot Nothing Then
                hinh4 = txtSoPhieu.Text & "_04.jpg"
                pHinh4.Image.Save(ts_pathhinh & "\" & txtSoPhieu.Text & "_04.jpg", Imaging.ImageFormat.Jpeg)
            Else
                hinh4 = ""
            End If

            ' ReDim ngay(10) gives eleven elements, indexes 0 to 10. String.Concat joins them as
            ' year/month/day hour:minute:second with no zero padding, so month 3 and minute 7
            ' appear as 3 and 7, not 03 and 07.
            Dim ngay() As String
            ReDim ngay(10)
            ngay(0) = Now.Date.Year
            ngay(1) = "/"
            ngay(2) = Now.Date.Month
            ngay(3) = "/"
            ngay(4) = Now.Date.Day
            ngay(5) = " "
            ngay(6) = Now.Hour
            ngay(7) = ":"
            ngay(8) = Now.Minute
            ngay(9) = ":"
            ngay(10) = Now.Second
            Dim dtime As String = String.Concat(ngay)

            ' The INSERT has no column list, so the values must follow the table's column order.
            ' The order here is number, patient code, timestamp, template code, conclusion,
            ' advice, follow-up, doctor code, four image names, four choice flags and diagnosis.
            ' The N prefix keeps the Vietnamese text columns in Unicode.
            sql = "insert into tbl_phieusieuam values('" & ChuoiSql(txtSoPhieu.Text) & "','" & ChuoiSql(txtMaBN.Text) & "','" & dtime & "','" & ChuoiSql(cobMaMau.Text) & "',N'" & _
                ChuoiSql(txtKetLuan.Text) & "',N'" & ChuoiSql(txtLoiDan.Text) & "',N'" & ChuoiSql(txtTaiKham.Text) & "','" & _
                ChuoiSql(cobMaBS.Text) & "','" & ChuoiSql(hinh1) & "','" & ChuoiSql(hinh2) & "','" & ChuoiSql(hinh3) & "','" & ChuoiSql(hinh4) & "'," & cn1 & "," & cn2 & "," & cn3 & "," & cn4 & ",N'" & ChuoiSql(txtChandoan.Text) & "')"
            db.ExeCuteNonquery(sql)

            ' Each grid row becomes one detail row tied to the report number. Its 0-based position
            ' stt is stored as the row order, and "Số cột" is concatenated unquoted as a number.
            ' With zero rows the loop does not run.
            For stt = 0 To GridView1.RowCount - 1
                sql = "insert into tbl_chitietphieusieuam values('" & ChuoiSql(GridView1.GetRowCellValue(stt, "Mã số")) & "',N'" & ChuoiSql(GridView1.GetRowCellValue(stt, "Mô tả")) & "',N'" & ChuoiSql(GridView1.GetRowCellValue(stt, "Diễn giải")) & "','" & ChuoiSql(txtSoPhieu.Text) & "'," & stt & "," & GridView1.GetRowCellValue(stt, "Số cột") & ")"
                db.ExeCuteNonquery(sql)
            Next
            spcu = txtSoPhieu.Text
            MsgBox("Lưu thành công")
            ' Returning to read mode and clearing moi means a second click on Save does not insert
            ' the same report again.
            MoText(False)
            MoButton(True, False, False, True, True, True, False, False)
            moi = False
            cmdMoi.Focus()
        End If

        ' Update branch, entered after cmdSua set sua to True.
        If sua Then
            ' All four old image files are deleted before the current slots are rewritten, so a
            ' slot emptied during editing leaves no file behind. File.Delete does not throw for a
            ' path that does not exist.
            File.Delete(ts_pathhinh & "\" & txtSoPhieu.Text & "_01.jpg")
            File.Delete(ts_pathhinh & "\" & txtSoPhieu.Text & "_02.jpg")
            File.Delete(ts_pathhinh & "\" & txtSoPhieu.Text & "_03.jpg")
            File.Delete(ts_pathhinh & "\" & txtSoPhieu.Text & "_04.jpg")

            If pHinh1.Image IsNot Nothing Then
                hinh1 = txtSoPhieu.Text & "_01.jpg"
                pHinh1.Image.Save(ts_pathhinh & "\" & txtSoPhieu.Text & "_01.jpg", Imaging.ImageFormat.Jpeg)
            Else
                hinh1 = ""
            End If

            If pHinh2.Image IsNot Nothing Then
                hinh2 = txtSoPhieu.Text & "_02.jpg"
                pHinh2.Image.Save(ts_pathhinh & "\" & txtSoPhieu.Text & "_02.jpg", Imaging.ImageFormat.Jpeg)
            Else
                hinh2 = ""
            End If

            If pHinh3.Image IsNot Nothing Then
                hinh3 = txtSoPhieu.Text & "_03.jpg"
                pHinh3.Image.Save(ts_pathhinh & "\" & txtSoPhieu.Text & "_03.jpg", Imaging.ImageFormat.Jpeg)
            Else
                hinh3 = ""
            End If

            If pHinh4.Image IsNot Nothing Then
                hinh4 = txtSoPhieu.Text & "_04.jpg"
                pHinh4.Image.Save(ts_pathhinh & "\" & txtSoPhieu.Text & "_04.jpg", Imaging.ImageFormat.Jpeg)
            Else
                hinh4 = ""
            End If

            ' Number, patient code and timestamp are not touched; only the editable fields, image
            ' names and choice flags are rewritten.
            sql = "update tbl_phieusieuam set mamau='" & ChuoiSql(cobMaMau.Text) & "',ketluan=N'" & ChuoiSql(txtKetLuan.Text) & "',loidan=N'" & _
            ChuoiSql(txtLoiDan.Text) & "',hentaikham=N'" & ChuoiSql(txtTaiKham.Text) & "',mabs='" & _
            ChuoiSql(cobMaBS.Text) & "',hinh1='" & ChuoiSql(hinh1) & "',hinh2='" & ChuoiSql(hinh2) & "',hinh3='" & ChuoiSql(hinh3) & "',hinh4='" & ChuoiSql(hinh4) & "',chonhinh1=" & cn1 & ",chonhinh2=" & cn2 & ",chonhinh3=" & cn3 & ",chonhinh4=" & cn4 & ",chandoan=N'" & ChuoiSql(txtChandoan.Text) & "' where sophieu='" & ChuoiSql(txtSoPhieu.Text) & "'"
            db.ExeCuteNonquery(sql)
            ' Detail rows are replaced as a whole. Removing them all and reinserting from the grid
            ' drops deleted rows and renumbers stt from 0.
            sql = "delete from tbl_chitietphieusieuam where sophieu='" & ChuoiSql(txtSoPhieu.Text) & "'"
            db.ExeCuteNonquery(sql)
            For stt = 0 To GridView1.RowCount - 1
                sql = "insert into tbl_chitietphieusieuam values('" & ChuoiSql(GridView1.GetRowCellValue(stt, "Mã số")) & "',N'" & ChuoiSql(GridView1.GetRowCellValue(stt, "Mô tả")) & "',N'" & ChuoiSql(GridView1.GetRowCellValue(stt, "Diễn giải")) & "','" & ChuoiSql(txtSoPhieu.Text) & "'," & stt & "," & GridView1.GetRowCellValue(stt, "Số cột") & ")"
                db.ExeCuteNonquery(sql)
            Next
            spcu = txtSoPhieu.Text
            MsgBox("Sửa thành công")
            MoText(False)
            MoButton(True, False, False, True, True, True, False, False)
            sua = False
            cmdMoi.Focus()
        End If
        ' Locks the first three grid columns again, undoing the editable third column that cmdSua
        ' opened.
        GridView1.Columns(0).OptionsColumn.AllowEdit = False
        GridView1.Columns(1).OptionsColumn.AllowEdit = False
        GridView1.Columns(2).OptionsColumn.AllowEdit = False
        ' Records the current template name so cobTenMau_SelectedIndexChanged does not reload it
        ' when the same template is picked again.
        tenmau = cobTenMau.Text

        frmDangKy.LoadQuaTrinhK(txtMaBN.Text)
    End Sub

    ''' <summary>
    ''' An empty report number means no report is loaded, so there is nothing to edit.
    ''' </summary>
    Private Sub cmdSua_Click(sender As System.Object, e As System.EventArgs) Handles cmdSua.Click
        If txtSoPhieu.Text = "" Then
            MsgBox("Bệnh nhân chưa có phiếu siêu âm để sửa")
            Exit Sub
        End If
        MoText(True)
        MoButton(False, True, True, False, False, False, True, True)

        GridView1.Columns(0).OptionsColumn.AllowEdit = False
        GridView1.Columns(1).OptionsColumn.AllowEdit = False
        ' During editing only the third column, index 2, accepts input; the first two stay
        ' read-only.
        GridView1.Columns(2).OptionsColumn.AllowEdit = True

        cobTenBS.Focus()
        ' Setting moi False and sua True makes the next cmdLuu click take the update branch and
        ' not the insert branch.
        moi = False
        sua = True

    End Sub

    ''' <summary>
    ''' Changing a grid column filter puts the form back to its initial button state and empties the
    ''' text fields.
    ''' </summary>
    Private Sub GridView1_ColumnFilterChanged(sender As Object, e As System.EventArgs) Handles GridView1.ColumnFilterChanged
        MoButton(True, False, False, False, False, False, False, False)
        XoaText()
    End Sub


    ''' <summary>
    ''' Shows 1-based row numbers in the indicator column, so handle 0 displays "1". Negative
    ''' handles are left with their default text.
    ''' </summary>
    Private Sub GridView1_CustomDrawRowIndicator(sender As Object, e As RowIndicatorCustomDrawEventArgs) Handles GridView1.CustomDrawRowIndicator
        Dim num As Integer = e.RowHandle
        If num >= 0 Then
            num += 1
            e.Info.DisplayText = num.ToString()
        End If
    End Sub

    Private Sub cmdXoa_Click(sender As System.Object, e As System.EventArgs) Handles cmdXoa.Click
        If txtSoPhieu.Text = "" Then
            MsgBox("Bệnh nhân chưa có phiếu siêu âm để xóa")
            Exit Sub
        End If
        ' The folder check happens before the confirmation, so a missing folder stops the delete
        ' before any record is removed.
        If Not Directory.Exists(ts_pathhinh) Then
            MsgBox("Đường dẫn lưu hình không tồn tại")
            Exit Sub
        End If

        If MsgBoxResult.Yes = MsgBox("Bạn có chắc xóa mẫu siêu âm này không?", MsgBoxStyle.YesNo) Then

            Dim db As New ClsDuLieu
            Dim sql As String
            ' Only the row in tbl_phieusieuam is deleted here. The four image files named after
            ' the report number are removed next, and the form slots and choice boxes are cleared.
            sql = "delete from tbl_phieusieuam where sophieu='" & ChuoiSql(txtSoPhieu.Text) & "'"
            db.ExeCuteNonquery(sql)
            File.Delete(ts_pathhinh & "\" & txtSoPhieu.Text & "_01.jpg")
            File.Delete(ts_pathhinh & "\" & txtSoPhieu.Text & "_02.jpg")
            File.Delete(ts_pathhinh & "\" & txtSoPhieu.Text & "_03.jpg")
            File.Delete(ts_pathhinh & "\" & txtSoPhieu.Text & "_04.jpg")
            pHinh1.Image = Nothing
            pHinh2.Image = Nothing
            pHinh3.Image = Nothing
            pHinh4.Image = Nothing
            chkChon1.Checked = False
            chkChon2.Checked = False
            chkChon3.Checked = False
            chkChon4.Checked = False
            MoButton(True, False, False, False, False, False, False, False)
            XoaText()
            ' Reloads the rows of the currently selected template through LoadSieuAmMoi, using the
            ' template code still shown in cobMaMau.
            LoadSieuAmMoi(cobMaMau.Text)

            GridView1.Columns(0).OptionsColumn.AllowEdit = False
            GridView1.Columns(1).OptionsColumn.AllowEdit = False
            GridView1.Columns(2).OptionsColumn.AllowEdit = False

            frmDangKy.LoadQuaTrinhK(txtMaBN.Text)

            ' Report number, date and spcu are emptied here after the reload, so cmdSua and cmdXoa
            ' find no report number and refuse to run.
            txtSoPhieu.Text = ""
            txtNgayTH.Text = ""
            spcu = ""
            cmdMoi.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Each focus Enter/Leave pair tints the control with the colour built from ts_mauA, ts_mauR,
    ''' ts_mauG and ts_mauB. Setting BackColor to Nothing (Color.Empty) returns it to the default
    ''' colour.
    ''' </summary>
    Private Sub cmdBoQua_Enter(sender As Object, e As System.EventArgs) Handles cmdBoQua.Enter
        cmdBoQua.BackColor = Color.FromArgb(ts_mauA, ts_mauR, ts_mauG, ts_mauB)
    End Sub

    Private Sub cmdBoQua_Leave(sender As Object, e As System.EventArgs) Handles cmdBoQua.Leave
        cmdBoQua.BackColor = Nothing
    End Sub

    Private Sub cmdThoat_Enter(sender As Object, e As System.EventArgs) Handles cmdThoat.Enter
        cmdThoat.BackColor = Color.FromArgb(ts_mauA, ts_mauR, ts_mauG, ts_mauB)
    End Sub

    Private Sub cmdThoat_Leave(sender As Object, e As System.EventArgs) Handles cmdThoat.Leave
        cmdThoat.BackColor = Nothing
    End Sub

    Private Sub cmdLuu_Enter(sender As Object, e As System.EventArgs) Handles cmdLuu.Enter
        cmdLuu.BackColor = Color.FromArgb(ts_mauA, ts_mauR, ts_mauG, ts_mauB)
    End Sub

    Private Sub cmdLuu_Leave(sender As Object, e As System.EventArgs) Handles cmdLuu.Leave
        cmdLuu.BackColor = Nothing
    End Sub

    Private Sub cmdMoi_Enter(sender As Object, e As System.EventArgs) Handles cmdMoi.Enter
        cmdMoi.BackColor = Color.FromArgb(ts_mauA, ts_mauR, ts_mauG, ts_mauB)
    End Sub

    Private Sub cmdMoi_Leave(sender As Object, e As System.EventArgs) Handles cmdMoi.Leave
        cmdMoi.BackColor = Nothing
    End Sub

    Private Sub cmdSua_Enter(sender As Object, e As System.EventArgs) Handles cmdSua.Enter
        cmdSua.BackColor = Color.FromArgb(ts_mauA, ts_mauR, ts_mauG, ts_mauB)
    End Sub

    Private Sub cmdSua_Leave(sender As Object, e As System.EventArgs) Handles cmdSua.Leave
        cmdSua.BackColor = Nothing
    End Sub


    ''' <summary>
    ''' One handler serves three buttons, and the button is taken from sender, so every control
    ''' listed in Handles must be a Button.
    ''' </summary>
    Private Sub cmdXoa_Enter(sender As Object, e As System.EventArgs) Handles cmdXoa.Enter, cmdInMauNgang.Enter, cmdInMauDung.Enter
        CType(sender, Button).BackColor = Color.FromArgb(ts_mauA, ts_mauR, ts_mauG, ts_mauB)
    End Sub

    Private Sub cmdXoa_Leave(sender As Object, e As System.EventArgs) Handles cmdXoa.Leave, cmdInMauNgang.Leave, cmdInMauDung.Leave
        CType(sender, Button).BackColor = Nothing
    End Sub

    Private Sub txtTaiKham_Enter(sender As Object, e As System.EventArgs) Handles txtTaiKham.Enter
        txtTaiKham.BackColor = Color.FromArgb(ts_mauA, ts_mauR, ts_mauG, ts_mauB)
    End Sub

    Private Sub txtTaiKham_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtTaiKham.KeyDown
        ' Enter moves focus along the entry order: doctor, template, diagnosis,
        ' grid or conclusion, advice, follow-up, capture.
        If e.KeyCode = Keys.Enter Then
            cmdChup.Focus()
        End If
    End Sub

    Private Sub txtKetLuan_Enter(sender As Object, e As System.EventArgs) Handles txtKetLuan.Enter
        txtKetLuan.BackColor = Color.FromArgb(ts_mauA, ts_mauR, ts_mauG, ts_mauB)
    End Sub

    Private Sub txtKetLuan_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtKetLuan.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtLoiDan.Focus()
        End If
    End Sub

    Private Sub txtLoiDan_Enter(sender As Object, e As System.EventArgs) Handles txtLoiDan.Enter
        txtLoiDan.BackColor = Color.FromArgb(ts_mauA, ts_mauR, ts_mauG, ts_mauB)
    End Sub

    Private Sub txtLoiDan_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtLoiDan.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtTaiKham.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Puts the current image from pHinh into the first empty slot, trying slots 1 to 4 in order.
    ''' When all four are filled, the user must clear one first.
    ''' </summary>
    Private Sub cmdChup_Click(sender As System.Object, e As System.EventArgs) Handles cmdChup.Click
        If pHinh1.Image Is Nothing Then
            pHinh1.Image = pHinh.Image
        ElseIf pHinh2.Image Is Nothing Then
            pHinh2.Image = pHinh.Image
        ElseIf pHinh3.Image Is Nothing Then
            pHinh3.Image = pHinh.Image
        ElseIf pHinh4.Image Is Nothing Then
            pHinh4.Image = pHinh.Image
        Else
            MsgBox("Bạn phải xóa bớt hình mới chọn tiếp được")
        End If
    End Sub

    ''' <summary>
    ''' Unchecking together with clearing means a removed image is never saved with a choice flag of
    ''' 1.
    ''' </summary>
    Private Sub cmdXoa1_Click(sender As System.Object, e As System.EventArgs) Handles cmdXoa1.Click
        pHinh1.Image = Nothing
        chkChon1.Checked = False
    End Sub

    ''' <summary>
    ''' Runs on each repaint, so the choice box and clear button of slot 1 are enabled only while
    ''' the slot holds an image. The handlers for slots 2 to 4 do the same.
    ''' </summary>
    Private Sub pHinh1_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles pHinh1.Paint
        If pHinh1.Image Is Nothing Then
            chkChon1.Enabled = False
            cmdXoa1.Enabled = False
        Else
            chkChon1.Enabled = True
            cmdXoa1.Enabled = True
        End If
    End Sub

    Private Sub cmdXoa2_Click(sender As System.Object, e As System.EventArgs) Handles cmdXoa2.Click
        pHinh2.Image = Nothing
        chkChon2.Checked = False
    End Sub

    Private Sub pHinh2_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles pHinh2.Paint
        If pHinh2.Image Is Nothing Then
            chkChon2.Enabled = False
            cmdXoa2.Enabled = False
        Else
            chkChon2.Enabled = True
            cmdXoa2.Enabled = True
        End If
    End Sub

    Private Sub cmdXoa3_Click(sender As System.Object, e As System.EventArgs) Handles cmdXoa3.Click
        pHinh3.Image = Nothing
        chkChon3.Checked = False
    End Sub

    Private Sub pHinh3_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles pHinh3.Paint
        If pHinh3.Image Is Nothing Then
            chkChon3.Enabled = False
            cmdXoa3.Enabled = False
        Else
            chkChon3.Enabled = True
            cmdXoa3.Enabled = True
        End If
    End Sub

    Private Sub cmdXoa4_Click(sender As System.Object, e As System.EventArgs) Handles cmdXoa4.Click
        pHinh4.Image = Nothing
        chkChon4.Checked = False
    End Sub

    Private Sub pHinh4_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles pHinh4.Paint
        If pHinh4.Image Is Nothing Then
            chkChon4.Enabled = False
            cmdXoa4.Enabled = False
        Else
            chkChon4.Enabled = True
            cmdXoa4.Enabled = True
        End If
    End Sub

    Private Sub cobTenBS_Enter(sender As Object, e As System.EventArgs) Handles cobTenBS.Enter
        cobTenBS.BackColor = Color.FromArgb(ts_mauA, ts_mauR, ts_mauG, ts_mauB)
    End Sub

    Private Sub cobTenBS_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles cobTenBS.KeyDown
        If e.KeyCode = Keys.Enter Then
            cobTenMau.Focus()
        End If
    End Sub

    Private Sub cobTenBS_Leave(sender As Object, e As System.EventArgs) Handles cobTenBS.Leave
        cobTenBS.BackColor = Nothing
    End Sub

    ''' <summary>
    ''' cobMaBS holds the doctor codes at the same index as the names in cobTenBS, so the code is
    ''' read by the name's position.
    ''' </summary>
    Private Sub cobTenBS_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cobTenBS.SelectedIndexChanged
        cobMaBS.Text = cobMaBS.Items(cobTenBS.SelectedIndex)
    End Sub

    Private Sub cobTenMau_Enter(sender As Object, e As System.EventArgs) Handles cobTenMau.Enter
        cobTenMau.BackColor = Color.FromArgb(ts_mauA, ts_mauR, ts_mauG, ts_mauB)
    End Sub

    Private Sub cobTenMau_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles cobTenMau.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtChandoan.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Enter moves into the grid only when it has rows, opening the editor on row 0 of "Diễn giải".
    ''' With no rows, focus skips to the conclusion box.
    ''' </summary>
    Private Sub txtChandoan_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtChandoan.KeyDown
        If e.KeyCode = Keys.Enter Then
            If GridView1.RowCount > 0 Then
                GridView1.FocusedRowHandle = 0
                GridView1.FocusedColumn = GridView1.Columns("Diễn giải")
                GridView1.ShowEditor()
            Else
                txtKetLuan.Focus()
            End If
        End If
    End Sub

    Private Sub cobTenMau_Leave(sender As Object, e As System.EventArgs) Handles cobTenMau.Leave
        cobTenMau.BackColor = Nothing
    End Sub


    ''' <summary>
    ''' The template code is taken from cobMaMau at the same index. The rows are reloaded only when
    ''' the name differs from tenmau, so picking the same template again keeps the rows already
    ''' entered.
    ''' </summary>
    Private Sub cobTenMau_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cobTenMau.SelectedIndexChanged
        cobMaMau.Text = cobMaMau.Items(cobTenMau.SelectedIndex)

        If tenmau <> cobTenMau.Text Then
            LoadSieuAmMoi(cobMaMau.Text)
        End If

        tenmau = cobTenMau.Text

    End Sub

    ''' <summary>
    ''' Closes the form without checking for unsaved edits.
    ''' </summary>
    Private Sub cmdThoat_Click(sender As System.Object, e As System.EventArgs) Handles cmdThoat.Click
        Me.Close()
    End Sub

End Class
