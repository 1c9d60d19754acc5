' Handles this form's setup and editing-state work. It applies the configured font across the
' form, and fills two pairs of parallel combo boxes, doctors and templates, from the database. It
' also starts a DirectShow video device whose frames feed both the live preview pHinh and the
' latest-frame bitmap bmp, and it switches between the new-record and cancel states. LoadDevice
' must run before cmdViewHinh_Click, because that handler uses camera and videoDevices without
' creating them first. cmdMoi_Click sets moi, and cmdBoQua_Click reads moi to decide whether it is
' cancelling a new slip or an edit. In both cases cmdBoQua_Click reloads the slip held in spcu.
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.Utils
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraPrintingLinks
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors
Imports DevExpress.Export
Imports System.Drawing.Printing
Imports System.Drawing.Imaging
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base.ViewInfo
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Views.BandedGrid.ViewInfo
Imports DevExpress.XtraGrid.Views.Card
Imports DevExpress.XtraGrid.Views.Card.ViewInfo
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports System.Text
Imports AForge
Imports AForge.Video
Imports System.Drawing.Drawing2D
Imports AForge.Video.DirectShow

Partial Public Class frmSieuAm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Does nothing unless ts_myFont has a non-empty name, so the designer fonts stay in place when
    ''' no font is configured; every caption, editor, button and grid appearance below is then set
    ''' to that font.
    ''' </summary>
    Private Sub SetFont()
        If ts_myFont.Name <> "" Then
            Me.Font = ts_myFont
            LayoutControlItem5.AppearanceItemCaption.Font = ts_myFont
            LayoutControlItem7.AppearanceItemCaption.Font = ts_myFont
            LayoutControlItem13.AppearanceItemCaption.Font = ts_myFont
            LayoutControlItem8.AppearanceItemCaption.Font = ts_myFont
            LayoutControlItem10.AppearanceItemCaption.Font = ts_myFont
            LayoutControlItem11.AppearanceItemCaption.Font = ts_myFont
            LayoutControlItem9.AppearanceItemCaption.Font = ts_myFont
            LayoutControlItem2.AppearanceItemCaption.Font = ts_myFont
            LayoutControlItem3.AppearanceItemCaption.Font = ts_myFont
            LayoutControlItem4.AppearanceItemCaption.Font = ts_myFont
            LayoutControlItem14.AppearanceItemCaption.Font = ts_myFont
            txtMaBN.Font = ts_myFont
            txtHoTen.Font = ts_myFont
            txtTuoi.Font = ts_myFont
            txtGT.Font = ts_myFont
            txtDiaChi.Font = ts_myFont
            txtDienThoai.Font = ts_myFont
            cobTenBS.Font = ts_myFont
            cobMaBS.Font = ts_myFont
            cobMaMau.Font = ts_myFont
            cobTenMau.Font = ts_myFont
            txtChandoan.Font = ts_myFont
            txtKetLuan.Font = ts_myFont
            txtLoiDan.Font = ts_myFont
            txtTaiKham.Font = ts_myFont
            ' DevExpress editors keep separate appearances for the normal, disabled, focused and
            ' read-only states, so all four are set; otherwise the font would change when MoText
            ' toggles the editors.
            txtMaBN.Properties.Appearance.Font = ts_myFont
            txtMaBN.Properties.AppearanceDisabled.Font = ts_myFont
            txtMaBN.Properties.AppearanceFocused.Font = ts_myFont
            txtMaBN.Properties.AppearanceReadOnly.Font = ts_myFont

            txtHoTen.Properties.Appearance.Font = ts_myFont
            txtHoTen.Properties.AppearanceDisabled.Font = ts_myFont
            txtHoTen.Properties.AppearanceFocused.Font = ts_myFont
            txtHoTen.Properties.AppearanceReadOnly.Font = ts_myFont

            txtTuoi.Properties.Appearance.Font = ts_myFont
            txtTuoi.Properties.AppearanceDisabled.Font = ts_myFont
            txtTuoi.Properties.AppearanceFocused.Font = ts_myFont
            txtTuoi.Properties.AppearanceReadOnly.Font = ts_myFont

            txtGT.Properties.Appearance.Font = ts_myFont
            txtGT.Properties.AppearanceDisabled.Font = ts_myFont
            txtGT.Properties.AppearanceFocused.Font = ts_myFont
            txtGT.Properties.AppearanceReadOnly.Font = ts_myFont

            txtDiaChi.Properties.Appearance.Font = ts_myFont
            txtDiaChi.Properties.AppearanceDisabled.Font = ts_myFont
            txtDiaChi.Properties.AppearanceFocused.Font = ts_myFont
            txtDiaChi.Properties.AppearanceReadOnly.Font = ts_myFont

            txtDienThoai.Properties.Appearance.Font = ts_myFont
            txtDienThoai.Properties.AppearanceDisabled.Font = ts_myFont
            txtDienThoai.Properties.AppearanceFocused.Font = ts_myFont
            txtDienThoai.Properties.AppearanceReadOnly.Font = ts_myFont

            txtKetLuan.Properties.Appearance.Font = ts_myFont
            txtKetLuan.Properties.AppearanceDisabled.Font = ts_myFont
            txtKetLuan.Properties.AppearanceFocused.Font = ts_myFont
            txtKetLuan.Properties.AppearanceReadOnly.Font = ts_myFont

            txtLoiDan.Properties.Appearance.Font = ts_myFont
            txtLoiDan.Properties.AppearanceDisabled.Font = ts_myFont
            txtLoiDan.Properties.AppearanceFocused.Font = ts_myFont
            txtLoiDan.Properties.AppearanceReadOnly.Font = ts_myFont

            txtTaiKham.Properties.Appearance.Font = ts_myFont
            txtTaiKham.Properties.AppearanceDisabled.Font = ts_myFont
            txtTaiKham.Properties.AppearanceFocused.Font = ts_myFont
            txtTaiKham.Properties.AppearanceReadOnly.Font = ts_myFont

            lblSoPhieu.AppearanceItemCaption.Font = ts_myFont
            lblNgayTH.AppearanceItemCaption.Font = ts_myFont
            txtSoPhieu.Font = ts_myFont
            txtNgayTH.Font = ts_myFont

            cmdMoi.Font = ts_myFont
            cmdLuu.Font = ts_myFont
            cmdBoQua.Font = ts_myFont
            cmdInMauNgang.Font = ts_myFont
            cmdInMauDung.Font = ts_myFont
            cmdXoa.Font = ts_myFont
            cmdSua.Font = ts_myFont
            cmdThoat.Font = ts_myFont
            ' Each button is placed at the previous button's Left plus its Width, so the row sits
            ' edge to edge in this order with cmdMoi as the anchor. For example, cmdMoi at 0 with
            ' width 80 puts cmdLuu at 80, and a 90-wide cmdLuu puts cmdBoQua at 170.
            cmdLuu.Left = cmdMoi.Left + cmdMoi.Width
            cmdBoQua.Left = cmdLuu.Left + cmdLuu.Width
            cmdInMauNgang.Left = cmdBoQua.Left + cmdBoQua.Width
            cmdInMauDung.Left = cmdInMauNgang.Left + cmdInMauNgang.Width
            cmdXoa.Left = cmdInMauDung.Left + cmdInMauDung.Width
            cmdSua.Left = cmdXoa.Left + cmdXoa.Width
            cmdThoat.Left = cmdSua.Left + cmdSua.Width

            GridView1.Appearance.HeaderPanel.Font = ts_myFont
            GridView1.Appearance.Row.Font = ts_myFont
            ' The focused and selected rows use a bold font rebuilt from ts_fontName one point
            ' smaller than ts_fontsize, so a 10-point setting gives 9-point bold, not ts_myFont
            ' itself.
            GridView1.Appearance.HideSelectionRow.Font = New Font(ts_fontName, ts_fontsize - 1, FontStyle.Bold)
            GridView1.Appearance.FocusedCell.Font = New Font(ts_fontName, ts_fontsize - 1, FontStyle.Bold)
            GridView1.Appearance.FocusedRow.Font = New Font(ts_fontName, ts_fontsize - 1, FontStyle.Bold)

            cmdChup.Font = New Font(ts_fontName, ts_fontsize - 1, FontStyle.Regular)
            cobThietBi.Font = New Font(ts_fontName, ts_fontsize - 1, FontStyle.Regular)
            cmdViewHinh.Font = New Font(ts_fontName, ts_fontsize - 1, FontStyle.Regular)

            ' The device combo takes the panel width left over after both side margins and the two
            ' buttons. For example, a 400-wide panel with margin 5 and buttons 60 and 70 gives
            ' 400-10-60-70 = 260, and the combo then sits between cmdChup and cmdViewHinh.
            cobThietBi.Width = PanelControl14.Width - PanelControl14.Margin.Left * 2 - cmdChup.Width - cmdViewHinh.Width
            cobThietBi.Left = cmdChup.Left + cmdChup.Width
            cmdViewHinh.Left = cobThietBi.Left + cobThietBi.Width
            chkChon1.Font = ts_myFont
            chkChon2.Font = ts_myFont
            chkChon3.Font = ts_myFont
            chkChon4.Font = ts_myFont
            cmdXoa1.Font = ts_myFont
            cmdXoa2.Font = ts_myFont
            cmdXoa3.Font = ts_myFont
            cmdXoa4.Font = ts_myFont
        End If
    End Sub
    'load bs từ database
    Private Sub LoadBS()
        ' Adds code and name from the same row to cobMaBS and cobTenBS together, so index i in one
        ' list matches index i in the other. Both lists are cleared first, which makes repeated
        ' calls safe from duplicates.
        Dim dsbs As ClsDuLieu = New ClsDuLieu
        Dim sql As String = "select mabs, tenbs from tbl_bacsi"
        Dim bs As SqlDataReader

        bs = dsbs.ExeCuteReader(sql)
        cobTenBS.Items.Clear()
        cobMaBS.Items.Clear()

        ' GetString requires both columns to be non-null strings; a NULL value raises an exception
        ' before the reader is closed.
        While bs.Read()
            cobMaBS.Items.Add(bs.GetString(0))
            cobTenBS.Items.Add(bs.GetString(1))
        End While
        bs.Close()
        ' Selects the first doctor only when at least one row came back; with no rows, the combo
        ' text is left as it was.
        If cobTenBS.Items.Count > 0 Then
            cobTenBS.Text = cobTenBS.Items(0)
        End If
    End Sub
    ''' <summary>
    ''' Follows the same pattern as LoadBS for templates, keeping cobMaMau and cobTenMau aligned by
    ''' index and ordered by stt, and preselecting the first template name.
    ''' </summary>
    Private Sub LoadMau()
        Dim dsmau As ClsDuLieu = New ClsDuLieu
        Dim sql As String = "select maso, ten from tbl_mausieuam order by stt"
        Dim mausa As SqlDataReader

        mausa = dsmau.ExeCuteReader(sql)
        cobTenMau.Items.Clear()
        cobMaMau.Items.Clear()

        While mausa.Read()
            cobMaMau.Items.Add(mausa.GetString(0))
            cobTenMau.Items.Add(mausa.GetString(1))
        End While
        mausa.Close()
        If cobTenMau.Items.Count > 0 Then
            cobTenMau.Text = cobTenMau.Items(0)
        End If
    End Sub

    ''' <summary>
    ''' The capture device raises this for every frame on its own thread, so bmp and pHinh are set
    ''' on the UI thread. bmp therefore always holds the latest frame, replaced up to the rate
    ''' requested in LoadDevice.
    ''' </summary>
    Private Sub captured(ByVal sender As Object, ByVal e As NewFrameEventArgs)

        ' A frame that comes once the form's window is gone has nowhere to go and is dropped.
        If Not IsHandleCreated Then Exit Sub
        ' Two independent clones are taken so that bmp, kept for capture, and the preview image
        ' can each be disposed on their own without affecting the other; neither depends on
        ' e.Frame after the handler returns.
        Dim anh As Bitmap = CType(e.Frame.Clone(), Bitmap)
        Dim xem As Bitmap = CType(e.Frame.Clone(), Bitmap)
        ' BeginInvoke does not wait, so camera.Stop on the UI thread cannot deadlock with a frame.
        ' The frames replaced are disposed, except a preview that cmdChup put into a slot.
        Me.BeginInvoke(New Action(Sub()
                                      Dim cu As Image = pHinh.Image
                                      If bmp IsNot Nothing Then bmp.Dispose()
                                      bmp = anh
                                      pHinh.Image = xem
                                      If cu IsNot Nothing AndAlso cu IsNot pHinh1.Image AndAlso cu IsNot pHinh2.Image AndAlso cu IsNot pHinh3.Image AndAlso cu IsNot pHinh4.Image Then cu.Dispose()
                                  End Sub))

    End Sub

    ''' <summary>
    ''' Lists every DirectShow video input as "n : name" with n starting at 1, while videoDevices is
    ''' indexed from 0, so the combo's SelectedIndex maps straight to videoDevices.
    ''' </summary>
    Private Sub LoadDevice()
        videoDevices = New FilterInfoCollection(FilterCategory.VideoInputDevice)
        If videoDevices.Count = 0 Then
            MsgBox("Không tìm thấy thiết bị ghi hình")
        Else
            For idx As Integer = 1 To videoDevices.Count
                Dim name As String = CStr(idx) & " " & ": " & videoDevices(idx - 1).Name
                cobThietBi.Items.Add(name)
            Next idx
            If cobThietBi.Items.Count > 0 Then
                cobThietBi.Text = cobThietBi.Items(0)
                ' Setting Text to the first item selects index 0, so the first device found is
                ' opened, hooked to captured and started.
                camera = New VideoCaptureDevice(videoDevices(cobThietBi.SelectedIndex).MonikerString)
                AddHandler camera.NewFrame, New NewFrameEventHandler(AddressOf captured)
                ' These rates are requests to the driver. cmdViewHinh_Click does not repeat them,
                ' so a device reopened there runs at its own default frame rate and size.
                camera.DesiredFrameRate = 30
                camera.DesiredFrameSize = New Size(640, 480)
                camera.Start()
            Else
                MsgBox("Không tìm thấy thiết bị ghi hình")
            End If
        End If

    End Sub

    ''' <summary>
    ''' Stops the current device, opens the one now selected in cobThietBi, starts it and then shows
    ''' its settings dialog. It only acts when the combo has text, which LoadDevice provides only
    ''' after creating camera.
    ''' </summary>
    Private Sub cmdViewHinh_Click(sender As Object, e As EventArgs) Handles cmdViewHinh.Click
        If cobThietBi.Text <> "" Then
            If camera.IsRunning Then
                camera.Stop()
            End If
            ' Creates a new device object each time and attaches captured to it; the previous
            ' object is only stopped, and its handler is left attached.
            camera = New VideoCaptureDevice(videoDevices(cobThietBi.SelectedIndex).MonikerString)
            AddHandler camera.NewFrame, New NewFrameEventHandler(AddressOf captured)
            camera.Start()

            ' Devices that expose a crossbar get the crossbar page for choosing the video input;
            ' other devices get their own property page. IntPtr.Zero means the dialog has no owner
            ' window.
            If camera.CheckIfCrossbarAvailable() Then
                camera.DisplayCrossbarPropertyPage(IntPtr.Zero)
            Else
                camera.DisplayPropertyPage(IntPtr.Zero)
            End If
        Else
            MsgBox("Chưa chọn thiết bị bắt hình")
        End If
    End Sub

    ''' <summary>
    ''' Enables and clears the inputs first, then sets the button states, so the new slip starts
    ''' empty.
    ''' </summary>
    Private Sub cmdMoi_Click(sender As Object, e As EventArgs) Handles cmdMoi.Click
        MoText(True)
        XoaText()
        MoButton(False, True, True, False, False, False, True, True)
        Dim db As ClsDuLieu = New ClsDuLieu

        ' The slip number comes from NextId2 over tbl_phieusieuam.sophieu and is shown before
        ' anything is saved; the date is today in dd/MM/yyyy form.
        txtSoPhieu.Text = db.NextId2("tbl_phieusieuam", "sophieu")
        txtNgayTH.Text = Format(Now.Date, "dd/MM/yyyy")

        ' Fills the grid from the currently selected template code, leaving only column 2 editable
        ' so that the first two columns stay fixed.
        LoadSieuAmMoi(cobMaMau.Text)
        GridView1.Columns(0).OptionsColumn.AllowEdit = False
        GridView1.Columns(1).OptionsColumn.AllowEdit = False
        GridView1.Columns(2).OptionsColumn.AllowEdit = True
        cobTenBS.Focus()
        ' moi = True marks the new-slip state that cmdBoQua_Click checks when the user cancels.
        moi = True
        sua = False
    End Sub

    ''' <summary>
    ''' Disables and clears the inputs, then restores the last slip, spcu, whether a new slip or an
    ''' edit was being cancelled.
    ''' </summary>
    Private Sub cmdBoQua_Click(sender As Object, e As EventArgs) Handles cmdBoQua.Click
        MoText(False)
        XoaText()
        If moi Then
            ' Cancelling a new slip puts back the previous slip number. The enabled buttons then
            ' depend on whether one existed: with no earlier slip in spcu, only the first button
            ' stays enabled.
            txtSoPhieu.Text = spcu
            txtNgayTH.Text = ""

            If txtSoPhieu.Text <> "" Then
                MoButton(True, False, False, True, True, True, False, False)
            Else : MoButton(True, False, False, False, False, False, False, False)
            End If
            moi = False
        Else
            ' Cancelling an edit resets tenmau to the combo's current text and clears sua.
            tenmau = cobTenMau.Text
            MoButton(True, False, False, True, True, True, False, False)
            sua = False
        End If
        ' Reloads the saved slip and makes all three grid columns read-only again, undoing the
        ' editable column set in cmdMoi_Click.
        LoadSieuAmCu(spcu)
        GridView1.Columns(0).OptionsColumn.AllowEdit = False
        GridView1.Columns(1).OptionsColumn.AllowEdit = False
        GridView1.Columns(2).OptionsColumn.AllowEdit = False
    End Sub

End Class
