Imports System.Data.SqlClient
Imports Microsoft.Win32

Module ModuleBien

    ''' <summary>
    ''' Public module variables are process-wide state that any code in the project can read or
    ''' overwrite. Apart from the colour components below, none is given a value here. Strings
    ''' therefore start as Nothing, numbers as 0 and Booleans as False until something assigns them.
    ''' </summary>
    Public connectstring As String
    Public servername, databasename, taikhoankn, matkhaukn As String
    Public ts_tenphanmem As String
    Public ts_banquyen As Boolean
    Public ts_loaibq As Integer
    Public ts_loibanquyen As Boolean
    Public ts_strloibanquyen As String
    Public ts_hetbanquyen As Boolean
    Public ts_unkey, ts_key As String
    Public ts_songaysdpm As Integer
    Public ts_idbq As Integer
    Public ts_pathsaoluu As String

    Public ts_tenkh, ts_diachikh, ts_dienthoaikh As String
    Public ts_nhanflash, ts_bienchon As String
    '-----------Thiết lập cty----------------
    Public ts_tendonvi, ts_diachidonvi, ts_diadanh, ts_dienthoaidv, ts_nhanin, ts_pathhinh, ts_pathlogo, ts_pathbackground, ts_ngaylapphieu As String
    Public ts_dongform As Boolean
    Public ts_user, ts_tentieude As String
    Public ts_sohinhkq As Integer
    Public ts_soganreport As String
    Public ts_FileVersion As Integer
    Public ts_fontName As String
    Public ts_fontsize As Integer
    Public ts_fontNamerp As String
    Public ts_fontsizerp As Integer
    Public ts_myFont As Font
    Public ts_myFontrp As Font
    Public ts_heightimg As Integer
    Public ts_withimg As Integer
    Public ts_sogan4d As Integer
    Public ts_phantramviewrp As Integer
    Public ts_mosophieurp, ts_ansophieurp As Integer
    Public ts_tensogan4d As String
    Public ts_macdinhgt As Integer
    Public ts_ngayin As String
    Public ngayin, thangin, namin As String
    ''' <summary>
    ''' Each colour is kept as four separate Integer fields in A, R, G, B order. Every group starts
    ''' at A=0, R=84, G=141, B=212.
    ''' </summary>
    Public ts_mauA As Integer = 0
    Public ts_mauR As Integer = 84
    Public ts_mauG As Integer = 141
    Public ts_mauB As Integer = 212
    Public ts_maugA As Integer = 0
    Public ts_maugR As Integer = 84
    Public ts_maugG As Integer = 141
    Public ts_maugB As Integer = 212
    Public ts_colortieudeA As Integer = 0
    Public ts_colortieudeR As Integer = 84
    Public ts_colortieudeG As Integer = 141
    Public ts_colortieudeB As Integer = 212
    Public ts_colortenphieuA As Integer = 0
    Public ts_colortenphieuR As Integer = 84
    Public ts_colortenphieuG As Integer = 141
    Public ts_colortenphieuB As Integer = 212
    Public ts_colorbnA As Integer = 0
    Public ts_colorbnR As Integer = 84
    Public ts_colorbnG As Integer = 141
    Public ts_colorbnB As Integer = 212
    Public ts_colordetailA As Integer = 0
    Public ts_colordetailR As Integer = 84
    Public ts_colordetailG As Integer = 141
    Public ts_colordetailB As Integer = 212
    Public ts_colorketluanA As Integer = 0
    Public ts_colorketluanR As Integer = 84
    Public ts_colorketluanG As Integer = 141
    Public ts_colorketluanB As Integer = 212
    Public ts_colorsoganA As Integer = 0
    Public ts_colorsoganR As Integer = 84
    Public ts_colorsoganG As Integer = 141
    Public ts_colorsoganB As Integer = 212
    Public ts_colorbsA As Integer = 0
    Public ts_colorbsR As Integer = 84
    Public ts_colorbsG As Integer = 141
    Public ts_colorbsB As Integer = 212

    ''' <summary>
    ''' Holds only Shared functions. Four of them turn a number into Vietnamese words, each with its
    ''' own algorithm and wording. The last three read machine identifiers through WMI and derive a
    ''' key string. Only vndABC keeps anything between calls, through its Static locals.
    ''' </summary>
    Public Class DoiDonVi
