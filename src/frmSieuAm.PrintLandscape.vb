' Builds a landscape ultrasound result sheet by filling an rpKetQuaSieuAm report from this form's
' fields and the ts_ settings, then previews it. The page is split into two side-by-side panels:
' pn1 on the left and pn2 on the right. Patient data, one description/result label pair per
' GridView1 row, and the conclusion and recommendation go on the left; the chosen images, an
' optional caption, the print date and the doctor's signature go on the right. A splash form is
' shown before the work starts and closed only after the preview form is open. Both panels must be
' sized first, because every later position is worked out from their width, height or bottom.
Imports System.Data.OleDb
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraPrinting

Partial Public Class frmSieuAm
    Inherits Form

    Private Sub InKQGiayNgang()
        ' The splash text is set before Show, and DoEvents lets the splash paint before the long
        ' layout work blocks the UI thread.
        ts_nhanflash = "Đang nạp dữ liệu..."
        frmFlash.Show()
        Application.DoEvents()
        Dim frmKetQua As frmIn
        Dim dongA As Integer
        Dim rpt As New rpKetQuaSieuAm
        With rpt
            Dim pn1 As XRPanel = .pn1
            pn1.LocationFloat = New DevExpress.Utils.PointFloat(0.0F, 0.0F)
            ' Each panel takes half of the printable width and the full printable height less 5.
            ' For example, a page width of 1169 with margins of 50 on each side gives a panel
            ' width of (1169 - 50 - 50) / 2 = 534.5.
            pn1.SizeF = New SizeF((rpt.PageWidth - rpt.Margins.Left - rpt.Margins.Right) / 2, rpt.PageSize.Height - rpt.Margins.Top - rpt.Margins.Bottom - 5)

            Dim pn2 As XRPanel = .pn2
            ' pn2 starts at pn1's right edge, so the two halves touch with no gap between them.
            pn2.LocationFloat = New DevExpress.Utils.PointFloat(.pn1.RightF, 0.0F)
            pn2.SizeF = New SizeF((rpt.PageWidth - rpt.Margins.Left - rpt.Margins.Right) / 2, rpt.PageSize.Height - rpt.Margins.Top - rpt.Margins.Bottom - 5)

            .lblMaBN.Text = "Mã BN: " + txtMaBN.Text
            .lblSoPhieu.Text = "Số phiếu: " + txtSoPhieu.Text
            .lblNgay.Text = "Ngày: " + txtNgayTH.Text

            .lblDonVi.Text = ts_tendonvi
            .lblDiachiDV.Text = "Địa chỉ: " + ts_diachidonvi
            .lblDienthoaiDV.Text = "Điện thoại: " + ts_dienthoaidv

            .lblTuade.Text = StrConv(ts_tentieude, vbUpperCase)
            .lblTuade.ForeColor = Color.FromArgb(ts_colortieudeA, ts_colortieudeR, ts_colortieudeG, ts_colortieudeB)

            .lblTenMau.Text = StrConv(cobTenMau.Text, vbUpperCase)
            .lblTenMau.ForeColor = Color.FromArgb(ts_colortenphieuA, ts_colortenphieuR, ts_colortenphieuG, ts_colortenphieuB)

            .lblHoTenBN.Text = "Bệnh nhân: " + txtHoTen.Text
            .lblHoTenBN.ForeColor = Color.FromArgb(ts_colorbnA, ts_colorbnR, ts_colorbnG, ts_colorbnB)
            ' The patient line is chained left to right: each label starts at the previous label's
            ' RightF, all 20 below the template name. The next line (address, phone) starts at the
            ' bottom of the name label.
            .lblHoTenBN.LocationFloat = New DevExpress.Utils.PointFloat(5.0F, .lblTenMau.BottomF + 20)
            .lblNgaySinh.Text = "Tuổi: " + txtTuoi.Text
            .lblNgaySinh.ForeColor = Color.FromArgb(ts_colorbnA, ts_colorbnR, ts_colorbnG, ts_colorbnB)
            .lblNgaySinh.LocationFloat = New DevExpress.Utils.PointFloat(.lblHoTenBN.RightF, .lblTenMau.BottomF + 20)

            .lblGioiTinh.Text = "Giới tính: " + txtGT.Text
            .lblGioiTinh.ForeColor = Color.FromArgb(ts_colorbnA, ts_colorbnR, ts_colorbnG, ts_colorbnB)
            .lblGioiTinh.LocationFloat = New DevExpress.Utils.PointFloat(.lblNgaySinh.RightF, .lblTenMau.BottomF + 20)

            .lblDiaChi.Text = "Địa chỉ: " + txtDiaChi.Text
            .lblDiaChi.ForeColor = Color.FromArgb(ts_colorbnA, ts_colorbnR, ts_colorbnG, ts_colorbnB)
            .lblDiaChi.LocationFloat = New DevExpress.Utils.PointFloat(5.0F, .lblHoTenBN.BottomF)

            .lblDienThoai.Text = "Điện thoại: " + txtDienThoai.Text
            .lblDienThoai.ForeColor = Color.FromArgb(ts_colorbnA, ts_colorbnR, ts_colorbnG, ts_colorbnB)
            .lblDienThoai.LocationFloat = New DevExpress.Utils.PointFloat(.lblDiaChi.RightF, .lblHoTenBN.BottomF)

            .lblChandoan.Text = "Chẩn đoán: " + txtChandoan.Text
            .lblChandoan.ForeColor = Color.FromArgb(ts_colorketluanA, ts_colorketluanR, ts_colorketluanG, ts_colorketluanB)
            .lblChandoan.LocationFloat = New DevExpress.Utils.PointFloat(5.0F, .lblDiaChi.BottomF)

            ' dongA is the fixed top of the dynamic rows, 20 below the diagnosis label. CInt
            ' rounds the float to the nearest whole number, with halves going to the even number.
            dongA = CInt(.lblChandoan.BottomF + 20)
            ' lanmota is the vertical offset added to dongA for the current output line, and Xtmp
            ' is the horizontal cursor for rows laid out side by side; Xtmp restarts at x = 5.
            Dim lanmota As Integer = 0
            Dim socot As Integer = 1
            Dim Xtmp As Integer = 5
            For i As Integer = 0 To GridView1.RowCount - 1
                Dim lblMoTa As New XRLabel With {.Name = "lblmota" + (i + 1).ToString}
                lblMoTa.Text = GridView1.GetRowCellValue(i, "Mô tả") & ": "
                lblMoTa.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
                ' "Số cột" picks the layout: above 1 means the row shares a line with neighbouring
                ' rows; 1 or less means it takes a full line.
                socot = GridView1.GetRowCellValue(i, "Số cột") 'kiem tra so cot can ghi
                If ts_fontNamerp <> "" Then
                    lblMoTa.Font = New Font(ts_fontNamerp, ts_fontsizerp, FontStyle.Bold)
                Else
                    lblMoTa.Font = New Font("Tahoma", 10, FontStyle.Bold)
                End If
                ' A multi-column description starts at the cursor and is a third of (panel width -
                ' 200). Xtmp then moves to its right edge, so the result label is placed after it.
                If socot > 1 Then
                    lblMoTa.LocationFloat = New DevExpress.Utils.PointFloat(Xtmp, dongA + lanmota)
                    ' With the 534.5 panel width from above, each multi-column cell is (534.5 -
                    ' 200) / 3 = 111.5 wide.
                    lblMoTa.SizeF = New SizeF(((rpt.PageWidth - rpt.Margins.Left - rpt.Margins.Right) / 2 - 200) / 3, 30)
                    Xtmp = lblMoTa.LeftF + lblMoTa.WidthF
                Else
                    ' A single-column row always starts at the left margin, with a 200-wide
                    ' description cell.
                    lblMoTa.LocationFloat = New DevExpress.Utils.PointFloat(5, dongA + lanmota)
                    lblMoTa.SizeF = New SizeF(200, 30)
                End If
                lblMoTa.ForeColor = Color.FromArgb(ts_colordetailA, ts_colordetailR, ts_colordetailG, ts_colordetailB)
                ' The dynamic labels go into the Detail band itself, not into pn1, with positions
                ' measured from the top of that band.
                .Detail.Controls.Add(lblMoTa)
                '
                Dim lblKetQua As New XRLabel With {.Name = "lbldiengiai" + (i + 1).ToString}
                lblKetQua.Text = GridView1.GetRowCellValue(i, "Diễn giải")
                lblKetQua.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleJustify
                If ts_fontNamerp <> "" Then
                    lblKetQua.Font = New Font(ts_fontNamerp, ts_fontsizerp, FontStyle.Bold)
                Else
                    lblKetQua.Font = New Font("Tahoma", 10, FontStyle.Regular)
                End If
                ' The result label's place is decided by looking ahead at the next row's "Số cột".
                ' When this row and the next row both want more than one column, this result stays
                ' on the current line and only Xtmp moves right. lanmota is not increased, so the
                ' next description continues on the same line.
                If socot > 1 AndAlso GridView1.GetRowCellValue(i + 1, "Số cột") > 1 Then
                    ' This branch leaves lanmota unchanged, so the line stays open for the next
                    ' row's description.
                    lblKetQua.LocationFloat = New DevExpress.Utils.PointFloat(lblMoTa.LeftF + lblMoTa.WidthF, dongA + lanmota)
                    lblKetQua.SizeF = New SizeF(((rpt.PageWidth - rpt.Margins.Left - rpt.Margins.Right) / 2 - 200) / 3, 30)
                    Xtmp = lblKetQua.LeftF + lblKetQua.WidthF
                Else
                    ' The current row is multi-column but the next is not, so this result closes
                    ' the line. The result goes at the cursor, and lanmota grows by the taller of
                    ' the two labels, which is 30 here since both are created 30 high.
                    If GridView1.GetRowCellValue(i, "Số cột") > 1 Then
                        lblKetQua.LocationFloat = New DevExpress.Utils.PointFloat(Xtmp, dongA + lanmota)
                        lblKetQua.SizeF = New SizeF(((rpt.PageWidth - rpt.Margins.Left - rpt.Margins.Right) / 2 - 200) / 3, 30)
                        Xtmp = lblKetQua.LeftF + lblKetQua.WidthF
                        If lblMoTa.HeightF > lblKetQua.HeightF Then
                            lanmota += lblMoTa.HeightF
                        Else
                            lanmota += lblKetQua.HeightF
                        End If
                    Else
                        ' A full-line result fills the rest of the half page: it starts at 5 + 200
                        ' = 205 and is (panel width - 200) wide. Xtmp is reset to 5 for the next
                        ' line.
                        lblKetQua.LocationFloat = New DevExpress.Utils.PointFloat(lblMoTa.LeftF + lblMoTa.WidthF, dongA + lanmota)
                        lblKetQua.SizeF = New SizeF((rpt.PageWidth - rpt.Margins.Left - rpt.Margins.Right) / 2 - 200, 30)
                        Xtmp = 5
                        If lblMoTa.HeightF > lblKetQua.HeightF Then
                            lanmota += lblMoTa.HeightF
                        Else
                            lanmota += lblKetQua.HeightF
                        End If
                    End If
                End If
                lblKetQua.ForeColor = Color.FromArgb(ts_colordetailA, ts_colordetailR, ts_colordetailG, ts_colordetailB)
                .Detail.Controls.Add(lblKetQua)
            Next
            ' The re-examination text is appended after a semicolon only when it is non-empty, so
            ' an empty value adds no trailing "; ".
            If txtTaiKham.Text = "" Then
                .lblDeNghi.Text = "Đề nghị: " + txtLoiDan.Text
            Else
                .lblDeNghi.Text = "Đề nghị: " + txtLoiDan.Text + "; " + txtTaiKham.Text
            End If
            .lblDeNghi.ForeColor = Color.FromArgb(ts_colorketluanA, ts_colorketluanR, ts_colorketluanG, ts_colorketluanB)
            ' The recommendation is anchored to the bottom of pn1 and is 50 high, so its position
            ' depends on pn1 having been sized at the start.
            .lblDeNghi.LocationFloat = New DevExpress.Utils.PointFloat(5.0F, .pn1.HeightF - 50)
            .lblDeNghi.SizeF = New SizeF(.pn1.WidthF - 5, 50)
            .lblDeNghi.Borders = BorderSide.None
            .pn1.Controls.Add(.lblDeNghi)

            '
            .lblKetLuan.Text = "Kết luận: " + txtKetLuan.Text
            .lblKetLuan.ForeColor = Color.FromArgb(ts_colorketluanA, ts_colorketluanR, ts_colorketluanG, ts_colorketluanB)
            ' The conclusion is stacked directly above the recommendation, keeping its current
            ' height. It must therefore be placed after lblDeNghi has its final position.
            .lblKetLuan.LocationFloat = New DevExpress.Utils.PointFloat(5.0F, .lblDeNghi.TopF - .lblKetLuan.HeightF)
            .lblKetLuan.SizeF = New SizeF(.pn1.WidthF - 5, .lblKetLuan.HeightF)
            .lblKetLuan.Borders = BorderSide.None
            .pn1.Controls.Add(.lblKetLuan)
            '
            If ts_sohinhkq = 1 Then
                ' In single-image mode pic2 is hidden and pic1 is centred in the right half. The
                ' 150 reserved below it leaves room for the caption and signature block.
                .pic2.Visible = False
                ' For example, a printable height of 727 and an image height of 300 give Y = (727
                ' - 150 - 300) / 2 = 138.5, which the Integer assignment rounds to 138.
                Dim vitrinewY As Integer = ((.PageHeight - .Margins.Top - .Margins.Bottom - 150 - ts_heightimg) / 2)
                Dim vitrinewX As Integer = ((.PageWidth - .Margins.Left - .Margins.Right) / 2 - ts_withimg) / 2
                .pic1.WidthF = ts_withimg
                .pic1.HeightF = ts_heightimg
                .pic1.LocationFloat = New DevExpress.Utils.PointFloat(vitrinewX, vitrinewY)
                .pic1.Borders = BorderSide.All
                .pic1.BorderWidth = 2
                .pn2.Controls.Add(.pic1)
                ' Only the first ticked box, in order 1 to 4, chooses the image. The file is
                ' <ts_pathhinh>\<ticket number>_0N.jpg and is used only if it exists; otherwise
                ' pic1 keeps whatever image it already had.
                If chkChon1.Checked = True Then
                    If System.IO.File.Exists(ts_pathhinh + "\" + txtSoPhieu.Text & "_01.jpg") Then
                        .pic1.ImageUrl = ts_pathhinh + "\" + txtSoPhieu.Text & "_01.jpg"
                    End If
                ElseIf chkChon2.Checked = True Then
                    If System.IO.File.Exists(ts_pathhinh + "\" + txtSoPhieu.Text & "_02.jpg") Then
                        .pic1.ImageUrl = ts_pathhinh + "\" + txtSoPhieu.Text & "_02.jpg"
                    End If
                ElseIf chkChon3.Checked = True Then
                    If System.IO.File.Exists(ts_pathhinh + "\" + txtSoPhieu.Text & "_03.jpg") Then
                        .pic1.ImageUrl = ts_pathhinh + "\" + txtSoPhieu.Text & "_03.jpg"
                    End If
                ElseIf chkChon4.Checked = True Then
                    If System.IO.File.Exists(ts_pathhinh + "\" + txtSoPhieu.Text & "_04.jpg") Then
                        .pic1.ImageUrl = ts_pathhinh + "\" + txtSoPhieu.Text & "_04.jpg"
                    End If
                End If
            Else
                .pic2.Visible = True
                ' In two-image mode the vertical room covers two images plus a 10 gap, with 250
                ' reserved, so the stacked pair is centred as one block.
                Dim vitrinewY As Integer = ((.PageHeight - .Margins.Top - .Margins.Bottom - 250 - ts_heightimg * 2 - 10) / 2)
                Dim vitrinewX As Integer = ((.PageWidth - .Margins.Left - .Margins.Right) / 2 - ts_withimg) / 2
                .pic1.WidthF = ts_withimg
                .pic1.HeightF = ts_heightimg
                .pic2.WidthF = ts_withimg
                .pic2.HeightF = ts_heightimg
                .pic1.LocationFloat = New DevExpress.Utils.PointFloat(vitrinewX, vitrinewY)
                .pic1.Borders = BorderSide.All
                .pic1.BorderWidth = 2
                .pn2.Controls.Add(.pic1)
                ' pic2 sits directly under pic1, separated by a 10 gap.
                .pic2.LocationFloat = New DevExpress.Utils.PointFloat(vitrinewX, vitrinewY + ts_heightimg + 10)
                .pic2.Borders = BorderSide.All
                .pic2.BorderWidth = 2
                .pn2.Controls.Add(.pic2)
                ' pic1 takes the lowest-numbered ticked box and pic2 takes the next ticked box
                ' after it. For example, ticking 2 and 4 gives _02 on top and _04 below. Any boxes
                ' ticked beyond the second are ignored.
                If chkChon1.Checked = True Then
                    If System.IO.File.Exists(ts_pathhinh + "\" + txtSoPhieu.Text & "_01.jpg") Then
                        .pic1.ImageUrl = ts_pathhinh + "\" + txtSoPhieu.Text & "_01.jpg"
                    End If
                    ' If only box 1 is ticked, pic2 stays visible but gets no image from this
                    ' method.
                    If chkChon2.Checked = True Then
                        If System.IO.File.Exists(ts_pathhinh + "\" + txtSoPhieu.Text & "_02.jpg") Then
                            .pic2.ImageUrl = ts_pathhinh + "\" + txtSoPhieu.Text & "_02.jpg"
                        End If
                    ElseIf chkChon3.Checked = True Then
                        If System.IO.File.Exists(ts_pathhinh + "\" + txtSoPhieu.Text & "_03.jpg") Then
                            .pic2.ImageUrl = ts_pathhinh + "\" + txtSoPhieu.Text & "_03.jpg"
                        End If
                    ElseIf chkChon4.Checked = True Then
                        If System.IO.File.Exists(ts_pathhinh + "\" + txtSoPhieu.Text & "_04.jpg") Then
                            .pic2.ImageUrl = ts_pathhinh + "\" + txtSoPhieu.Text & "_04.jpg"
                        End If
                    End If
                ElseIf chkChon2.Checked = True Then
                    If System.IO.File.Exists(ts_pathhinh + "\" + txtSoPhieu.Text & "_02.jpg") Then
                        .pic1.ImageUrl = ts_pathhinh + "\" + txtSoPhieu.Text & "_02.jpg"
                    End If
                    If chkChon3.Checked = True Then
                        If System.IO.File.Exists(ts_pathhinh + "\" + txtSoPhieu.Text & "_03.jpg") Then
                            .pic2.ImageUrl = ts_pathhinh + "\" + txtSoPhieu.Text & "_03.jpg"
                        End If
                    ElseIf chkChon4.Checked = True Then
                        If System.IO.File.Exists(ts_pathhinh + "\" + txtSoPhieu.Text & "_04.jpg") Then
                            .pic2.ImageUrl = ts_pathhinh + "\" + txtSoPhieu.Text & "_04.jpg"
                        End If
                    End If
                ElseIf chkChon3.Checked = True Then
                    If System.IO.File.Exists(ts_pathhinh + "\" + txtSoPhieu.Text & "_03.jpg") Then
                        .pic1.ImageUrl = ts_pathhinh + "\" + txtSoPhieu.Text & "_03.jpg"
                    End If
                    If chkChon4.Checked = True Then
                        If System.IO.File.Exists(ts_pathhinh + "\" + txtSoPhieu.Text & "_04.jpg") Then
                            .pic2.ImageUrl = ts_pathhinh + "\" + txtSoPhieu.Text & "_04.jpg"
                        End If
                    End If
                ElseIf chkChon4.Checked = True Then
                    If System.IO.File.Exists(ts_pathhinh + "\" + txtSoPhieu.Text & "_04.jpg") Then
                        .pic1.ImageUrl = ts_pathhinh + "\" + txtSoPhieu.Text & "_04.jpg"
                    End If
                End If
            End If
            .lblSogan.Text = ts_tensogan4d
            .lblSogan.ForeColor = Color.FromArgb(ts_colorsoganA, ts_colorsoganR, ts_colorsoganG, ts_colorsoganB)
            ' The caption is shown only when ts_sogan4d is 1. It is placed 10 below whichever
            ' image is lowest, pic1 in single mode and pic2 otherwise. It is added to pn2 with the
            ' full panel width whether visible or not.
            If ts_sogan4d = 1 Then
                .lblSogan.Visible = True
                If ts_sohinhkq = 1 Then
                    .lblSogan.LocationFloat = New DevExpress.Utils.PointFloat(0.0F, .pic1.BottomF + 10)
                Else
                    .lblSogan.LocationFloat = New DevExpress.Utils.PointFloat(0.0F, .pic2.BottomF + 10)
                End If
            Else
                .lblSogan.Visible = False
            End If
            .lblSogan.SizeF = New SizeF(.pn2.WidthF, 30)
            .lblSogan.Borders = BorderSide.None
            .pn2.Controls.Add(.lblSogan)
            ' The day and month are written without zero padding, so 5 March gives "ngày 5 tháng
            ' 3". A non-empty ts_diadanh is put in front of the date followed by a comma.
            If ts_diadanh = "" Then
                .lblNgayin.Text = "Ngày " + Now.Date.Day.ToString + " tháng " + Now.Date.Month.ToString + " năm " + Now.Date.Year.ToString
            Else
                .lblNgayin.Text = ts_diadanh + ", ngày " + Now.Date.Day.ToString + " tháng " + Now.Date.Month.ToString + " năm " + Now.Date.Year.ToString
            End If
            ' The date, title and doctor labels share one right-hand column: it starts 150 left of
            ' the panel centre and is half the panel width plus 150 wide. The date sits 230 above
            ' the panel bottom.
            .lblNgayin.LocationFloat = New DevExpress.Utils.PointFloat(.pn2.WidthF / 2 - 150, .pn2.BottomF - 230)
            .lblNgayin.SizeF = New SizeF(.pn2.WidthF / 2 + 150, 30)
            .lblNgayin.Borders = BorderSide.All
            .pn2.Controls.Add(.lblNgayin)
            .lblBS.Text = StrConv(ts_nhanin, vbUpperCase)
            .lblBS.ForeColor = Color.FromArgb(ts_colorbsA, ts_colorbsR, ts_colorbsG, ts_colorbsB)
            ' The signature title is placed directly under the date, leaving space between it and
            ' the doctor's name lower down.
            .lblBS.LocationFloat = New DevExpress.Utils.PointFloat(.pn2.WidthF / 2 - 150, .lblNgayin.BottomF)
            .lblBS.SizeF = New SizeF(.pn2.WidthF / 2 + 150, 30)
            .lblBS.Borders = BorderSide.None
            .pn2.Controls.Add(.lblBS)
            .lblHoTenBS.Text = cobTenBS.Text
            .lblHoTenBS.ForeColor = Color.FromArgb(ts_colorbsA, ts_colorbsR, ts_colorbsG, ts_colorbsB)
            .lblHoTenBS.WidthF = .pn2.WidthF / 2
            ' The doctor's name is anchored 50 above the bottom of pn2. Because pn2 starts at y =
            ' 0, BottomF equals the panel height.
            .lblHoTenBS.LocationFloat = New DevExpress.Utils.PointFloat(.pn2.WidthF / 2 - 150, .pn2.BottomF - 50)
            .lblHoTenBS.SizeF = New SizeF(.pn2.WidthF / 2 + 150, 30)
            .lblHoTenBS.Borders = BorderSide.None
            .pn2.Controls.Add(.lblHoTenBS)
            ' CreateDocument builds the pages from the controls that are now placed, so every
            ' layout change must come before this call.
            .CreateDocument()
            frmKetQua = New frmIn
            frmKetQua.Text = "In kết quả"
            frmKetQua.DocumentViewer1.DocumentSource = rpt
            frmKetQua.WindowState = FormWindowState.Maximized
            ' The preview opens as a maximised MDI child of frmMain, with the built report as its
            ' document source.
            frmKetQua.MdiParent = frmMain
            frmKetQua.Show()
            frmKetQua.Focus()
            ' The splash is closed only after the preview is shown, and DoEvents lets the close
            ' and the new form's painting happen before the method returns.
            frmFlash.Close()
            Application.DoEvents()
        End With
    End Sub
End Class
