' Stand-in for Microsoft SQL Server: one client connection speaking TDS 7.x (MS-TDS) as SQL
' Server does for System.Data.SqlClient: PRELOGIN (no encryption), LOGIN7, SQL batches, RPC
' sp_executesql with parameters, attention. Replies are token streams: ENVCHANGE, LOGINACK,
' COLMETADATA, ROW, ERROR, DONE/DONEINPROC/DONEPROC, RETURNSTATUS.
Public Class TdsSession
    Private ReadOnly Client As TcpClient, Net As NetworkStream
    Private ReadOnly Out As New MemoryStream, W As BinaryWriter
    Private PacketSize As Integer = 4096, Tds72 As Boolean = True, PacketId As Integer = 1
    Private ReadOnly Eng As New Engine
    ''' <summary>Latin1_General_CI_AS (LCID 1033, case-insensitive, accent-sensitive).</summary>
    Private Shared ReadOnly Collation As Byte() = {&H9, &H4, &HD0, &H0, &H34}

    Sub New(c As TcpClient)
        Client = c : Net = c.GetStream() : W = New BinaryWriter(Out)
    End Sub

    Sub Run()
        Try
            Dim type As Byte
            Do
                Dim m = ReadMessage(type)
                If m Is Nothing Then Exit Do
                Select Case type
                    Case &H12 : PreLogin()
                    Case &H10 : If Not Login7(m) Then Exit Do
                    Case &H1
                        Dim o = SkipHeaders(m)
                        Batch(Encoding.Unicode.GetString(m, o, m.Length - o), Nothing, False)
                    Case &H3 : Rpc(m)
                    Case &H6 : Done(&HFD, &H20, 0, 0) : Flush()  ' attention: all was sent already
                    Case Else : Done(&HFD, 0, 0, 0) : Flush()    ' e.g. transaction manager requests
                End Select
            Loop
        Catch ex As Exception When TypeOf ex Is IOException OrElse TypeOf ex Is SocketException OrElse TypeOf ex Is ObjectDisposedException
        Catch ex As Exception
            Console.Error.WriteLine(ex.ToString())
        Finally
            Client.Close()
        End Try
    End Sub

#Region "Packets"
    Private Function ReadMessage(ByRef type As Byte) As Byte()
        Dim ms As New MemoryStream, h(7) As Byte
        Do
            If Not ReadFull(h, 8) Then Return Nothing
            type = h(0)
            Dim body((h(2) * 256 + h(3)) - 9) As Byte
            If Not ReadFull(body, body.Length) Then Return Nothing
            ms.Write(body, 0, body.Length)
            If (h(1) And 1) = 1 Then Return ms.ToArray()
        Loop
    End Function

    Private Function ReadFull(b() As Byte, n As Integer) As Boolean
        Dim o = 0
        While o < n
            Dim k = Net.Read(b, o, n - o)
            If k <= 0 Then Return False
            o += k
        End While
        Return True
    End Function

    ''' <summary>Sends the tokens written so far as a reply (packet type 4), in packets of the
    ''' negotiated size.</summary>
    Private Sub Flush()
        Dim data = Out.ToArray(), o = 0
        Out.SetLength(0)
        Do
            Dim n = Math.Min(PacketSize - 8, data.Length - o)
            Dim p(n + 7) As Byte
            p(0) = 4 : p(1) = CByte(If(o + n >= data.Length, 1, 0))
            p(2) = CByte((n + 8) >> 8) : p(3) = CByte((n + 8) And 255) : p(5) = 51 : p(6) = CByte(PacketId)
            PacketId = (PacketId + 1) And 255
            Array.Copy(data, o, p, 8, n)
            Net.Write(p, 0, p.Length)
            o += n
        Loop While o < data.Length
    End Sub

    ''' <summary>Where the request proper begins: TDS 7.2 and later put ALL_HEADERS first.</summary>
    Private Function SkipHeaders(m As Byte()) As Integer
        If Not Tds72 OrElse m.Length < 4 Then Return 0
        Dim n = BitConverter.ToInt32(m, 0)
        Return If(n >= 4 AndAlso n <= m.Length, n, 0)
    End Function
#End Region