#Region "Đổi tiền bằng chữ"
        ''' <summary>
        ''' Expects a string of digits only. The digit comparisons below convert characters to
        ''' numbers implicitly, so any other character throws InvalidCastException. The string is
        ''' consumed from the right three digits at a time. Each group is spelled by setNum and gets
        ''' the scale word sDonVi(i), then is prepended to the result. Example: "1005" splits into
        ''' "005" and "1". These become "không trăm linh năm " and "một nghìn ", and the result is
        ''' "Một nghìn không trăm linh năm đồng.".
        ''' </summary>
        Public Shared Function TienBangChu(ByVal sSoTien As String) As String
            Dim i As Byte
            Dim sReturn As String
            Dim sDonVi() As String
            Dim sSo As String
            Dim sTmp As String

            ' The scale words repeat after "tỷ", so there are six entries for six groups. Input
            ' longer than 18 digits would index past the end of this array.
            ReDim sDonVi(5)
            sDonVi(0) = ""
            sDonVi(1) = "nghìn "
            sDonVi(2) = "triệu "
            sDonVi(3) = "tỷ "
            sDonVi(4) = "nghìn "
            sDonVi(5) = "triệu "
            sReturn = ""
            ' i is never set before the loop, so it starts at the Byte default 0 and counts the
            ' groups already consumed.
            Do While Not sSoTien.Equals("")
                If sSoTien.Length <> 0 Then
                    sSo = getNum(sSoTien)
                    sSoTien = Left(sSoTien, sSoTien.Length - sSo.Length)
                    sTmp = setNum(sSo)
                    sSo = sTmp
                    If Not sSo.Equals("") Then
                        sTmp = sTmp & sDonVi(i)
                        sReturn = sTmp & sReturn
                    ElseIf i = 3 And Val(sSoTien) > 0 Then
                        ' An all-zero group produces no words. At the billions position the "tỷ "
                        ' word is still needed when higher digits remain. Example: "1000000000000"
                        ' gives "Một nghìn tỷ đồng.".
                        sReturn = sDonVi(i) & sReturn
                    End If
                    i = i + 1
                End If
            Loop
            ' An empty input or one made only of zeros ends up here as "không ", giving "Không
            ' đồng.".
            If sReturn.Equals("") Then sReturn = "không "
            ' Capitalises just the first letter. Right with Len-1 keeps the rest unchanged.
            sTmp = UCase(Left(sReturn, 1))
            Return sTmp & Right(sReturn, Len(sReturn) - 1) & "đồng."
        End Function
        ''' <summary>
        ''' Returns the last three characters, or the whole string when it is shorter. TienBangChu
        ''' then cuts exactly that many characters off its input.
        ''' </summary>
        Private Shared Function getNum(ByVal sSoTien As String) As String
            If sSoTien.Length >= 3 Then
                getNum = Right(sSoTien, 3)
            Else
                getNum = Right(sSoTien, sSoTien.Length)
            End If
        End Function
        ''' <summary>
        ''' Spells a group of one to three digits without any scale word. "000" returns an empty
        ''' string, which tells the caller to skip the scale. sTmp2 remembers the original length,
        ''' so a lone "5" reads "năm " while a trailing 5 after tens reads "lăm ".
        ''' </summary>
        Private Shared Function setNum(ByVal sSoTien As String) As String
            Dim sBangChu As String = ""
            Dim fLe As Boolean
            Dim fChuc As Boolean
            Dim sTmp() As String
            Dim sTmp2 As String
            sTmp2 = sSoTien
            ReDim sTmp(9)
            sTmp(0) = "không "
            sTmp(1) = "một "
            sTmp(2) = "hai "
            sTmp(3) = "ba "
            sTmp(4) = "bốn "
            sTmp(5) = "năm "
            sTmp(6) = "sáu "
            sTmp(7) = "bảy "
            sTmp(8) = "tám "
            sTmp(9) = "chín "
            ' The hundreds word is emitted even for a zero hundreds digit, as in "không trăm ".
            ' This is skipped only when all three digits are zero.
            If sSoTien.Length = 3 Then
                If (Left(sSoTien, 1) = 0 And Left(Right(sSoTien, 2), 1) = 0 And Right(sSoTien, 1) = 0) = False Then
                    sBangChu = sTmp(Left(sSoTien, 1)) & "trăm "
                End If
                sSoTien = Right(sSoTien, 2)
            End If

            ' A zero tens digit sets fLe. A following non-zero unit then gets "linh " ("105" gives
            ' "một trăm linh năm "), and fLe stops the unit 5 from becoming "lăm". A tens digit of
            ' 1 reads "mười ". Higher tens digits read "<digit> mươi " and set fChuc.
            If sSoTien.Length = 2 Then
                If Left(sSoTien, 1) = 0 Then
                    If Right(sSoTien, 1) <> 0 Then
                        sBangChu = sBangChu & "linh "
                    End If
                    fLe = True
                Else
                    If Left(sSoTien, 1) = 1 Then
                        sBangChu = sBangChu & "mười "
                    Else
                        sBangChu = sBangChu & sTmp(Left(sSoTien, 1)) & "mươi "
                        fChuc = True
                    End If
                End If
                sSoTien = Right(sSoTien, 1)
            End If
            ' A zero unit adds nothing, so "20" gives "hai mươi ".
            If Right(sSoTien, 1) <> 0 Then
                If Left(sSoTien, 1) = 5 And fLe = False Then
                    If sTmp2.Length = 1 Then
                        sBangChu = sBangChu & "năm "
                    Else
                        sBangChu = sBangChu & "lăm "

                    End If


                Else
                    ' A unit 1 becomes "mốt " only after a tens digit of 2 or more, so "21" gives
                    ' "hai mươi mốt " while "11" gives "mười một ".
                    If Left(sSoTien, 1) = 1 And fChuc = True And fLe = False And sBangChu <> "" Then
                        sBangChu = sBangChu & "mốt "
                    Else
                        sBangChu = sBangChu & sTmp(Left(sSoTien, 1)) & ""
                    End If
                End If

            Else

            End If

            Return sBangChu
        End Function
        ''' <summary>
        ''' Takes a digit string and emits, for each digit, its word plus a position word. It then
        ''' repairs the phrasing with the Replace calls below. For example "21" builds " hai mươi
        ''' một", which becomes "Hai mươi mốt". Empty input returns an empty string, and a non-digit
        ''' character makes CLng throw.
        ''' </summary>
        Public Shared Function Number2Text(ByVal sNumber As String) As String
            Dim dpos, d, spos As Long
            Dim s1 As String = ""
            Dim s2 As Long
            Dim arr() As String
            arr = Split("không;một;hai;ba;bốn;năm;sáu;bảy;tám;chín", ";")
            spos = Len(sNumber)
            ' The body advances dpos past groups of "000", so the For counter is changed inside
            ' the loop. The last digit exits before any position word is added.
            For dpos = 1 To spos
                d = CLng(Mid(sNumber, dpos, 1))
                s1 = s1 & " " & arr(d)
                If spos = dpos Then Exit For
                ' (digits remaining) Mod 9 picks the scale. 0 gives "tỷ", 6 gives "triệu" and 3
                ' gives "nghìn". After "tỷ", up to three zero groups are skipped, so "1000000000"
                ' reads "Một tỷ" with no "triệu" or "nghìn".
                s2 = (spos - dpos) Mod 9
                Select Case s2
                    Case 0
                        s1 = s1 & " tỷ"
                        If Mid(sNumber, dpos + 1, 3) = "000" Then dpos = dpos + 3
                        If Mid(sNumber, dpos + 1, 3) = "000" Then dpos = dpos + 3
                        If Mid(sNumber, dpos + 1, 3) = "000" Then dpos = dpos + 3
                    Case 6
                        s1 = s1 & " triệu"
                        If Mid(sNumber, dpos + 1, 3) = "000" Then dpos = dpos + 3
                        If Mid(sNumber, dpos + 1, 3) = "000" Then dpos = dpos + 3
                    Case 3 : s1 = s1 & " nghìn" : If Mid(sNumber, dpos + 1, 3) = "000" Then dpos = dpos + 3
                End Select
                ' Within a group of three, 2 digits remaining means this digit is hundreds and 1
                ' means tens. Example: "105" builds " một trăm không mươi năm".
                s2 = (spos - dpos) Mod 3
                If s2 = 2 Then
                    s1 = s1 & " trăm"
                ElseIf s2 = 1 Then
                    s1 = s1 & " mươi"
                End If
            Next
            ' The order of these replacements matters. Empty tens and units are removed first.
            ' Then a zero tens digit becomes "linh", and only after that are the "tư", "nhăm",
            ' "mốt" and "lăm" forms applied to the corrected text. Continuing the example above,
            ' the result is "một trăm linh năm".
            s1 = Replace(s1, "không mươi không", "")
            s1 = Replace(s1, "không mươi ", "linh ")
            s1 = Replace(s1, "mươi không", "mươi")
            s1 = Replace(s1, "một mươi", "mười")
            s1 = Replace(s1, "mươi bốn", "mươi tư")
            s1 = Replace(s1, "linh bốn", "linh tư")
            s1 = Replace(s1, "mươi năm", "mươi nhăm")
            s1 = Replace(s1, "mươi một", "mươi mốt")
            s1 = Replace(s1, "mười năm", "mười lăm")
            s1 = Trim(s1)
            Number2Text = UCase(Left(s1, 1)) & Mid(s1, 2)
        End Function
        ''' <summary>
        ''' Format "#" rounds to a whole number and gives an empty string for 0. Converting that
        ''' empty string throws, the Catch leaves val at 0, and the length-0 branch returns "không
        ''' đồng chẵn".
        ''' </summary>
        Shared Function DecimalToString(ByVal number As Decimal) As String
            Dim strNumber As String = number.ToString("#")
            Dim chuso() As String = New String() {"không", "một", "hai", "ba", "bốn", "năm", "sáu", "bảy", "tám", "chín"}

            Dim donvi() As String = New String() {"", "nghìn", "triệu", "tỷ"}
            Dim chuoi As String = " "

            Dim length As Integer

            Dim so As Integer
            Dim docheodau As Boolean = False
            Dim tiso As Integer
            Dim tr As Integer
            Dim vitri_donvi As Integer

            Dim val As Decimal = 0
            Try
                val = Convert.ToDecimal(strNumber.ToString())
            Catch
            End Try

            ' For a negative number, "#" keeps the minus sign. The digits are rebuilt from the
            ' absolute value, and "Âm " is prefixed at the end.
            If val < 0 Then
                val = -val
                strNumber = val.ToString() ' Lưu ý: không format strNumber để xử lý chuỗi cho thuận lợi
                docheodau = True
            End If

            length = strNumber.Length

            If length = 0 Then
                chuoi = chuso(0) + chuoi
            Else

                ' ####################
                ' Quá trình phân tích từ phải qua trái
                ' length là vị trí đang xét (giảm dần)
                ' so là số xét tại vị trí length
                ' tiso là số xét tại vị trí length-1
                ' tr là số xét tại vị trí length-2
                vitri_donvi = 0
                ' Each pass reads three digits from the right: so is the units, tiso the tens and
                ' tr the hundreds. The result is built by prepending. Example: 1005 gives "một
                ' nghìn không trăm lẻ năm" followed by "đồng chẵn".
                Do While length > 0

                    so = Convert.ToInt32(strNumber.Substring(length - 1, 1))
                    length -= 1
                    If length > 0 Then
                        tiso = Convert.ToInt32(strNumber.Substring(length - 1, 1))
                    Else
                        tiso = -1 'gán số cũ nhỏ hơn 0 để nếu không có số cũ, sẽ là số này
                    End If
                    length -= 1
                    If length > 0 Then
                        tr = Convert.ToInt32(strNumber.Substring(length - 1, 1))
                    Else
                        tr = -1 'gán số cũ nhỏ hơn 0 để nếu không có rồi, sẽ là số này
                    End If
                    length -= 1

                    ' ####################
                    ' Quá trình thêm đơn vị cho từng cụm 3 chữ số
                    If so > 0 OrElse tiso > 0 OrElse tr > 0 OrElse vitri_donvi = 3 Then
                        chuoi = donvi(vitri_donvi) + chuoi
                    End If
                    vitri_donvi += 1
                    ' After "tỷ" the cycle restarts at "nghìn", not at the empty unit, so digits
                    ' beyond twelve read as thousands, millions and so on of billions.
                    If vitri_donvi > 3 Then
                        vitri_donvi = 1
                    End If

                    ' The unit reads "mốt" after a tens digit of 2 or more, and "lăm" after any
                    ' non-zero tens digit. A zero unit adds no word.
                    If so = 1 AndAlso tiso > 1 Then
                        ' nếu đằng trước là mươi thì đọc "mốt"
                        chuoi = "mốt " + chuoi
                    Else
                        If so = 5 AndAlso tiso > 0 Then
                            ' nếu đằng trước là mười, mươi thì đọc "lăm"
                            chuoi = "lăm " + chuoi
                        Else
                            If so > 0 Then
                                ' Nếu là số thì đổi ra số
                                chuoi = chuso(so) + " " + chuoi
                            End If
                        End If
                    End If

                    ' ####################
                    ' Quá trình gán từ "lẻ", "mười", "mươi"
                    If tiso < 0 Then
                        ' A negative tiso marks that the number has no more digits, so the partial
                        ' group stops here without "lẻ", "mươi" or "trăm".
                        Exit Do
                    End If
                    If tiso = 0 AndAlso so > 0 Then
                        chuoi = "lẻ " + chuoi
                    Else
                        If tiso = 1 Then
                            chuoi = "mười " + chuoi
                        Else
                            If tiso > 1 Then
                                chuoi = chuso(tiso) + " mươi " + chuoi

                            End If
                        End If
                    End If

                    ' A hundreds word, including "không trăm", is added whenever any digit of the
                    ' group is non-zero. An all-zero group produces nothing.
                    If tr < 0 Then
                        Exit Do
                    Else
                        If tr > 0 OrElse tiso > 0 OrElse so > 0 Then
                            chuoi = chuso(tr) + " trăm " + chuoi
                        End If
                    End If

                    chuoi = " " + chuoi
                Loop

            End If
            If docheodau Then
                chuoi = "Âm " + chuoi
            End If

            Return chuoi + "đồng chẵn"
        End Function
        ''' <summary>
        ''' Splits the integer part into five 3-digit groups and spells each with its scale word.
        ''' The two-digit fraction is spelled last as "xu". Example: 21.5 gives "Hai mươi mốt đồng
        ''' năm mươi xu ", and 0.5 gives "Không đồng năm mươi xu ". Zero returns early.
        ''' </summary>
        Public Shared Function vndABC(ByVal NumCurrency As Double) As String
            Dim M, N As Integer

            If NumCurrency = 0 Then
                Return "Không đồng"
            End If
            ' Values above this limit return a message instead of words and never reach the
            ' 15-character padding below.
            If NumCurrency > 922337203685477 Then
                Return "Không đổi được số lớn hơn 922,337,203,685,477"
            End If
            ' These Static locals keep their values between calls. All three are reassigned before
            ' each use, so no earlier result carries over.
            Static a As Integer
            Static B(9) As String

            Static c As String
            Dim D, g, H, J As String
            Dim k, P, R, Rr, S, t As Integer
            Dim chuc, le As Integer
            Dim u As Boolean

            D = ""
            H = "đồng"
            g = "xu"
            B(1) = "một"
            B(2) = "hai"
            B(3) = "ba"
            B(4) = "bốn"
            B(5) = "năm"
            B(6) = "sáu"
            B(7) = "bảy"
            B(8) = "tám"
            B(9) = "chín"
            ' Fraction in hundredths, truncated. 21.5 gives 50 and 0.257 gives 25.
            N = Int((NumCurrency - Int(NumCurrency)) * 100)

            ''Chuyen doi so theo module 3
            J = Trim(Str(Int(NumCurrency)))
            ' Left-padding to 15 characters puts the groups at fixed offsets 1, 4, 7, 10 and 13,
            ' from the largest group down to the units.
            J = Space(15 - Len(J)) & J
            k = Val(Left(J, 3))
            Rr = Val(Mid(J, 4, 3))
            R = Val(Mid(J, 7, 3))
            P = Val(Mid(J, 10, 3))
            S = Val(Mid(J, 13, 3))
            ' When every integer group is zero, the text starts with "không đồng " and a=5, so the
            ' loop handles only the fraction.
            u = (k = 0) And (Rr = 0) And (R = 0) And (P = 0) And (S = 0)

            If u Then
                c = "không " + H + " "
                a = 5
            Else
                c = ""
                a = 0
            End If

            ' a selects the group and its unit word. 0 is "ngàn tỷ", 1 "tỷ", 2 "triệu", 3 "ngàn",
            ' 4 "đồng" and 5 "xu".
            Do While a <= 5
                Select Case a
                    Case 0
                        M = k
                        D = "ngàn tỷ"
                    Case 1
                        M = Rr
                        D = "tỷ"
                    Case 2
                        M = R
                        D = "triệu"
                    Case 3
                        M = P
                        D = "ngàn"
                    Case 4
                        M = S
                        D = H
                    Case 5
                        M = N
                        D = g
                End Select
                ' M is split into hundreds t, tens chuc and units le. Example: 21 gives 0, 2, 1,
                ' and the text "hai mươi mốt đồng ".
                If M <> 0 Then
                    t = Int(M / 100)
                    chuc = Int((M - t * 100) / 10)
                    le = M - t * 100 - chuc * 10
                    ' A space is added between the earlier text and this group only when something
                    ' was written before.
                    c = Trim(c) + IIf(Len(c) = 0, "", " ") + IIf(t <> 0, Trim(B(t)) + " trăm ", "")
                    ' The "lẽ" word is used only when the hundreds digit is non-zero and the tens
                    ' digit is zero. A group like 5 on its own reads just "năm".
                    If chuc = 0 And (t <> 0) And le <> 0 Then
                        c = c + "lẽ "
                    ElseIf chuc <> 0 Then
                        c = c + IIf((chuc <> 0) And (chuc <> 1), Trim(B(chuc)) + " mươi ", "mười ")
                    End If
                    If (chuc <> 0) And le = 5 Then
                        c = c + "lăm " + D + " "
                    ElseIf (chuc > 1) And le = 1 Then
                        c = c + "mốt " + D + " "
                    Else
                        c = c + IIf(le <> 0, Trim(B(le)) + " " + D + " ", D + " ")
                    End If
                Else
                    ' A zero units group still writes "đồng", so 5000 reads "Năm ngàn đồng chẵn".
                    ' Other zero groups write nothing.
                    c = c + IIf(a = 4, H + " ", "")
                End If
                a = a + 1
            Loop

            ''Se sua lai phan trinh bay tien le o day
            If N = 0 Then c = c + "chẵn"

            ''''Xet chu hoa dau modul  
            Mid(c, 1, 1) = UCase(Mid(c, 1, 1))
            ' The returned text normally ends with "chẵn" or with a trailing space after "xu".
            Return c
        End Function
