Imports System.IO
Imports wspeldedex

' The licence form (frmKichHoat) as frmMain's Đăng ký bản quyền opens it: the vendor's licence
' service grants nothing, so registering is refused, and a request can be sent.
Public Class LicenceTests
    ''' <summary>
    ''' Sets up the state frmMain is in when it opens the licence form. It makes a database without
    ''' the update step and clears any licence. The registration key is this machine's CPU id.
    ''' ts_bienchon names frmMain as the caller, and ts_dongform is set to True before Show.
    ''' </summary>
    Private Function OpenFromMainMenu() As frmKichHoat
        NewDatabase(False)
        BehindLicenceCheck()
        ts_unkey = DoiDonVi.GetCPUID()
        ts_dongform = True : ts_bienchon = "frmMain"
        Dim f As New frmKichHoat
        ' Reset comes after the form is built and before Show, so Messages holds only the boxes
        ' the form raises from its load onwards.
        Dialogs.Reset()
        f.Show()
        Return f
    End Function

    <Fact>
    Public Sub RegisteringIsRefusedAndEmptyFieldsAreNamed()
        Using f As frmKichHoat = OpenFromMainMenu()
            Assert.Empty(Dialogs.Messages)
            Assert.Equal(DoiDonVi.GetCPUID(), f.txtsodk.Text)
            Assert.Equal("Không tìm thấy bản quyền", f.lblStrLoi.Text)
            ' Each save click is made with one field empty and is refused by a box naming that
            ' field, in the order licence number, name, address, phone. With every field filled,
            ' the made-up licence number is refused as invalid, so the form stays open and
            ' ts_banquyen stays False.
            f.txtsobq.Text = "" : f.cmdLuu.PerformClick()
            f.txtsobq.Text = "AAAA-BBBB-CCCC-DDDD-EEEE" : f.txtTenKH.Text = "" : f.cmdLuu.PerformClick()
            f.txtTenKH.Text = "Phòng khám A" : f.txtDiaChi.Text = "" : f.cmdLuu.PerformClick()
            f.txtDiaChi.Text = "Hà Nội" : f.txtDienthoai.Text = "" : f.cmdLuu.PerformClick()
            f.txtDienthoai.Text = "0900000000" : f.cmdLuu.PerformClick()
            Assert.Equal({"Chưa có số bản quyền", "Chưa có tên khách hàng", "Chưa có địa chỉ khách hàng",
                          "Chưa có số điện thoại khách hàng", "Số bản quyền không hợp lệ"}, Dialogs.Messages)
            Assert.True(f.Visible)
            Assert.False(ts_banquyen)
        End Using
    End Sub

    <Fact>
    Public Sub ATrialRequestReachesTheVendorAndClosingAsksToLeave()
        Dim log As String = Path.Combine(VendorFolder, "Guiyeucau.log")
        File.Delete(log)
        Using f As frmKichHoat = OpenFromMainMenu()
            f.chkDT.Checked = True
            f.txtTenKH.Text = "Phòng khám B" : f.txtDiaChi.Text = "Huế" : f.txtDienthoai.Text = "0911111111"
            f.cmdGuiYC.PerformClick()
            Assert.StartsWith("Yêu cầu của khách hàng được gửi đến", Dialogs.LastMessage)
            Dim sent As String = File.ReadAllText(log)
            Assert.Contains(DoiDonVi.GetCPUID(), sent)
            Assert.Contains("Phòng khám B", sent)

            ' With ts_bienchon cleared, closing asks whether to leave the program, and the queued
            ' No keeps the form visible.
            ts_bienchon = ""
            Dialogs.Reset(DialogResult.No)
            f.cmdThoat.PerformClick()
            Assert.Equal("Anh (chị) có muốn thoát chương trình không? (Y/N)", Dialogs.LastMessage)
            Assert.True(f.Visible)
            ' Set back to True, as OpenFromMainMenu left it, before the Using block disposes the
            ' form.
            ts_dongform = True
        End Using
    End Sub
End Class
