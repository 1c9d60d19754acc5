''' <summary>
''' Shows and saves display settings: a text colour, a grid colour, seven report colours, a screen
''' font, a report font, two sizes stored under sizewith and sizeheight, and three on/off flags. On
''' load the form copies the shared ts_ values into its colour pickers, text boxes and check boxes,
''' and the two font buttons fill the read-only font boxes from FontDialog1. Accept copies the
''' controls back into the ts_ values and writes each one as its own UPDATE to the tbl_config row
''' whose macf names it. It then rebuilds both Font objects, calls LoadConfig and restyles this
''' form, frmThamSo and frmMain. ts_myFont must already hold a Font before the form loads, because
''' SetFont reads its Name first.
''' </summary>
Public Class frmCauHinh
    Private Sub SetFont()
        ' An empty font name skips all restyling and leaves the designer fonts. ts_myFont must not
        ' be Nothing here, or reading Name throws before anything is set.
        If ts_myFont.Name <> "" Then
            Me.Font = ts_myFont

            ' Group captions get a bold font built from the name and size values rather than
            ' ts_myFont itself. The two agree once Accept rebuilds ts_myFont from those same
            ' values.
            gGiaoDien.AppearanceCaption.Font = New Font(ts_fontName, ts_fontsize, FontStyle.Bold)
            lblMG.Font = ts_myFont
            lblMT.Font = ts_myFont
            colorMtext.Font = ts_myFont
            colorMGrid.Font = ts_myFont
            lblFontName.Font = ts_myFont
            lblFontSize.Font = ts_myFont
            txtFontName.Font = ts_myFont
            txtFontSize.Font = ts_myFont
            chkSogan4d.Font = ts_myFont
            chkMoSophieu.Font = ts_myFont
            chkAnSophieu.Font = ts_myFont

            gReport.AppearanceCaption.Font = New Font(ts_fontName, ts_fontsize, FontStyle.Bold)
            lblTieude.Font = ts_myFont
            lblTenP.Font = ts_myFont
            lblBN.Font = ts_myFont
            lblDetail.Font = ts_myFont
            lblKL.Font = ts_myFont
            lblSogan.Font = ts_myFont
            lblBS.Font = ts_myFont
            colorTieuDe.Font = ts_myFont
            colorTenPhieu.Font = ts_myFont
            colorBN.Font = ts_myFont
            colorDetail.Font = ts_myFont
            colorKL.Font = ts_myFont
            colorSgan.Font = ts_myFont
            colorBS.Font = ts_myFont

            lblFontNamerp.Font = ts_myFont
            txtFontNamerp.Font = ts_myFont
            cmdChonrp.Font = ts_myFont
            lblFontSizerp.Font = ts_myFont
            txtFontSizerp.Font = ts_myFont
            lblRong.Font = ts_myFont
            lblCao.Font = ts_myFont
            txtRong.Font = ts_myFont
            txtCao.Font = ts_myFont
            chkSogan4d.Font = ts_myFont
            chkMoSophieu.Font = ts_myFont
            chkAnSophieu.Font = ts_myFont

            cmdChapNhan.Font = ts_myFont
            cmdThoat.Font = ts_myFont
        End If
        ' Runs whether or not the fonts changed, so the Accept button always sits 5 pixels left of
        ' the Exit button. For example, with cmdThoat.Left 300 and cmdChapNhan.Width 75, Left
        ' becomes 220.
        cmdChapNhan.Left = cmdThoat.Left - cmdChapNhan.Width - 5
    End Sub
    Private Sub frmCauHinh_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Styles the controls before filling them, so the values appear in the configured font.
        SetFont()
        ' Color.FromArgb throws ArgumentException if any stored component is outside 0 to 255, so
        ' every ts_ colour part must already be in that range when the form opens.
        colorMtext.Color = Color.FromArgb(ts_mauA, ts_mauR, ts_mauG, ts_mauB)
        colorMGrid.Color = Color.FromArgb(ts_maugA, ts_maugR, ts_maugG, ts_maugB)

        colorTieuDe.Color = Color.FromArgb(ts_colortieudeA, ts_colortieudeR, ts_colortieudeG, ts_colortieudeB)
        colorTenPhieu.Color = Color.FromArgb(ts_colortenphieuA, ts_colortenphieuR, ts_colortenphieuG, ts_colortenphieuB)
        colorBN.Color = Color.FromArgb(ts_colorbnA, ts_colorbnR, ts_colorbnG, ts_colorbnB)
        colorDetail.Color = Color.FromArgb(ts_colordetailA, ts_colordetailR, ts_colordetailG, ts_colordetailB)
        colorKL.Color = Color.FromArgb(ts_colorketluanA, ts_colorketluanR, ts_colorketluanG, ts_colorketluanB)
        colorSgan.Color = Color.FromArgb(ts_colorsoganA, ts_colorsoganR, ts_colorsoganG, ts_colorsoganB)
        colorBS.Color = Color.FromArgb(ts_colorbsA, ts_colorbsR, ts_colorbsG, ts_colorbsB)

        ' The numeric values become text in the current culture when assigned to Text. The
        ' existing comment in the Accept handler relies on this when it reads them back.
        txtFontName.Text = ts_fontName
        txtFontSize.Text = ts_fontsize
        txtFontNamerp.Text = ts_fontNamerp
        txtFontSizerp.Text = ts_fontsizerp
        txtRong.Text = ts_withimg
        txtCao.Text = ts_heightimg
        ' Only the value 1 checks the box; 0 and any other stored value leave it unchecked. Accept
        ' writes back just 1 or 0.
        If ts_sogan4d = 1 Then
            chkSogan4d.Checked = True
        Else
            chkSogan4d.Checked = False
        End If
        If ts_mosophieurp = 1 Then
            chkMoSophieu.Checked = True
        Else
            chkMoSophieu.Checked = False
        End If
        If ts_ansophieurp = 1 Then
            chkAnSophieu.Checked = True
        Else
            chkAnSophieu.Checked = False
        End If

    End Sub

    Private Sub cmdChapNhan_Click(sender As System.Object, e As System.EventArgs) Handles cmdChapNhan.Click
        ' The text colour is split into its four bytes and saved as four rows, colortexta to
        ' colortextb. Load rebuilds it from the same four values in A, R, G, B order.
        ts_mauA = colorMtext.Color.A
        ts_mauR = colorMtext.Color.R
        ts_mauG = colorMtext.Color.G
        ts_mauB = colorMtext.Color.B
        Dim sql As String
        Dim cls As New ClsDuLieu
        ' Each number is written as a Unicode string literal into gt. No value is quoted other
        ' than the two font names below, which can contain apostrophes.
        sql = "update tbl_config set gt=N'" & ts_mauA & "' where macf='colortexta'"
        cls.ExeCuteNonquery(sql)
        sql = "update tbl_config set gt=N'" & ts_mauR & "' where macf='colortextr'"
        cls.ExeCuteNonquery(sql)
        sql = "update tbl_config set gt=N'" & ts_mauG & "' where macf='colortextg'"
        cls.ExeCuteNonquery(sql)
        sql = "update tbl_config set gt=N'" & ts_mauB & "' where macf='colortextb'"
        cls.ExeCuteNonquery(sql)

        ts_maugA = colorMGrid.Color.A
        ts_maugR = colorMGrid.Color.R
        ts_maugG = colorMGrid.Color.G
        ts_maugB = colorMGrid.Color.B

        ts_colortieudeA = colorTieuDe.Color.A
        ts_colortieudeR = colorTieuDe.Color.R
        ts_colortieudeG = colorTieuDe.Color.G
        ts_colortieudeB = colorTieuDe.Color.B
        ts_colortenphieuA = colorTenPhieu.Color.A
        ts_colortenphieuR = colorTenPhieu.Color.R
        ts_colortenphieuG = colorTenPhieu.Color.G
        ts_colortenphieuB = colorTenPhieu.Color.B
        ts_colorbnA = colorBN.Color.A
        ts_colorbnR = colorBN.Color.R
        ts_colorbnG = colorBN.Color.G
        ts_colorbnB = colorBN.Color.B
        ts_colordetailA = colorDetail.Color.A
        ts_colordetailR = colorDetail.Color.R
        ts_colordetailG = colorDetail.Color.G
        ts_colordetailB = colorDetail.Color.B
        ts_colorketluanA = colorKL.Color.A
        ts_colorketluanR = colorKL.Color.R
        ts_colorketluanG = colorKL.Color.G
        ts_colorketluanB = colorKL.Color.B
        ts_colorsoganA = colorSgan.Color.A
        ts_colorsoganR = colorSgan.Color.R
        ts_colorsoganG = colorSgan.Color.G
        ts_colorsoganB = colorSgan.Color.B
        ts_colorbsA = colorBS.Color.A
        ts_colorbsR = colorBS.Color.R
        ts_colorbsG = colorBS.Color.G
        ts_colorbsB = colorBS.Color.B
        ' The grid colour reaches frmThamSo's focused row at once, before its rows are written.
        ' The other colours are only stored in ts_ values and tbl_config here.
        frmThamSo.GridView1.Appearance.FocusedRow.BackColor = Color.FromArgb(ts_maugA, ts_maugR, ts_maugG, ts_maugB)
        sql = "update tbl_config set gt=N'" & ts_maugA & "' where macf='colorgrida'"
        cls.ExeCuteNonquery(sql)
        sql = "update tbl_config set gt=N'" & ts_maugR & "' where macf='colorgridr'"
        cls.ExeCuteNonquery(sql)
        sql = "update tbl_config set gt=N'" & ts_maugG & "' where macf='colorgridg'"
        cls.ExeCuteNonquery(sql)
        sql = "update tbl_config set gt=N'" & ts_maugB & "' where macf='colorgridb'"
        cls.ExeCuteNonquery(sql)

        ' The seven report colours follow one pattern: four rows per colour, whose macf is the
        ' colour's key plus A, R, G or B.
        sql = "update tbl_config set gt=N'" & ts_colortieudeA & "' where macf='colortieudeA'"
        cls.ExeCuteNonquery(sql)
        sql = "update tbl_config set gt=N'" & ts_colortieudeR & "' where macf='colortieudeR'"
        cls.ExeCuteNonquery(sql)
        sql = "update tbl_config set gt=N'" & ts_colortieudeG & "' where macf='colortieudeG'"
        cls.ExeCuteNonquery(sql)
        sql = "update tbl_config set gt=N'" & ts_colortieudeB & "' where macf='colortieudeB'"
        cls.ExeCuteNonquery(sql)

        sql = "update tbl_config set gt=N'" & ts_colortenphieuA & "' where macf='colortenphieuA'"
        cls.ExeCuteNonquery(sql)
        sql = "update tbl_config set gt=N'" & ts_colortenphieuR & "' where macf='colortenphieuR'"
        cls.ExeCuteNonquery(sql)
        sql = "update tbl_config set gt=N'" & ts_colortenphieuG & "' where macf='colortenphieuG'"
        cls.ExeCuteNonquery(sql)
        sql = "update tbl_config set gt=N'" & ts_colortenphieuB & "' where macf='colortenphieuB'"
        cls.ExeCuteNonquery(sql)

        sql = "update tbl_config set gt=N'" & ts_colorbnA & "' where macf='colorbnA'"
        cls.ExeCuteNonquery(sql)
        sql = "update tbl_config set gt=N'" & ts_colorbnR & "' where macf='colorbnR'"
        cls.ExeCuteNonquery(sql)
        sql = "update tbl_config set gt=N'" & ts_colorbnG & "' where macf='colorbnG'"
        cls.ExeCuteNonquery(sql)
        sql = "update tbl_config set gt=N'" & ts_colorbnB & "' where macf='colorbnB'"
        cls.ExeCuteNonquery(sql)

        sql = "update tbl_config set gt=N'" & ts_colordetailA & "' where macf='colordetailA'"
        cls.ExeCuteNonquery(sql)
        sql = "update tbl_config set gt=N'" & ts_colordetailR & "' where macf='colordetailR'"
        cls.ExeCuteNonquery(sql)
        sql = "update tbl_config set gt=N'" & ts_colordetailG & "' where macf='colordetailG'"
        cls.ExeCuteNonquery(sql)
        sql = "update tbl_config set gt=N'" & ts_colordetailB & "' where macf='colordetailB'"
        cls.ExeCuteNonquery(sql)

        sql = "update tbl_config set gt=N'" & ts_colorketluanA & "' where macf='colorketluanA'"
        cls.ExeCuteNonquery(sql)
        sql = "update tbl_config set gt=N'" & ts_colorketluanR & "' where macf='colorketluanR'"
        cls.ExeCuteNonquery(sql)
        sql = "update tbl_config set gt=N'" & ts_colorketluanG & "' where macf='colorketluanG'"
        cls.ExeCuteNonquery(sql)
        sql = "update tbl_config set gt=N'" & ts_colorketluanB & "' where macf='colorketluanB'"
        cls.ExeCuteNonquery(sql)

        sql = "update tbl_config set gt=N'" & ts_colorsoganA & "' where macf='colorsoganA'"
        cls.ExeCuteNonquery(sql)
        sql = "update tbl_config set gt=N'" & ts_colorsoganR & "' where macf='colorsoganR'"
        cls.ExeCuteNonquery(sql)
        sql = "update tbl_config set gt=N'" & ts_colorsoganG & "' where macf='colorsoganG'"
        cls.ExeCuteNonquery(sql)
        sql = "update tbl_config set gt=N'" & ts_colorsoganB & "' where macf='colorsoganB'"
        cls.ExeCuteNonquery(sql)

        sql = "update tbl_config set gt=N'" & ts_colorbsA & "' where macf='colorbsA'"
        cls.ExeCuteNonquery(sql)
        sql = "update tbl_config set gt=N'" & ts_colorbsR & "' where macf='colorbsR'"
        cls.ExeCuteNonquery(sql)
        sql = "update tbl_config set gt=N'" & ts_colorbsG & "' where macf='colorbsG'"
        cls.ExeCuteNonquery(sql)
        sql = "update tbl_config set gt=N'" & ts_colorbsB & "' where macf='colorbsB'"
        cls.ExeCuteNonquery(sql)

        ' The font boxes are read-only and filled only by the font dialog, which writes the size
        ' in the machine's culture. CDbl reads it in that culture too, so "12,75" under a comma
        ' culture gives 12.75 as "12.75" does elsewhere; the whole-number size rounds it to 13.
        ts_fontName = txtFontName.Text
        ts_fontsize = CDbl(txtFontSize.Text)
        ' Doubling apostrophes keeps a name such as O'Brien inside the SQL literal as O''Brien.
        ' The stored and displayed value stays O'Brien.
        sql = "update tbl_config set gt=N'" & Replace(ts_fontName, "'", "''") & "' where macf='fontname'"
        cls.ExeCuteNonquery(sql)
        sql = "update tbl_config set gt=N'" & ts_fontsize & "' where macf='fontsize'"
        cls.ExeCuteNonquery(sql)
        ' Val reads leading digits with a period as the decimal point in any culture. So "120px"
        ' gives 120, and empty or non-numeric text gives 0, which is then saved.
        ts_withimg = Val(txtRong.Text)
        ts_heightimg = Val(txtCao.Text)
        sql = "update tbl_config set gt=N'" & ts_withimg & "' where macf='sizewith'"
        cls.ExeCuteNonquery(sql)
        sql = "update tbl_config set gt=N'" & ts_heightimg & "' where macf='sizeheight'"
        cls.ExeCuteNonquery(sql)

        ' The check boxes map to 1 or 0 flags, the same values Load tests for.
        If chkSogan4d.Checked = True Then
            ts_sogan4d = 1
        Else
            ts_sogan4d = 0
        End If
        If chkMoSophieu.Checked = True Then
            ts_mosophieurp = 1
        Else
            ts_mosophieurp = 0
        End If
        If chkAnSophieu.Checked = True Then
            ts_ansophieurp = 1
        Else
            ts_ansophieurp = 0
        End If
        sql = "update tbl_config set gt=N'" & ts_sogan4d & "' where macf='sogan4d'"
        cls.ExeCuteNonquery(sql)
        sql = "update tbl_config set gt=N'" & ts_mosophieurp & "' where macf='mosophieurp'"
        cls.ExeCuteNonquery(sql)
        sql = "update tbl_config set gt=N'" & ts_ansophieurp & "' where macf='ansophieurp'"
        cls.ExeCuteNonquery(sql)

        ' The report font is read and stored like the screen font. Its size also comes only from
        ' the font dialog through the read-only box.
        ts_fontNamerp = txtFontNamerp.Text
        ts_fontsizerp = CDbl(txtFontSizerp.Text)
        sql = "update tbl_config set gt=N'" & Replace(ts_fontNamerp, "'", "''") & "' where macf='fontNamerp'"
        cls.ExeCuteNonquery(sql)
        sql = "update tbl_config set gt=N'" & ts_fontsizerp & "' where macf='fontsizerp'"
        cls.ExeCuteNonquery(sql)

        ' New Font objects are built from the just-saved names and sizes. The SetFont calls below
        ' need them, since they apply ts_myFont rather than reading the text boxes.
        ts_myFont = New Font(ts_fontName, ts_fontsize, Drawing.FontStyle.Regular)
        ts_myFontrp = New Font(ts_fontNamerp, ts_fontsizerp, Drawing.FontStyle.Regular)


        ' Called only after every UPDATE and both Font objects are done, and before any form is
        ' restyled.
        cls.LoadConfig()
        ' Restyles this form and then frmThamSo and frmMain through their default instances, so
        ' open screens take the new font without reopening.
        SetFont()
        frmThamSo.SetFont()
        frmMain.setFont()
        MsgBox("Chập nhật thành công")

    End Sub

    Private Sub cmdThoat_Click(sender As System.Object, e As System.EventArgs) Handles cmdThoat.Click
        ' Closes without writing anything. Edits made since the last Accept are dropped, and the
        ' ts_ values keep whatever Accept last stored.
        Me.Close()
    End Sub

    Private Sub cmdChon_Click(sender As System.Object, e As System.EventArgs) Handles cmdChon.Click
        ' Seeding the dialog with the current screen font makes it open on that selection.
        ' FontDialog1 is shared with the report button, so each button seeds it first.
        FontDialog1.Font = ts_myFont
        ' The dialog result is ignored. On Cancel the Font property keeps the seeded font, so the
        ' boxes get the current name and size back unchanged.
        FontDialog1.ShowDialog()
        txtFontName.Text = FontDialog1.Font.Name
        ' Font.Size is in points, so a 9.75 pt choice yields 9.75 before it is turned into text
        ' for the box.
        txtFontSize.Text = Val(FontDialog1.Font.Size)

    End Sub

    Private Sub cmdChonrp_Click(sender As System.Object, e As System.EventArgs) Handles cmdChonrp.Click
        ' Same steps as the screen font button, but it starts from the report font and fills only
        ' the report font boxes, which Accept saves under fontNamerp and fontsizerp.
        FontDialog1.Font = ts_myFontrp
        FontDialog1.ShowDialog()
        txtFontNamerp.Text = FontDialog1.Font.Name
        txtFontSizerp.Text = Val(FontDialog1.Font.Size)
    End Sub

End Class