#End Region
        ''' <summary>
        ''' Queries WMI Win32_Processor objects through late binding. Returns the first non-blank
        ''' ProcessorID, or the last value read when all are blank; it returns "" if there are none.
        ''' </summary>
        Public Shared Function GetCPUID() As String
            Dim c As String
            Dim w, x As Object
            c = ""
            w = GetObject("winmgmts:")

            For Each x In w.InstancesOf("Win32_Processor")
                c = x.ProcessorID
                If Trim(c) <> "" Then Exit For
            Next
            Return c
        End Function
        ''' <summary>
        ''' Returns the first non-blank, non-DBNull Win32_PhysicalMedia serial number, trimmed. It
        ''' returns an empty string when none qualifies.
        ''' </summary>
        Public Shared Function GetHDD() As String
            Dim g As String = ""
            Dim u, m, w
            u = GetObject("WINMGMTS:")
            m = u.InstancesOf("Win32_PhysicalMedia")

            For Each w In m
                If Not IsDBNull(w.SerialNumber) Then
                    g = w.SerialNumber
                    If Len(Trim(g)) > 0 Then
                        Exit For
                    End If

                End If

            Next
            Return Trim(g)
        End Function
        ''' <summary>
        ''' Sums the length and the character codes of the upper-cased text, then scales the sum. It
        ''' then draws 20 letters A–Z from repeated Mod 26 steps. The result is always five 4-letter
        ''' groups joined by "-", 24 characters in all.
        ''' </summary>
        Public Shared Function Encodes(ByVal strSm As String) As String
            Dim chuoiRutgon As String = ""
            Dim ss, xx As Integer
            ss = Len(strSm)
            ' ss starts as the length, so "AB" sums to 2+65+66=133.
            For i As Integer = 1 To ss
                ss = ss + Asc(Mid(UCase(strSm), i, 1))
            Next i
            ' ss is an Integer, and the Double product is converted back on assignment. A sum
            ' above about 7,895 exceeds Integer range and throws OverflowException.
            ss = ss * 271980.0
            ' Continuing the "AB" example, 36173340 Mod 26 = 8 gives "I". Then Int(36173340/3) +
            ' 271980 = 12329760, and Mod 26 = 14 gives "O", so the key begins "IO".
            For i As Integer = 1 To 20
                xx = ss Mod 26
                ss = Int(ss / 3)
                chuoiRutgon = chuoiRutgon & Chr(xx + 65)
                ' A dash follows letters 4, 8, 12 and 16 but not letter 20.
                If i Mod 4 = 0 And i < 20 Then
                    chuoiRutgon = chuoiRutgon & "-"
                End If
                ss = ss + 271980.0
            Next
            Return chuoiRutgon
        End Function

    End Class
End Module

Namespace My.Resources

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(), _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        ''' <summary>
        ''' Stays Nothing until the ResourceManager property is first read.
        ''' </summary>
        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        '<summary>
        '  Returns the cached ResourceManager instance used by this class.
        '</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                ' The manager for the "Resources" base name in this assembly is created once, on
                ' first read. Later reads return the same cached instance.
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        '<summary>
        '  Overrides the current thread's CurrentUICulture property for all
        '  resource lookups using this strongly typed resource class.
        '</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                ' The stored culture is only kept here and is not checked.
                resourceCulture = value
            End Set
        End Property
    End Module
