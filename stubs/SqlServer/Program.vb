' Stand-in for Microsoft SQL Server. Listens for TDS on 127.0.0.1 and serves the program's
' System.Data.SqlClient, keeping each database as one SQLite file, <datafolder>/<name>.sqlite.
'   SqlServer.exe <port> <datafolder> <login> <password> [<schema.sql>]
' port 0 takes any free port; the port in use is printed. With <schema.sql>, a login that asks
' for a database that does not exist yet gets a new one made from that T-SQL script; without it
' such a login is refused (4060), as SQL Server does.
Module Program
    Function Main(args() As String) As Integer
        If args.Length < 4 Then
            Console.Error.WriteLine("usage: SqlServer.exe <port> <datafolder> <login> <password> [<schema.sql>]")
            Return 2
        End If
        Server.DataDir = Path.GetFullPath(args(1))
        Directory.CreateDirectory(Server.DataDir)
        Server.Login = args(2) : Server.Password = args(3)
        If args.Length > 4 Then Server.SchemaFile = Path.GetFullPath(args(4))
        Dates.Register()
        Dim l As New TcpListener(IPAddress.Loopback, CInt(args(0)))
        l.Start()
        Console.WriteLine("SqlServer listening on 127.0.0.1:" & CType(l.LocalEndpoint, IPEndPoint).Port)
        Console.Out.Flush()
        Do
            Dim c = l.AcceptTcpClient()
            Dim s As New TdsSession(c)
            Dim t As New Thread(AddressOf s.Run)
            t.IsBackground = True
            t.Start()
        Loop
    End Function
End Module

