Imports System.Diagnostics
Imports System.IO
Imports System.Reflection
Imports wspeldedex

' frmMain's start: connection, database update, licence check, configuration and update check.
Public Class StartTests
    ''' <summary>
    ''' Runs the queries that check what frmMain's start did to the database.
    ''' </summary>
    Private ReadOnly cls As New ClsDuLieu

    ' Shows frmMain, whose Load is the start. With nothing registered it asks whether to register
    ' or try and opens the licence form; the test goes on behind the licence check from there,
    ' closing that form the way the program closes it when it does not end the program.
    Private Function Start(ByVal db As String, ParamArray answers As DialogResult()) As frmMain
        ' Written before Show, so the start reads server, database, login and password from this
        ' file, one per line, separated by vbCr.
        File.WriteAllText(Application.StartupPath & "\connect.txt", SqlServerName & vbCr & db & vbCr & Login & vbCr & Password)
        ' The answers are given in order to the questions the start asks; the first answers the
        ' register-or-try question.
        Dialogs.Reset(answers)
        Dim licence As Form = Nothing
        ' When the licence form appears, this action keeps it, records the number it shows, sets
        ' ts_dongform and closes it.
        Dialogs.FormActions(GetType(frmKichHoat)) = Sub(f)
                                                        licence = f
                                                        licenceNumber = CType(f, frmKichHoat).txtsodk.Text
                                                        ts_dongform = True
                                                        f.Close()
                                                    End Sub
        Dim main As New frmMain
        main.Show()
        ' An empty FormActions after Show shows the licence form did open and its action was
        ' taken.
        Assert.Empty(Dialogs.FormActions)
        licence.Dispose()
        Return main
    End Function

    Private licenceNumber As String

    Private Sub Leave(ByVal main As frmMain)
        ' Closing frmMain asks a question, which this queued No answers.
        Dialogs.Answers.Enqueue(DialogResult.No)
        main.Close()
        main.Dispose()
    End Sub

    <Fact>
    Public Sub TheStartUpdatesANewDatabaseOnceAndAsksForALicence()
        Dim db As String = NewDatabase(False)
        ' The first start on this database brings tbl_update to FileVersion 9 and fills the
        ' configuration, address and view tables.
        Leave(Start(db))
        Assert.Equal("Phần mềm chưa được đăng ký. Bạn có muốn đăng ký bản quyền hoặc chạy thử không?", Dialogs.Messages(0))
        Assert.Equal(DoiDonVi.GetCPUID(), licenceNumber)
        Assert.Equal("9", cls.ExeCuteScalar("select FileVersion from tbl_update"))
        Assert.NotEqual("0", cls.ExeCuteScalar("select count(*) from tbl_config"))
        Assert.NotEqual("0", cls.ExeCuteScalar("select count(*) from tbl_diachi"))
        Assert.NotEqual("0", cls.ExeCuteScalar("select count(*) from sys.views"))

        ' After tbl_config is emptied, a second start leaves it empty while the version stays 9,
        ' so the update does not run again.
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
        ' Yes chooses the trial. That question must be the only message, and the font and backup
        ' path set above must reach the globals and the window.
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

    ' Publishes a newer version on the vendor's host, runs a check that is answered Yes, and
    ' returns what the updater stand-in reported once the program had started it.
    Private Function Updater(ByVal check As Action) As String
        ' Leftovers from earlier runs are deleted, so a log that appears afterwards can only come
        ' from this run.
        Dim app As String = Application.StartupPath
        For Each f As String In {"\AutoUpdate.exe", "\temp\Valdetia Sonic.exe", "\temp\Valdetia sonic.exe", "\AutoUpdate.log"}
            File.Delete(app & f)
        Next
        ' As start.sh does: Mono starts app & "\AutoUpdate.exe" as app/AutoUpdate.exe.
        Process.Start("ln", "-sfn """ & app & "\AutoUpdate.exe"" """ & app & "/AutoUpdate.exe""").WaitForExit()
        Dim published As String = Path.Combine(VendorFolder, "Update", "Valdetia_sonic", "CheckUpdate.txt")
        File.WriteAllText(published, "9.0.0.1")
        Try
            check()
        Finally
            File.WriteAllText(published, "9.0.0.0")
        End Try
        ' Polls up to 100 times at 100 ms, about 10 seconds, for the updater's log. Nothing means
        ' no updater ran, which the failure tests assert.
        For i As Integer = 1 To 100
            If File.Exists(app & "\AutoUpdate.log") Then Return File.ReadAllText(app & "\AutoUpdate.log")
            Threading.Thread.Sleep(100)
        Next
        Return Nothing
    End Function

    <Fact>
    Public Sub YesToANewerVersionAtTheStartHandsItToTheUpdaterAndExits()
        Dim db As String = NewDatabase()
        Dim report As String = Updater(Sub()
                                           Try
                                               ' The first Yes answers the trial question and the
                                               ' second answers the update question, Messages(1).
                                               Start(db, DialogResult.Yes, DialogResult.Yes)
                                           Catch ex As ObjectDisposedException ' Mono: Show goes on after the Load that closed it
                                           End Try
                                           Application.DoEvents() ' takes the quit that Application.Exit posted for the main loop
                                       End Sub)
        Assert.Equal("Phần mềm đã có phiên bản mới, bạn muốn cập nhật không?", Dialogs.Messages(1))
        Assert.Contains("New version in place: Valdetia Sonic 9.0.0.1", report)
        ' Application.Exit closed the main window. Mono keeps it, disposed, among the open forms,
        ' where the process that it ends would not.
        Dim closed As Form = Application.OpenForms.OfType(Of frmMain)().Single(Function(f) f.IsDisposed)
        ' Remove is not public, so reflection takes the disposed window out of
        ' Application.OpenForms.
        GetType(FormCollection).GetMethod("Remove", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Application.OpenForms, {closed})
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

    <Fact>
    Public Sub YesToANewerVersionInTheAboutBoxHandsItToTheUpdaterAndExits()
        EnsureServers()
        BehindLicenceCheck()
        Dim main As frmMain = ShowMainWindow()
        Dim report As String = Updater(Sub()
                                           Dialogs.Reset(DialogResult.Yes)
                                           ' BeginInvoke posts the update check to the about box's
                                           ' message loop instead of running it inside the form
                                           ' action.
                                           Dialogs.FormActions(GetType(frmGioiThieu)) = Sub(f) f.BeginInvoke(New MethodInvoker(AddressOf CType(f, frmGioiThieu).cmdChekUpdate.PerformClick))
                                           main.SkinToolStripMenuItem.PerformClick()
                                       End Sub)
        Assert.Equal("Phiên bản mới đã tìm thấy, bạn muốn cập nhật không?", Dialogs.Messages(0))
        Assert.Contains("New version in place: Valdetia sonic 9.0.0.1", report)
        Assert.True(main.IsDisposed)
    End Sub

    ' The host stops serving the newer version once the program has fetched CheckUpdate.txt, so
    ' the download of the new version that follows fails (404).
    Private Sub WithdrawnAfterTheCheck()
        ' The fetched copy is deleted first, so a copy from an earlier check cannot trigger the
        ' withdrawal.
        Dim fetched As String = Application.StartupPath & "\CheckUpdate.txt"
        File.Delete(fetched)
        Dim withdraw As New System.Windows.Forms.Timer With {.Interval = 1}
        AddHandler withdraw.Tick, Sub()
                                      If Not File.Exists(fetched) OrElse File.ReadAllText(fetched) <> "9.0.0.1" Then Return
                                      withdraw.Dispose()
                                      File.Delete(Path.Combine(VendorFolder, "Update", "Valdetia_sonic", "CheckUpdate.txt"))
                                  End Sub
        withdraw.Start()
    End Sub

    <Fact>
    Public Sub AFailedUpdateDownloadAtTheStartStartsNoUpdater()
        Dim db As String = NewDatabase()
        Dim main As frmMain = Nothing
        Dim report As String = Updater(Sub()
                                           WithdrawnAfterTheCheck()
                                           ' Both answers are Yes, but the failed download must
                                           ' show a 404 message, start no updater and leave the
                                           ' main window open.
                                           main = Start(db, DialogResult.Yes, DialogResult.Yes)
                                       End Sub)
        Assert.Equal("Phần mềm đã có phiên bản mới, bạn muốn cập nhật không?", Dialogs.Messages(1))
        Assert.Contains("404", Dialogs.Messages(2))
        Assert.Null(report)
        Assert.False(main.IsDisposed)
        Leave(main)
    End Sub

    <Fact>
    Public Sub AFailedOrEmptyUpdateCheckInTheAboutBoxGoesNoFurther()
        EnsureServers()
        Dim published As String = Path.Combine(VendorFolder, "Update", "Valdetia_sonic", "CheckUpdate.txt")
        Using about As New frmGioiThieu
            about.Show()
            Try
                ' A missing CheckUpdate.txt gives one 404 message. An empty one is treated as no
                ' update.
                File.Delete(published)
                Dialogs.Reset()
                about.cmdChekUpdate.PerformClick()
                Assert.Single(Dialogs.Messages)
                Assert.Contains("404", Dialogs.Messages(0))

                File.WriteAllText(published, "")
                Dialogs.Reset()
                about.cmdChekUpdate.PerformClick()
                Assert.Equal({"Không tìm thấy bản cập nhật mới"}, Dialogs.Messages)
            Finally
                File.WriteAllText(published, "9.0.0.0")
            End Try

            ' The same withdrawal through the about box must also show 404, start no updater and
            ' keep the about box open.
            Dim report As String = Updater(Sub()
                                               Dialogs.Reset(DialogResult.Yes)
                                               WithdrawnAfterTheCheck()
                                               about.cmdChekUpdate.PerformClick()
                                           End Sub)
            Assert.Equal("Phiên bản mới đã tìm thấy, bạn muốn cập nhật không?", Dialogs.Messages(0))
            Assert.Contains("404", Dialogs.Messages(1))
            Assert.Null(report)
            Assert.False(about.IsDisposed)
        End Using
    End Sub
End Class
