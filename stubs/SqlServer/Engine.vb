' Stand-in for Microsoft SQL Server: runs a T-SQL batch. The batch is cut into tokens and
' statements (T-SQL needs no ";" between them); IF [NOT] EXISTS / BEGIN ... END / ELSE are
' walked here, and each statement is rewritten into SQLite's SQL and run on the session's
' database. Only the T-SQL that the program sends is understood.

''' <summary>A token. K: w word, q [quoted] name, s 'string', n number, o operator, r raw SQLite.</summary>
Public Class Tok
    Public K As Char, T As String
    Sub New(k As Char, t As String)
        Me.K = k : Me.T = t
    End Sub
    ReadOnly Property U As String
        Get
            Return If(K = "w"c, T.ToUpperInvariant(), "")
        End Get
    End Property
End Class

Public Class Engine
    ''' <summary>The current database ("": none, as master).</summary>
    Public Db As String = ""
    Private Toks As List(Of Tok), Pos As Integer, Res As List(Of Result), RefreshDbs As Boolean
    ''' <summary>A BEGIN TRAN not yet committed or rolled back.</summary>
    Private Tran As Boolean
    Private Shared ReadOnly Inv As CultureInfo = CultureInfo.InvariantCulture
    Private Shared ReadOnly Starters As New HashSet(Of String)(("SELECT INSERT UPDATE DELETE CREATE ALTER DROP IF BEGIN END ELSE " &
        "BACKUP RESTORE EXEC EXECUTE DECLARE SET USE PRINT GO COMMIT ROLLBACK").Split(" "c))
    Private Shared ReadOnly Catalog As New Dictionary(Of String, String) From {
        {"INFORMATION_SCHEMA.TABLES", "temp.is_tables"}, {"INFORMATION_SCHEMA.COLUMNS", "temp.is_columns"},
        {"SYS.TABLES", "temp.sys_tables"}, {"SYS.VIEWS", "temp.sys_views"}, {"SYS.OBJECTS", "temp.sys_objects"},
        {"SYS.DATABASES", "temp.sys_databases"}}

    ''' <summary>Runs a batch (the caller holds Server.Lock). Gives the results of the statements
    ''' done; err gets the error that stopped the batch, if any, which also rolls back an open
    ''' transaction, as SQL Server does with SET XACT_ABORT ON.</summary>
    Public Function Run(sql As String, params As Dictionary(Of String, Object), ByRef err As SqlErr) As List(Of Result)
        Res = New List(Of Result) : err = Nothing
        Try
            Toks = Lex(sql, params) : Pos = 0
            Block(True, False)
        Catch ex As SqlErr
            err = ex
        Catch ex As Exception
            err = MapError(ex)
        End Try
        If err IsNot Nothing AndAlso Tran Then Tran = False : Exec("ROLLBACK")
        Return Res
    End Function

