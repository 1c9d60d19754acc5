' Stand-in for the DevExpress criteria language as used by XtraReport.FilterString: comparisons
' (= == <> != < <= > >=), And/Or/Not, Between(a, b), [bracketed] or plain column names, numbers,
' 'quoted' strings, parentheses and the functions Substring(s, start, length) and Concat(s1, ...).
' A comparison with a null value is false.
Imports System.Globalization
Imports System.Linq

Namespace DevExpress.XtraReports.UI
    ''' <summary>
    ''' Only the forms listed in the header parse here, whereas DevExpress criteria also accept Is
    ''' Null, In (...), Like, ?parameters, #date# literals and many more functions such as Iif and
    ''' StartsWith; in this stub a '#' or '?' throws as an unexpected character, and any other name
    ''' before '(' throws as an unknown function.
    ''' </summary>
    Friend Class CriteriaFilter
        Private ReadOnly _toks As New List(Of String)   ' each token's first char tells its kind
        Private _pos As Integer
        Private ReadOnly _test As Func(Of DataRow, Object)

        ''' <summary>Parses text; Matches then tells whether a row passes.</summary>
        Public Sub New(text As String)
            Tokenize(text)
            _test = ParseOr()
            If _pos < _toks.Count Then Throw New FormatException("Unexpected '" & _toks(_pos).Substring(1) & "' in filter: " & text)
        End Sub

        Public Function Matches(row As DataRow) As Boolean
            Return Truth(_test(row))
        End Function

        ' Kinds: N name, S string, D number, K keyword (lower case), O operator or punctuation.
        Private Sub Tokenize(s As String)
            Dim i = 0
            While i < s.Length
                Dim c = s(i)
                If Char.IsWhiteSpace(c) Then
                    i += 1
                ElseIf c = "["c Then
                    Dim j = s.IndexOf("]"c, i)
                    If j < 0 Then Throw New FormatException("Missing ] in filter: " & s)
                    _toks.Add("N" & s.Substring(i + 1, j - i - 1)) : i = j + 1
                ElseIf c = "'"c Then
                    Dim sb As New Text.StringBuilder
                    i += 1
                    While True
                        If i >= s.Length Then Throw New FormatException("Missing ' in filter: " & s)
                        If s(i) = "'"c Then
                            If i + 1 < s.Length AndAlso s(i + 1) = "'"c Then sb.Append("'"c) : i += 2 : Continue While
                            i += 1 : Exit While
                        End If
                        sb.Append(s(i)) : i += 1
                    End While
                    _toks.Add("S" & sb.ToString())
                ElseIf Char.IsDigit(c) OrElse (c = "."c AndAlso i + 1 < s.Length AndAlso Char.IsDigit(s(i + 1))) Then
                    Dim j = i
                    While j < s.Length AndAlso (Char.IsDigit(s(j)) OrElse s(j) = "."c)
                        j += 1
                    End While
                    _toks.Add("D" & s.Substring(i, j - i)) : i = j
                ElseIf Char.IsLetter(c) OrElse c = "_"c Then
                    Dim j = i
                    While j < s.Length AndAlso (Char.IsLetterOrDigit(s(j)) OrElse s(j) = "_"c OrElse Char.GetUnicodeCategory(s(j)) = UnicodeCategory.NonSpacingMark)
                        j += 1
                    End While
                    Dim w = s.Substring(i, j - i)
                    Dim lw = w.ToLowerInvariant()
                    ' Only these four words become keywords, so True, False and Null are read as
                    ' column names here, while DevExpress reads them as constants; a filter using
                    ' them fails at Matches unless the row's table has a column of that name.
                    _toks.Add(If({"and", "or", "not", "between"}.Contains(lw), "K" & lw, "N" & w)) : i = j
                Else
                    Dim two = If(i + 1 < s.Length, s.Substring(i, 2), "")
                    If {"<>", "!=", "<=", ">=", "=="}.Contains(two) Then
                        _toks.Add("O" & two) : i += 2
                    ElseIf "=<>(),".IndexOf(c) >= 0 Then
                        _toks.Add("O" & c) : i += 1
                    Else
                        Throw New FormatException("Unexpected '" & c & "' in filter: " & s)
                    End If
                End If
            End While
        End Sub

        Private Function Peek(tok As String) As Boolean
            If _pos < _toks.Count AndAlso _toks(_pos) = tok Then _pos += 1 : Return True
            Return False
        End Function

        Private Sub Expect(tok As String)
            If Not Peek(tok) Then Throw New FormatException("Expected '" & tok.Substring(1) & "' in filter")
        End Sub

        Private Function ParseOr() As Func(Of DataRow, Object)
            Dim l = ParseAnd()
            While Peek("Kor")
                Dim a = l, b = ParseAnd()
                l = Function(r) Truth(a(r)) OrElse Truth(b(r))
            End While
            Return l
        End Function

        Private Function ParseAnd() As Func(Of DataRow, Object)
            Dim l = ParseNot()
            While Peek("Kand")
                Dim a = l, b = ParseNot()
                l = Function(r) Truth(a(r)) AndAlso Truth(b(r))
            End While
            Return l
        End Function

        Private Function ParseNot() As Func(Of DataRow, Object)
            If Peek("Knot") Then
                Dim a = ParseNot()
                Return Function(r) Not Truth(a(r))
            End If
            Return ParseCompare()
        End Function

        Private Function ParseCompare() As Func(Of DataRow, Object)
            Dim a = ParseOperand()
            If Peek("Kbetween") Then
                Expect("O(")
                Dim lo = ParseOperand()
                Expect("O,")
                Dim hi = ParseOperand()
                Expect("O)")
                Return Function(r)
                           Dim v = a(r)
                           Dim c1 = Compare(v, lo(r)), c2 = Compare(v, hi(r))
                           Return c1.HasValue AndAlso c2.HasValue AndAlso c1.Value >= 0 AndAlso c2.Value <= 0
                       End Function
            End If
            For Each op In {"O=", "O==", "O<>", "O!=", "O<", "O<=", "O>", "O>="}
                If Peek(op) Then
                    Dim o = op, b = ParseOperand()
                    Return Function(r)
                               Dim c = Compare(a(r), b(r))
                               If Not c.HasValue Then Return False
                               Select Case o
                                   Case "O=", "O==" : Return c.Value = 0
                                   Case "O<>", "O!=" : Return c.Value <> 0
                                   Case "O<" : Return c.Value < 0
                                   Case "O<=" : Return c.Value <= 0
                                   Case "O>" : Return c.Value > 0
                                   Case Else : Return c.Value >= 0
                               End Select
                           End Function
                End If
            Next
            Return a
        End Function

        Private Function ParseOperand() As Func(Of DataRow, Object)
            If _pos >= _toks.Count Then Throw New FormatException("Filter ends too early")
            Dim t = _toks(_pos)
            _pos += 1
            Select Case t(0)
                Case "N"c
                    Dim name = t.Substring(1)
                    If Peek("O(") Then Return ParseCall(name)
                    Return Function(r)
                               If Not r.Table.Columns.Contains(name) Then Throw New ArgumentException("Filter names an unknown column: " & name)
                               Return r(name)
                           End Function
                Case "S"c
                    Dim v As Object = t.Substring(1)
                    Return Function(r) v
                Case "D"c
                    Dim v As Object = If(t.Contains("."), CObj(Double.Parse(t.Substring(1), CultureInfo.InvariantCulture)), CObj(Long.Parse(t.Substring(1), CultureInfo.InvariantCulture)))
                    Return Function(r) v
            End Select
            If t = "O(" Then
                Dim e = ParseOr()
                Expect("O)")
                Return e
            End If
            Throw New FormatException("Unexpected '" & t.Substring(1) & "' in filter")
        End Function

        ''' <summary>A function call after its "(": Substring(s, start, length) with a zero-based
        ''' start (null when s is null), Concat(s1, ..., sN) (a null argument adds nothing).</summary>
        Private Function ParseCall(name As String) As Func(Of DataRow, Object)
            Dim args As New List(Of Func(Of DataRow, Object))
            Do
                args.Add(ParseOr())
            Loop While Peek("O,")
            Expect("O)")
            Select Case name.ToLowerInvariant()
                Case "substring"
                    If args.Count <> 3 Then Throw New FormatException("Substring takes 3 arguments in filter")
                    Return Function(r)
                               Dim v = args(0)(r)
                               If v Is Nothing OrElse TypeOf v Is DBNull Then Return Nothing
                               Return Convert.ToString(v, CultureInfo.InvariantCulture).Substring(Convert.ToInt32(args(1)(r)), Convert.ToInt32(args(2)(r)))
                           End Function
                Case "concat"
                    Return Function(r) String.Concat(args.Select(Function(a) Convert.ToString(a(r), CultureInfo.InvariantCulture)))
            End Select
            Throw New FormatException("Unknown function '" & name & "' in filter")
        End Function

        Private Shared Function Truth(v As Object) As Boolean
            Return TypeOf v Is Boolean AndAlso CBool(v)
        End Function

        Private Shared Function IsNumber(v As Object) As Boolean
            Select Case Type.GetTypeCode(v.GetType())
                Case TypeCode.Byte, TypeCode.SByte, TypeCode.Int16, TypeCode.UInt16, TypeCode.Int32, TypeCode.UInt32,
                     TypeCode.Int64, TypeCode.UInt64, TypeCode.Single, TypeCode.Double, TypeCode.Decimal
                    Return True
            End Select
            Return False
        End Function

        ''' <summary>Numbers compare as numbers (a string beside a number is read as one), a date
        ''' with a string reads the string as an invariant date, anything else compares as
        ''' ordinal text. Nothing when either side is null.</summary>
        Private Shared Function Compare(a As Object, b As Object) As Integer?
            If a Is Nothing OrElse b Is Nothing OrElse TypeOf a Is DBNull OrElse TypeOf b Is DBNull Then Return Nothing
            Dim da, db As Double
            If (IsNumber(a) OrElse IsNumber(b)) AndAlso ToNumber(a, da) AndAlso ToNumber(b, db) Then Return da.CompareTo(db)
            If TypeOf a Is DateTime OrElse TypeOf b Is DateTime Then
                Dim ta, tb As DateTime
                If ToDate(a, ta) AndAlso ToDate(b, tb) Then Return ta.CompareTo(tb)
            End If
            Return Math.Sign(String.CompareOrdinal(Convert.ToString(a, CultureInfo.InvariantCulture), Convert.ToString(b, CultureInfo.InvariantCulture)))
        End Function

        Private Shared Function ToNumber(v As Object, ByRef d As Double) As Boolean
            If IsNumber(v) Then d = Convert.ToDouble(v) : Return True
            Return TypeOf v Is String AndAlso Double.TryParse(CStr(v), NumberStyles.Float, CultureInfo.InvariantCulture, d)
        End Function

        Private Shared Function ToDate(v As Object, ByRef d As DateTime) As Boolean
            If TypeOf v Is DateTime Then d = CDate(v) : Return True
            Return TypeOf v Is String AndAlso DateTime.TryParse(CStr(v), CultureInfo.InvariantCulture, DateTimeStyles.None, d)
        End Function
    End Class
End Namespace
