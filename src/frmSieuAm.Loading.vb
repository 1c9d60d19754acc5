' Fills an ultrasound screen with patient details copied from frmDangKy, then either starts a new
' report from a template or reloads a saved report, chosen by ts_bienchon. Load fills the device,
' doctor and template lists first, because the "new" path reads the template code from cobMaMau.
' Both loaders replace the shared dt_adapter, dt_table and dt_view and rebind gv, so whichever ran
' last owns the grid. MoText, MoButton and XoaText switch and clear controls for each editing
' state, and TextRong checks the required fields.
Imports System.Data.SqlClient
Imports System.IO
Imports DevExpress.XtraEditors
Imports DevExpress.XtraReports.UI

Partial Public Class frmSieuAm
    Inherits System.Windows.Forms.Form

    Private WithEvents videoSource As AForge.Video.DirectShow.VideoCaptureDevice

    ''' <summary>
    ''' Locks or unlocks the doctor and template combos and the four report text boxes together;
    ''' patient fields are left alone.
    ''' </summary>
    Private Sub MoText(ByVal gt As Boolean)
        cobTenBS.Enabled = gt
        cobTenMau.Enabled = gt
        txtChandoan.Enabled = gt
        txtTaiKham.Enabled = gt
        txtKetLuan.Enabled = gt
        txtLoiDan.Enabled = gt
    End Sub

    ''' <summary>
    ''' Clears only the four report texts; combos, pictures and checkboxes keep their values.
    ''' </summary>
    Private Sub XoaText()
        txtChandoan.Text = ""
        txtTaiKham.Text = ""
        txtKetLuan.Text = ""
        txtLoiDan.Text = ""
    End Sub

    ''' <summary>
    ''' Takes one flag per button in parameter order; the single flag i drives both print buttons,
    ''' and h enables or disables everything inside TableLayoutPanel1 at once.
    ''' </summary>
    Private Sub MoButton(ByVal m As Boolean, ByVal l As Boolean, ByVal bq As Boolean, ByVal x As Boolean, ByVal s As Boolean, ByVal i As Boolean, ByVal c As Boolean, ByVal h As Boolean)
        cmdMoi.Enabled = m
        cmdLuu.Enabled = l
        cmdBoQua.Enabled = bq
        cmdXoa.Enabled = x
        cmdSua.Enabled = s
        cmdInMauNgang.Enabled = i
        cmdInMauDung.Enabled = i
        cmdChup.Enabled = c
        TableLayoutPanel1.Enabled = h
    End Sub
    ''' <summary>
    ''' Returns True when something is missing, meaning "do not save". It stops at the first gap in
    ''' this order, so with both doctor and conclusion empty only the doctor message shows; only the
    ''' two combos receive focus.
    ''' </summary>
    Private Function TextRong() As Boolean
        If cobTenBS.Text = "" Then
            MsgBox("Chưa chọn bác sĩ siêu âm")
            cobTenBS.Focus()
            Return True
        End If
        If cobTenMau.Text = "" Then
            MsgBox("Chưa chọn chỉ định siêu âm")
            cobTenMau.Focus()
            Return True
        End If
        If txtChandoan.Text = "" Then
            MsgBox("Chưa có chẩn đoán")
            Return True
        End If
        If txtKetLuan.Text = "" Then
            MsgBox("Chưa có kết luận siêu âm")
            Return True
        End If
        Return False
    End Function
    Private Sub LoadSieuAmMoi(ByVal masomau As String)
        Dim ds As New ClsDuLieu
        Dim sql As String
        ' Doubling quotes keeps the literal intact, so a code of A'1 is sent as 'A''1'; rows come
        ' back in stt order.
        sql = "select mamota as [Mã số], tenmota as [Mô tả], diengiai as [Diễn giải], sc as [Số cột] from tbl_chitietmausieuam where mamau='" & Replace(masomau, "'", "''") & "' order by stt"
        dt_adapter = New SqlDataAdapter(sql, connectstring)
        dt_table = New DataTable("tbl_chitietmausieuam")
        dt_adapter.Fill(dt_table)
        dt_view = New DataView(dt_table)
        gv.DataSource = dt_view
        ' Columns are addressed by position: the code column stays in the view but is hidden, and
        ' the fourth column keeps its default width.
        GridView1.Columns(0).Width = 50
        GridView1.Columns(1).Width = 250
        GridView1.Columns(2).Width = 400
        GridView1.Columns(0).Visible = False
        GridView1.Columns(0).OptionsFilter.AutoFilterCondition = DevExpress.XtraGrid.Columns.AutoFilterCondition.Contains
        GridView1.Columns(1).OptionsFilter.AutoFilterCondition = DevExpress.XtraGrid.Columns.AutoFilterCondition.Contains
        GridView1.Columns(2).OptionsFilter.AutoFilterCondition = DevExpress.XtraGrid.Columns.AutoFilterCondition.Contains
        sql = "select * from tbl_mausieuam where maso='" & Replace(masomau, "'", "''") & "'"
        Dim docket As SqlClient.SqlDataReader
        docket = ds.ExeCuteReader(sql)
        ' Columns 2 and 3 are read by position, so they depend on the column order of
        ' tbl_mausieuam and must hold non-NULL text for GetString. With no matching template row,
        ' both fields are cleared.
        If docket.Read Then
            txtKetLuan.Text = docket.GetString(2)
            txtLoiDan.Text = docket.GetString(3)
        Else
            txtKetLuan.Text = ""
            txtLoiDan.Text = ""
        End If
        docket.Close()
    End Sub
    ''' <summary>
    ''' The inner joins mean a slip whose doctor or template row no longer exists returns no row,
    ''' and every field then keeps whatever it showed before.
    ''' </summary>
    Private Sub LoadSieuAmCu(ByVal sophieu As String)
        Dim ds As New ClsDuLieu
        Dim sql As String
        sql = "SELECT bs.tenbs, m.ten, k.ketluan, k.loidan, k.hentaikham, k.hinh1, k.hinh2, k.hinh3, k.hinh4, k.chonhinh1, k.chonhinh2, k.chonhinh3, k.chonhinh4,k.chandoan FROM dbo.tbl_Phieusieuam AS k INNER JOIN dbo.tbl_BacSi AS bs ON k.mabs = bs.mabs INNER JOIN dbo.tbl_MauSieuAm AS m ON k.mamau = m.maso WHERE (k.sophieu = '" & Replace(sophieu, "'", "''") & "')"
        Dim docket As SqlClient.SqlDataReader
        docket = ds.ExeCuteReader(sql)
        If docket.Read Then
            cobTenBS.Text = docket.GetString(0)
            cobTenMau.Text = docket.GetString(1)
            txtKetLuan.Text = docket.GetString(2)
            txtLoiDan.Text = docket.GetString(3)
            txtTaiKham.Text = docket.GetString(4)
            txtChandoan.Text = docket.GetString(13)
            ' Image names are stored relative to ts_pathhinh; an empty name or a missing file
            ' leaves that picture box as it was.
            If Not docket.GetString(5) = "" Then
                If File.Exists(ts_pathhinh & "\" & docket.GetString(5)) Then
                    pHinh1.Image = AForge.Imaging.Image.FromFile(ts_pathhinh & "\" & docket.GetString(5))
                End If
            End If
            If Not docket.GetString(6) = "" Then
                If File.Exists(ts_pathhinh & "\" & docket.GetString(6)) Then
                    pHinh2.Image = AForge.Imaging.Image.FromFile(ts_pathhinh & "\" & docket.GetString(6))
                End If
            End If
            If Not docket.GetString(7) = "" Then
                If File.Exists(ts_pathhinh & "\" & docket.GetString(7)) Then
                    pHinh3.Image = AForge.Imaging.Image.FromFile(ts_pathhinh & "\" & docket.GetString(7))
                End If
            End If
            If Not docket.GetString(8) = "" Then
                If File.Exists(ts_pathhinh & "\" & docket.GetString(8)) Then
                    pHinh4.Image = AForge.Imaging.Image.FromFile(ts_pathhinh & "\" & docket.GetString(8))
                End If
            End If
            ' tenmau takes the template name just placed in the combo.
            tenmau = cobTenMau.Text
            ' A box is ticked only when the stored flag is 1 and its picture actually loaded; a
            ' flag of 1 with no image leaves the checkbox unchanged.
            If docket.GetValue(9) = 1 Then
                If Not pHinh1.Image Is Nothing Then chkChon1.Checked = True
            Else
                chkChon1.Checked = False
            End If
            If docket.GetValue(10) = 1 Then
                If Not pHinh2.Image Is Nothing Then chkChon2.Checked = True
            Else
                chkChon2.Checked = False
            End If
            If docket.GetValue(11) = 1 Then
                If Not pHinh3.Image Is Nothing Then chkChon3.Checked = True
            Else
                chkChon3.Checked = False
            End If
            If docket.GetValue(12) = 1 Then
                If Not pHinh4.Image Is Nothing Then chkChon4.Checked = True
            Else
                chkChon4.Checked = False
            End If
        End If
        ' The reader is closed before the detail query runs.
        docket.Close()
        ' Detail rows come from the slip's own copy, in the same layout as the template rows, so
        ' the grid setup below matches LoadSieuAmMoi.
        sql = "select mamota as [Mã số], tenmota as [Mô tả], diengiai as [Diễn giải], sc as [Số cột] from tbl_chitietphieusieuam where sophieu='" & Replace(sophieu, "'", "''") & "' order by stt"
        dt_adapter = New SqlDataAdapter(sql, connectstring)
        dt_table = New DataTable("tbl_chitietphieusieuam")
        dt_adapter.Fill(dt_table)
        dt_view = New DataView(dt_table)
        gv.DataSource = dt_view
        GridView1.Columns(0).Width = 50
        GridView1.Columns(1).Width = 250
        GridView1.Columns(2).Width = 400
        GridView1.Columns(0).Visible = False
        GridView1.Columns(0).OptionsFilter.AutoFilterCondition = DevExpress.XtraGrid.Columns.AutoFilterCondition.Contains
        GridView1.Columns(1).OptionsFilter.AutoFilterCondition = DevExpress.XtraGrid.Columns.AutoFilterCondition.Contains
        GridView1.Columns(2).OptionsFilter.AutoFilterCondition = DevExpress.XtraGrid.Columns.AutoFilterCondition.Contains
    End Sub

    ''' <summary>
    ''' Closing the form by any route, including Escape, passes through here.
    ''' </summary>
    Private Sub frmSieuAm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The camera is stopped whenever a device was found, even before its first frame shows.
        If Not camera Is Nothing Then camera.Stop()
    End Sub

    Private Sub frmSieuAm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Close()
        End If
    End Sub

    Private Sub frmSieuAm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtMaBN.Text = frmDangKy.txtMaBN.Text
        txtHoTen.Text = frmDangKy.txtHoTen.Text
        txtTuoi.Text = frmDangKy.txtTuoi.Text
        txtGT.Text = frmDangKy.cobGT.Text
        txtDiaChi.Text = frmDangKy.txtDiachi.Text
        txtDienThoai.Text = frmDangKy.txtDienThoai.Text
        LoadDevice()
        LoadBS()
        LoadMau()
        ' The two modes are tested separately; any other value of ts_bienchon leaves only the
        ' lists and patient fields filled.
        If ts_bienchon = "sieuammoi" Then
            cmdMoi_Click(sender, e)
            ' cobMaMau must already hold a code from LoadMau and cmdMoi_Click, or the grid comes
            ' back empty.
            LoadSieuAmMoi(cobMaMau.Text)
            ' ts_ngayin uses MM/dd/yyyy, while the day and month strings are zero-padded, so the
            ' 5th gives "05" and the 12th gives "12".
            ts_ngayin = Format(Now.Date, "MM/dd/yyyy")
            If Now.Date.Day >= 10 Then
                ngayin = Now.Date.Day()
            Else
                ngayin = "0" & Now.Date.Day()
            End If
            If Now.Date.Month >= 10 Then
                thangin = Now.Date.Month()
            Else
                thangin = "0" & Now.Date.Month()
            End If
            namin = Now.Date.Year()
        End If
        If ts_bienchon = "sieuamcu" Then
            txtSoPhieu.Text = frmDangKy.txtSP.Text
            txtNgayTH.Text = frmDangKy.dNgaylap.Text
            ' spcu keeps the slip number as loaded, before any edit made through cmdSua_Click.
            spcu = txtSoPhieu.Text
            LoadSieuAmCu(txtSoPhieu.Text)
            cmdSua_Click(sender, e)
        End If
        ' A missing image folder only triggers a warning; loading carries on.
        If Directory.Exists(ts_pathhinh) = False Then
            MsgBox("Đường dẫn lưu hình không tồn tại")
        End If
        ' FromArgb takes alpha, red, green and blue in that order from the four ts_maug settings.
        GridView1.Appearance.FocusedRow.BackColor = Color.FromArgb(ts_maugA, ts_maugR, ts_maugG, ts_maugB)
        SetFont()
    End Sub
End Class
