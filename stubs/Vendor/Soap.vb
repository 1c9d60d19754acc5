' Stand-in for the vendor's licence web service (ASMX, SOAP 1.1, namespace http://tempuri.org/)
' that src/Reference.vb's WebService class calls. This licence server always refuses:
'   GetDateNow        its own clock
'   DocTableBanquyen  a DataTable (schema + diffgram, as .NET's SOAP serializer writes one) with
'                     the columns the query selects and no row: no licence is ever found
'   Guiyeucau         accepted; the request is logged to <folder>/Guiyeucau.log and stdout
'   SetRecodebq, UpdateRecodebq (no caller in the program): logged, answered with a fault
Module Soap
    Private Const Tns = "http://tempuri.org/"

    ' Column types of the vendor's tbl_banquyen, the table the program queries; other names: text.
    Private ReadOnly Known As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase) From {
        {"id", "int"}, {"tenphanmem", "string"}, {"ngaybd", "dateTime"}, {"ngaykt", "dateTime"},
        {"sodk", "string"}, {"sobq", "string"}, {"loaibq", "int"}, {"tenkh", "string"},
        {"diachi", "string"}, {"dienthoai", "string"}, {"hoatdong", "int"}, {"handung", "int"}}

    Friend Function Answer(ByVal headers As Dictionary(Of String, String), ByVal body As Byte()) As Program.Reply
        Dim op As XmlElement = Nothing
        Try
            Dim doc As New XmlDocument()
            doc.LoadXml(Encoding.UTF8.GetString(body))
            For Each n As XmlNode In doc.DocumentElement.ChildNodes
                If n.LocalName = "Body" Then
                    For Each c As XmlNode In n.ChildNodes
                        If TypeOf c Is XmlElement Then op = c : Exit For
                    Next
                End If
            Next
        Catch ex As XmlException
            Return Fault("soap:Client", "Server was unable to read request. " & ex.Message)
        End Try
        Dim action = If(headers.ContainsKey("SOAPAction"), headers("SOAPAction").Trim(""""c, " "c), "")
        Dim name = If(action <> "", action.Substring(action.LastIndexOf("/"c) + 1), If(op Is Nothing, "", op.LocalName))
        If op Is Nothing OrElse op.LocalName <> name OrElse (action <> "" AndAlso action <> Tns & name) Then
            Return Fault("soap:Client", "Server did not recognize the value of HTTP Header SOAPAction: " & action & ".")
        End If
        Dim arg = Function(a As String) As String
                      For Each c As XmlNode In op.ChildNodes
                          If c.LocalName = a Then Return c.InnerText
                      Next
                      Return ""
                  End Function
        Dim fields = Function() As String
                         Dim l As New List(Of String)
                         For Each c As XmlNode In op.ChildNodes
                             If TypeOf c Is XmlElement Then l.Add(c.LocalName & "=" & c.InnerText.Replace(vbCr, " ").Replace(vbLf, " ").Replace(vbTab, " "))
                         Next
                         Return String.Join(vbTab, l)
                     End Function
        Select Case name
            Case "GetDateNow"
                Return Ok(name, "<GetDateNowResult>" & XmlConvert.ToString(DateTime.Now, XmlDateTimeSerializationMode.RoundtripKind) & "</GetDateNowResult>")
            Case "DocTableBanquyen"
                ' The vendor's service answers this query from its own table; this stub never runs
                ' it. Only the select list is read, so WHERE clauses, joins and ordering change
                ' nothing. A query outside the SELECT ... FROM form gets a server fault rather
                ' than an answer.
                Dim cols = SelectedColumns(arg("sql"))
                If cols Is Nothing Then Return Fault("soap:Server", "Only a SELECT ... FROM query is answered.")
                Return Ok(name, "<DocTableBanquyenResult>" & EmptyTable(cols) & "</DocTableBanquyenResult>")
            Case "Guiyeucau"
                Program.LogLine("Guiyeucau.log", "Guiyeucau" & vbTab & fields())
                Return Ok(name, "")
            Case "SetRecodebq", "UpdateRecodebq"
                Program.LogLine("Guiyeucau.log", name & " (refused)" & vbTab & fields())
                Return Fault("soap:Server", "The licence server grants no licence.")
        End Select
        Return Fault("soap:Client", "Server did not recognize the value of HTTP Header SOAPAction: " & action & ".")
    End Function

    ' Names of the columns of "SELECT [DISTINCT] [TOP n] a, t.b, c AS d, ... FROM ...", or Nothing.
    Private Function SelectedColumns(ByVal sql As String) As List(Of String)
        Dim m = Regex.Match(sql, "^\s*select\s+(?:distinct\s+)?(?:top\s*\(?\s*\d+\s*\)?\s+(?:percent\s+)?)?(.+?)\s+from\s", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
        If Not m.Success Then Return Nothing
        Dim items As New List(Of String), depth = 0, start = 0, list = m.Groups(1).Value
        For i = 0 To list.Length
            If i = list.Length OrElse (list(i) = ","c AndAlso depth = 0) Then
                items.Add(list.Substring(start, i - start).Trim()) : start = i + 1
            ElseIf list(i) = "("c Then
                depth += 1
            ElseIf list(i) = ")"c Then
                depth -= 1
            End If
        Next
        Dim cols As New List(Of String)
        For Each it In items
            If it = "*" OrElse it.EndsWith(".*") Then cols.AddRange(Known.Keys) : Continue For
            Dim a = Regex.Match(it, "(?:\s+as\s+|\s+)(\[[^\]]+\]|\w+)$", RegexOptions.IgnoreCase)
            Dim n = If(a.Success AndAlso it.Contains(" "), a.Groups(1).Value, it)
            If Not a.Success OrElse Not it.Contains(" ") Then n = n.Substring(n.LastIndexOf("."c) + 1)
            n = n.Trim("["c, "]"c)
            If Not Regex.IsMatch(n, "^\w+$") Then n = "Column" & (cols.Count + 1)
            cols.Add(n)
        Next
        Return cols
    End Function

    ' A DataTable "Table" of DataSet "NewDataSet" with these columns and no row: its XML schema,
    ' then an empty diffgram.
    Private Function EmptyTable(ByVal cols As List(Of String)) As String
        Const xs = "http://www.w3.org/2001/XMLSchema", msdata = "urn:schemas-microsoft-com:xml-msdata"
        Dim sb As New StringBuilder()
        Using w = XmlWriter.Create(sb, New XmlWriterSettings With {.OmitXmlDeclaration = True, .ConformanceLevel = ConformanceLevel.Fragment})
            w.WriteStartElement("xs", "schema", xs)
            w.WriteAttributeString("id", "NewDataSet")
            w.WriteAttributeString("xmlns", "", Nothing, "")
            w.WriteAttributeString("xmlns", "msdata", Nothing, msdata)
            w.WriteStartElement("element", xs)
            w.WriteAttributeString("name", "NewDataSet")
            w.WriteAttributeString("IsDataSet", msdata, "true")
            w.WriteAttributeString("MainDataTable", msdata, "Table")
            w.WriteAttributeString("UseCurrentLocale", msdata, "true")
            w.WriteStartElement("complexType", xs)
            w.WriteStartElement("choice", xs)
            w.WriteAttributeString("minOccurs", "0")
            w.WriteAttributeString("maxOccurs", "unbounded")
            w.WriteStartElement("element", xs)
            w.WriteAttributeString("name", "Table")
            w.WriteStartElement("complexType", xs)
            w.WriteStartElement("sequence", xs)
            For Each c In cols
                w.WriteStartElement("element", xs)
                w.WriteAttributeString("name", XmlConvert.EncodeLocalName(c))
                w.WriteAttributeString("type", "xs:" & If(Known.ContainsKey(c), Known(c), "string"))
                w.WriteAttributeString("minOccurs", "0")
                w.WriteEndElement()
            Next
            For i = 1 To 7 : w.WriteEndElement() : Next
            w.WriteStartElement("diffgr", "diffgram", "urn:schemas-microsoft-com:xml-diffgram-v1")
            w.WriteAttributeString("xmlns", "msdata", Nothing, msdata)
            w.WriteEndElement()
        End Using
        Return sb.ToString()
    End Function

    Private Function Envelope(ByVal inner As String) As String
        Return "<?xml version=""1.0"" encoding=""utf-8""?><soap:Envelope xmlns:soap=""http://schemas.xmlsoap.org/soap/envelope/"" " &
            "xmlns:xsi=""http://www.w3.org/2001/XMLSchema-instance"" xmlns:xsd=""http://www.w3.org/2001/XMLSchema""><soap:Body>" &
            inner & "</soap:Body></soap:Envelope>"
    End Function

    Private Function Ok(ByVal name As String, ByVal inner As String) As Program.Reply
        Return New Program.Reply(200, "OK", "text/xml; charset=utf-8",
            Envelope("<" & name & "Response xmlns=""" & Tns & """>" & inner & "</" & name & "Response>"))
    End Function

    Private Function Fault(ByVal code As String, ByVal text As String) As Program.Reply
        Return New Program.Reply(500, "Internal Server Error", "text/xml; charset=utf-8",
            Envelope("<soap:Fault><faultcode>" & code & "</faultcode><faultstring>" & Security.SecurityElement.Escape(text) &
                     "</faultstring><detail /></soap:Fault>"))
    End Function
End Module