''' <summary>The server's databases: one SQLite connection per database, shared by all sessions
''' and used under one lock, so statements run one at a time.</summary>
Public Module Server
    Public DataDir, Login, Password, SchemaFile As String
    Public ReadOnly Lock As New Object
    Private ReadOnly Conns As New Dictionary(Of String, SqliteConnection)(StringComparer.OrdinalIgnoreCase)

    Function DbPath(name As String) As String
        If name = "" OrElse name.Contains("/") OrElse name.StartsWith(".") Then Throw New SqlErr(102, "Incorrect syntax near '" & name & "'.", 15)
        Return Path.Combine(DataDir, name & ".sqlite")
    End Function

    ''' <summary>The stored name of a database (names are case-blind), or Nothing.</summary>
    Function FindDb(name As String) As String
        For Each f In Directory.GetFiles(DataDir, "*.sqlite")
            Dim n = Path.GetFileNameWithoutExtension(f)
            If String.Equals(n, name, StringComparison.OrdinalIgnoreCase) Then Return n
        Next
        Return Nothing
    End Function

    Function AllDbs() As List(Of String)
        Dim l As New List(Of String) From {"master"}
        For Each f In Directory.GetFiles(DataDir, "*.sqlite")
            l.Add(Path.GetFileNameWithoutExtension(f))
        Next
        Return l
    End Function

    ''' <summary>The connection of a database ("" is master: no database, nothing stored).</summary>
    Function Conn(db As String) As SqliteConnection
        Dim c As SqliteConnection = Nothing
        If Conns.TryGetValue(db, c) Then Return c
        If db <> "" AndAlso FindDb(db) Is Nothing Then Throw New SqlErr(911, "Database '" & db & "' does not exist. Make sure that the name is entered correctly.")
        c = New SqliteConnection("Data Source=" & If(db = "", ":memory:", DbPath(db)))
        c.Open()
        Using cm As New SqliteCommand(SysViews, c)
            cm.ExecuteNonQuery()
        End Using
        Conns(db) = c
        Return c
    End Function

    ''' <summary>SQL Server's catalog views, as temporary views over SQLite's own catalog, and
    ''' __identity, the last number each IDENTITY column gave (never reused, as on SQL Server).</summary>
    Private Const SysViews As String = "PRAGMA foreign_keys=ON; PRAGMA synchronous=NORMAL;" &
        "CREATE TABLE IF NOT EXISTS __identity(tbl TEXT PRIMARY KEY COLLATE NOCASE, last INTEGER);" &
        "CREATE TEMP VIEW sys_tables AS SELECT name COLLATE NOCASE AS name, name COLLATE NOCASE AS object_id, 'U' AS type, 'USER_TABLE' AS type_desc FROM main.sqlite_master WHERE type='table' AND name NOT LIKE 'sqlite%' AND name <> '__identity';" &
        "CREATE TEMP VIEW sys_views AS SELECT name COLLATE NOCASE AS name, name COLLATE NOCASE AS object_id, 'V' AS type, 'VIEW' AS type_desc FROM main.sqlite_master WHERE type='view';" &
        "CREATE TEMP VIEW sys_objects AS SELECT * FROM sys_tables UNION ALL SELECT * FROM sys_views;" &
        "CREATE TEMP VIEW is_tables AS SELECT 'dbo' AS TABLE_SCHEMA, name COLLATE NOCASE AS TABLE_NAME, CASE type WHEN 'table' THEN 'BASE TABLE' ELSE 'VIEW' END AS TABLE_TYPE FROM main.sqlite_master WHERE type IN ('table','view') AND name NOT LIKE 'sqlite%' AND name <> '__identity';" &
        "CREATE TEMP VIEW is_columns AS SELECT 'dbo' AS TABLE_SCHEMA, m.name COLLATE NOCASE AS TABLE_NAME, p.name COLLATE NOCASE AS COLUMN_NAME, p.cid+1 AS ORDINAL_POSITION, p.type AS DATA_TYPE, CASE p.""notnull"" WHEN 0 THEN 'YES' ELSE 'NO' END AS IS_NULLABLE FROM main.sqlite_master m JOIN pragma_table_info(m.name) p WHERE m.type IN ('table','view') AND m.name <> '__identity';" &
        "CREATE TEMP TABLE sys_databases(name TEXT COLLATE NOCASE, database_id INTEGER);"

    Sub CloseDb(db As String)
        Dim c As SqliteConnection = Nothing
        If Conns.TryGetValue(db, c) Then
            c.Close() : c.Dispose() : Conns.Remove(db)
        End If
    End Sub

    ''' <summary>CREATE DATABASE, and a new database from the schema script on first login.</summary>
    Sub CreateDb(name As String, withSchema As Boolean)
        If FindDb(name) IsNot Nothing Then Throw New SqlErr(1801, "Database '" & name & "' already exists. Choose a different database name.")
        File.WriteAllBytes(DbPath(name), New Byte() {})
        If Not withSchema Then Return
        Dim err As SqlErr = Nothing
        Dim e As New Engine With {.Db = name}
        For Each batch In Regex.Split(File.ReadAllText(SchemaFile), "^\s*GO\s*$", RegexOptions.Multiline Or RegexOptions.IgnoreCase)
            e.Run(batch, Nothing, err)
            If err IsNot Nothing Then
                CloseDb(name) : File.Delete(DbPath(name))
                Throw New SqlErr(err.Number, "Schema " & SchemaFile & ": " & err.Message)
            End If
        Next
        Console.WriteLine("created database " & name & " from " & SchemaFile)
    End Sub

    Sub DropDb(name As String)
        Dim n = FindDb(name)
        If n Is Nothing Then Throw New SqlErr(3701, "Cannot drop the database '" & name & "', because it does not exist or you do not have permission.", 11)
        CloseDb(n) : File.Delete(DbPath(n))
    End Sub

    ''' <summary>BACKUP DATABASE: the backup is a copy of the SQLite file, written to the path as
    ''' given (a "\"-joined path is one file name here).</summary>
    Sub Backup(name As String, disk As String)
        Dim n = FindDb(name)
        If n Is Nothing Then Throw New SqlErr(911, "Database '" & name & "' does not exist. Make sure that the name is entered correctly.")
        Try
            File.Copy(DbPath(n), disk, True)
        Catch ex As Exception
            Throw New SqlErr(3201, "Cannot open backup device '" & disk & "'. Operating system error 3(The system cannot find the path specified.).", 16,
                             New SqlErr(3013, "BACKUP DATABASE is terminating abnormally."))
        End Try
    End Sub

    ''' <summary>RESTORE DATABASE: takes back a file that BACKUP wrote; anything else is refused
    ''' and leaves the databases as they were.</summary>
    Sub Restore(name As String, disk As String)
        Dim n = If(FindDb(name), name), target = DbPath(n)
        Dim abnormal As New SqlErr(3013, "RESTORE DATABASE is terminating abnormally.")
        If Not File.Exists(disk) Then Throw New SqlErr(3201, "Cannot open backup device '" & disk & "'. Operating system error 2(The system cannot find the file specified.).", 16, abnormal)
        Dim tmp = Path.Combine(DataDir, "restore.tmp")
        Try
            Dim head(15) As Byte
            Using f = File.OpenRead(disk)
                If f.Read(head, 0, 16) <> 16 OrElse Encoding.ASCII.GetString(head) <> "SQLite format 3" & ChrW(0) Then Throw New InvalidDataException()
            End Using
            File.Copy(disk, tmp, True)
            Using c As New SqliteConnection("Data Source=" & tmp), cm As New SqliteCommand("PRAGMA integrity_check", c)
                c.Open()
                If CStr(cm.ExecuteScalar()) <> "ok" Then Throw New InvalidDataException()
            End Using
        Catch ex As Exception
            File.Delete(tmp)
            Throw New SqlErr(3241, "The media family on device '" & disk & "' is incorrectly formed. SQL Server cannot process this media family.", 16, abnormal)
        End Try
        CloseDb(n)
        File.Copy(tmp, target, True)
        File.Delete(tmp)
    End Sub
End Module
