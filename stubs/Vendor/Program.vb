' Stand-in for the vendor's web host (the hosts the program names: www.softwarevendor.example,
' www.vendor-service.example, updates.example, vendor.example). A small HTTP server on 127.0.0.1
' that the program reaches through the http_proxy environment variable, so requests come in
' proxy form ("GET http://host/path HTTP/1.1") and are answered whatever the host.
'   Vendor.exe <port> <folder>     (port 0: any free port; the port in use is printed)
'   .../WebService.asmx   GET: 200 (ClsDuLieu.IsConnectionAvailable); POST: the licence
'                         service, SOAP 1.1 (Soap.vb)
'   /Update/...           static files from <folder>/Update/... (names matched without regard
'                         to case, as IIS does); where there is no such file, .../AutoUpdate.exe is
'                         the updater stand-in (AutoUpdate/) and /Update/<product>/<version>/<name>
'                         is a placeholder for the new version that <product>/CheckUpdate.txt
'                         publishes in its first line; anything else 404.
Module Program
    Friend Root As String
    Private ReadOnly OutLock As New Object

    Function Main(ByVal args() As String) As Integer
        Dim port As Integer
        If args.Length < 2 OrElse Not Integer.TryParse(args(0), port) Then
            Console.Error.WriteLine("usage: Vendor.exe <port> <folder>")
            Return 2
        End If
        Root = Path.GetFullPath(args(1))
        Directory.CreateDirectory(Root)
        Dim listener As New TcpListener(IPAddress.Loopback, port)
        listener.Start()
        Say("Vendor listening on 127.0.0.1:" & CType(listener.LocalEndpoint, IPEndPoint).Port & ", folder " & Root)
        Do
            Dim client = listener.AcceptTcpClient()
            ThreadPool.QueueUserWorkItem(Sub(o) Serve(client))
        Loop
    End Function

    Friend Sub Say(ByVal text As String)
        SyncLock OutLock
            Try
                Console.WriteLine(text)
            Catch ex As IOException
            End Try
        End SyncLock
    End Sub

    ' Appends a line to <folder>/<name> and writes it to stdout.
    Friend Sub LogLine(ByVal name As String, ByVal text As String)
        Dim line = DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss") & vbTab & text
        SyncLock OutLock
            File.AppendAllText(Path.Combine(Root, name), line & Environment.NewLine, New UTF8Encoding(False))
        End SyncLock
        Say(line)
    End Sub

    Friend Class Reply
        Public Status As Integer = 200, Reason As String = "OK"
        Public ContentType As String = "text/plain; charset=utf-8", Body As Byte() = {}
        Sub New(ByVal status As Integer, ByVal reason As String, ByVal contentType As String, ByVal body As Byte())
            Me.Status = status : Me.Reason = reason : Me.ContentType = contentType : Me.Body = body
        End Sub
        Sub New(ByVal status As Integer, ByVal reason As String, ByVal contentType As String, ByVal text As String)
            Me.New(status, reason, contentType, Encoding.UTF8.GetBytes(text))
        End Sub
    End Class

    Private Sub Serve(ByVal client As TcpClient)
        Try
            Using client
                Dim s = client.GetStream()
                s.ReadTimeout = 30000
                Dim first = ReadLine(s)
                If String.IsNullOrEmpty(first) Then Return
                Dim parts = first.Split(" "c)
                Dim headers As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
                Do
                    Dim h = ReadLine(s)
                    If String.IsNullOrEmpty(h) Then Exit Do
                    Dim i = h.IndexOf(":"c)
                    If i > 0 Then headers(h.Substring(0, i).Trim()) = h.Substring(i + 1).Trim()
                Loop
                Dim reply As Reply, isHead = parts(0).ToUpperInvariant() = "HEAD"
                If parts.Length < 3 Then
                    reply = New Reply(400, "Bad Request", "text/plain", "Bad Request")
                Else
                    If headers.ContainsKey("Expect") AndAlso headers("Expect").ToLowerInvariant().Contains("100-continue") Then
                        Dim cont = Encoding.ASCII.GetBytes("HTTP/1.1 100 Continue" & vbCrLf & vbCrLf)
                        s.Write(cont, 0, cont.Length)
                    End If
                    Dim body = ReadBody(s, headers)
                    Dim target = parts(1), urlPath As String
                    If target.StartsWith("http://", StringComparison.OrdinalIgnoreCase) OrElse target.StartsWith("https://", StringComparison.OrdinalIgnoreCase) Then
                        urlPath = New Uri(target).AbsolutePath
                    Else
                        urlPath = target.Split("?"c)(0)
                    End If
                    reply = Handle(parts(0).ToUpperInvariant(), Uri.UnescapeDataString(urlPath), headers, body)
                    Say(parts(0) & " " & target & " -> " & reply.Status)
                End If
                Dim head = "HTTP/1.1 " & reply.Status & " " & reply.Reason & vbCrLf &
                    "Content-Type: " & reply.ContentType & vbCrLf &
                    "Content-Length: " & reply.Body.Length & vbCrLf &
                    "Date: " & DateTime.UtcNow.ToString("r") & vbCrLf &
                    "Connection: close" & vbCrLf & vbCrLf
                Dim hb = Encoding.ASCII.GetBytes(head)
                s.Write(hb, 0, hb.Length)
                If Not isHead Then s.Write(reply.Body, 0, reply.Body.Length)
                s.Flush()
                client.Client.Shutdown(SocketShutdown.Send)
            End Using
        Catch ex As Exception
            Say("error: " & ex.Message)
        End Try
    End Sub

    Private Function Handle(ByVal method As String, ByVal urlPath As String, ByVal headers As Dictionary(Of String, String), ByVal body As Byte()) As Reply
        If urlPath.EndsWith("/WebService.asmx", StringComparison.OrdinalIgnoreCase) Then
            If method = "POST" Then Return Soap.Answer(headers, body)
            If method = "GET" OrElse method = "HEAD" Then
                Return New Reply(200, "OK", "text/html; charset=utf-8",
                    "<html><body><h2>WebService</h2><ul><li>GetDateNow</li><li>DocTableBanquyen</li>" &
                    "<li>SetRecodebq</li><li>UpdateRecodebq</li><li>Guiyeucau</li></ul></body></html>")
            End If
            Return New Reply(405, "Method Not Allowed", "text/plain", "Method Not Allowed")
        End If
        If (method = "GET" OrElse method = "HEAD") AndAlso urlPath.StartsWith("/Update/", StringComparison.OrdinalIgnoreCase) Then
            Dim file = FindFile(urlPath)
            If file Is Nothing AndAlso urlPath.EndsWith("/AutoUpdate.exe", StringComparison.OrdinalIgnoreCase) Then
                file = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "AutoUpdate.exe")
            End If
            If file IsNot Nothing Then
                Dim type = If(file.EndsWith(".txt", StringComparison.OrdinalIgnoreCase), "text/plain", "application/octet-stream")
                Return New Reply(200, "OK", type, IO.File.ReadAllBytes(file))
            End If
            Dim segs = urlPath.Split(New Char() {"/"c}, StringSplitOptions.RemoveEmptyEntries)
            Dim published = If(segs.Length = 4, FindFile("/Update/" & segs(1) & "/CheckUpdate.txt"), Nothing)
            If published IsNot Nothing AndAlso IO.File.ReadAllLines(published).FirstOrDefault() = segs(2) Then
                Return New Reply(200, "OK", "application/octet-stream", Path.GetFileNameWithoutExtension(segs(3)) & " " & segs(2))
            End If
        End If
        Return New Reply(404, "Not Found", "text/html", "<html><body>404 Not Found</body></html>")
    End Function

    ' The file under Root that the URL path names, each segment matched exactly or else without
    ' regard to case; Nothing when there is none.
    Private Function FindFile(ByVal urlPath As String) As String
        Dim cur = Root
        Dim segs = urlPath.Split(New Char() {"/"c}, StringSplitOptions.RemoveEmptyEntries)
        For Each seg In segs
            If seg = "." OrElse seg = ".." OrElse seg.Contains("\") OrElse Not Directory.Exists(cur) Then Return Nothing
            Dim exact = Path.Combine(cur, seg), found As String = Nothing
            If IO.File.Exists(exact) OrElse Directory.Exists(exact) Then
                found = exact
            Else
                For Each e In Directory.GetFileSystemEntries(cur)
                    If String.Equals(Path.GetFileName(e), seg, StringComparison.OrdinalIgnoreCase) Then found = e : Exit For
                Next
            End If
            If found Is Nothing Then Return Nothing
            cur = found
        Next
        Return If(IO.File.Exists(cur), cur, Nothing)
    End Function

    Private Function ReadLine(ByVal s As Stream) As String
        Dim buf As New List(Of Byte)
        Do
            Dim b = s.ReadByte()
            If b < 0 Then Return If(buf.Count = 0, Nothing, Encoding.UTF8.GetString(buf.ToArray()))
            If b = 10 Then Exit Do
            If b <> 13 Then buf.Add(CByte(b))
        Loop
        Return Encoding.UTF8.GetString(buf.ToArray())
    End Function

    Private Function ReadExact(ByVal s As Stream, ByVal n As Integer) As Byte()
        Dim data(n - 1) As Byte, got = 0
        While got < n
            Dim r = s.Read(data, got, n - got)
            If r <= 0 Then Throw New EndOfStreamException()
            got += r
        End While
        Return data
    End Function

    Private Function ReadBody(ByVal s As Stream, ByVal headers As Dictionary(Of String, String)) As Byte()
        If headers.ContainsKey("Transfer-Encoding") AndAlso headers("Transfer-Encoding").ToLowerInvariant().Contains("chunked") Then
            Dim ms As New MemoryStream()
            Do
                Dim n = Convert.ToInt32(ReadLine(s).Split(";"c)(0).Trim(), 16)
                If n = 0 Then
                    While Not String.IsNullOrEmpty(ReadLine(s)) : End While
                    Return ms.ToArray()
                End If
                ms.Write(ReadExact(s, n), 0, n)
                ReadLine(s)
            Loop
        End If
        Dim len As Integer
        If headers.ContainsKey("Content-Length") AndAlso Integer.TryParse(headers("Content-Length"), len) AndAlso len > 0 Then Return ReadExact(s, len)
        Return New Byte() {}
    End Function
End Module
