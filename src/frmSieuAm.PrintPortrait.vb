' Builds and previews a printed ultrasound result from the form's current entries, and adds typing
' helpers to the form. InKQGiayDung copies text boxes and shared ts_ settings into labels on an
' rpKetQuaCLS report, picks one or two images named after the slip number, and binds a
' parameterized SQL query for the slip's detail rows. The report is then rendered and shown in a
' maximized frmIn child of frmMain, while frmFlash covers the wait. The KeyPress, ValidateRow and
' ProcessGridKey handlers capitalize sentence starts and move focus on Enter.
Imports DevExpress.DataAccess.Sql
Imports DevExpress.DataAccess.ConnectionParameters

Partial Public Class frmSieuAm
    Inherits System.Windows.Forms.Form

    Private Sub InKQGiayDung()
        Dim objRp As New rpKetQuaCLS
        ' The message is set before frmFlash is shown, and DoEvents lets the splash paint before
        ' the long synchronous work below.
        ts_nhanflash = "Đang nạp dữ liệu..."
        frmFlash.Show()
        Application.DoEvents()

        objRp.lblSoPhieu.Text = "Số phiếu: " & txtSoPhieu.Text
        objRp.lblDonVi.Text = ts_tendonvi
        objRp.lblDiaChiDV.Text = "Địa chỉ: " & ts_diachidonvi
        objRp.lblDienThoaiDV.Text = "Điện thoại: " & ts_dienthoaidv
        objRp.lblTuade.Text = StrConv(ts_tentieude, vbUpperCase)
        objRp.lblTenMau.Text = StrConv(cobTenMau.Text, vbUpperCase)
        objRp.lblNgay.Text = "Ngày: " & txtNgayTH.Text
        objRp.lblSoPhieu.Text = "Số phiếu: " & txtSoPhieu.Text
        objRp.lblMaBN.Text = "Mã BN: " & txtMaBN.Text
        objRp.lblHoTenBN.Text = "Bệnh nhân: " & txtHoTen.Text
        objRp.lblNgaySinh.Text = "Tuổi: " & txtTuoi.Text
        objRp.lblGioiTinh.Text = "Giới tính: " & txtGT.Text
        objRp.lblDiaChi.Text = "Địa chỉ: " & txtDiaChi.Text
        objRp.lblDienThoai.Text = "Điện thoại: " & txtDienThoai.Text
        objRp.lblChandoan.Text = "Chẩn đoán: " & txtChandoan.Text

        ' The return-visit note is appended after a semicolon only when it is non-empty, so an
        ' empty one leaves no dangling separator.
        If txtTaiKham.Text = "" Then
            objRp.lblDeNghi.Text = "Đề nghị: " & txtLoiDan.Text
        Else
            objRp.lblDeNghi.Text = "Đề nghị: " & txtLoiDan.Text & "; " & txtTaiKham.Text
        End If
        objRp.lblKetLuan.Text = "Kết luận: " & txtKetLuan.Text

        ' With one image, pic2 is hidden, and pic1 takes the first ticked checkbox in order 1 to
        ' 4. Each file is ts_pathhinh\<slip>_0N.jpg, and a missing file leaves that picture's
        ' ImageUrl unset.
        If ts_sohinhkq = 1 Then
            objRp.pic2.Visible = False
            objRp.pic1.WidthF = ts_withimg
            objRp.pic1.HeightF = ts_heightimg
            If chkChon1.Checked = True Then
                If IO.File.Exists(ts_pathhinh & "\" & txtSoPhieu.Text & "_01" & ".jpg") Then objRp.pic1.ImageUrl = ts_pathhinh & "\" & txtSoPhieu.Text & "_01" & ".jpg"
            ElseIf chkChon2.Checked = True Then
                If IO.File.Exists(ts_pathhinh & "\" & txtSoPhieu.Text & "_02" & ".jpg") Then objRp.pic1.ImageUrl = ts_pathhinh & "\" & txtSoPhieu.Text & "_02" & ".jpg"
            ElseIf chkChon3.Checked = True Then
                If IO.File.Exists(ts_pathhinh & "\" & txtSoPhieu.Text & "_03" & ".jpg") Then objRp.pic1.ImageUrl = ts_pathhinh & "\" & txtSoPhieu.Text & "_03" & ".jpg"
            ElseIf chkChon4.Checked = True Then
                If IO.File.Exists(ts_pathhinh & "\" & txtSoPhieu.Text & "_04" & ".jpg") Then objRp.pic1.ImageUrl = ts_pathhinh & "\" & txtSoPhieu.Text & "_04" & ".jpg"
            End If
        Else
            ' With two images, the lowest ticked box fills pic1 and the next ticked box after it
            ' fills pic2. For example, ticking 2 and 4 loads _02 into pic1 and _04 into pic2. With
            ' only box 4 ticked, pic2 stays empty.
            objRp.pic2.Visible = True
            objRp.pic1.WidthF = ts_withimg
            objRp.pic1.HeightF = ts_heightimg
            objRp.pic2.WidthF = ts_withimg
            objRp.pic2.HeightF = ts_heightimg
            If chkChon1.Checked = True Then
                If IO.File.Exists(ts_pathhinh & "\" & txtSoPhieu.Text & "_01" & ".jpg") Then objRp.pic1.ImageUrl = ts_pathhinh & "\" & txtSoPhieu.Text & "_01" & ".jpg"
                If chkChon2.Checked = True Then
                    If IO.File.Exists(ts_pathhinh & "\" & txtSoPhieu.Text & "_02" & ".jpg") Then objRp.pic2.ImageUrl = ts_pathhinh & "\" & txtSoPhieu.Text & "_02" & ".jpg"
                ElseIf chkChon3.Checked = True Then
                    If IO.File.Exists(ts_pathhinh & "\" & txtSoPhieu.Text & "_03" & ".jpg") Then objRp.pic2.ImageUrl = ts_pathhinh & "\" & txtSoPhieu.Text & "_03" & ".jpg"
                ElseIf chkChon4.Checked = True Then
                    If IO.File.Exists(ts_pathhinh & "\" & txtSoPhieu.Text & "_04" & ".jpg") Then objRp.pic2.ImageUrl = ts_pathhinh & "\" & txtSoPhieu.Text & "_04" & ".jpg"
                End If
            ElseIf chkChon2.Checked = True Then
                If IO.File.Exists(ts_pathhinh & "\" & txtSoPhieu.Text & "_02" & ".jpg") Then objRp.pic1.ImageUrl = ts_pathhinh & "\" & txtSoPhieu.Text & "_02" & ".jpg"
                If chkChon3.Checked = True Then
                    If IO.File.Exists(ts_pathhinh & "\" & txtSoPhieu.Text & "_03" & ".jpg") Then objRp.pic2.ImageUrl = ts_pathhinh & "\" & txtSoPhieu.Text & "_03" & ".jpg"
                ElseIf chkChon4.Checked = True Then
                    If IO.File.Exists(ts_pathhinh & "\" & txtSoPhieu.Text & "_04" & ".jpg") Then objRp.pic2.ImageUrl = ts_pathhinh & "\" & txtSoPhieu.Text & "_04" & ".jpg"
                End If
            ElseIf chkChon3.Checked = True Then
                If IO.File.Exists(ts_pathhinh & "\" & txtSoPhieu.Text & "_03" & ".jpg") Then objRp.pic1.ImageUrl = ts_pathhinh & "\" & txtSoPhieu.Text & "_03" & ".jpg"
                If chkChon4.Checked = True Then
                    If IO.File.Exists(ts_pathhinh & "\" & txtSoPhieu.Text & "_04" & ".jpg") Then objRp.pic2.ImageUrl = ts_pathhinh & "\" & txtSoPhieu.Text & "_04" & ".jpg"
                End If
            ElseIf chkChon4.Checked = True Then
                If IO.File.Exists(ts_pathhinh & "\" & txtSoPhieu.Text & "_04" & ".jpg") Then objRp.pic1.ImageUrl = ts_pathhinh & "\" & txtSoPhieu.Text & "_04" & ".jpg"
            End If
        End If

        ' The print date is built from day, month and year parts, prefixed by the place name when
        ' one is configured.
        If ts_diadanh <> "" Then
            objRp.lblNgayin.Text = ts_diadanh & ", ngày " & Now.Date.Day & " tháng " & Now.Date.Month & " năm " & Now.Date.Year
        Else
            objRp.lblNgayin.Text = "Ngày " & Now.Date.Day & " tháng " & Now.Date.Month & " năm " & Now.Date.Year
        End If
        objRp.lblBS.Text = StrConv(ts_nhanin, vbUpperCase)
        objRp.lblHoTenBS.Text = Me.cobTenBS.Text

        ' The detail rows come from a new SQL Server connection, using SQL authentication with the
        ' shared server and credential values.
        Dim objParam As New MsSqlConnectionParameters(servername, databasename, taikhoankn, matkhaukn, MsSqlAuthorizationType.SqlServer)
        Dim sqlDataSource As New SqlDataSource(objParam)
        Dim query As New DevExpress.DataAccess.Sql.CustomSqlQuery
        query.Name = "CustomSqlQuery"
        query.Sql = "SELECT tenmota, diengiai FROM tbl_ChiTietPhieuSieuAm where sophieu=@sophieu ORDER BY stt"
        ' The slip number goes in as a query parameter rather than being concatenated into the SQL
        ' text.
        query.Parameters.Add(New QueryParameter("sophieu", GetType(String), txtSoPhieu.Text))
        sqlDataSource.Queries.Add(query)

        objRp.DataSource = sqlDataSource
        ' DataMember must equal the query's Name so the report binds to this query's result.
        ' CreateDocument then renders the pages before the viewer receives them.
        objRp.DataMember = query.Name
        objRp.CreateDocument()
        Dim frmKetQua As New frmIn
        frmKetQua.Text = "In kết quả"
        frmKetQua.DocumentViewer1.DocumentSource = objRp
        frmKetQua.WindowState = FormWindowState.Maximized
        frmKetQua.MdiParent = frmMain
        frmKetQua.Show()
        frmKetQua.Focus()
        ' The splash is closed only after the viewer form is shown, and DoEvents lets the close
        ' repaint at once.
        frmFlash.Close()
        Application.DoEvents()
    End Sub

    Private Sub cmdInMauNgang_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdInMauNgang.Click
        InKQGiayNgang()
    End Sub

    Private Sub cmdInMaudung_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdInMauDung.Click
        InKQGiayDung()

    End Sub

    Private Sub txtKetLuan_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtKetLuan.Leave
        ' Assigning Nothing (an empty color) resets the box to its default background.
        txtKetLuan.BackColor = Nothing
    End Sub

    Private Sub txtLoiDan_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLoiDan.KeyPress
        ' The typed key is replaced by its uppercase form at a sentence start. SelectionStart is
        ' 0-based and Mid is 1-based, so Mid(Text, sp, 1) is the character just before the caret.
        cap = Char.ToUpper(e.KeyChar)
        sp = txtLoiDan.SelectionStart
        If sp = 0 Then
            e.KeyChar = cap
        Else
            ' Only when a blank precedes the caret does the loop scan left over blanks. A period
            ' found there forces uppercase, and the first other character stops the scan. For
            ' example, "Ok. " with the caret at 4 sees " ", then "." (uppercase), then stops at
            ' "k".
            If Mid(txtLoiDan.Text, sp, 1) = " " Or Mid(txtLoiDan.Text, sp, 1) = vbTab Then
                id = sp
                Do While id >= 1
                    tc = CType(Mid(txtLoiDan.Text, id, 1), Char)
                    If tc = "." Then
                        e.KeyChar = cap
                    ElseIf tc <> " " And tc <> vbTab Then
                        Exit Do
                    End If
                    id -= 1
                Loop
                ' An id below 2 means the scan reached the start of the text or stopped on its
                ' first character, and this also forces uppercase.
                If id < 2 Then e.KeyChar = cap
            End If
        End If
    End Sub

    Private Sub txtLoiDan_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLoiDan.Leave
        txtLoiDan.BackColor = Nothing
    End Sub

    Private Sub txtTaiKham_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTaiKham.KeyPress
        ' This uses the same sentence-start capitalization rule as txtLoiDan_KeyPress, applied to
        ' the return-visit box.
        cap = Char.ToUpper(e.KeyChar)
        sp = txtTaiKham.SelectionStart
        If sp = 0 Then
            e.KeyChar = cap
        Else
            If Mid(txtTaiKham.Text, sp, 1) = " " Or Mid(txtTaiKham.Text, sp, 1) = vbTab Then
                id = sp
                Do While id >= 1
                    tc = CType(Mid(txtTaiKham.Text, id, 1), Char)
                    If tc = "." Then
                        e.KeyChar = cap
                    ElseIf tc <> " " And tc <> vbTab Then
                        Exit Do
                    End If
                    id -= 1
                Loop
                If id < 2 Then e.KeyChar = cap
            End If
        End If
    End Sub

    Private Sub txtTaiKham_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTaiKham.Leave
        txtTaiKham.BackColor = Nothing
    End Sub

    ''' <summary>
    ''' Before a row is accepted, its trimmed "Diễn giải" text is recapitalized and written back to
    ''' column index 2.
    ''' </summary>
    Private Sub GridView1_ValidateRow(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.ValidateRowEventArgs) Handles GridView1.ValidateRow
        Dim i As Integer
        Dim s As String = Trim(GridView1.GetRowCellValue(e.RowHandle, "Diễn giải").ToString)
        If Len(s) > 0 Then
            i = InStr(s, " ")
            ' No space, or a space in position 2, is treated as a one-character lead such as "-
            ' abc". In that case the letter after the space is raised ("- Abc"). Otherwise the
            ' first character is raised.
            If i <= 2 Then
                If i = 0 Then
                    s = Char.ToUpper(Mid(s, i + 1, 1)) & Mid(s, i + 2)
                Else
                    s = Strings.Left(s, i) & Char.ToUpper(Mid(s, i + 1, 1)) & Mid(s, i + 2)
                End If
            Else
                s = Char.ToUpper(Mid(s, 1, 1)) & Mid(s, 2)
            End If
            strkey = s
            Dim offset As Integer = 0
            ' Every ". " raises the next character in strkey. s is the still-unscanned tail, and
            ' offset maps positions in s back to strkey. Example: for "Gan to. mat binh.", "." is
            ' at 7 and strkey position 9 becomes "M". s then becomes "at binh." with offset 9, and
            ' the final "." has no space after it, so it changes nothing.
            Do While Len(s) > 0
                i = InStr(s, ".")
                If i > 0 Then
                    If Mid(s, i + 1, 1) = " " Then
                        strkey = Strings.Left(strkey, offset + i + 1) & Char.ToUpper(Mid(strkey, offset + i + 2, 1)) & Mid(strkey, offset + i + 3)
                    End If
                    s = Mid(s, i + 3)
                    offset += i + 2
                Else
                    s = ""
                End If
            Loop
            GridView1.SetRowCellValue(e.RowHandle, GridView1.Columns(2), strkey)
            ' UpdateCurrentRow commits the rewritten value while validation is still running.
            GridView1.UpdateCurrentRow()
        End If

    End Sub

    ''' <summary>
    ''' Enter moves focus down one grid row. On the last row it jumps to the conclusion box when
    ''' that box is enabled. Handled stops the grid's own Enter processing.
    ''' </summary>
    Private Sub gv_ProcessGridKey(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles gv.ProcessGridKey
        If e.KeyCode = Keys.Enter Then
            If GridView1.FocusedRowHandle < (GridView1.RowCount - 1) Then
                GridView1.FocusedRowHandle = GridView1.FocusedRowHandle + 1
            Else
                If txtKetLuan.Enabled Then txtKetLuan.Focus()
            End If
            e.Handled = True
        End If
    End Sub

End Class