#Region "Login"
    Private Sub PreLogin()
        ' VERSION 11.0.2100, ENCRYPTION not supported, INSTOPT ok, THREADID, MARS off
        Dim opts = {New Byte() {11, 0, 8, 52, 0, 0}, New Byte() {2}, New Byte() {0}, New Byte() {}, New Byte() {0}}
        Dim off = opts.Length * 5 + 1
        For k = 0 To opts.Length - 1
            W.Write(CByte(k)) : W.Write(CByte(off >> 8)) : W.Write(CByte(off And 255))
            W.Write(CByte(0)) : W.Write(CByte(opts(k).Length))
            off += opts(k).Length
        Next
        W.Write(CByte(&HFF))
        For Each o In opts : W.Write(o) : Next
        Flush()
    End Sub

    Private Function Login7(m As Byte()) As Boolean
        Dim ver = BitConverter.ToUInt32(m, 4)
        Tds72 = ver >= &H72000000UI
        Dim size = CInt(BitConverter.ToUInt32(m, 8))
        If size >= 512 AndAlso size <= 32767 Then PacketSize = size
        ' offset/length pairs: 0 host, 1 user, 2 password, 3 app, 4 server, 5 ext, 6 library, 7 language, 8 database
        Dim fld = Function(k As Integer) As Byte()
                      Dim b(2 * BitConverter.ToUInt16(m, 38 + 4 * k) - 1) As Byte
                      Array.Copy(m, BitConverter.ToUInt16(m, 36 + 4 * k), b, 0, b.Length)
                      Return b
                  End Function
        Dim user = Encoding.Unicode.GetString(fld(1)), pw = fld(2)
        For k = 0 To pw.Length - 1
            Dim b = pw(k) Xor &HA5
            pw(k) = CByte(((b << 4) And &HF0) Or (b >> 4))
        Next
        Dim db = Encoding.Unicode.GetString(fld(8))
        If db = "''" Then db = ""
        Try
            Dim refused As New SqlErr(18456, "Login failed for user '" & user & "'.", 14)
            If Not (user.Equals(Server.Login, StringComparison.OrdinalIgnoreCase) AndAlso Encoding.Unicode.GetString(pw) = Server.Password) Then Throw refused
            SyncLock Server.Lock
                If db = "" OrElse db.Equals("master", StringComparison.OrdinalIgnoreCase) Then
                    Eng.Db = ""
                Else
                    If Server.FindDb(db) Is Nothing AndAlso Server.SchemaFile IsNot Nothing Then Server.CreateDb(db, True)
                    Eng.Db = Server.FindDb(db)
                    If Eng.Db Is Nothing Then Throw New SqlErr(4060, "Cannot open database """ & db & """ requested by the login. The login failed.", 11, refused)
                End If
            End SyncLock
        Catch ex As SqlErr
            Errors(ex) : Done(&HFD, 2, 0, 0) : Flush()
            Return False
        End Try
        EnvChange(1, If(Eng.Db = "", "master", Eng.Db), "master")
        W.Write(CByte(&HE3)) : W.Write(CUShort(8)) : W.Write(CByte(7)) : W.Write(CByte(5)) : W.Write(Collation) : W.Write(CByte(0))
        Dim prog = "Microsoft SQL Server"
        W.Write(CByte(&HAD)) : W.Write(CUShort(10 + 2 * prog.Length)) : W.Write(CByte(1))
        W.Write(CByte(ver >> 24)) : W.Write(CByte((ver >> 16) And 255)) : W.Write(CByte((ver >> 8) And 255)) : W.Write(CByte(ver And 255))
        BVar(prog) : W.Write(New Byte() {11, 0, 8, 52})
        EnvChange(4, PacketSize.ToString(), "4096")
        Done(&HFD, 0, 0, 0)
        Flush()
        Return True
    End Function
#End Region

#Region "Requests"
    ''' <summary>RPC: sp_executesql (procedure id 10) with its statement, declarations and values.</summary>
    Private Sub Rpc(m As Byte())
        Dim r As New BinaryReader(New MemoryStream(m))
        r.BaseStream.Position = SkipHeaders(m)
        Dim n = r.ReadUInt16(), proc = If(n = &HFFFF, "#" & r.ReadUInt16(), Encoding.Unicode.GetString(r.ReadBytes(2 * n)))
        r.ReadUInt16()
        Dim names As New List(Of String), vals As New List(Of Object)
        Try
            While r.BaseStream.Position < m.Length
                Dim nl = r.ReadByte()
                If nl = &H80 OrElse nl = &HFF Then Exit While
                names.Add(Encoding.Unicode.GetString(r.ReadBytes(2 * nl)))
                r.ReadByte()
                vals.Add(ReadValue(r))
            End While
            If proc <> "#10" AndAlso Not proc.Equals("sp_executesql", StringComparison.OrdinalIgnoreCase) Then
                Throw New SqlErr(2812, "Could not find stored procedure '" & proc & "'.")
            End If
        Catch ex As SqlErr
            Errors(ex) : Done(&HFE, 2, 0, 0) : Flush()
            Return
        End Try
        Dim ps As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
        For k = 2 To vals.Count - 1 : ps(names(k)) = vals(k) : Next
        Batch(If(vals.Count > 0, CStr(vals(0)), ""), ps, True)
    End Sub

    Private Function ReadValue(r As BinaryReader) As Object
        Dim t = r.ReadByte(), n As Integer
        Select Case t
            Case &H26, &H68, &H6D, &H6F, &H6E, &H24 ' INTN BITN FLTN DATETIMN MONEYN GUID
                r.ReadByte() : n = r.ReadByte()
                Return If(n = 0, Nothing, Fixed(t, n, r))
            Case &H30, &H32 : Return Fixed(t, 1, r)
            Case &H34 : Return Fixed(t, 2, r)
            Case &H38, &H3B, &H3A, &H7A : Return Fixed(t, 4, r)
            Case &H7F, &H3E, &H3D, &H3C : Return Fixed(t, 8, r)
            Case &H6A, &H6C ' DECIMALN NUMERICN
                r.ReadByte() : r.ReadByte()
                Dim scale = r.ReadByte()
                n = r.ReadByte()
                If n = 0 Then Return Nothing
                Dim sign = r.ReadByte(), mag = r.ReadBytes(n - 1), d As Decimal = 0
                For k = mag.Length - 1 To 0 Step -1 : d = d * 256 + mag(k) : Next
                d /= CDec(10 ^ scale)
                Return If(sign = 0, -d, d)
            Case &HE7, &HEF, &HA7, &HAF, &HA5, &HAD ' n/var/char, var/binary
                Dim max = r.ReadUInt16()
                If t <> &HA5 AndAlso t <> &HAD Then r.ReadBytes(5)
                If max = &HFFFF Then Return Text(t, ReadPlp(r))
                n = r.ReadUInt16()
                Return Text(t, If(n = &HFFFF, Nothing, r.ReadBytes(n)))
            Case &H63, &H23, &H22 ' NTEXT TEXT IMAGE
                r.ReadInt32()
                If t <> &H22 Then r.ReadBytes(5)
                n = r.ReadInt32()
                Return Text(t, If(n < 0, Nothing, r.ReadBytes(n)))
            Case &H28 ' DATEN
                If r.ReadByte() = 0 Then Return Nothing
                Return Days3(r)
            Case &H2A ' DATETIME2N
                Dim scale = r.ReadByte()
                n = r.ReadByte()
                If n = 0 Then Return Nothing
                Dim tb = r.ReadBytes(n - 3), units As Long = 0
                For k = tb.Length - 1 To 0 Step -1 : units = units * 256 + tb(k) : Next
                Return Days3(r).AddTicks(units * CLng(10 ^ (7 - scale)))
        End Select
        Throw New SqlErr(8009, "The incoming tabular data stream (TDS) remote procedure call (RPC) protocol stream is incorrect: type 0x" & Hex(t) & " is not handled here.")
    End Function

    Private Shared Function Fixed(t As Byte, n As Integer, r As BinaryReader) As Object
        Select Case t
            Case &H68, &H32 : Return r.ReadByte() <> 0
            Case &H6D, &H3E, &H3B : Return If(n = 4, CDbl(r.ReadSingle()), r.ReadDouble())
            Case &H6F, &H3D, &H3A
                If n = 4 Then Return New DateTime(1900, 1, 1).AddDays(r.ReadUInt16()).AddMinutes(r.ReadUInt16())
                Return New DateTime(1900, 1, 1).AddDays(r.ReadInt32()).AddMilliseconds(Math.Round(r.ReadUInt32() / 0.3))
            Case &H6E, &H3C, &H7A
                If n = 4 Then Return r.ReadInt32() / 10000D
                Dim hi As Long = r.ReadInt32()
                Return ((hi << 32) Or r.ReadUInt32()) / 10000D
            Case &H24 : Return New Guid(r.ReadBytes(16))
        End Select
        Select Case n
            Case 1 : Return CInt(r.ReadByte())
            Case 2 : Return CInt(r.ReadInt16())
            Case 4 : Return r.ReadInt32()
            Case Else : Return r.ReadInt64()
        End Select
    End Function

    Private Shared Function Days3(r As BinaryReader) As DateTime
        Dim b = r.ReadBytes(3)
        Return New DateTime(1, 1, 1).AddDays(b(0) Or (CInt(b(1)) << 8) Or (CInt(b(2)) << 16))
    End Function

    Private Shared Function ReadPlp(r As BinaryReader) As Byte()
        If r.ReadUInt64() = ULong.MaxValue Then Return Nothing
        Dim ms As New MemoryStream
        Do
            Dim n = CInt(r.ReadUInt32())
            If n = 0 Then Return ms.ToArray()
            ms.Write(r.ReadBytes(n), 0, n)
        Loop
    End Function

    Private Shared Function Text(t As Byte, b As Byte()) As Object
        If b Is Nothing Then Return Nothing
        Select Case t
            Case &HA5, &HAD, &H22 : Return b
            Case &HE7, &HEF, &H63 : Return Encoding.Unicode.GetString(b)
            Case Else : Return Encoding.GetEncoding(28591).GetString(b)
        End Select
    End Function

    ''' <summary>Runs a batch (or sp_executesql's statement) and replies with its results.</summary>
    Private Sub Batch(sql As String, ps As Dictionary(Of String, Object), rpc As Boolean)
        Dim err As SqlErr = Nothing
        SyncLock Server.Lock
            Dim res = Eng.Run(sql, ps, err)
            For k = 0 To res.Count - 1
                Dim r = res(k)
                If r.Cols IsNot Nothing Then Rows(r)
                Dim more = rpc OrElse err IsNot Nothing OrElse k < res.Count - 1
                Done(If(rpc, &HFF, &HFD), If(more, 1, 0) Or If(r.Count >= 0, &H10, 0), r.Cmd, Math.Max(0, r.Count))
            Next
            If err IsNot Nothing Then
                Errors(err)
                If Not rpc Then Done(&HFD, 2, 0, 0)
            ElseIf res.Count = 0 AndAlso Not rpc Then
                Done(&HFD, 0, 0, 0)
            End If
        End SyncLock
        If rpc Then
            W.Write(CByte(&H79)) : W.Write(If(err Is Nothing, 0, 1))
            Done(&HFE, If(err Is Nothing, 0, 2), 0, 0)
        End If
        Flush()
    End Sub
#End Region

#Region "Tokens"
    Private Sub BVar(s As String)
        W.Write(CByte(s.Length)) : W.Write(Encoding.Unicode.GetBytes(s))
    End Sub

    Private Sub EnvChange(type As Byte, nv As String, ov As String)
        W.Write(CByte(&HE3)) : W.Write(CUShort(3 + 2 * (nv.Length + ov.Length))) : W.Write(type)
        BVar(nv) : BVar(ov)
    End Sub

    Private Sub Done(tok As Integer, status As Integer, cmd As Integer, count As Long)
        W.Write(CByte(tok)) : W.Write(CUShort(status)) : W.Write(CUShort(cmd))
        If Tds72 Then W.Write(count) Else W.Write(CInt(count))
    End Sub

    Private Sub Errors(e As SqlErr)
        Const srv = "SQLSERVER"
        While e IsNot Nothing
            Dim msg = If(e.Message.Length > 4000, e.Message.Substring(0, 4000), e.Message)
            W.Write(CByte(&HAA)) : W.Write(CUShort(12 + 2 * (msg.Length + srv.Length) + If(Tds72, 4, 2)))
            W.Write(e.Number) : W.Write(CByte(1)) : W.Write(e.Cls)
            W.Write(CUShort(msg.Length)) : W.Write(Encoding.Unicode.GetBytes(msg))
            BVar(srv) : BVar("")
            If Tds72 Then W.Write(1) Else W.Write(CUShort(1))
            e = e.Nxt
        End While
    End Sub

    ''' <summary>COLMETADATA and one ROW per row.</summary>
    Private Sub Rows(r As Result)
        W.Write(CByte(&H81)) : W.Write(CUShort(r.Cols.Count))
        For Each c In r.Cols
            If Tds72 Then W.Write(0) Else W.Write(CUShort(0))
            W.Write(CUShort(1)) ' nullable
            Select Case c.Kind
                Case "i"c, "l"c : W.Write(CByte(&H26)) : W.Write(CByte(If(c.Kind = "i"c, 4, 8)))
                Case "b"c : W.Write(CByte(&H68)) : W.Write(CByte(1))
                Case "f"c : W.Write(CByte(&H6D)) : W.Write(CByte(8))
                Case "d"c : W.Write(CByte(&H6F)) : W.Write(CByte(8))
                Case "m"c : W.Write(CByte(&H6A)) : W.Write(CByte(17)) : W.Write(CByte(38)) : W.Write(c.Scale)
                Case "x"c : W.Write(CByte(&HA5)) : W.Write(CUShort(If(c.Big, &HFFFF, 8000)))
                Case Else : W.Write(CByte(&HE7)) : W.Write(CUShort(If(c.Big, &HFFFF, 8000))) : W.Write(Collation)
            End Select
            BVar(If(c.Name.Length > 128, c.Name.Substring(0, 128), c.Name))
        Next
        For Each row In r.Rows
            W.Write(CByte(&HD1))
            For k = 0 To row.Length - 1 : Value(r.Cols(k), row(k)) : Next
        Next
    End Sub

    Private Sub Value(c As Column, v As Object)
        If c.Kind = "s"c OrElse c.Kind = "x"c Then
            Dim b = If(v Is Nothing, Nothing, If(c.Kind = "s"c, Encoding.Unicode.GetBytes(CStr(v)), CType(v, Byte())))
            If Not c.Big Then
                W.Write(CUShort(If(b Is Nothing, &HFFFF, b.Length)))
                If b IsNot Nothing Then W.Write(b)
            ElseIf b Is Nothing Then
                W.Write(ULong.MaxValue)
            Else
                W.Write(CULng(b.Length))
                If b.Length > 0 Then W.Write(b.Length) : W.Write(b)
                W.Write(0)
            End If
            Return
        End If
        If v Is Nothing Then W.Write(CByte(0)) : Return
        Select Case c.Kind
            Case "i"c : W.Write(CByte(4)) : W.Write(CInt(v))
            Case "l"c : W.Write(CByte(8)) : W.Write(CLng(v))
            Case "b"c : W.Write(CByte(1)) : W.Write(CByte(If(CBool(v), 1, 0)))
            Case "f"c : W.Write(CByte(8)) : W.Write(CDbl(v))
            Case "d"c
                Dim d = CDate(v), days = (d.Date - New DateTime(1900, 1, 1)).Days
                Dim t = CLng(Math.Round(d.TimeOfDay.TotalMilliseconds * 0.3))
                If t >= 25920000 Then days += 1 : t = 0
                W.Write(CByte(8)) : W.Write(days) : W.Write(CUInt(t))
            Case "m"c
                Dim dv = Decimal.Round(CDec(v), c.Scale)
                Dim bits = Decimal.GetBits(Decimal.Truncate(Math.Abs(dv) * CDec(10 ^ c.Scale)))
                W.Write(CByte(17)) : W.Write(CByte(If(dv < 0, 0, 1)))
                W.Write(bits(0)) : W.Write(bits(1)) : W.Write(bits(2)) : W.Write(0)
        End Select
    End Sub
#End Region
End Class