#Region "Tokens"
    Private Shared Function Lex(s As String, params As Dictionary(Of String, Object)) As List(Of Tok)
        Dim l As New List(Of Tok), i = 0, n = s.Length
        While i < n
            Dim c = s(i), nx = If(i + 1 < n, s(i + 1), ChrW(0))
            If Char.IsWhiteSpace(c) Then
                i += 1
            ElseIf c = "-"c AndAlso nx = "-"c Then
                While i < n AndAlso s(i) <> ChrW(10) : i += 1 : End While
            ElseIf c = "/"c AndAlso nx = "*"c Then
                Dim j = s.IndexOf("*/", i + 2) : i = If(j < 0, n, j + 2)
            ElseIf c = "'"c OrElse ((c = "N"c OrElse c = "n"c) AndAlso nx = "'"c) Then
                If c <> "'"c Then i += 1
                l.Add(New Tok("s"c, Quoted(s, i, "'"c)))
            ElseIf c = "["c OrElse c = """"c Then
                l.Add(New Tok("q"c, Quoted(s, i, If(c = "["c, "]"c, """"c))))
            ElseIf c = "0"c AndAlso (nx = "x"c OrElse nx = "X"c) Then
                Dim j = i + 2
                While j < n AndAlso Uri.IsHexDigit(s(j)) : j += 1 : End While
                l.Add(New Tok("r"c, "X'" & s.Substring(i + 2, j - i - 2) & "'")) : i = j
            ElseIf Char.IsDigit(c) OrElse (c = "."c AndAlso Char.IsDigit(nx)) Then
                Dim j = i
                While j < n AndAlso (Char.IsLetterOrDigit(s(j)) OrElse s(j) = "."c) : j += 1 : End While
                l.Add(New Tok("n"c, s.Substring(i, j - i))) : i = j
            ElseIf Char.IsLetter(c) OrElse c = "_"c OrElse c = "@"c OrElse c = "#"c Then
                Dim j = i + 1
                While j < n AndAlso (Char.IsLetterOrDigit(s(j)) OrElse "_@#$".IndexOf(s(j)) >= 0) : j += 1 : End While
                Dim w = s.Substring(i, j - i) : i = j
                l.Add(If(c = "@"c AndAlso Not w.StartsWith("@@"), ParamTok(w, params), New Tok("w"c, w)))
            Else
                Dim two = If(i + 1 < n, s.Substring(i, 2), "")
                If two = "<>" OrElse two = "<=" OrElse two = ">=" OrElse two = "!=" Then
                    l.Add(New Tok("o"c, two)) : i += 2
                Else
                    l.Add(New Tok("o"c, c.ToString())) : i += 1
                End If
            End If
        End While
        Return l
    End Function

    ''' <summary>Reads a quoted string or name from its opening character; a doubled closing
    ''' character stands for itself.</summary>
    Private Shared Function Quoted(s As String, ByRef i As Integer, close As Char) As String
        Dim sb As New StringBuilder : i += 1
        While i < s.Length
            If s(i) = close Then
                If i + 1 < s.Length AndAlso s(i + 1) = close Then
                    sb.Append(close) : i += 2 : Continue While
                End If
                i += 1 : Return sb.ToString()
            End If
            sb.Append(s(i)) : i += 1
        End While
        Throw New SqlErr(105, "Unclosed quotation mark after the character string '" & sb.ToString() & "'.", 15)
    End Function

    ''' <summary>An sp_executesql parameter, put into the text as a literal.</summary>
    Private Shared Function ParamTok(w As String, params As Dictionary(Of String, Object)) As Tok
        Dim v As Object = Nothing
        If params Is Nothing OrElse Not params.TryGetValue(w, v) Then Throw New SqlErr(137, "Must declare the scalar variable """ & w & """.", 15)
        If v Is Nothing OrElse TypeOf v Is DBNull Then Return New Tok("r"c, "NULL")
        If TypeOf v Is String OrElse TypeOf v Is Guid Then Return New Tok("s"c, v.ToString())
        If TypeOf v Is DateTime Then Return New Tok("s"c, IsoDate(CDate(v)))
        If TypeOf v Is Boolean Then Return New Tok("r"c, If(CBool(v), "1", "0"))
        If TypeOf v Is Byte() Then Return New Tok("r"c, "X'" & BitConverter.ToString(CType(v, Byte())).Replace("-", "") & "'")
        Return New Tok("r"c, Convert.ToString(v, Inv))
    End Function

    Private Shared Function Emit(t As Tok) As String
        Select Case t.K
            Case "s"c : Return Lit(t.T)
            Case "q"c : Return Q(t.T)
            Case Else : Return t.T
        End Select
    End Function
    Private Shared Function Lit(s As String) As String
        Return "'" & s.Replace("'", "''") & "'"
    End Function
    Private Shared Function Q(s As String) As String
        Return """" & s.Replace("""", """""") & """"
    End Function

    Private Function IsW(i As Integer, w As String) As Boolean
        Return i < Toks.Count AndAlso Toks(i).K = "w"c AndAlso String.Equals(Toks(i).T, w, StringComparison.OrdinalIgnoreCase)
    End Function
    Private Function IsO(i As Integer, o As String) As Boolean
        Return i < Toks.Count AndAlso Toks(i).K = "o"c AndAlso Toks(i).T = o
    End Function
    Private Function Up(i As Integer) As String
        Return If(i < Toks.Count, Toks(i).U, "")
    End Function
    Private Function Syntax(i As Integer) As SqlErr
        Return New SqlErr(102, "Incorrect syntax near '" & If(i < Toks.Count, Toks(i).T, "") & "'.", 15)
    End Function

    ''' <summary>The index of the ")" closing the "(" at i.</summary>
    Private Function Close(i As Integer) As Integer
        Dim d = 0
        For j = i To Toks.Count - 1
            If IsO(j, "(") Then
                d += 1
            ElseIf IsO(j, ")") Then
                d -= 1
                If d = 0 Then Return j
            End If
        Next
        Throw Syntax(i)
    End Function

    ''' <summary>The ranges {start, end} between the top-level commas of s..e.</summary>
    Private Function Split(s As Integer, e As Integer) As List(Of Integer())
        Dim l As New List(Of Integer()), d = 0, st = s
        For j = s To e - 1
            If IsO(j, "(") Then d += 1
            If IsO(j, ")") Then d -= 1
            If d = 0 AndAlso IsO(j, ",") Then l.Add({st, j}) : st = j + 1
        Next
        If e > st Then l.Add({st, e})
        Return l
    End Function

    ''' <summary>Reads a [db.][schema.]name starting at i; i is left on its last part.</summary>
    Private Function Name(ByRef i As Integer) As String
        If i >= Toks.Count OrElse (Toks(i).K <> "w"c AndAlso Toks(i).K <> "q"c) Then Throw Syntax(i)
        While IsO(i + 1, ".") AndAlso i + 2 < Toks.Count
            i += 2
        End While
        Return Toks(i).T
    End Function
#End Region

