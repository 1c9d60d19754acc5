' Provides the data access layer for the program; the connection settings and loaded parameters
' live in module-level variables that are shared with the rest of the program. Every query helper
' builds a fresh SqlConnection from connectstring through GetConnect, and in this file only
' CheckConnect assigns connectstring, so it must run before any query. The ID generators, MaxStt,
' DocThamSo and LoadConfig sit on top of ExeCuteReader and close each reader they open, which also
' closes its connection. DocThamSo and LoadConfig copy rows keyed by a code column into ts_
' variables. Helpers for checking that a web service is reachable, counting spaces and stripping
' diacritics complete the class.
Imports System.Text
Imports System.Data.SqlClient
Imports System.Globalization
Imports System.IO
Imports System.Net

Public Class ClsDuLieu
    'Test kết nối với internet
    Public Function IsConnectionAvailable() As Boolean

        Dim oReq As WebRequest
        Dim oResp As WebResponse
        Dim oUri As New System.Uri("http://www.softwarevendor.example/WebService.asmx")
        oReq = System.Net.WebRequest.Create(oUri)

        ' Any exception from GetResponse gives False, including a WebException for a timeout or an
        ' error HTTP status. Only a completed response gives True, and that response is closed at
        ' once.
        Try
            oResp = oReq.GetResponse()
            oResp.Close()
            oReq = Nothing

            Return True
        Catch ex As Exception
            oReq = Nothing
            Return False

        End Try
    End Function
    'Doc file connect
    Public Function ReadConnect() As Boolean
        ' Expects exactly four lines in connect.txt beside the executable, in the order server,
        ' database, user, password. Any other line count returns False and leaves the stored
        ' values unchanged. A missing file throws from ReadAllLines rather than returning False.
        ' connectstring is not built here.
        Dim str() As String = File.ReadAllLines(Application.StartupPath & "\connect.txt")
        If str.Length = 4 Then
            servername = str(0)
            databasename = str(1)
            taikhoankn = str(2)
            matkhaukn = str(3)
            Return True
        Else
            Return False
        End If
    End Function
    'Kiểm tra dấu cách trong 1 chuỗi
    Public Function ReadSpace(ByVal s As String) As Integer
        ' Counts spaces by repeatedly cutting the text after the next space that InStr finds. Each
        ' space counts on its own, so "a b  c" gives 3: it passes through "b  c", then " c", then
        ' "c". An empty string skips the loop and returns 0.
        Dim c As Integer
        Dim str As String = s
        While (str.Length > 0)
            Dim i As Integer = InStr(str, " ")
            If i > 0 Then
                str = Mid(str, i + 1)
                c += 1
            Else : str = ""
            End If
        End While
        Return c
    End Function
    'Kiểm tra thử kết nối đến sql
    Public Function CheckConnect(ByVal svname As String, ByVal dtbasename As String, ByVal us As String, ByVal pas As String) As Boolean
        Try
            ' connectstring is assigned before the open attempt, so it keeps the tested values
            ' even when the open fails and False is returned. Only SqlException is caught; other
            ' exceptions propagate.
            connectstring = "Data Source=" + svname + ";Initial Catalog=" + dtbasename + ";Persist Security Info=True;User ID=" + us + ";Password=" + pas + ""
            Dim cn As SqlConnection = New SqlConnection(connectstring)
            cn.Open()
            CheckConnect = True
            cn.Dispose()
        Catch ex As SqlException
            Return False
        End Try
    End Function
    'Lấy kết nối
    Public Function GetConnect() As SqlConnection
        ' Returns a new, unopened connection on each call; the caller opens and releases it.
        Return New SqlConnection(connectstring)
    End Function
    'Trả về một bảng dữ liệu
    Public Function GetTable(ByVal sql As String) As DataTable
        Dim cn As SqlConnection = GetConnect()
        Dim da As New SqlDataAdapter(sql, cn)
        Dim dtb As New DataTable
        ' Fill opens the closed connection itself and closes it again when it finishes, so Close
        ' here only makes the release explicit.
        da.Fill(dtb)
        cn.Close()
        Return dtb
    End Function

    'Thực thi một câu lệnh
    Public Sub ExeCuteNonquery(ByVal sql As String)
        Dim cn As SqlConnection = GetConnect()
        cn.Open()
        Dim cm As New SqlCommand(sql, cn)
        Try
            ' The Finally block releases the command and connection even when the statement fails,
            ' and the exception still reaches the caller.
            cm.ExecuteNonQuery()
        Finally
            cm.Dispose()
            cn.Dispose()
        End Try
    End Sub

    'Function thực hiện một câu lệnh trả về một giá trị
    Public Function ExeCuteScalar(ByVal sql As String) As String
        Dim cn As SqlConnection = GetConnect()
        cn.Open()
        Dim cm As New SqlCommand(sql, cn)
        Dim str As String
        Try
            ' A query that returns no row yields Nothing, which CStr passes through as Nothing. A
            ' DBNull value makes CStr throw.
            str = CStr(cm.ExecuteScalar())
        Finally
            cm.Dispose()
            cn.Dispose()
        End Try
        Return str
    End Function


    'Trả về một SqlDataReader
    Public Function ExeCuteReader(ByVal sql As String) As SqlDataReader
        Dim cn As SqlConnection = GetConnect()
        cn.Open()
        Dim cm As New SqlCommand(sql, cn)
        ' The connection stays open while the returned reader is used, and closing the reader
        ' closes it.
        Dim dtr As SqlDataReader = cm.ExecuteReader(CommandBehavior.CloseConnection)
        ' Disposing the command leaves the reader open. Each caller must close the returned reader
        ' to free the connection.
        cm.Dispose()
        Return dtr
    End Function

