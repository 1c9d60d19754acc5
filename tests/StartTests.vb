Imports System.IO
Imports System.Reflection
Imports wspeldedex

' frmMain's start: connection, database update, licence check, configuration and update check.
Public Class StartTests
    Private ReadOnly cls As New ClsDuLieu

    ' Shows frmMain, whose Load is the start. With nothing registered it asks whether to register
    ' or try and opens the licence form; the test goes on behind the licence check from there,
    ' closing that form the way the program closes it when it does not end the program.
    Private Function Start(ByVal db As String, ParamArray answers As DialogResult()) As frmMain
        File.WriteAllText(Application.StartupPath & "\connect.txt", SqlServerName & vbCr & db & vbCr & Login & vbCr & Password)
        Dialogs.Reset(answers)
        Dim licence As Form = Nothing
        Dialogs.FormActions(GetType(frmKichHoat)) = Sub(f)
                                                        licence = f
                                                        licenceNumber = CType(f, frmKichHoat).txtsodk.Text
                                                        ts_dongform = True
                                                        f.Close()
                                                    End Sub
        Dim main As New frmMain
        main.Show()
        Assert.Empty(Dialogs.FormActions)
        licence.Dispose()
        Return main
    End Function

    Private licenceNumber As String

    Private Sub Leave(ByVal main As frmMain)
        Dialogs.Answers.Enqueue(DialogResult.No)
        main.Close()
        main.Dispose()
    End Sub

    <Fact>
    Public Sub TheStartUpdatesANewDatabaseOnceAndAsksForALicence()
        Dim db As String = NewDatabase(False)
        Leave(Start(db))
        Assert.Equal("Phần mềm chưa được đăng ký. Bạn có muốn đăng ký bản quyền hoặc chạy thử không?", Dialogs.Messages(0))
        Assert.Equal(DoiDonVi.GetCPUID(), licenceNumber)
        Assert.Equal("9", cls.ExeCuteScalar("select FileVersion from tbl_update"))
        Assert.NotEqual("0", cls.ExeCuteScalar("select count(*) from tbl_config"))
        Assert.NotEqual("0", cls.ExeCuteScalar("select count(*) from tbl_diachi"))
        Assert.NotEqual("0", cls.ExeCuteScalar("select count(*) from sys.views"))

        cls.ExeCuteNonquery("delete tbl_config")
        Leave(Start(db))
        Assert.Equal("9", cls.ExeCuteScalar("select FileVersion from tbl_update"))
        Assert.Equal("0", cls.ExeCuteScalar("select count(*) from tbl_config"))
    End Sub

    <Fact>
    Public Sub TheStartLoadsTheConfigurationAndShowsTheTrialInTheStatusBar()
        Dim db As String = NewDatabase()
        cls.ExeCuteNonquery("update tbl_config set gt='Tahoma' where macf='fontname'")
        cls.ExeCuteNonquery("update tbl_Thamso set giatri=N'/tmp/x' where mats='pathsaoluu'")
        Dim main As frmMain = Start(db, DialogResult.Yes)
        Assert.Single(Dialogs.Messages)
        Assert.Equal("Tahoma", ts_fontName)
        Assert.Same(ts_myFont, main.Font)
        Assert.Equal("/tmp/x", ts_pathsaoluu)
        Assert.Equal("Bản dùng thử", main.StatusStrip1.Items(2).Text)
        Assert.Equal("Hạn dùng: 0", main.StatusStrip1.Items(4).Text)
        Assert.Equal(Color.DarkRed, main.StatusStrip1.Items(4).BackColor)
        Leave(main)
    End Sub

    <Fact>
    Public Sub TheUpdateCheckOffersANewerVersionOnly()
        Dim db As String = NewDatabase()
        Dim published As String = Path.Combine(VendorFolder, "Update", "Valdetia_sonic", "CheckUpdate.txt")
        File.WriteAllText(published, "9.0.0.1")
        Try
            Leave(Start(db, DialogResult.Yes, DialogResult.No))
            Assert.Equal("Phần mềm đã có phiên bản mới, bạn muốn cập nhật không?", Dialogs.Messages(1))
        Finally
            File.WriteAllText(published, "9.0.0.0")
        End Try
    End Sub

    <Fact>
    Public Sub TheAboutBoxChecksForUpdates()
        EnsureServers()
        Using about As New frmGioiThieu
            about.Show()
            Dialogs.Reset()
            about.cmdChekUpdate.PerformClick()
            Assert.Equal({"Không tìm thấy bản cập nhật mới"}, Dialogs.Messages)
            Assert.Equal("Version: 9.0.0.0", about.LabelVersion.Text)
        End Using
    End Sub
End Class