#Region "Statements"
    Private Sub Block(run As Boolean, inBegin As Boolean)
        While Pos < Toks.Count
            If IsO(Pos, ";") Then
                Pos += 1
            ElseIf IsW(Pos, "END") Then
                If Not inBegin Then Throw Syntax(Pos)
                Pos += 1 : Return
            Else
                Statement(run)
            End If
        End While
        If inBegin Then Throw New SqlErr(102, "Incorrect syntax near 'BEGIN': END expected.", 15)
    End Sub

    ''' <summary>One statement, BEGIN ... END block or IF; with run False it is only passed over.</summary>
    Private Sub Statement(run As Boolean)
        If IsW(Pos, "BEGIN") AndAlso Not (IsW(Pos + 1, "TRAN") OrElse IsW(Pos + 1, "TRANSACTION")) Then
            Pos += 1 : Block(run, True) : Return
        End If
        If IsW(Pos, "IF") Then
            Dim s = Pos + 1
            Pos = StmtEnd(s, True)
            If Pos >= Toks.Count Then Throw Syntax(Pos - 1)
            Dim ok = run AndAlso Truth(s, Pos)
            Statement(run AndAlso ok)
            If IsW(Pos, "ELSE") Then
                Pos += 1 : Statement(run AndAlso Not ok)
            End If
            Return
        End If
        Dim st = Pos
        Pos = StmtEnd(st, False)
        If run Then Simple(st, Pos)
    End Sub

    ''' <summary>Where the statement (or IF condition) starting at s ends: at ";" or at the next
    ''' statement's first word, outside parentheses.</summary>
    Private Function StmtEnd(s As Integer, cond As Boolean) As Integer
        Dim d = 0, cases = 0, first = If(cond, "", Up(s))
        Dim glue = first = "INSERT" OrElse (first = "CREATE" AndAlso Up(s + 1) = "VIEW") ' takes one SELECT
        For j = If(cond, s, s + 1) To Toks.Count - 1
            If Toks(j).K = "o"c Then
                If Toks(j).T = "(" Then d += 1
                If Toks(j).T = ")" Then d -= 1
                If Toks(j).T = ";" AndAlso d = 0 Then Return j
                Continue For
            End If
            Dim u = Toks(j).U
            If d > 0 OrElse u = "" Then Continue For
            If u = "VALUES" Then glue = False
            If u = "CASE" Then cases += 1 : Continue For
            If u = "END" AndAlso cases > 0 Then cases -= 1 : Continue For
            If Not Starters.Contains(u) Then Continue For
            Dim prev = Up(j - 1)
            If prev = "ON" AndAlso (u = "UPDATE" OrElse u = "DELETE") Then Continue For
            If u = "IF" AndAlso (prev = "TABLE" OrElse prev = "VIEW") Then Continue For
            If u = "ROLLBACK" AndAlso prev = "WITH" Then Continue For ' ALTER DATABASE ... WITH ROLLBACK IMMEDIATE
            If u = "SELECT" AndAlso (glue OrElse prev = "UNION" OrElse prev = "ALL") Then
                glue = False : Continue For
            End If
            If u = "SET" AndAlso (first = "UPDATE" OrElse first = "ALTER") Then Continue For
            Return j
        Next
        Return Toks.Count
    End Function

    Private Function Truth(s As Integer, e As Integer) As Boolean
        Return Convert.ToInt64(Scalar("SELECT CASE WHEN " & Xlate(s, e) & " THEN 1 ELSE 0 END")) <> 0
    End Function

    Private Sub Simple(s As Integer, e As Integer)
        Dim i = s + 2
        Select Case Up(s)
            Case "SELECT" : Query(s, e)
            Case "INSERT" : Insert(s, e)
            Case "UPDATE" : Update(s, e)
            Case "DELETE" : Dml(If(IsW(s + 1, "FROM"), Xlate(s, e), "DELETE FROM " & Xlate(s + 1, e)), &HC4)
            Case "CREATE"
                If IsW(s + 1, "TABLE") Then
                    CreateTable(i, e)
                ElseIf IsW(s + 1, "VIEW") Then
                    Ddl("CREATE VIEW " & Xlate(i, e))
                ElseIf IsW(s + 1, "DATABASE") Then
                    Server.CreateDb(Name(i), False) : Res.Add(New Result)
                Else
                    Throw Syntax(s + 1)
                End If
            Case "ALTER" : Alter(s, e)
            Case "DROP"
                If IsW(s + 1, "DATABASE") Then
                    Server.DropDb(Name(i)) : Res.Add(New Result)
                Else
                    Ddl(Xlate(s, e))
                    If IsW(i, "IF") Then i += 2
                    If IsW(s + 1, "TABLE") Then Exec("DELETE FROM __identity WHERE tbl=" & Lit(Name(i)))
                End If
            Case "BACKUP", "RESTORE"
                If Not IsW(s + 1, "DATABASE") Then Throw Syntax(s + 1)
                Dim n = Name(i), j = i
                While j < e AndAlso Not IsW(j, "DISK") : j += 1 : End While
                If j + 2 >= e OrElse Toks(j + 2).K <> "s"c Then Throw Syntax(j)
                If Up(s) = "BACKUP" Then Server.Backup(n, Toks(j + 2).T) Else Server.Restore(n, Toks(j + 2).T)
                Res.Add(New Result)
            Case "EXEC", "EXECUTE" : Simple(s + 1, e)
            Case "SP_RENAME" : Rename(s + 1, e)
            Case "USE"
                Dim n = Name(i - 1)
                If n.Equals("master", StringComparison.OrdinalIgnoreCase) Then
                    Db = ""
                Else
                    Db = Server.FindDb(n)
                    If Db Is Nothing Then Db = "" : Throw New SqlErr(911, "Database '" & n & "' does not exist. Make sure that the name is entered correctly.")
                End If
            Case "BEGIN" : Exec("BEGIN") : Tran = True ' BEGIN TRAN[SACTION]
            Case "COMMIT", "ROLLBACK" : Exec(Up(s)) : Tran = False
            Case "SET", "PRINT", "GO" ' session options and messages: nothing to do here
            Case Else : Throw Syntax(s)
        End Select
    End Sub

    ''' <summary>SELECT; TOP n becomes LIMIT n.</summary>
    Private Sub Query(s As Integer, e As Integer)
        Dim i = s + 1
        If IsW(i, "DISTINCT") Then i += 1
        If Not IsW(i, "TOP") Then Res.Add(Read(Xlate(s, e))) : Return
        Dim j = i + 1, n As String
        If IsO(j, "(") Then
            n = Toks(j + 1).T : j = Close(j) + 1
        Else
            n = Toks(j).T : j += 1
        End If
        Res.Add(Read(Xlate(s, i) & Xlate(j, e) & " LIMIT " & n))
    End Sub

    ''' <summary>INSERT: without a column list the values go to the columns in order, less the
    ''' IDENTITY column, which is numbered here; datetimes are stored in one sortable form.</summary>
    Private Sub Insert(s As Integer, e As Integer)
        Dim i = s + 1
        If IsW(i, "INTO") Then i += 1
        Dim t = Name(i) : i += 1
        Dim info = Columns(t)
        Dim ident = info.Find(Function(c) c(1).ToUpperInvariant().Contains("IDENTITY"))
        Dim cols As New List(Of String), hasList = IsO(i, "(") AndAlso Not IsW(i + 1, "SELECT")
        If hasList Then
            Dim c = Close(i)
            For Each p In Split(i + 1, c) : cols.Add(Toks(p(1) - 1).T) : Next
            i = c + 1
        Else
            For Each c In info
                If c IsNot ident Then cols.Add(c(0))
            Next
        End If
        Dim listed = cols.Exists(Function(c) ident IsNot Nothing AndAlso c.Equals(ident(0), StringComparison.OrdinalIgnoreCase))
        Dim addId = ident IsNot Nothing AndAlso Not listed AndAlso IsW(i, "VALUES")
        Dim head = "INSERT INTO " & Q(t) & " (" & String.Join(", ", cols.ConvertAll(AddressOf Q)) & If(addId, ", " & Q(ident(0)), "") & ") "
        If Not IsW(i, "VALUES") Then Dml(head & Xlate(i, e), &HC3) : Return
        Dim rows As New List(Of String), j = i + 1, nextId As Long, incr As Long = 1
        If addId Then
            Dim m = Regex.Match(ident(1), "\((-?\d+),(-?\d+)\)")
            If m.Success Then incr = CLng(m.Groups(2).Value)
            Dim last = Scalar("SELECT MAX(v) FROM (SELECT MAX(" & Q(ident(0)) & ") AS v FROM " & Q(t) & " UNION ALL SELECT last FROM __identity WHERE tbl=" & Lit(t) & ")")
            nextId = If(last Is Nothing OrElse TypeOf last Is DBNull, If(m.Success, CLng(m.Groups(1).Value), 1), CLng(last) + incr)
        End If
        While IsO(j, "(")
            Dim c = Close(j), parts = Split(j + 1, c), vals As New List(Of String)
            If parts.Count <> cols.Count Then
                If Not hasList Then Throw New SqlErr(213, "Column name or number of supplied values does not match table definition.")
                Throw New SqlErr(If(parts.Count < cols.Count, 109, 110), "There are " & If(parts.Count < cols.Count, "more", "fewer") & " columns in the INSERT statement than values specified in the VALUES clause. The number of values in the VALUES clause must match the number of columns specified in the INSERT statement.", 15)
            End If
            For k = 0 To parts.Count - 1
                Dim cn = cols(k), col = info.Find(Function(x) x(0).Equals(cn, StringComparison.OrdinalIgnoreCase))
                vals.Add(If(col IsNot Nothing AndAlso IsDate(col(1)), DateVal(parts(k)(0), parts(k)(1)), Xlate(parts(k)(0), parts(k)(1))))
            Next
            If addId Then vals.Add(nextId.ToString()) : nextId += incr
            rows.Add("(" & String.Join(", ", vals) & ")")
            j = c + 1
            If IsO(j, ",") Then j += 1
        End While
        Dml(head & "VALUES " & String.Join(", ", rows) & " " & Xlate(j, e), &HC3)
        If addId Then Exec("INSERT OR REPLACE INTO __identity VALUES (" & Lit(t) & ", " & (nextId - incr) & ")")
    End Sub

    Private Sub Update(s As Integer, e As Integer)
        Dim i = s + 1
        Dim t = Name(i) : i += 1
        If Not IsW(i, "SET") Then Dml(Xlate(s, e), &HC5) : Return
        Dim info = Columns(t), j = i + 1, d = 0
        While j < e AndAlso Not (d = 0 AndAlso (IsW(j, "WHERE") OrElse IsW(j, "FROM")))
            If IsO(j, "(") Then d += 1
            If IsO(j, ")") Then d -= 1
            j += 1
        End While
        Dim sets As New List(Of String)
        For Each p In Split(i + 1, j)
            Dim eq = p(0)
            While eq < p(1) AndAlso Not IsO(eq, "=") : eq += 1 : End While
            If eq = p(0) OrElse eq >= p(1) Then Throw Syntax(p(0))
            Dim n = Toks(eq - 1).T
            Dim col = info.Find(Function(x) x(0).Equals(n, StringComparison.OrdinalIgnoreCase))
            sets.Add(Q(n) & " = " & If(col IsNot Nothing AndAlso IsDate(col(1)), DateVal(eq + 1, p(1)), Xlate(eq + 1, p(1))))
        Next
        Dml("UPDATE " & Q(t) & " SET " & String.Join(", ", sets) & " " & Xlate(j, e), &HC5)
    End Sub

    ''' <summary>A value for a datetime column: a literal is read as SQL Server reads it.</summary>
    Private Function DateVal(s As Integer, e As Integer) As String
        If e <> s + 1 OrElse Toks(s).K <> "s"c Then Return "t_conv(" & Xlate(s, e) & ", -1)"
        Dim d As DateTime
        If Toks(s).T.Trim() = "" Then Return "'1900-01-01 00:00:00.000'"
        If Not ParseDate(Toks(s).T, d) Then Throw New SqlErr(241, "Conversion failed when converting date and/or time from character string.")
        Return Lit(IsoDate(d))
    End Function

    Private Sub CreateTable(i As Integer, e As Integer)
        Dim t = Name(i) : i += 1
        If Not IsO(i, "(") Then Throw Syntax(i)
        Dim c = Close(i), defs As New List(Of String)
        For Each p In Split(i + 1, c) : defs.Add(Def(p(0), p(1))) : Next
        Ddl("CREATE TABLE " & Q(t) & " (" & String.Join(", ", defs) & ")")
    End Sub

    ''' <summary>A column or table constraint of CREATE TABLE / ALTER TABLE ADD. The type is kept as
    ''' SQL Server names it (IDENTITY too, so SQLite keeps it in the declared type); text columns
    ''' compare without regard to case.</summary>
    Private Function Def(s As Integer, e As Integer) As String
        If "CONSTRAINT PRIMARY FOREIGN UNIQUE CHECK".Split(" "c).Contains(Up(s)) Then Return DdlXlate(s, e)
        Dim i = s + 2, type = Toks(s + 1).T.ToLowerInvariant()
        If IsO(i, "(") Then
            Dim c = Close(i)
            If Not IsW(i + 1, "MAX") Then type &= "(" & Xlate(i + 1, c).Replace(" ", "") & ")"
            i = c + 1
        End If
        Dim text = Regex.IsMatch(type, "char|text|xml|sysname")
        If IsW(i, "IDENTITY") Then
            type &= " IDENTITY" : i += 1
            If IsO(i, "(") Then
                Dim c = Close(i)
                type &= "(" & Xlate(i + 1, c).Replace(" ", "") & ")" : i = c + 1
            End If
        End If
        Return Q(Toks(s).T) & " " & type & " " & DdlXlate(i, e) & If(text, " COLLATE NOCASE", "")
    End Function

    ''' <summary>Constraint text without what SQLite has no use for: CLUSTERED, WITH (...),
    ''' ON [PRIMARY], COLLATE x, NOT FOR REPLICATION.</summary>
    Private Function DdlXlate(s As Integer, e As Integer) As String
        Dim sb As New StringBuilder, st = s, j = s
        While j < e
            Dim skip = 0
            Select Case Up(j)
                Case "CLUSTERED", "NONCLUSTERED" : skip = 1
                Case "WITH" : If IsO(j + 1, "(") Then skip = Close(j + 1) + 1 - j
                Case "ON" : If Not (IsW(j + 1, "DELETE") OrElse IsW(j + 1, "UPDATE")) Then skip = 2
                Case "COLLATE", "TEXTIMAGE_ON" : skip = 2
                Case "NOT" : If IsW(j + 1, "FOR") Then skip = 3
            End Select
            If skip = 0 Then
                j += 1
            Else
                sb.Append(Xlate(st, j)) : j += skip : st = j
            End If
        End While
        Return sb.Append(Xlate(st, Math.Min(j, e))).ToString()
    End Function

    Private Sub Alter(s As Integer, e As Integer)
        Dim i = s + 2
        If IsW(s + 1, "DATABASE") Then
            Dim n = Name(i)
            If Server.FindDb(n) Is Nothing AndAlso Not n.Equals("master", StringComparison.OrdinalIgnoreCase) Then
                Throw New SqlErr(5011, "User does not have permission to alter database '" & n & "', the database does not exist, or the database is not in a state that allows access checks.", 14,
                                 New SqlErr(5069, "ALTER DATABASE statement failed."))
            End If
            Res.Add(New Result) : Return   ' SINGLE_USER / MULTI_USER: statements run one at a time anyway
        End If
        If Not IsW(s + 1, "TABLE") Then Throw Syntax(s + 1)
        Dim t = Name(i) : i += 1
        Columns(t)
        If IsW(i, "WITH") Then i += 2
        If IsW(i, "CHECK") OrElse IsW(i, "NOCHECK") Then Res.Add(New Result) : Return ' SQLite checks keys always
        If Not IsW(i, "ADD") Then Ddl(Xlate(s, e)) : Return
        For Each p In Split(i + 1, e)
            If "CONSTRAINT PRIMARY FOREIGN UNIQUE CHECK".Split(" "c).Contains(Up(p(0))) Then
                Rebuild(t, DdlXlate(p(0), p(1)))
            Else
                Ddl("ALTER TABLE " & Q(t) & " ADD COLUMN " & Def(p(0), p(1)))
            End If
        Next
    End Sub

    ''' <summary>ALTER TABLE ADD CONSTRAINT: SQLite cannot add one, so the table is made anew with
    ''' it and its rows copied over.</summary>
    Private Sub Rebuild(t As String, extra As String)
        Dim sql = CStr(Scalar("SELECT sql FROM main.sqlite_master WHERE type='table' AND name=" & Lit(t) & " COLLATE NOCASE"))
        Dim body = sql.Substring(sql.IndexOf("("c)).TrimEnd()
        body = body.Substring(0, body.Length - 1) & ", " & extra & ")"
        Exec("PRAGMA foreign_keys=OFF; PRAGMA legacy_alter_table=ON; BEGIN")
        Try
            Exec("CREATE TABLE t_rebuild " & body & "; INSERT INTO t_rebuild SELECT * FROM " & Q(t) & "; DROP TABLE " & Q(t) & "; ALTER TABLE t_rebuild RENAME TO " & Q(t))
            If Read("PRAGMA foreign_key_check(" & Q(t) & ")").Rows.Count > 0 Then
                Throw New SqlErr(547, "The ALTER TABLE statement conflicted with the FOREIGN KEY constraint. The conflict occurred in table '" & t & "'.")
            End If
            Exec("COMMIT")
        Catch
            Exec("ROLLBACK") : Throw
        Finally
            Exec("PRAGMA legacy_alter_table=OFF; PRAGMA foreign_keys=ON")
        End Try
        Res.Add(New Result)
    End Sub

    ''' <summary>sp_rename 'old', 'new' [, 'COLUMN'].</summary>
    Private Sub Rename(s As Integer, e As Integer)
        Dim a As New List(Of String)
        For Each p In Split(s, e)
            Dim sb As New StringBuilder
            For k = p(0) To p(1) - 1 : sb.Append(Toks(k).T) : Next
            a.Add(sb.ToString().Replace("[", "").Replace("]", ""))
        Next
        If a.Count < 2 Then Throw New SqlErr(201, "Procedure or function 'sp_rename' expects parameter '@newname', which was not supplied.")
        Dim old = a(0).Split("."c)
        If a.Count > 2 AndAlso a(2).Equals("COLUMN", StringComparison.OrdinalIgnoreCase) AndAlso old.Length > 1 Then
            Ddl("ALTER TABLE " & Q(old(old.Length - 2)) & " RENAME COLUMN " & Q(old(old.Length - 1)) & " TO " & Q(a(1)))
        ElseIf Convert.ToInt64(Scalar("SELECT count(*) FROM main.sqlite_master WHERE type='table' AND name=" & Lit(old(old.Length - 1)) & " COLLATE NOCASE")) = 0 Then
            Throw New SqlErr(15248, "Either the parameter @objname is ambiguous or the claimed @objtype (OBJECT) is wrong.", 11)
        Else
            Ddl("ALTER TABLE " & Q(old(old.Length - 1)) & " RENAME TO " & Q(a(1)))
            Exec("UPDATE __identity SET tbl=" & Lit(a(1)) & " WHERE tbl=" & Lit(old(old.Length - 1)))
        End If
    End Sub

    ''' <summary>Expression text in SQLite's words: [names], N'strings', dbo., the catalog views,
    ''' CONVERT, MONTH/YEAR/DAY, OBJECT_ID, GETDATE, ISNULL, LEN.</summary>
    Private Function Xlate(s As Integer, e As Integer) As String
        Dim sb As New StringBuilder, i = s
        While i < e
            Dim t = Toks(i), u = t.U
            If (t.K = "w"c OrElse t.K = "q"c) AndAlso t.T.Equals("dbo", StringComparison.OrdinalIgnoreCase) AndAlso IsO(i + 1, ".") Then
                i += 2 : Continue While
            End If
            If u <> "" AndAlso IsO(i + 1, ".") AndAlso i + 2 < e AndAlso Catalog.ContainsKey(u & "." & Toks(i + 2).T.ToUpperInvariant()) Then
                Dim key = u & "." & Toks(i + 2).T.ToUpperInvariant()
                If key = "SYS.DATABASES" Then RefreshDbs = True
                sb.Append(Catalog(key)).Append(" ") : i += 3 : Continue While
            End If
            If u <> "" AndAlso IsO(i + 1, "(") Then
                Dim c = Close(i + 1), x As String = Nothing
                Select Case u
                    Case "CONVERT"
                        Dim a = Split(i + 2, c)
                        If a.Count < 2 Then Throw Syntax(i)
                        Dim v = Xlate(a(1)(0), a(1)(1)), ty = Toks(a(0)(0)).T.ToUpperInvariant()
                        Select Case ty
                            Case "INT", "BIGINT", "SMALLINT", "TINYINT", "BIT" : x = "CAST(" & v & " AS INTEGER)"
                            Case "FLOAT", "REAL", "DECIMAL", "NUMERIC", "MONEY" : x = "CAST(" & v & " AS REAL)"
                            Case "DATETIME", "DATE", "SMALLDATETIME", "DATETIME2" : x = "t_conv(" & v & ", -1)"
                            Case Else : x = If(a.Count > 2, "t_conv(" & v & ", " & Xlate(a(2)(0), a(2)(1)) & ")", "CAST(" & v & " AS TEXT)")
                        End Select
                    Case "MONTH", "YEAR", "DAY" : x = "t_part('" & u & "', " & Xlate(i + 2, c) & ")"
                    Case "OBJECT_ID"
                        Dim n = Toks(i + 2).T.Replace("[", "").Replace("]", "").Split("."c)
                        x = Lit(n(n.Length - 1))
                    Case "GETDATE" : x = "strftime('%Y-%m-%d %H:%M:%f','now','localtime')"
                    Case "ISNULL" : t = New Tok("w"c, "IFNULL")
                    Case "LEN" : t = New Tok("w"c, "LENGTH")
                End Select
                If x IsNot Nothing Then
                    sb.Append(x).Append(" ") : i = c + 1 : Continue While
                End If
            End If
            sb.Append(Emit(t)).Append(" ")
            i += 1
        End While
        Return sb.ToString()
    End Function
#End Region

#Region "SQLite"
    Private Function Cmd(sql As String) As SqliteCommand
        Dim c = Server.Conn(Db)
        If RefreshDbs Then
            RefreshDbs = False
            Dim sb As New StringBuilder("DELETE FROM temp.sys_databases;"), k = 1
            For Each n In Server.AllDbs()
                sb.Append("INSERT INTO temp.sys_databases VALUES (" & Lit(n) & "," & k & ");") : k += 1
            Next
            Using r As New SqliteCommand(sb.ToString(), c)
                r.ExecuteNonQuery()
            End Using
        End If
        Return New SqliteCommand(sql, c)
    End Function

    Private Function Exec(sql As String) As Integer
        Using c = Cmd(sql)
            Return c.ExecuteNonQuery()
        End Using
    End Function

    Private Function Scalar(sql As String) As Object
        Using c = Cmd(sql)
            Return c.ExecuteScalar()
        End Using
    End Function

    Private Sub Dml(sql As String, kind As Integer)
        Res.Add(New Result With {.Count = Exec(sql), .Cmd = CUShort(kind)})
    End Sub

    Private Sub Ddl(sql As String)
        Exec(sql) : Res.Add(New Result)
    End Sub

    ''' <summary>The columns of a table: {name, declared type}; 208 if there is no such table.</summary>
    Private Function Columns(t As String) As List(Of String())
        Dim l As New List(Of String())
        For Each row In Read("PRAGMA table_info(" & Q(t) & ")").Rows
            l.Add({CStr(row(1)), CStr(If(row(2), ""))})
        Next
        If l.Count = 0 Then Throw New SqlErr(208, "Invalid object name '" & t & "'.")
        Return l
    End Function

    Private Shared Function IsDate(decl As String) As Boolean
        Return KindOf(decl, New Column) = "d"c
    End Function

    ''' <summary>The result column kind that SQL Server gives for a declared type.</summary>
    Private Shared Function KindOf(decl As String, col As Column) As Char
        Dim t = If(decl, "").ToLowerInvariant()
        If t = "" Then Return "?"c
        If t.Contains("bigint") Then Return "l"c
        If t.Contains("date") OrElse t.Contains("time") Then Return "d"c
        If t.Contains("int") Then Return "i"c
        If t.Contains("bit") Then Return "b"c
        If t.Contains("float") OrElse t.Contains("real") OrElse t.Contains("double") Then Return "f"c
        If t.Contains("money") Then col.Scale = 4 : Return "m"c
        If t.Contains("dec") OrElse t.Contains("numeric") Then
            Dim m = Regex.Match(t, ",\s*(\d+)")
            col.Scale = If(m.Success, CByte(m.Groups(1).Value), CByte(0)) : Return "m"c
        End If
        If t.Contains("binary") OrElse t.Contains("image") OrElse t.Contains("blob") Then Return "x"c
        Return "s"c
    End Function

    ''' <summary>Runs a query and takes its rows, typed as SQL Server would type its columns.</summary>
    Private Function Read(sql As String) As Result
        Dim r As New Result With {.Cols = New List(Of Column), .Cmd = &HC1}
        Using c = Cmd(sql), rd = c.ExecuteReader()
            For k = 0 To rd.FieldCount - 1
                Dim col As New Column With {.Name = rd.GetName(k)}
                col.Kind = KindOf(rd.GetDataTypeName(k), col)
                r.Cols.Add(col)
            Next
            While rd.Read()
                Dim row(rd.FieldCount - 1) As Object
                For k = 0 To row.Length - 1
                    Try
                        row(k) = rd.GetValue(k)
                    Catch
                        Try
                            row(k) = rd.GetString(k)
                        Catch
                            row(k) = Nothing
                        End Try
                    End Try
                    If TypeOf row(k) Is DBNull Then row(k) = Nothing
                Next
                r.Rows.Add(row)
            End While
        End Using
        For k = 0 To r.Cols.Count - 1
            Dim col = r.Cols(k)
            If col.Kind = "?"c Then col.Kind = KindOfValues(r.Rows, k)
            For Each row In r.Rows
                row(k) = ToKind(row(k), col)
                If TypeOf row(k) Is String Then col.Big = col.Big OrElse CStr(row(k)).Length > 4000
                If TypeOf row(k) Is Byte() Then col.Big = col.Big OrElse CType(row(k), Byte()).Length > 8000
            Next
        Next
        r.Count = r.Rows.Count
        Return r
    End Function

    ''' <summary>The kind of a column that has no declared type (an expression), from its values.</summary>
    Private Shared Function KindOfValues(rows As List(Of Object()), k As Integer) As Char
        Dim kind = "s"c
        For Each row In rows
            Dim v = row(k)
            If v Is Nothing Then Continue For
            If TypeOf v Is Long OrElse TypeOf v Is Integer Then
                If Convert.ToInt64(v) > Integer.MaxValue OrElse Convert.ToInt64(v) < Integer.MinValue Then Return "l"c
                kind = "i"c
            Else
                Return If(TypeOf v Is Double, "f"c, If(TypeOf v Is Decimal, "m"c, If(TypeOf v Is Byte(), "x"c,
                       If(TypeOf v Is DateTime, "d"c, If(TypeOf v Is Boolean, "b"c, "s"c)))))
            End If
        Next
        Return kind
    End Function

    Private Shared Function ToKind(v As Object, c As Column) As Object
        If v Is Nothing Then Return Nothing
        Try
            Select Case c.Kind
                Case "i"c : Return Convert.ToInt32(v, Inv)
                Case "l"c : Return Convert.ToInt64(v, Inv)
                Case "b"c : Return CBool(v)
                Case "f"c : Return Convert.ToDouble(v, Inv)
                Case "m"c : Return Convert.ToDecimal(v, Inv)
                Case "d"c
                    Dim d As DateTime
                    Return If(ParseDate(v, d), CObj(d), Nothing)
                Case "x"c : Return If(TypeOf v Is Byte(), v, Encoding.UTF8.GetBytes(Convert.ToString(v, Inv)))
                Case Else
                    If TypeOf v Is DateTime Then Return IsoDate(CDate(v))
                    If TypeOf v Is Byte() Then Return Encoding.UTF8.GetString(CType(v, Byte()))
                    Return Convert.ToString(v, Inv)
            End Select
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>A SQLite error in SQL Server's words, for the messages the program may meet.</summary>
    Private Shared Function MapError(ex As Exception) As SqlErr
        Dim m = ex.Message.Trim()
        If TypeOf ex Is SqliteException Then m = m.Substring(m.LastIndexOf(ChrW(10)) + 1).Trim()
        Dim g = Regex.Match(m, "no such (?:table|view): (?:\w+\.)?(.+)$")
        If g.Success Then Return New SqlErr(208, "Invalid object name '" & g.Groups(1).Value & "'.")
        g = Regex.Match(m, "(?:no such column|has no column named):? (.+)$")
        If g.Success Then Return New SqlErr(207, "Invalid column name '" & g.Groups(1).Value & "'.")
        g = Regex.Match(m, "(?:table|view|index) ""?([^ ""]+)""? already exists")
        If g.Success Then Return New SqlErr(2714, "There is already an object named '" & g.Groups(1).Value & "' in the database.")
        If m.Contains("UNIQUE constraint failed") Then Return New SqlErr(2627, "Violation of PRIMARY KEY constraint. Cannot insert duplicate key (" & m & ").", 14)
        If m.Contains("FOREIGN KEY constraint failed") Then Return New SqlErr(547, "The statement conflicted with a FOREIGN KEY constraint.")
        If m.Contains("NOT NULL constraint failed") Then Return New SqlErr(515, "Cannot insert the value NULL into column (" & m & "); column does not allow nulls.")
        If Not TypeOf ex Is SqliteException Then Console.Error.WriteLine(ex.ToString())
        Return New SqlErr(102, m, 15)
    End Function
#End Region
End Class