#Region "Nextid có 5 ký tự"
    'Phát sinh mã có 5 ký tự
    Public Function NextId5(ByVal tb As String, ByVal id As String) As String
        Dim idkq As String

        ' The id column is converted to int so that ordering is numeric rather than textual, for
        ' example "00010" after "00009". Only the highest value is read.
        Dim sql As String = "select top 1 CONVERT (int, " & id & ") from " & tb & " order by CONVERT (int, " & id & ") desc"
        Dim dtr As SqlDataReader = ExeCuteReader(sql)
        idkq = ""
        ' Str adds a leading space to a positive number, which Val ignores. With no rows idkq
        ' stays empty, and Val then gives 0, so the first id becomes 1.
        If dtr.Read Then idkq = Str(dtr.GetValue(0))
        dtr.Close()

        ' Example: a highest value of 42 becomes 43 and is padded to "00043". Values of 10000 or
        ' more get no padding, so 12345 is returned as "12345".
        idkq = Val(idkq) + 1
        If Val(idkq) > 0 Then
            If Val(idkq) < 10 Then
                idkq = "0000" & Val(idkq)
            ElseIf Val(idkq) < 100 Then
                idkq = "000" & Val(idkq)
            ElseIf Val(idkq) < 1000 Then
                idkq = "00" & Val(idkq)
            ElseIf Val(idkq) < 10000 Then
                idkq = "0" & Val(idkq)
            End If
        Else
            ' Reached when the maximum plus one is zero or less, for example when the highest
            ' stored value is -1.
            idkq = "00001"
        End If
        Return idkq
    End Function
#End Region

#Region "Nextid có 2 ký tự"
    'Phát sinh mã có 2 ký tự
    Public Function NextId2(ByVal tb As String, ByVal id As String) As String
        Dim idkq As String

        Dim sql As String = "select top 1 CONVERT (int, " & id & ") from " & tb & " order by CONVERT (int, " & id & ") desc"
        Dim dtr As SqlDataReader = ExeCuteReader(sql)
        idkq = ""
        If dtr.Read Then idkq = Str(dtr.GetValue(0))
        dtr.Close()

        ' Same numbering as NextId5, but padded only to two digits: 7 becomes "07". Values of 10
        ' and above are returned as they are, for example "123".
        idkq = Val(idkq) + 1
        If Val(idkq) > 0 Then
            If Val(idkq) < 10 Then
                idkq = "0" & Val(idkq)
            End If
        Else
            idkq = "01"
        End If
        Return idkq
    End Function
