Imports System.IO
Imports wspeldedex

' Connecting: frmMain's Ketnoidulieu with a bad connect.txt, and frmCauHinhKetNoi's Kết nối.
Public Class ConnectionTests
    ''' <summary>
    ''' The same connect.txt beside the program is written here and read back by Ketnoidulieu and
    ''' ReadConnect.
    ''' </summary>
    Private ReadOnly connectFile As String = Application.StartupPath & "\connect.txt"

    Private Sub CloseConnectionForm()
        ' This action runs when frmCauHinhKetNoi is shown through Dialogs. It sets ts_dongform
        ' before closing the form, so the test does not wait on it.
        Dialogs.FormActions(GetType(frmCauHinhKetNoi)) = Sub(f)
                                                             ts_dongform = True
                                                             f.Close()
                                                         End Sub
    End Sub

    <Fact>
    Public Sub AMalformedOrRefusedConnectFileOffersTheConnectionForm()
        NewDatabase(False)
        Using main As New frmMain
            ' A single line lacks the four lines (server, database, login, password) that a valid
            ' file holds, as the file written below shows.
            File.WriteAllText(connectFile, "only one line")
            ' Message boxes answer Yes, which accepts the offer to open the connection form.
            Dialogs.Reset(DialogResult.Yes)
            CloseConnectionForm()
            main.Ketnoidulieu()
            Assert.StartsWith("Thông số kết nối máy chủ không hợp lệ", Dialogs.LastMessage)
            ' The action is used up once it runs, so an empty FormActions shows that the
            ' connection form was really opened.
            Assert.Empty(Dialogs.FormActions)

            File.WriteAllText(connectFile, SqlServerName & vbCrLf & databasename & vbCrLf & Login & vbCrLf & "wrong")
            Dialogs.Reset(DialogResult.Yes)
            ' The action is registered again because the first call used it up.
            CloseConnectionForm()
            main.Ketnoidulieu()
            Assert.StartsWith("Tài khoản kết nối dữ liệu không hợp lệ", Dialogs.LastMessage)
            Assert.Empty(Dialogs.FormActions)
        End Using
    End Sub

    <Fact>
    Public Sub ConnectButtonChecksFieldsAndWritesTheFileThatTheNextStartReads()
        Dim db As String = NewDatabase(False)
        ' The file is deleted first, so the File.Exists check below shows that failed attempts
        ' write nothing.
        File.Delete(connectFile)
        Using f As New frmCauHinhKetNoi
            f.Show()
            Dialogs.Reset()
            f.txtMaychu.Text = "" : f.txtTCSDL.Text = "" : f.txtTaiKhoan.Text = "" : f.txtMatKhau.Text = ""
            ' Each click fills one more field. The five clicks give the five messages in order,
            ' ending with a refused login.
            f.cmdKetNoi.PerformClick()
            f.txtMaychu.Text = SqlServerName : f.cmdKetNoi.PerformClick()
            f.txtTCSDL.Text = db : f.cmdKetNoi.PerformClick()
            f.txtTaiKhoan.Text = Login : f.cmdKetNoi.PerformClick()
            f.txtMatKhau.Text = "wrong" : f.cmdKetNoi.PerformClick()
            Assert.Equal({"Chưa nhập tên máy chủ", "Chưa nhập tên dữ liệu", "Chưa nhập tên tài khoản kết nối",
                          "Chưa nhập mật khẩu kết nối", "Không thể kết nối với máy chủ cơ sở dữ liệu"}, Dialogs.Messages)
            Assert.False(File.Exists(connectFile))

            f.txtMatKhau.Text = Password : f.cmdKetNoi.PerformClick()
            Assert.Equal("Cấu hình kết nối thành công", Dialogs.LastMessage)
            Assert.False(f.Visible)
        End Using
        ' The globals are cleared so that ReadConnect must fill them again from the file the form
        ' wrote.
        servername = Nothing : databasename = Nothing
        Assert.True(New ClsDuLieu().ReadConnect())
        Assert.Equal({SqlServerName, db, Login, Password}, {servername, databasename, taikhoankn, matkhaukn})
    End Sub
End Class
