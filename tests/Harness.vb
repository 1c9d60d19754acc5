Imports System.Diagnostics
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection
Imports System.Threading

' Test helpers: the SQL Server and vendor stand-ins started once for the run, a fresh database per
' test, and the answers to the program's message boxes and modal forms.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Module Harness
    Public Const Login As String = "sa"
    Public Const Password As String = "Test@123"
    Public ReadOnly Root As String = Path.Combine(Path.GetTempPath(), "sieuam-tests-" & Process.GetCurrentProcess().Id)
    Private sqlPort, bareSqlPort, vendorPort As Integer
    Private ReadOnly servers As New List(Of Process)
    Private dbCount As Integer

    Private Function RepoPath(ByVal relative As String) As String
        Dim dir As String = AppDomain.CurrentDomain.BaseDirectory
        While Not Directory.Exists(Path.Combine(dir, "stubs"))
            dir = Path.GetDirectoryName(dir)
        End While
        Return Path.Combine(dir, relative)
    End Function

    Private Function FreePort() As Integer
        Dim l As New TcpListener(IPAddress.Loopback, 0)
        l.Start()
        FreePort = CType(l.LocalEndpoint, IPEndPoint).Port
        l.Stop()
    End Function

    Private Sub StartServer(ByVal exe As String, ByVal args As String, ByVal port As Integer)
        Dim p As Process = Process.Start(New ProcessStartInfo("mono", """" & RepoPath(exe) & """ " & args) With {.UseShellExecute = False})
        servers.Add(p)
        For i As Integer = 1 To 100
            Try
                Using c As New TcpClient("127.0.0.1", port)
                    Return
                End Using
            Catch ex As SocketException
                Thread.Sleep(100)
            End Try
        Next
        Throw New Exception(exe & " did not start")
    End Sub

    ' The stand-ins, started once: the SQL Server on a free port with a temporary folder, and the
    ' vendor's host, which the program reaches through http_proxy.
    Public Sub EnsureServers()
        If servers.Count > 0 Then Return
        ' Stand-ins left behind by a test run that was stopped before it could end them.
        For Each p As Process In Process.GetProcessesByName("mono")
            Try
                Dim m = Text.RegularExpressions.Regex.Match(File.ReadAllText("/proc/" & p.Id & "/cmdline"), "sieuam-tests-(\d+)")
                If m.Success AndAlso Not File.Exists("/proc/" & m.Groups(1).Value & "/cmdline") Then p.Kill()
            Catch ex As Exception
            End Try
        Next
        Directory.CreateDirectory(Path.Combine(Root, "db"))
        Directory.CreateDirectory(Path.Combine(Root, "vendor", "Update", "Valdetia_sonic"))
        File.WriteAllText(Path.Combine(Root, "vendor", "Update", "Valdetia_sonic", "CheckUpdate.txt"), "9.0.0.0")
        sqlPort = FreePort()
        StartServer("stubs/SqlServer/bin/Debug/net48/SqlServer.exe", sqlPort & " """ & Path.Combine(Root, "db") & """ " & Login & " " & Password & " """ & RepoPath("src/BaseSchema.sql") & """", sqlPort)
        vendorPort = FreePort()
        StartServer("stubs/Vendor/bin/Debug/net48/Vendor.exe", vendorPort & " """ & Path.Combine(Root, "vendor") & """", vendorPort)
        Environment.SetEnvironmentVariable("http_proxy", "http://127.0.0.1:" & vendorPort)
        AddHandler AppDomain.CurrentDomain.ProcessExit, Sub()
                                                            For Each p As Process In servers
                                                                If Not p.HasExited Then p.Kill()
                                                            Next
                                                        End Sub
    End Sub

    Public ReadOnly Property SqlServerName As String
        Get
            Return "127.0.0.1," & sqlPort
        End Get
    End Property

    ' A second SQL Server stand-in without the base schema: it refuses a database that doesn't exist.
    Public ReadOnly Property BareSqlServerName As String
        Get
            EnsureServers()
            If bareSqlPort = 0 Then
                bareSqlPort = FreePort()
                Directory.CreateDirectory(Path.Combine(Root, "bare"))
                StartServer("stubs/SqlServer/bin/Debug/net48/SqlServer.exe", bareSqlPort & " """ & Path.Combine(Root, "bare") & """ " & Login & " " & Password, bareSqlPort)
            End If
            Return "127.0.0.1," & bareSqlPort
        End Get
    End Property

    Public ReadOnly Property VendorFolder As String
        Get
            Return Path.Combine(Root, "vendor")
        End Get
    End Property

    ' The state that frmMain's licence check leaves when nothing is registered and the user goes on
    ' to try the program (Docthongtin): no licence, so the demo limits stay in force.
    Public Sub BehindLicenceCheck()
        wspeldedex.ts_idbq = 0
        wspeldedex.ts_banquyen = False : wspeldedex.ts_loibanquyen = True : wspeldedex.ts_hetbanquyen = True
        wspeldedex.ts_tenkh = "" : wspeldedex.ts_diachikh = "" : wspeldedex.ts_dienthoaikh = ""
        wspeldedex.ts_loaibq = 3 : wspeldedex.ts_strloibanquyen = "Bản quyền chưa đăng ký"
        wspeldedex.ts_songaysdpm = 0
    End Sub

    ' frmMain's default instance shown as the main window without its start (frmMain_Load), for
    ' tests that begin behind the licence check, where the start has already been done.
    Public Function ShowMainWindow() As wspeldedex.frmMain
        Dim m As wspeldedex.frmMain = wspeldedex.My.MyProject.Forms.frmMain
        GetType(Form).GetEvent("Load").RemoveEventHandler(m, [Delegate].CreateDelegate(GetType(EventHandler), m, GetType(wspeldedex.frmMain).GetMethod("frmMain_Load", BindingFlags.NonPublic Or BindingFlags.Instance)))
        m.Show()
        Return m
    End Function

    ' The DataGridView inside a grid stand-in.
    Public Function Grid(ByVal gc As Control) As DataGridView
        Return gc.Controls.OfType(Of DataGridView)().Single()
    End Function

    ' A click on a grid row, as the mouse does it: the row gets the focus, then the cell click.
    Public Sub ClickRow(ByVal gc As Control, ByVal row As Integer)
        Dim g As DataGridView = Grid(gc)
        Dim col As Integer = g.Columns.Cast(Of DataGridViewColumn)().First(Function(c) c.Visible).Index
        g.Focus()
        g.CurrentCell = g(col, row)
        GetType(DataGridView).GetMethod("OnCellMouseClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(g, {New DataGridViewCellMouseEventArgs(col, row, 1, 1, New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0))})
        Dialogs.Pump(100)
    End Sub

    ' Points the program at a new database (made from the base schema) and runs the program's
    ' database update on it, as frmMain_Load does after connecting.
    Public Function NewDatabase(Optional ByVal update As Boolean = True) As String
        EnsureServers()
        dbCount += 1
        Dim name As String = "T" & dbCount
        Assert.True(New wspeldedex.ClsDuLieu().CheckConnect(SqlServerName, name, Login, Password))
        wspeldedex.servername = SqlServerName : wspeldedex.databasename = name
        wspeldedex.taikhoankn = Login : wspeldedex.matkhaukn = Password
        If update Then
            wspeldedex.ts_FileVersion = Val(New wspeldedex.ClsDuLieu().ExeCuteScalar("select FileVersion from tbl_update"))
            Using f As New wspeldedex.frmUpdate
                f.ShowDialog()
            End Using
        End If
        Return name
    End Function
End Module

' Answers the program's message boxes: each box's text is kept in Messages and the box is closed
' with the next queued answer (OK, or Yes, when none is queued). Forms shown modally can be
' handled by a queued action.
Public Module Dialogs
    Public ReadOnly Messages As New List(Of String)
    Public ReadOnly Answers As New Queue(Of DialogResult)
    Public ReadOnly FormActions As New Dictionary(Of Type, Action(Of Form))
    Private WithEvents poll As System.Windows.Forms.Timer
    Private ReadOnly textField As FieldInfo = GetType(MessageBox).GetNestedType("MessageBoxForm", BindingFlags.NonPublic).GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
    Private ReadOnly shownField As FieldInfo = GetType(Form).GetField("shown_raised", BindingFlags.NonPublic Or BindingFlags.Instance)
    Private ReadOnly buttonsField As FieldInfo = GetType(MessageBox).GetNestedType("MessageBoxForm", BindingFlags.NonPublic).GetField("buttons", BindingFlags.NonPublic Or BindingFlags.Instance)

    Public Sub Reset(ParamArray answers As DialogResult())
        If poll Is Nothing Then
            Application.SetUnhandledExceptionMode(UnhandledExceptionMode.ThrowException)
            poll = New System.Windows.Forms.Timer With {.Interval = 50}
            poll.Start()
        End If
        Messages.Clear()
        Dialogs.Answers.Clear()
        FormActions.Clear()
        For Each a As DialogResult In answers
            Dialogs.Answers.Enqueue(a)
        Next
    End Sub

    Public ReadOnly Property LastMessage As String
        Get
            Return If(Messages.Count > 0, Messages(Messages.Count - 1), Nothing)
        End Get
    End Property

    Private Sub poll_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles poll.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If f.GetType() Is textField.DeclaringType Then
                If Not f.Visible Then Continue For
                Messages.Add(CStr(textField.GetValue(f)))
                Dim wanted As DialogResult = If(Answers.Count > 0, Answers.Dequeue(), DialogResult.None)
                Dim buttons As Button() = CType(buttonsField.GetValue(f), Button())
                Dim b As Button = buttons.FirstOrDefault(Function(x) x IsNot Nothing AndAlso If(wanted = DialogResult.None, x.Text = "OK" OrElse x.Text = "Yes", x.Text = wanted.ToString()))
                If b Is Nothing Then Throw New InvalidOperationException("No button " & wanted.ToString() & " on: " & Messages.Last())
                b.PerformClick()
            ElseIf f.Modal AndAlso FormActions.ContainsKey(f.GetType()) AndAlso CBool(shownField.GetValue(f)) Then
                Dim act As Action(Of Form) = FormActions(f.GetType())
                FormActions.Remove(f.GetType())
                act(f)
            End If
        Next
    End Sub

    ' Lets the program's timers, modal loops and paint run for a while.
    Public Sub Pump(Optional ByVal ms As Integer = 200)
        Dim until As Date = Date.Now.AddMilliseconds(ms)
        While Date.Now < until
            Application.DoEvents()
            Thread.Sleep(10)
        End While
    End Sub
End Module
