' Stand-in for Microsoft SQL Server: what SQL Server does that SQLite lacks, as SQLite functions
' (t_part for MONTH/YEAR/DAY, t_conv for CONVERT with a style), a NOCASE collation that ignores
' case in all of Unicode and trailing spaces (as SQL Server's default collation does), the
' datetime text forms it accepts, and the shapes of results and errors.

''' <summary>A SQL Server error: number, class (severity) and message; Nxt chains a second one.</summary>
Public Class SqlErr
    Inherits Exception
    Public Number As Integer, Cls As Byte, Nxt As SqlErr
    Sub New(number As Integer, msg As String, Optional cls As Byte = 16, Optional nxt As SqlErr = Nothing)
        MyBase.New(msg)
        Me.Number = number : Me.Cls = cls : Me.Nxt = nxt
    End Sub
End Class

''' <summary>A result column. Kind: i int, l bigint, b bit, f float, d datetime, m decimal,
''' s nvarchar, x varbinary.</summary>
Public Class Column
    Public Name As String, Kind As Char, Scale As Byte, Big As Boolean
End Class

''' <summary>What one statement gives: a result set (Cols not Nothing) and/or a row count.</summary>
Public Class Result
    Public Cols As List(Of Column), Rows As New List(Of Object())
    Public Count As Long = -1, Cmd As UShort
End Class

Public Module Dates
    Private ReadOnly Formats As String() = {"yyyy-MM-dd HH:mm:ss.FFFFFFF", "yyyy-MM-dd'T'HH:mm:ss.FFFFFFF",
        "yyyy/M/d H:m:s", "yyyy-M-d H:m:s", "yyyy/M/d H:m", "yyyy-M-d H:m", "yyyy/M/d", "yyyy-M-d", "yyyyMMdd",
        "M/d/yyyy H:m:s", "M/d/yyyy h:m:s tt", "M/d/yyyy H:m", "M/d/yyyy h:m tt", "M/d/yyyy", "M-d-yyyy", "M.d.yyyy"}

    ''' <summary>Reads a datetime from the text forms SQL Server (us_english, mdy) takes.</summary>
    Function ParseDate(v As Object, ByRef d As DateTime) As Boolean
        If TypeOf v Is DateTime Then d = CType(v, DateTime) : Return True
        If v Is Nothing OrElse TypeOf v Is DBNull Then Return False
        Dim s = Convert.ToString(v, CultureInfo.InvariantCulture).Trim()
        Return DateTime.TryParseExact(s, Formats, CultureInfo.InvariantCulture, DateTimeStyles.AllowWhiteSpaces, d) OrElse
            DateTime.TryParse(s, CultureInfo.InvariantCulture, DateTimeStyles.AllowWhiteSpaces, d) OrElse
            DateTime.TryParse(s, CultureInfo.CurrentCulture, DateTimeStyles.AllowWhiteSpaces, d)
    End Function

    ''' <summary>How datetimes are stored in SQLite: sortable text.</summary>
    Function IsoDate(d As DateTime) As String
        Return d.ToString("yyyy-MM-dd HH:mm:ss.fff", CultureInfo.InvariantCulture)
    End Function

    ''' <summary>CONVERT(varchar, d, style) for the styles in use; -1 gives the stored form.</summary>
    Function Styled(d As DateTime, style As Integer) As String
        Dim f As String
        Select Case style
            Case -1 : Return IsoDate(d)
            Case 101 : f = "MM/dd/yyyy"
            Case 103 : f = "dd/MM/yyyy"
            Case 111 : f = "yyyy/MM/dd"
            Case 112 : f = "yyyyMMdd"
            Case 120 : f = "yyyy-MM-dd HH:mm:ss"
            Case Else : f = "MMM d yyyy h:mmtt"
        End Select
        Return d.ToString(f, CultureInfo.InvariantCulture)
    End Function

    Sub Register()
        SqliteFunction.RegisterFunction(GetType(FnPart))
        SqliteFunction.RegisterFunction(GetType(FnConv))
        SqliteFunction.RegisterFunction(GetType(NoCase))
    End Sub
End Module

''' <summary>t_part('MONTH'|'YEAR'|'DAY', x): x a datetime or text such as mm/dd/yyyy.</summary>
<SqliteFunction(Name:="t_part", Arguments:=2, FuncType:=FunctionType.Scalar)>
Public Class FnPart
    Inherits SqliteFunction
    Public Overrides Function Invoke(a() As Object) As Object
        Dim d As DateTime
        If Not ParseDate(a(1), d) Then Return DBNull.Value
        Select Case CStr(a(0))
            Case "MONTH" : Return CLng(d.Month)
            Case "YEAR" : Return CLng(d.Year)
            Case Else : Return CLng(d.Day)
        End Select
    End Function
End Class

''' <summary>t_conv(x, style): a datetime as text in a CONVERT style; text that is no date stays.</summary>
<SqliteFunction(Name:="t_conv", Arguments:=2, FuncType:=FunctionType.Scalar)>
Public Class FnConv
    Inherits SqliteFunction
    Public Overrides Function Invoke(a() As Object) As Object
        Dim d As DateTime
        If ParseDate(a(0), d) Then Return Styled(d, CInt(a(1)))
        Return If(a(0), DBNull.Value)
    End Function
End Class

''' <summary>Replaces SQLite's ASCII-only NOCASE: case-blind in all of Unicode, trailing spaces
''' ignored.</summary>
<SqliteFunction(Name:="NOCASE", FuncType:=FunctionType.Collation)>
Public Class NoCase
    Inherits SqliteFunction
    Public Overrides Function Compare(x As String, y As String) As Integer
        Return String.Compare(x.TrimEnd(" "c), y.TrimEnd(" "c), StringComparison.OrdinalIgnoreCase)
    End Function
End Class
