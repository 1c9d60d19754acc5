Imports System.IO
Imports System.Reflection
Imports wspeldedex

' Backup on leaving frmMain and restore through frmCauHinhKetNoi's Phục hồi (frmPhucHoi).
Public Class BackupTests
    ''' <summary>
    ''' The prompt frmMain shows when it is left. LeaveMain asserts it as the first recorded message
    ''' for every answer, so new wording in frmMain must be copied here.
    ''' </summary>
    Private Const Question As String = "Thoát khỏi chương trình. Anh (chị) muốn sao lưu dữ liệu không? (Y/N)"
    Private ReadOnly cls As New ClsDuLieu

    ' A new database whose pathsaoluu names a folder of this test (made when wanted), read by DocThamSo.
    Private Function NewDatabaseWithBackupFolder(ByVal make As Boolean) As String
        Dim folder As String = Path.Combine(Root, "saoluu-" & NewDatabase())
        If make Then Directory.CreateDirectory(folder)
        cls.ExeCuteNonquery("update tbl_Thamso set giatri=N'" & folder & "' where mats='pathsaoluu'")
        cls.DocThamSo()
        Return folder
    End Function

    ' The backups the server wrote for that folder: "<folder>\<time>.bak", one file name under Mono.
    Private Function Backups(ByVal folder As String) As String()
        ' Under Mono a backslash is no separator, so for folder Root/saoluu-X the server writes
        ' Root/'saoluu-X\<time>.bak'. The search therefore runs in Root with the folder name and
        ' backslash as a prefix, and never looks inside the folder itself.
        Return Directory.GetFiles(Path.GetDirectoryName(folder), Path.GetFileName(folder) & "\*.bak")
    End Function

    ' Leaves the main window by its Kết thúc menu, answering the backup question; True when it closed.
    ' The window's handle is made without Load, which would run the whole start.
    Private Function LeaveMain(ByVal answer As DialogResult) As Boolean
        ' Reset sets the answer the next box returns and empties Messages, so Messages(0) below is
        ' this leave's question.
        Dialogs.Reset(answer)
        Using f As New frmMain
            Dim closed As Boolean = False
            ' Return reads closed before the Using disposes the form, so only a real close counts;
            ' with Cancel the form stays open and the result is False.
            AddHandler f.FormClosed, Sub() closed = True
            ' Without a handle the close would go through without asking, and Messages(0) would
            ' not exist.
            Dim h As IntPtr = f.Handle
            f.mnKetThuc.PerformClick()
            Assert.Equal(Question, Dialogs.Messages(0))
            Return closed
        End Using
    End Function

    ' Opens frmCauHinhKetNoi, clicks Phục hồi and, once the frmPhucHoi it shows is up, does the work there.
    Private Sub InPhucHoi(ByVal work As Action(Of frmPhucHoi))
        ' Shown is hooked on the default instance before the click. The frmPhucHoi that cmdPhucHoi
        ' shows must be this same object for work to run.
        Dim p As frmPhucHoi = Global.wspeldedex.My.MyProject.Forms.frmPhucHoi, failure As Exception = Nothing
        ' BeginInvoke runs the work after Shown has returned, with the form up. p is closed
        ' afterwards even when the work failed, so the click that showed it can finish.
        AddHandler p.Shown, Sub() p.BeginInvoke(Sub()
                                                    Try
                                                        work(p)
                                                    Catch ex As Exception
                                                        ' The exception is kept here instead of escaping
                                                        ' into the message loop, and is rethrown once both
                                                        ' forms are closed and p is disposed.
                                                        failure = ex
                                                    End Try
                                                    p.Close()
                                                End Sub)
        Using k As New frmCauHinhKetNoi
            k.Show()
            k.cmdPhucHoi.PerformClick()
            ts_dongform = True : k.Close()
        End Using
        p.Dispose()
        If failure IsNot Nothing Then Throw failure
    End Sub

    ' Clicks the path box's button and picks the file in the program's OpenFileDialog.
    Private Sub PickBackup(ByVal f As frmPhucHoi, ByVal file As String)
        ' FormActions runs this when a form of CommonDialog's non-public DialogForm type appears,
        ' the window OpenFileDialog1 runs in. Its owner field leads to the FileDialog, whose name
        ' box and open button are used as a user would use them.
        Dim formType As Type = GetType(CommonDialog).GetNestedType("DialogForm", BindingFlags.NonPublic)
        Dialogs.FormActions(formType) = Sub(d)
                                            Dim dlg As Object = formType.GetField("owner", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(d)
                                            CType(GetType(FileDialog).GetField("fileNameComboBox", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(dlg), ComboBox).Text = file
                                            CType(GetType(FileDialog).GetField("openSaveButton", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(dlg), Button).PerformClick()
                                        End Sub
        f.OpenFileDialog1.InitialDirectory = Path.GetDirectoryName(file)
        f.txtPath.PerformClick()
    End Sub

    ''' <summary>
    ''' The stamp after 'saoluu-X\' in the file name, cut out by the Substring below, must parse as
    ''' HH-mm-ss-dd-MM-yyyy and fall within the last minute.
    ''' </summary>
    <Fact>
    Public Sub LeavingWithYesBacksUpToTheBackupFolder()
        Dim folder As String = NewDatabaseWithBackupFolder(True)
        Assert.True(LeaveMain(DialogResult.Yes))
        Assert.Single(Dialogs.Messages)
        Dim bak As String = Assert.Single(Backups(folder))
        Dim stamp As String = Path.GetFileNameWithoutExtension(bak).Substring(Path.GetFileName(folder).Length + 1)
        Assert.InRange(Date.ParseExact(stamp, "HH-mm-ss-dd-MM-yyyy", Nothing), Date.Now.AddMinutes(-1), Date.Now)
    End Sub

    ''' <summary>
    ''' Row 01 is in the backup; row 02 and the delete of 01 come after it, so a restore must leave
    ''' only 01.
    ''' </summary>
    <Fact>
    Public Sub RestoreBringsBackTheBackup()
        Dim folder As String = NewDatabaseWithBackupFolder(True)
        cls.ExeCuteNonquery("insert into tbl_BacSi values('01',N'Trước sao lưu')")
        Assert.True(LeaveMain(DialogResult.Yes))
        cls.ExeCuteNonquery("insert into tbl_BacSi values('02',N'Sau sao lưu')")
        cls.ExeCuteNonquery("delete tbl_BacSi where mabs='01'")
        Dialogs.Reset()
        InPhucHoi(Sub(f)
                      PickBackup(f, Backups(folder)(0))
                      f.cmdPhuchoi.PerformClick()
                  End Sub)
        Assert.Equal({"Phục hồi thành công"}, Dialogs.Messages)
        Assert.Equal("Trước sao lưu", cls.ExeCuteScalar("select tenbs from tbl_BacSi"))
        Assert.Equal("1", cls.ExeCuteScalar("select count(*) from tbl_BacSi"))
    End Sub

    <Fact>
    Public Sub LeavingCancelsOrLeavesAndSaysWhenNoBackupCanBeMade()
        Dim folder As String = NewDatabaseWithBackupFolder(True)
        Assert.False(LeaveMain(DialogResult.Cancel))
        Assert.True(LeaveMain(DialogResult.No))
        Assert.Single(Dialogs.Messages)
        Assert.Empty(Backups(folder))
        ' Each LeaveMain resets Messages, so index 0 is its question and index 1 is what Yes led
        ' to; here that is a folder that was never made.
        ts_pathsaoluu = folder & "-khong"
        Assert.True(LeaveMain(DialogResult.Yes))
        Assert.Equal("Không tìm thấy đường dẫn sao lưu dữ liệu", Dialogs.Messages(1))
        ' The folder is put back, so only the database name can make this backup fail.
        ts_pathsaoluu = folder : databasename = "KhongCo"
        Assert.True(LeaveMain(DialogResult.Yes))
        Assert.StartsWith("Lỗi trong quá trình sao lưu dữ liệu: Database 'KhongCo' does not exist.", Dialogs.Messages(1))
        Assert.Empty(Backups(folder))
    End Sub

    ''' <summary>
    ''' The restore button is clicked with the server name, then the database, then the path missing
    ''' in turn; each click gives one message before the next field is filled.
    ''' </summary>
    <Fact>
    Public Sub RestoreAsksForItsFieldsAndRefusesAFileThatIsNoBackup()
        Dim folder As String = NewDatabaseWithBackupFolder(True)
        Dim db As String = databasename
        cls.ExeCuteNonquery("insert into tbl_BacSi values('01',N'Trước sao lưu')")
        Assert.True(LeaveMain(DialogResult.Yes))
        cls.ExeCuteNonquery("insert into tbl_BacSi values('02',N'Sau sao lưu')")
        ' This file sits inside the real folder, which Backups never searches, so
        ' Backups(folder)(0) stays the server's backup.
        Dim notBackup As String = Path.Combine(folder, "khong.bak")
        File.WriteAllText(notBackup, "không phải bản sao lưu")
        Dialogs.Reset()
        InPhucHoi(Sub(f)
                      f.txtMaychu.Text = "" : f.cmdPhuchoi.PerformClick()
                      f.txtMaychu.Text = SqlServerName : f.txtDatabase.Text = "" : f.cmdPhuchoi.PerformClick()
                      f.txtDatabase.Text = db : f.cmdPhuchoi.PerformClick()
                      PickBackup(f, notBackup) : f.cmdPhuchoi.PerformClick()
                      Assert.Equal("2", cls.ExeCuteScalar("select count(*) from tbl_BacSi"))
                      PickBackup(f, Backups(folder)(0)) : f.cmdPhuchoi.PerformClick()
                  End Sub)
        Assert.Equal({"Chưa chọn tên máy chủ kết nối", "Chưa chọn cơ sở dữ liệu (Database) cần phục hồi", "Chưa chọn đường dẫn phục hồi"}, Dialogs.Messages.Take(3))
        Assert.StartsWith("Đã xãy ra lỗi dữ liệu trong quá trình phục hồi: The media family on device '" & notBackup & "' is incorrectly formed.", Dialogs.Messages(3))
        ' A file that is no backup leaves the database as it was; the backup restored after it
        ' brings back the rows it holds.
        Assert.Equal("Phục hồi thành công", Dialogs.Messages(4))
        Assert.Equal("Trước sao lưu", cls.ExeCuteScalar("select tenbs from tbl_BacSi"))
        Assert.Equal("1", cls.ExeCuteScalar("select count(*) from tbl_BacSi"))
    End Sub
End Class