#End Region

    'Đơn vị
    Public Sub DocThamSo()
        'lay don vi
        Dim sql As String = "select mats,giatri from tbl_Thamso"
        ' The code in the first column selects which ts_ variable receives the value in the second
        ' column. Unknown codes are ignored, and when a code appears twice the last row read wins.
        ' GetString throws on a NULL value. Numeric settings go through Val, which reads only
        ' leading digits, so text that is not a number gives 0.
        Dim dtr As SqlDataReader = ExeCuteReader(sql)
        While dtr.Read

            Select Case dtr.GetString(0)
                Case "tendv"
                    ts_tendonvi = dtr.GetString(1)
                Case "diachidv"
                    ts_diachidonvi = dtr.GetString(1)
                Case "dienthoaidv"
                    ts_dienthoaidv = dtr.GetString(1)
                Case "diadanh"
                    ts_diadanh = dtr.GetString(1)
                Case "duongdanluuhinh"
                    ts_pathhinh = dtr.GetString(1)
                Case "logo"
                    ts_pathlogo = dtr.GetString(1)
                Case "nhanin"
                    ts_nhanin = dtr.GetString(1)
                Case "duongdanhinhnen"
                    ts_pathbackground = dtr.GetString(1)
                Case "sohinhkq"
                    ts_sohinhkq = Val(dtr.GetString(1))
                Case "nhankqsieuam"
                    ts_soganreport = dtr.GetString(1)
                Case "phantramviewrp"
                    ts_phantramviewrp = Val(dtr.GetString(1))
                Case "tensogan4d"
                    ts_tensogan4d = dtr.GetString(1)
                Case "tentieude"
                    ts_tentieude = dtr.GetString(1)
                Case "pathsaoluu"
                    ts_pathsaoluu = dtr.GetString(1)
            End Select
        End While
        dtr.Close()
    End Sub

    'Config
    Public Sub LoadConfig()
        Dim sql As String = "select macf,gt from tbl_config"
        ' Uses the same dispatch as DocThamSo, over tbl_config. The text and grid colour
        ' components, font sizes, image sizes and the other numeric codes go through Val. The
        ' colortieude, colortenphieu, colorbn, colordetail, colorketluan, colorsogan and colorbs
        ' components are stored as text.
        Dim dtr As SqlDataReader = ExeCuteReader(sql)
        While dtr.Read
            Select Case dtr.GetString(0)
                Case "colortexta"
                    ts_mauA = Val(dtr.GetString(1))
                Case "colortextr"
                    ts_mauR = Val(dtr.GetString(1))
                Case "colortextg"
                    ts_mauG = Val(dtr.GetString(1))
                Case "colortextb"
                    ts_mauB = Val(dtr.GetString(1))
                Case "colorgrida"
                    ts_maugA = Val(dtr.GetString(1))
                Case "colorgridr"
                    ts_maugR = Val(dtr.GetString(1))
                Case "colorgridg"
                    ts_maugG = Val(dtr.GetString(1))
                Case "colorgridb"
                    ts_maugB = Val(dtr.GetString(1))
                Case "fontname"
                    ts_fontName = dtr.GetString(1)
                Case "fontsize"
                    ts_fontsize = Val(dtr.GetString(1))
                Case "fontnamerp"
                    ts_fontNamerp = dtr.GetString(1)
                Case "fontsizerp"
                    ts_fontsizerp = Val(dtr.GetString(1))
                Case "sizewith"
                    ts_withimg = Val(dtr.GetString(1))
                Case "sizeheight"
                    ts_heightimg = Val(dtr.GetString(1))
                Case "sogan4d"
                    ts_sogan4d = Val(dtr.GetString(1))
                Case "mosophieurp"
                    ts_mosophieurp = Val(dtr.GetString(1))
                Case "ansophieurp"
                    ts_ansophieurp = Val(dtr.GetString(1))
                Case "colortieudeA"
                    ts_colortieudeA = dtr.GetString(1)
                Case "colortieudeR"
                    ts_colortieudeR = dtr.GetString(1)
                Case "colortieudeG"
                    ts_colortieudeG = dtr.GetString(1)
                Case "colortieudeB"
                    ts_colortieudeB = dtr.GetString(1)
                Case "colortenphieuA"
                    ts_colortenphieuA = dtr.GetString(1)
                Case "colortenphieuR"
                    ts_colortenphieuR = dtr.GetString(1)
                Case "colortenphieuG"
                    ts_colortenphieuG = dtr.GetString(1)
                Case "colortenphieuB"
                    ts_colortenphieuB = dtr.GetString(1)
                Case "colorbnA"
                    ts_colorbnA = dtr.GetString(1)
                Case "colorbnR"
                    ts_colorbnR = dtr.GetString(1)
                Case "colorbnG"
                    ts_colorbnG = dtr.GetString(1)
                Case "colorbnB"
                    ts_colorbnB = dtr.GetString(1)
                Case "colordetailA"
                    ts_colordetailA = dtr.GetString(1)
                Case "colordetailR"
                    ts_colordetailR = dtr.GetString(1)
                Case "colordetailG"
                    ts_colordetailG = dtr.GetString(1)
                Case "colordetailB"
                    ts_colordetailB = dtr.GetString(1)
                Case "colorketluanA"
                    ts_colorketluanA = dtr.GetString(1)
                Case "colorketluanR"
                    ts_colorketluanR = dtr.GetString(1)
                Case "colorketluanG"
                    ts_colorketluanG = dtr.GetString(1)
                Case "colorketluanB"
                    ts_colorketluanB = dtr.GetString(1)
                Case "colorsoganA"
                    ts_colorsoganA = dtr.GetString(1)
                Case "colorsoganR"
                    ts_colorsoganR = dtr.GetString(1)
                Case "colorsoganG"
                    ts_colorsoganG = dtr.GetString(1)
                Case "colorsoganB"
                    ts_colorsoganB = dtr.GetString(1)
                Case "colorbsA"
                    ts_colorbsA = dtr.GetString(1)
                Case "colorbsR"
                    ts_colorbsR = dtr.GetString(1)
                Case "colorbsG"
                    ts_colorbsG = dtr.GetString(1)
                Case "colorbsB"
                    ts_colorbsB = dtr.GetString(1)
                Case "macdinhgt"
                    ts_macdinhgt = Val(dtr.GetString(1))
            End Select
        End While
        dtr.Close()
    End Sub

    'Lay gia tri stt moi nhat
    Public Function MaxStt(ByVal tb As String) As Integer
        ' Returns one more than the highest stt, or 1 for an empty table; for example, a highest
        ' value of 7 gives 8. The Object from GetValue is converted at run time for the addition.
        Dim sql As String = "select top 1 stt from " & tb & " order by stt desc"
        Dim dtr As SqlDataReader = ExeCuteReader(sql)
        If dtr.Read Then
            MaxStt = dtr.GetValue(0) + 1
        Else : MaxStt = 1
        End If
        dtr.Close()
    End Function

    'Doi tu tu un
    Public Function RemoveUnicode(ByVal s As String)
        ' FormD splits each accented letter into a base letter plus combining marks, and the loop
        ' drops the NonSpacingMark characters, so "ế" becomes "e". Letters that have no
        ' decomposition, such as "đ", are kept.
        Dim strFormD As String = s.Normalize(System.Text.NormalizationForm.FormD)
        Dim sBuilder As New StringBuilder()
        Dim i As Integer
        For i = 0 To strFormD.Length - 1
            Dim uc As UnicodeCategory = CharUnicodeInfo.GetUnicodeCategory(strFormD(i))
            If uc <> System.Globalization.UnicodeCategory.NonSpacingMark Then
                sBuilder.Append(strFormD(i))
            End If
        Next
        Return (sBuilder.ToString().Normalize(NormalizationForm.FormD))
    End Function

    Public Function FindItem(ByVal gt As String, ByVal ms As String, ByVal tb As String) As Boolean
        'Kiem tra ma don vi da ton tai hay chua, neu chua thi khong cho xoa
        Dim dtr As SqlDataReader
        Dim sql As String
        ' The column and table names are joined into the SQL text. The value goes in through the
        ' @gt parameter after GiaTriSoSanh strips SQL literal quoting, so 'abc' and N'abc' both
        ' compare as abc.
        sql = "select " & ms & " from " & tb & " where " & ms & "=@gt"
        Dim cn As SqlConnection = GetConnect()
        cn.Open()
        Dim cm As New SqlCommand(sql, cn)
        cm.Parameters.AddWithValue("@gt", GiaTriSoSanh(gt))
        dtr = cm.ExecuteReader(CommandBehavior.CloseConnection)
        cm.Dispose()
        ' True means at least one row matched. The reader is closed on both paths, and because of
        ' CloseConnection that also closes the connection.
        If dtr.Read Then
            dtr.Close()
            Return True
        Else
            dtr.Close()
            Return False
        End If
    End Function

    'Lay gia tri so sanh, bo dau nhay neu gia tri duoc viet dang chuoi SQL
    Private Function GiaTriSoSanh(ByVal gt As String) As String
        ' First drops the leading N or n of an N'...' literal, so that the second check sees a
        ' plain quoted literal. It then removes the outer quotes and turns doubled quotes back
        ' into single ones: N'O''Hara' becomes 'O''Hara' and then O'Hara.
        Dim s As String = gt
        If s IsNot Nothing AndAlso s.Length >= 3 AndAlso (s.StartsWith("N'") OrElse s.StartsWith("n'")) AndAlso s.EndsWith("'") Then
            s = s.Substring(1)
        End If
        If s IsNot Nothing AndAlso s.Length >= 2 AndAlso s.StartsWith("'") AndAlso s.EndsWith("'") Then
            Return s.Substring(1, s.Length - 2).Replace("''", "'")
        End If
        ' Input that is not wrapped in quotes, including Nothing, is returned unchanged.
        Return gt
    End Function

End Class