End Namespace

Namespace My

    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "10.0.0.0"),  _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        ''' <summary>
        ''' Wrapping with Synchronized gives the one shared instance serialised access to its
        ''' settings values.
        ''' </summary>
        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

#Region "My.Settings Auto-Save Functionality"
#If _MyType = "WindowsForms" Then
        Private Shared addedHandler As Boolean

        Private Shared addedHandlerLockObject As New Object

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Private Shared Sub AutoSaveSettings(ByVal sender As Global.System.Object, ByVal e As Global.System.EventArgs)
            If My.Application.SaveMySettingsOnExit Then
                My.Settings.Save()
            End If
        End Sub
#End If
#End Region

        Public Shared ReadOnly Property [Default]() As MySettings
            Get

#If _MyType = "WindowsForms" Then
                   ' Double-checked locking attaches AutoSaveSettings to application shutdown
                   ' exactly once, however many threads read Default. The inner test prevents a
                   ' second attachment by a thread that waited on the lock.
                   If Not addedHandler Then
                        SyncLock addedHandlerLockObject
                            If Not addedHandler Then
                                AddHandler My.Application.Shutdown, AddressOf AutoSaveSettings
                                addedHandler = True
                            End If
                        End SyncLock
                    End If
#End If
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("http://www.vendor-service.example/WebService.asmx"),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl)> _
        Public ReadOnly Property Sonic_manager_wspeldedex_WebService() As String
            Get
                ' Reads the application-scoped value stored under this key. Application scope
                ' makes it read-only at run time.
                Return CType(Me("Sonic_manager_wspeldedex_WebService"),String)
            End Get
        End Property
    End Class
End Namespace

Namespace My

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>  _
    Friend Module MySettingsProperty

        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")>  _
        Friend ReadOnly Property Settings() As Global.wspeldedex.My.MySettings
            Get
                ' Every My.Settings access goes through MySettings.Default, so the first access
                ' also registers the save-on-shutdown handler.
                Return Global.wspeldedex.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
