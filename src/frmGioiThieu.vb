''' <summary>
''' An About dialog that fills its title and labels from the assembly's metadata when it loads,
''' opens a web page from its link label and offers a manual update check. The check button runs
''' CheckUpdate, which uses DownloadFile for every transfer. It fetches a version text file into the
''' startup folder and compares its first line with the running version. On a Yes answer it
''' downloads an updater and the new executable into a temp subfolder, sets ModuleBien.ts_dongform,
''' starts the updater and exits the application.
''' </summary>
Public NotInheritable Class frmGioiThieu

    Private Sub frmGioiThieu_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Set the title of the form.
        Dim AssemblyTitle As String
        ' When the Title is empty, the title falls back to the assembly name without its
        ' extension.
        If My.Application.Info.Title <> "" Then
            AssemblyTitle = My.Application.Info.Title
        Else
            AssemblyTitle = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
        End If
        Me.Text = String.Format("About {0}", AssemblyTitle)

        ' Initialize all of the text displayed on the About Box.
        LabelProductName.Text = My.Application.Info.ProductName
        Dim strVersion As String = My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & "." & My.Application.Info.Version.Revision
        LabelVersion.Text = "Version: " & strVersion
        LabelCopyright.Text = My.Application.Info.Copyright
        LabelCompanyName.Text = My.Application.Info.CompanyName
        TextBoxDescription.Text = My.Application.Info.Description
    End Sub
    Private Sub Website_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles Website.LinkClicked
        System.Diagnostics.Process.Start("http://www.vendor.example/")
    End Sub
    Private Sub CheckUpdate()
        Dim check As New ClsDuLieu
        If check.IsConnectionAvailable() = False Then
            MsgBox("Không thể kết nối với hệ thống máy chủ Valdetia sales. Vui lòng kiểm tra lại")

            Exit Sub
        End If
        Dim filename = "CheckUpdate.txt"
        ' DownloadFile has already shown the error, so a failed download simply ends the check.
        If Not DownloadFile("http://vendor.example/Update/Valdetia_sonic/CheckUpdate.txt", Application.StartupPath & "\" & filename) Then Exit Sub
        Dim str() As String = IO.File.ReadAllLines(Application.StartupPath & "\" & filename)

        Dim versionCurrent = My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & "." & My.Application.Info.Version.Revision

        ' This is a plain string comparison, so any first line that differs counts as a new
        ' version, and an empty file leads to the no-update message.
        If str.Length > 0 AndAlso str(0) <> versionCurrent Then
            If vbYes = MsgBox("Phiên bản mới đã tìm thấy, bạn muốn cập nhật không?", vbYesNo) Then
                If Not DownloadFile("http://vendor.example/Update/Valdetia_sonic/AutoUpdate.exe", Application.StartupPath & "\" & "AutoUpdate.exe") Then Exit Sub
                IO.Directory.CreateDirectory(Application.StartupPath & "\" & "temp")
                If Not DownloadFile("http://vendor.example/Update/Valdetia_sonic/" & str(0) & "/Valdetia sonic.exe", Application.StartupPath & "\" & "temp\Valdetia sonic.exe") Then Exit Sub
                ModuleBien.ts_dongform = True
                System.Diagnostics.Process.Start(Application.StartupPath & "\" & "AutoUpdate.exe")
                System.Windows.Forms.Application.Exit()
            End If
        Else
            MsgBox("Không tìm thấy bản cập nhật mới")
        End If
    End Sub

    Private Function DownloadFile(ByVal pathhost As String, ByVal pathlocal As String) As Boolean
        Cursor = Cursors.WaitCursor
        ' DoEvents lets the wait cursor appear before the synchronous download blocks the UI
        ' thread.
        Application.DoEvents()
        Try
            Using Client As New System.Net.WebClient()
                Client.DownloadFile(pathhost, pathlocal)
            End Using
        Catch ex As Exception
            ' The cursor is reset on both the failure path and the success path, and False tells
            ' callers to stop.
            Cursor = Cursors.Default
            MessageBox.Show(ex.Message, "Download Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End Try
        Cursor = Cursors.Default
        Return True
    End Function

    Private Sub cmdChekUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdChekUpdate.Click
        CheckUpdate()

    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Me.Close()
    End Sub
End Class
