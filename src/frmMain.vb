Imports Microsoft.Win32

''' <summary>
''' A Windows Forms MDI shell for an ultrasound-results application that connects to SQL Server,
''' checks a licence, applies fonts and checks for updates on load. frmMain_Load runs Ketnoidulieu,
''' reads the database file version, shows frmUpdate, then runs Docthongtin, Khoidong and
''' CheckUpdate in that fixed order, because each step relies on the shared ts_* and connection
''' globals filled by the one before it. Docthongtin compares licence values kept under a per-user
''' registry key with a licence table reached through a web service, and writes the refreshed values
''' back. The ts_dongform flag is shared with the close handler: when it is True, the next close
''' skips the backup prompt. Menu and navigation-bar handlers open child forms inside the tabbed MDI
''' manager behind a splash form.
''' </summary>
Public Class frmMain
    ''' <summary>
    ''' Runs whenever this form closes and may offer a database backup first; choosing Cancel keeps
    ''' the form open, and choosing No closes it with no backup.
    ''' </summary>
    Private Sub frmMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' ts_dongform is True when CheckUpdate or the registration handlers close the form, so the
        ' prompt is skipped once and the flag is reset to False for any later close.
        If (ts_dongform = False) Then
            Dim answer As DialogResult
            answer = MessageBox.Show("Thoát khỏi chương trình. Anh (chị) muốn sao lưu dữ liệu không? (Y/N)", "Thông báo", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            If answer = DialogResult.Yes Then
                ts_nhanflash = "Đang sao lưu..."
                frmFlash.Show()
                Application.DoEvents()

                ' Scripting.FileSystemObject is late-bound through CreateObject, so folderexists
                ' is resolved at run time and its result is compared as an Object.
                Dim fso As Object = CreateObject("Scripting.FileSystemObject")
                Dim kiemtra As Object
                kiemtra = fso.folderexists(ts_pathsaoluu)

                If (kiemtra = False) Then
                    MsgBox("Không tìm thấy đường dẫn sao lưu dữ liệu")
                Else
                    Dim sName As String
                    ' The timestamp becomes the backup file name, so a backup made a second later
                    ' gets a different name rather than replacing the earlier file; for example,
                    ' 14:05:09 gives a name that starts with "14-05-09-".
                    sName = Trim(Format(Date.Now, "HH-mm-ss-dd-MM-yyyy"))
                    ' Doubling "]" keeps the database name inside its bracketed identifier, and
                    ' doubling "'" keeps the path inside the string literal; the file becomes
                    ' <backup folder>\<timestamp>.bak.
                    query("backup database [" & Replace(databasename, "]", "]]") & "] to disk='" & Replace(ts_pathsaoluu & "\" & sName, "'", "''") & ".bak'")
                End If

                ' The splash is closed after either branch; query also shows and closes the splash
                ' itself.
                frmFlash.Close()
                Application.DoEvents()

            ElseIf (answer = DialogResult.Cancel) Then
                ' Setting Cancel aborts the close, and the application stays open.
                e.Cancel = True
            End If
        Else
            ' Reached only when another flow asked for a silent close; resetting the flag lets the
            ' next user-driven close show the backup prompt again.
            ts_dongform = False
        End If
    End Sub
    ''' <summary>
    ''' Runs one SQL statement on its own short-lived connection. Any failure is shown in a message
    ''' box and not rethrown, so frmMain_FormClosing goes on closing even when the backup fails.
    ''' </summary>
    Private Sub query(ByVal que As String)
        Try
            ts_nhanflash = "Đang sao lưu dữ liệu..."
            frmFlash.Show()
            Application.DoEvents()

            ' The connection string uses the global server name and credentials and names no
            ' database; the backup statement names its target database itself.
            Using cnCSDL = New SqlClient.SqlConnection("Server=" & servername & ";Database='';User Id=" & taikhoankn & ";Password=" & matkhaukn)
                cnCSDL.Open()
                Dim cm = New SqlClient.SqlCommand(que, cnCSDL)
                ' A backup may take longer than the default 30 seconds; it runs without a timeout.
                cm.CommandTimeout = 0
                ' Runs synchronously on the UI thread, so the window does not respond until the
                ' backup finishes.
                cm.ExecuteNonQuery()
            End Using

            frmFlash.Close()
            Application.DoEvents()
        Catch ex As Exception
            ' The splash is closed here too, because the statement that would close it in the Try
            ' block was skipped.
            frmFlash.Close()
            Application.DoEvents()
            MsgBox("Lỗi trong quá trình sao lưu dữ liệu: " & ex.Message)
        End Try


    End Sub
    ''' <summary>
    ''' Used only when no font name was loaded from the stored settings. Resets the screen font
    ''' (Arial 9) and the report font (Arial 11) and builds their Font objects.
    ''' </summary>
    Private Sub SetDefaultFont()
        ts_fontName = "Arial"
        ts_fontNamerp = "Arial"
        ts_fontsize = 9
        ts_fontsizerp = 11
        ts_myFont = New System.Drawing.Font(ts_fontName, ts_fontsize, FontStyle.Regular)
        ts_myFontrp = New System.Drawing.Font(ts_fontNamerp, ts_fontsizerp, FontStyle.Regular)

        ' The ARGB parts of two colours are kept in globals; alpha 255 makes them fully opaque.
        ts_mauA = 255
        ts_mauR = 247
        ts_mauG = 150
        ts_mauB = 70

        ts_maugA = 255
        ts_maugR = 227
        ts_maugG = 108
        ts_maugB = 9
    End Sub
    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim temp As String
        ' Builds the running version as Major.Minor.Build.Revision for the title bar; CheckUpdate
        ' builds the same string for its comparison.
        temp = My.Application.Info.Version.Major & "."
        temp &= My.Application.Info.Version.Minor & "."
        temp &= My.Application.Info.Version.Build & "."
        temp &= My.Application.Info.Version.Revision
        ts_tenphanmem = "Valdetia Sonic"
        Me.Text = "Phần mềm trả kết quả siêu âm [" & ts_tenphanmem & "] " & temp

        ' Must run first, because the FileVersion query below and every later database step use
        ' the connection settings it checks.
        Ketnoidulieu()
        ' Val turns a missing or non-numeric FileVersion into 0 instead of raising an error.
        ts_FileVersion = Val(New ClsDuLieu().ExeCuteScalar("select FileVersion from tbl_update"))
        frmUpdate.ShowDialog()
        ' Licence checking sets ts_loaibq and ts_songaysdpm, which Khoidong then shows in the
        ' status strip, so this order must be kept.
        Docthongtin()
        Khoidong()

        ' Runs last, so a new version is offered only after the licence check and startup have
        ' finished.
        CheckUpdate()
    End Sub

    ''' <summary>
    ''' Does nothing when no font name is set. Otherwise it applies ts_myFont to the form, menu,
    ''' navigation bar and MDI tabs, with bold variants one point larger for hot-tracked or active
    ''' items; with size 9, those items get 10 pt bold.
    ''' </summary>
    Sub setFont()
        If ts_fontName <> "" Then
            Me.Font = ts_myFont
            mnStrip.Font = ts_myFont
            StatusStrip1.Font = ts_myFont
            ' Overrides the line above: the status strip ends up one point smaller than the base
            ' font, for example 8 pt when the base size is 9.
            StatusStrip1.Font = New System.Drawing.Font(ts_fontName, ts_fontsize - 1, FontStyle.Regular)
            barLeft.Font = ts_myFont
            barLeft.Appearance.Item.Font = ts_myFont
            barLeft.Appearance.ItemHotTracked.Font = New System.Drawing.Font(ts_fontName, ts_fontsize + 1, FontStyle.Bold)
            barLeft.Appearance.ItemPressed.Font = ts_myFont
            barLeft.Appearance.ItemDisabled.Font = ts_myFont
            barLeft.Appearance.GroupHeader.Font = ts_myFont
            barLeft.Appearance.GroupHeaderActive.Font = ts_myFont
            barLeft.Appearance.GroupHeaderHotTracked.Font = ts_myFont
            barLeft.Appearance.GroupHeaderPressed.Font = ts_myFont

            XtraTabbedMdiManager1.Appearance.Font = ts_myFont
            XtraTabbedMdiManager1.AppearancePage.Header.Font = ts_myFont
            XtraTabbedMdiManager1.AppearancePage.HeaderActive.Font = New System.Drawing.Font(ts_fontName, ts_fontsize + 1, FontStyle.Bold)
            XtraTabbedMdiManager1.AppearancePage.HeaderDisabled.Font = ts_myFont
            XtraTabbedMdiManager1.AppearancePage.HeaderHotTracked.Font = New System.Drawing.Font(ts_fontName, ts_fontsize + 1, FontStyle.Bold)
            XtraTabbedMdiManager1.AppearancePage.PageClient.Font = ts_myFont
        End If
    End Sub
    ''' <summary>
    ''' Checks that the connection file exists, that ClsDuLieu.ReadConnect accepts it, and that
    ''' CheckConnect succeeds with the global server, database and account values. A failed check
    ''' either ends the process with End or opens the connection-settings dialog.
    ''' </summary>
    Sub Ketnoidulieu()
        Dim cls As New ClsDuLieu()
        ts_nhanflash = "Kết nối dữ liệu..."
        frmFlash.Show()
        Application.DoEvents()
        ' connect.txt is looked for next to the executable; when it is missing, End stops the
        ' whole process before the main form appears.
        If Not IO.File.Exists(Application.StartupPath & "\connect.txt") Then
            frmFlash.Close()
            Application.DoEvents()
            MsgBox("Không tìm thấy File cấu hình kết nối dữ liệu" _
                & vbCr & "Vui lòng liên hệ với Admin để khắc phục sự cố này")
            End
        End If

        If Not cls.ReadConnect Then
            frmFlash.Close()
            Application.DoEvents()

            If DialogResult.Yes = MessageBox.Show("Thông số kết nối máy chủ không hợp lệ" & vbCr & _
                "Anh (chị có muốn cấu hình lại không?(Y/N))", "Thông báo", MessageBoxButtons.YesNo, MessageBoxIcon.Question) Then
                ' After the settings dialog closes, the method returns at once, so the
                ' CheckConnect test below is not run in this call.
                Dim fcf As New frmCauHinhKetNoi()
                fcf.ShowDialog()
                Exit Sub
            Else
                End
            End If

        End If

        ' Reached only when ReadConnect succeeded, and it uses the global values that the rest of
        ' the application relies on.
        If Not cls.CheckConnect(servername, databasename, taikhoankn, matkhaukn) Then
            frmFlash.Close()
            Application.DoEvents()

            If DialogResult.Yes = MessageBox.Show("Tài khoản kết nối dữ liệu không hợp lệ" & vbCr & _
                "Anh (chị có muốn cấu hình lại không?(Y/N))", "Thông báo", MessageBoxButtons.YesNo, MessageBoxIcon.Question) Then
                Dim fcf As New frmCauHinhKetNoi()
                fcf.ShowDialog()
                Exit Sub
            Else
                End
            End If

        End If

        frmFlash.Close()
        Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Decides the licence state and sets the ts_banquyen, ts_loibanquyen and ts_hetbanquyen flags,
    ''' ts_loaibq, ts_songaysdpm and the customer details. Missing, incomplete or mismatched
    ''' registry data leads to the activation form or ends the process. Offline, it trusts the
    ''' stored end date for a limited number of days; online, it reloads the licence from the web
    ''' service and rewrites the registry.
    ''' </summary>
    Private Sub Docthongtin()
        Dim solandung, bg1, bg2, datenow, typeset, idset, unkeyset, keyset As Object
        Dim clsCheck As New ClsDuLieu()
        Dim tb As DataTable
        Dim ws As New wspeldedex.WebService
        Dim strngay As String
        ts_nhanflash = "Đọc thông tin..."
        frmFlash.Show()
        Application.DoEvents()
        ' The key sits under HKEY_CURRENT_USER and its name ends with ts_tenphanmem, so it must be
        ' set before this runs. It is opened writable because the day counter and the refreshed
        ' licence values are written back into it.
        Dim c As RegistryKey = Registry.CurrentUser.OpenSubKey("System\CurrentControlSet\Control\Nettransfer\Session" & ts_tenphanmem, True)

        ' A missing key means this user has no stored licence; the trial state (type 3, zero days)
        ' is set before frmKichHoat opens.
        If (c Is Nothing) Then
            frmFlash.Close()
            Application.DoEvents()
            If MsgBoxResult.Yes = _
                MsgBox("Phần mềm chưa được đăng ký. Bạn có muốn đăng ký bản quyền hoặc chạy thử không?", MsgBoxStyle.YesNo, "Cảnh báo!") Then


                idset = 0
                ts_idbq = 0
                ts_banquyen = False : ts_loibanquyen = True : ts_hetbanquyen = True
                ts_tenkh = "" : ts_diachikh = "" : ts_dienthoaikh = ""
                ts_loaibq = 3 : ts_strloibanquyen = "Bản quyền chưa đăng ký"
                ts_unkey = DoiDonVi.GetCPUID()
                ts_songaysdpm = 0
                frmKichHoat.ShowDialog()

            Else
                End
            End If
        Else
            idset = c.GetValue("#idbq")
            ts_idbq = c.GetValue("#idbq")
            If ts_idbq = 0 Then
                idset = 0
                ts_idbq = 0
            End If
            bg1 = c.GetValue("#bg1")
            bg2 = c.GetValue("#bg2")
            solandung = c.GetValue("#count")
            unkeyset = c.GetValue("#unkeyset")
            keyset = c.GetValue("#keyset")
            typeset = c.GetValue("#typeset")
            datenow = c.GetValue("#datenow")
            ts_tenkh = c.GetValue("#namesub")
            ts_diachikh = c.GetValue("#address")
            ts_dienthoaikh = c.GetValue("#numphone")

            ' Or evaluates every comparison, so a missing value, or a negative #count, sends the
            ' user to re-registration.
            If (bg1 = Nothing Or bg2 = Nothing Or solandung < 0 Or keyset = Nothing Or unkeyset = Nothing Or typeset = Nothing Or datenow = Nothing Or idset = Nothing) Then
                frmFlash.Close()
                Application.DoEvents()
                If MsgBoxResult.Yes = MsgBox("Lỗi bản quyền do thông số bản quyền chưa đầy đủ, bạn muốn đăng ký lại không?", MsgBoxStyle.YesNo, "Cảnh báo!") Then
                    ts_songaysdpm = 0
                    ts_strloibanquyen = "Lỗi bản quyền"
                    ts_banquyen = True : ts_loibanquyen = True : ts_hetbanquyen = True
                    ts_loaibq = 3
                    ts_unkey = DoiDonVi.GetCPUID()
                    frmKichHoat.ShowDialog()
                Else
                    End
                End If
            ElseIf (keyset <> DoiDonVi.Encodes(unkeyset)) Then
                frmFlash.Close()
                Application.DoEvents()
                If MsgBoxResult.Yes = MsgBox("Bản quyền không hợp lệ, bạn muốn đăng ký lại không?", MsgBoxStyle.YesNo, "Cảnh báo!") Then
                    ts_songaysdpm = 0
                    ts_strloibanquyen = "Bản quyền không hợp lệ"
                    ts_loaibq = 3
                    ts_banquyen = True : ts_loibanquyen = True : ts_hetbanquyen = True
                    ts_unkey = DoiDonVi.GetCPUID()
                    frmKichHoat.ShowDialog()
                Else
                    End
                End If
            Else
                If Not clsCheck.IsConnectionAvailable Then
                    ' Offline use is allowed only while #count is below 10; #count rises by one
                    ' for each new calendar day started offline and is reset to 0 after an online
                    ' check.
                    If solandung >= 10 Then
                        frmFlash.Close()
                        Application.DoEvents()
                        MsgBox("Phần mềm cần kết nối internet để cập nhật")
                        End
                    Else
                        Dim ngayhethandung As DateTime
                        Dim thangbg, ngaybg, namebg As Integer

                        ' bg2 is read as day/month/year: the year comes from the last four
                        ' characters, the month from characters 4–5 and the day from characters
                        ' 1–2, which matches the "dd/MM/yyyy" strings written below.
                        ngaybg = Val(Microsoft.VisualBasic.Strings.Right(bg2, 4))
                        thangbg = Val(Microsoft.VisualBasic.Strings.Mid(bg2, 4, 2))
                        namebg = Val(Microsoft.VisualBasic.Strings.Mid(bg2, 1, 2))
                        ngayhethandung = New Date(ngaybg, thangbg, namebg) 'Đoạn Này để xác nhận xem bản quyền còn hạn hay hết hạn
                        ts_strloibanquyen = "Bản quyền cần được cập nhật"

                        ' The days left are the stored end date minus today's local date; the
                        ' result is negative once the end date has passed, and Khoidong shows it.
                        ts_songaysdpm = DateDiff(DateInterval.Day, Date.Now.Date, ngayhethandung.Date)
                        ts_loaibq = typeset
                        ts_banquyen = True : ts_loibanquyen = True : ts_hetbanquyen = False

                        ' Builds today's date as dd/MM/yyyy with zero-padding; for example, day 7
                        ' and month 3 give "07/03/" followed by the four-digit year. This must
                        ' match the format stored in #datenow.
                        If Date.Now.Date.Day < 10 Then
                            If (Date.Now.Date.Month < 10) Then
                                strngay = "0" & Date.Now.Date.Day & "/0" & Date.Now.Date.Month & "/" & Date.Now.Date.Year
                            Else
                                strngay = "0" & Date.Now.Date.Day & "/" & Date.Now.Date.Month & "/" & Date.Now.Date.Year
                            End If
                        Else
                            If (Date.Now.Date.Month < 10) Then
                                strngay = Date.Now.Date.Day & "/0" & Date.Now.Date.Month & "/" & Date.Now.Date.Year
                            Else
                                strngay = Date.Now.Date.Day & "/" & Date.Now.Date.Month & "/" & Date.Now.Date.Year
                            End If
                        End If
                        ' Counting only when the stored date differs means several launches on the
                        ' same day add one to #count, not one each.
                        If (datenow <> strngay) Then
                            c.SetValue("#count", solandung + 1)
                            c.SetValue("#datenow", strngay)
                        End If
                    End If
                Else
                    ' The reference date comes from the web service, not the local clock, and it
                    ' is later stored in #datenow.
                    Dim ngaynet As DateTime = ws.GetDateNow()
                    If ngaynet.Date.Day < 10 Then
                        If (ngaynet.Date.Month < 10) Then
                            datenow = "0" & ngaynet.Date.Day & "/0" & ngaynet.Date.Month & "/" & ngaynet.Date.Year
                        Else
                            datenow = "0" & ngaynet.Date.Day & "/" & ngaynet.Date.Month & "/" & ngaynet.Date.Year
                        End If
                    Else
                        If (ngaynet.Date.Month < 10) Then
                            datenow = ngaynet.Date.Day & "/0" & ngaynet.Date.Month & "/" & ngaynet.Date.Year
                        Else
                            datenow = ngaynet.Date.Day & "/" & ngaynet.Date.Month & "/" & ngaynet.Date.Year
                        End If
                    End If

                    tb = New DataTable()
                    ' The query is sent through the web service. The HAVING clause keeps only the
                    ' row that matches the stored registration code, key, type, product name and
                    ' ID; quotes in the stored strings are doubled, and the type goes through Val
                    ' so it stays numeric.
                    tb = ws.DocTableBanquyen("select top 1 id, tenphanmem, ngaybd, ngaykt, sodk, sobq, loaibq, tenkh, diachi, dienthoai, hoatdong, handung from " _
                        & "tbl_banquyen Group by id, tenphanmem, ngaybd, ngaykt, sodk, sobq, loaibq, tenkh, diachi, dienthoai, hoatdong, handung " _
                         & "Having sodk=N'" & Replace(CStr(unkeyset), "'", "''") & "' and sobq=N'" & Replace(CStr(keyset), "'", "''") & "' and loaibq=" & Val(typeset) & " and tenphanmem=N'" & ts_tenphanmem & _
                        "' and id=" & ts_idbq & " order by id Desc")

                    If tb.Rows.Count <= 0 Then
                        frmFlash.Close() : Application.DoEvents()
                        If MsgBoxResult.Yes = MsgBox("Không tìm thấy bản quyền phù hợp với phiên bản đang sử dụng, bạn muốn đăng ký lại không?", MsgBoxStyle.YesNo, "Cảnh báo!") Then
                            ts_songaysdpm = 0
                            ts_strloibanquyen = "Bản quyền không hợp lệ"
                            ts_loaibq = 3
                            ts_banquyen = True : ts_loibanquyen = True : ts_hetbanquyen = True
                            ts_unkey = DoiDonVi.GetCPUID()
                            frmKichHoat.ShowDialog()
                        Else
                            End
                        End If
                    End If
                    ' With TOP 1 the loop runs at most once, and it runs zero times when the
                    ' lookup found no row.
                    For i As Integer = 0 To tb.Rows.Count - 1 Step 1
                        ' The days left must be taken from the server date before ngaynet is
                        ' reused for the start date below; changing this order would measure from
                        ' the wrong date.
                        ts_songaysdpm = DateDiff(DateInterval.Day, ngaynet, CDate(tb.Rows(i).Item(3)))
                        ngaynet = CDate(tb.Rows(i).Item(2))

                        If ngaynet.Date.Day < 10 Then
                            If (ngaynet.Date.Month < 10) Then
                                bg1 = "0" & ngaynet.Date.Day & "/0" & ngaynet.Date.Month & "/" & ngaynet.Date.Year
                            Else
                                bg1 = "0" & ngaynet.Date.Day & "/" & ngaynet.Date.Month & "/" & ngaynet.Date.Year
                            End If
                        Else
                            If (ngaynet.Date.Month < 10) Then
                                bg1 = ngaynet.Date.Day & "/0" & ngaynet.Date.Month & "/" & ngaynet.Date.Year
                            Else
                                bg1 = ngaynet.Date.Day & "/" & ngaynet.Date.Month & "/" & ngaynet.Date.Year
                            End If
                        End If

                        ' ngaynet is reused for the end date, so bg2 is stored in the same
                        ' dd/MM/yyyy form that the offline branch parses.
                        ngaynet = CDate(tb.Rows(i).Item(3))

                        If ngaynet.Date.Day < 10 Then
                            If (ngaynet.Date.Month < 10) Then
                                bg2 = "0" & ngaynet.Date.Day & "/0" & ngaynet.Date.Month & "/" & ngaynet.Date.Year
                            Else
                                bg2 = "0" & ngaynet.Date.Day & "/" & ngaynet.Date.Month & "/" & ngaynet.Date.Year
                            End If
                        Else
                            If (ngaynet.Date.Month < 10) Then
                                bg2 = ngaynet.Date.Day & "/0" & ngaynet.Date.Month & "/" & ngaynet.Date.Year
                            Else
                                bg2 = ngaynet.Date.Day & "/" & ngaynet.Date.Month & "/" & ngaynet.Date.Year
                            End If
                        End If

                        ts_unkey = CStr(tb.Rows(i).Item(4))
                        ts_key = CStr(tb.Rows(i).Item(5))
                        ts_loaibq = CInt(tb.Rows(i).Item(6))
                        ' A successful online check resets the offline-day counter.
                        solandung = 0
                        ts_tenkh = CStr(tb.Rows(i).Item(7))
                        ts_diachikh = CStr(tb.Rows(i).Item(8))
                        ts_dienthoaikh = CStr(tb.Rows(i).Item(9))
                        ts_idbq = CInt(tb.Rows(i).Item(0))
                        idset = tb.Rows(i).Item(0)
                    Next
                    ' A trial (type 3) expires once zero days are left, while a time-limited
                    ' licence (type 1) still runs until ten days past its end date; for example,
                    ' −5 passes for type 1 but fails for type 3.
                    If ts_loaibq = 3 Then
                        If ts_songaysdpm <= 0 Then
                            frmFlash.Close() : Application.DoEvents()
                            If MsgBoxResult.Yes = MsgBox("Bản quyền hết hạn, bạn muốn đăng ký lại không?", MsgBoxStyle.YesNo, "Cảnh báo!") Then
                                ts_strloibanquyen = "Bản quyền hết hạn"
                                ts_unkey = DoiDonVi.GetCPUID()
                                ts_banquyen = True : ts_loibanquyen = True : ts_hetbanquyen = True
                                frmKichHoat.ShowDialog()
                            Else
                                End
                            End If
                        End If
                    ElseIf ts_loaibq = 1 Then
                        If ts_songaysdpm <= -10 Then
                            frmFlash.Close() : Application.DoEvents()
                            If MsgBoxResult.Yes = MsgBox("Bản quyền hết hạn, bạn muốn đăng ký lại không?", MsgBoxStyle.YesNo, "Cảnh báo!") Then
                                ts_strloibanquyen = "Bản quyền hết hạn"
                                ts_unkey = DoiDonVi.GetCPUID()
                                ts_banquyen = True : ts_loibanquyen = True : ts_hetbanquyen = True
                                frmKichHoat.ShowDialog()
                            Else
                                End
                            End If
                        End If
                    End If
                    ' Writes back every value that was checked, so the next offline start uses the
                    ' server's dates, key and customer details.
                    c.SetValue("#idbq", idset)
                    c.SetValue("#bg1", bg1)
                    c.SetValue("#bg2", bg2)
                    c.SetValue("#count", solandung)
                    c.SetValue("#unkeyset", ts_unkey)
                    c.SetValue("#keyset", ts_key)
                    c.SetValue("#typeset", ts_loaibq)
                    c.SetValue("#datenow", datenow)
                    c.SetValue("#namesub", ts_tenkh)
                    c.SetValue("#address", ts_diachikh)
                    c.SetValue("#numphone", ts_dienthoaikh)

                    ts_strloibanquyen = "Bản quyền hợp lệ"
                    ts_banquyen = True : ts_loibanquyen = False : ts_hetbanquyen = False
                    frmFlash.Close()
                    Application.DoEvents()
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Loads the configuration and parameters through ClsDuLieu, builds the screen and report
    ''' fonts, applies them, and shows the licence state in the status strip. It needs ts_loaibq and
    ''' ts_songaysdpm from Docthongtin.
    ''' </summary>
    Private Sub Khoidong()
        Dim cls As New ClsDuLieu
        cls.LoadConfig()
        cls.DocThamSo()
        ' When the stored settings give a font name, only the Font object is rebuilt; otherwise
        ' SetDefaultFont also resets the sizes and colours.
        If ts_fontName <> "" Then
            ts_myFont = New System.Drawing.Font(ts_fontName, ts_fontsize, FontStyle.Regular)
        Else
            SetDefaultFont()
            ts_myFont = New System.Drawing.Font(ts_fontName, ts_fontsize, FontStyle.Regular)
        End If

        If ts_fontNamerp <> "" Then
            ts_myFontrp = New System.Drawing.Font(ts_fontNamerp, ts_fontsizerp, FontStyle.Regular)
        Else
            ' When only the report font name is missing, just the report font falls back to Arial
            ' 11, leaving the screen font alone.
            ts_fontNamerp = "Arial" : ts_fontsizerp = 11
            ts_myFontrp = New System.Drawing.Font(ts_fontNamerp, ts_fontsizerp, FontStyle.Regular)
        End If

        ts_nhanflash = "Đang khởi động..." : frmFlash.Show() : Application.DoEvents()

        setFont()
        ' Status strip items 0, 2 and 4 show the customer, the licence type and the days left, so
        ' these indices must match the designer layout.
        StatusStrip1.Items(0).Text = "Cấp cho: " & ts_tenkh
        ' Type 1 is time-limited, type 2 has no time limit, and type 3 is a trial; any other value
        ' leaves items 2 and 4 unchanged.
        Select Case ts_loaibq
            Case 1
                StatusStrip1.Items(2).Text = "Bản quyền có thời hạn"
                StatusStrip1.Items(4).Text = "Hạn dùng: " & ts_songaysdpm
            Case 2
                StatusStrip1.Items(2).Text = "Bản quyền không thời hạn"
                StatusStrip1.Items(4).Text = "Hạn dùng: còn hạn"
            Case 3
                StatusStrip1.Items(2).Text = "Bản dùng thử"
                StatusStrip1.Items(4).Text = "Hạn dùng: " & ts_songaysdpm
        End Select
        ' Zero or fewer days left shows the days item in dark red and, except for type 2, sets the
        ' error and expiry flags.
        If ts_songaysdpm <= 0 Then
            StatusStrip1.Items(4).BackColor = Color.DarkRed
            If ts_loaibq <> 2 Then
                ts_loibanquyen = True : ts_hetbanquyen = True
            End If
        Else
            ' A positive day count clears both flags, even when Docthongtin set them. Ten days or
            ' fewer shows red and more shows green; for example, 7 gives red and 30 gives green.
            ts_loibanquyen = False : ts_hetbanquyen = False
            If ts_songaysdpm <= 10 Then
                StatusStrip1.Items(4).BackColor = Color.Red
            Else
                StatusStrip1.Items(4).BackColor = Color.Green
            End If
        End If

        frmFlash.Close()
        Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Returns True only when WebClient.DownloadFile completes. Any exception is shown in a message
    ''' box and gives False, and the wait cursor is reset on both paths.
    ''' </summary>
    Private Function DownloadFile(ByVal pathhost As String, ByVal pathlocal As String) As Boolean
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()
        Try
            Using client As New Net.WebClient()
                client.DownloadFile(pathhost, pathlocal)
            End Using
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show(ex.Message, "Download Error", MessageBoxButtons.OK, _
                MessageBoxIcon.Exclamation)
            Return False
        End Try
        Me.Cursor = Cursors.Default
        Return True
    End Function

    ''' <summary>
    ''' Runs only when ClsDuLieu reports a connection. It reads the latest version from the first
    ''' line of a downloaded text file, and a version that differs from the running one in any way,
    ''' not only a newer one, counts as an update.
    ''' </summary>
    Private Sub CheckUpdate()
        Dim clscheck As New ClsDuLieu
        If clscheck.IsConnectionAvailable Then
            Dim versionCurrent As String
            DownloadFile("http://updates.example/Update/Valdetia_sonic/CheckUpdate.txt", Application.StartupPath & "\" & "CheckUpdate.txt")
            ' Without a local CheckUpdate.txt there is nothing to compare, so the check stops
            ' quietly.
            If Not IO.File.Exists(Application.StartupPath & "\" & "CheckUpdate.txt") Then Exit Sub
            Dim host() As String = IO.File.ReadAllLines(Application.StartupPath & "\" & "CheckUpdate.txt")
            versionCurrent = My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & "." & My.Application.Info.Version.Revision
            ' The length test guards against an empty file, which would make host(0) throw.
            If host.Length > 0 AndAlso host(0) <> versionCurrent Then
                Dim answer As MsgBoxResult = MsgBox("Phần mềm đã có phiên bản mới, bạn muốn cập nhật không?", MsgBoxStyle.YesNo)
                If answer = MsgBoxResult.Yes Then
                    If Not DownloadFile("http://updates.example/Update/Valdetia_sonic/AutoUpdate.exe", Application.StartupPath & "\" & "AutoUpdate.exe") Then Exit Sub
                    ' The new executable is placed in a temp folder beside the application, in a
                    ' subfolder named after the version read from the file.
                    IO.Directory.CreateDirectory(Application.StartupPath & "\temp")
                    If Not DownloadFile("http://updates.example/Update/Valdetia_sonic/" & host(0) & "/Valdetia Sonic.exe", Application.StartupPath & "\temp\Valdetia Sonic.exe") Then Exit Sub
                    ' Set before exiting, so the close handler skips the backup prompt during the
                    ' update.
                    ts_dongform = True
                    Process.Start(Application.StartupPath & "\" & "AutoUpdate.exe")
                    Application.Exit()
                End If
            End If
        End If
    End Sub
    Private Sub barThamSo_LinkClicked(ByVal sender As System.Object, ByVal e As DevExpress.XtraNavBar.NavBarLinkEventArgs) Handles barThamSo.LinkClicked
        ts_nhanflash = "Đang nạp dữ liệu..." & vbCr & "Vui lòng đợi" : frmFlash.Show() : Application.DoEvents()
        ' The form is referenced by its type name, so Visual Basic's default instance is used and
        ' repeated clicks reuse the same window instead of opening copies.
        frmThamSo.MdiParent = Me : frmThamSo.Show() : frmThamSo.Focus()
        frmFlash.Close() : Application.DoEvents()
    End Sub
    ''' <summary>
    ''' While any MDI tab is open, the parameters entries in both the menu and the navigation bar
    ''' are disabled.
    ''' </summary>
    Private Sub XtraTabbedMdiManager1_PageAdded(ByVal sender As Object, ByVal e As DevExpress.XtraTabbedMdi.MdiTabPageEventArgs) Handles XtraTabbedMdiManager1.PageAdded
        If XtraTabbedMdiManager1.Pages.Count > 0 Then
            barThamSo.Enabled = False : mnThamSo.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' The parameters entries are enabled again only when the last tab closes.
    ''' </summary>
    Private Sub XtraTabbedMdiManager1_PageRemoved(ByVal sender As Object, ByVal e As DevExpress.XtraTabbedMdi.MdiTabPageEventArgs) Handles XtraTabbedMdiManager1.PageRemoved
        If XtraTabbedMdiManager1.Pages.Count < 1 Then
            barThamSo.Enabled = True : mnThamSo.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' A checked item means the left navigation bar is hidden; each click toggles both the check
    ''' mark and the visibility.
    ''' </summary>
    Private Sub mnAnMenuTrai_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnAnMenuTrai.Click
        If mnAnMenuTrai.Checked = True Then
            mnAnMenuTrai.Checked = False
            barLeft.Visible = True
        Else
            mnAnMenuTrai.Checked = True
            barLeft.Visible = False
        End If
    End Sub
    Private Sub mnKetThuc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnKetThuc.Click
        ' Clearing the flag makes sure the close handler shows the backup prompt for a close
        ' started by the user.
        ts_dongform = False : Me.Close()
    End Sub
    Private Sub barThoat_LinkClicked(ByVal sender As System.Object, ByVal e As DevExpress.XtraNavBar.NavBarLinkEventArgs) Handles barThoat.LinkClicked
        ts_dongform = False : Me.Close()
    End Sub
    ''' <summary>
    ''' Every navigation handler follows the same sequence: set the splash label, show the splash,
    ''' make the default form instance an MDI child, show and focus it, then close the splash.
    ''' </summary>
    Private Sub barMauSieuAm_LinkClicked(ByVal sender As System.Object, ByVal e As DevExpress.XtraNavBar.NavBarLinkEventArgs) Handles barMauSieuAm.LinkClicked
        ts_nhanflash = "Đang nạp dữ liệu..." & vbCr & "Vui lòng đợi" : frmFlash.Show() : Application.DoEvents()
        frmMauSieuAm.MdiParent = Me : frmMauSieuAm.Show() : frmMauSieuAm.Focus()
        frmFlash.Close() : Application.DoEvents()
    End Sub
    Private Sub barChiTietMau_LinkClicked(ByVal sender As System.Object, ByVal e As DevExpress.XtraNavBar.NavBarLinkEventArgs) Handles barChiTietMau.LinkClicked
        ts_nhanflash = "Đang nạp dữ liệu..." & vbCr & "Vui lòng đợi" : frmFlash.Show() : Application.DoEvents()
        frmChiTietMauSieuAm.MdiParent = Me : frmChiTietMauSieuAm.Show() : frmChiTietMauSieuAm.Focus()
        frmFlash.Close() : Application.DoEvents()
    End Sub
    Private Sub barSieuAm_LinkClicked(ByVal sender As System.Object, ByVal e As DevExpress.XtraNavBar.NavBarLinkEventArgs) Handles barSieuAm.LinkClicked
        ts_nhanflash = "Đang nạp dữ liệu..." & vbCr & "Vui lòng đợi" : frmFlash.Show() : Application.DoEvents()
        frmDangKy.MdiParent = Me : frmDangKy.Show() : frmDangKy.Focus()
        frmFlash.Close() : Application.DoEvents()
    End Sub
    Private Sub barBaoCaoBenh_LinkClicked(ByVal sender As System.Object, ByVal e As DevExpress.XtraNavBar.NavBarLinkEventArgs) Handles barBaoCaoBenh.LinkClicked
        ts_nhanflash = "Đang nạp dữ liệu..." & vbCr & "Vui lòng đợi" : frmFlash.Show() : Application.DoEvents()
        frmThongKeBenh.MdiParent = Me : frmThongKeBenh.Show() : frmThongKeBenh.Focus()
        frmFlash.Close() : Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Does the same as barThamSo_LinkClicked for the menu entry; both are disabled together while
    ''' tabs are open.
    ''' </summary>
    Private Sub mnThamSo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnThamSo.Click
        ts_nhanflash = "Đang nạp dữ liệu..." & vbCr & "Vui lòng đợi" : frmFlash.Show() : Application.DoEvents()
        frmThamSo.MdiParent = Me : frmThamSo.Show() : frmThamSo.Focus()
        frmFlash.Close() : Application.DoEvents()
    End Sub
    Private Sub mnThoat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnThoat.Click
        ts_dongform = False : Me.Close()
    End Sub
    Private Sub mnChiTietMau_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnChiTietMau.Click
        ts_nhanflash = "Đang nạp dữ liệu..." & vbCr & "Vui lòng đợi" : frmFlash.Show() : Application.DoEvents()
        frmChiTietMauSieuAm.MdiParent = Me : frmChiTietMauSieuAm.Show() : frmChiTietMauSieuAm.Focus()
        frmFlash.Close() : Application.DoEvents()
    End Sub
    Private Sub mnMauSieuAm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnMauSieuAm.Click
        ts_nhanflash = "Đang nạp dữ liệu..." & vbCr & "Vui lòng đợi" : frmFlash.Show() : Application.DoEvents()
        frmMauSieuAm.MdiParent = Me : frmMauSieuAm.Show() : frmMauSieuAm.Focus()
        frmFlash.Close() : Application.DoEvents()
    End Sub
    Private Sub mnSieuAm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnSieuAm.Click
        ts_nhanflash = "Đang nạp dữ liệu..." & vbCr & "Vui lòng đợi" : frmFlash.Show() : Application.DoEvents()
        frmDangKy.MdiParent = Me : frmDangKy.Show() : frmDangKy.Focus()
        frmFlash.Close() : Application.DoEvents()
    End Sub
    Private Sub mnBaoCaoBenh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnBaoCaoBenh.Click
        ts_nhanflash = "Đang nạp dữ liệu..." & vbCr & "Vui lòng đợi" : frmFlash.Show() : Application.DoEvents()
        frmThongKeBenh.MdiParent = Me : frmThongKeBenh.Show() : frmThongKeBenh.Focus()
        frmFlash.Close() : Application.DoEvents()
    End Sub
    Private Sub mnBacSi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnBacSi.Click
        ts_nhanflash = "Đang nạp dữ liệu..." & vbCr & "Vui lòng đợi" : frmFlash.Show() : Application.DoEvents()
        frmBacSi.MdiParent = Me : frmBacSi.Show() : frmBacSi.Focus()
        frmFlash.Close() : Application.DoEvents()
    End Sub
    Private Sub barBacSi_LinkClicked(ByVal sender As System.Object, ByVal e As DevExpress.XtraNavBar.NavBarLinkEventArgs) Handles barBacSi.LinkClicked
        ts_nhanflash = "Đang nạp dữ liệu..." & vbCr & "Vui lòng đợi" : frmFlash.Show() : Application.DoEvents()
        frmBacSi.MdiParent = Me : frmBacSi.Show() : frmBacSi.Focus()
        frmFlash.Close() : Application.DoEvents()
    End Sub
    Private Sub barDangKy_LinkClicked(ByVal sender As System.Object, ByVal e As DevExpress.XtraNavBar.NavBarLinkEventArgs) Handles barDangKy.LinkClicked
        ' ts_dongform is set to True before the activation dialog opens, so a close of this form
        ' started from there skips the backup prompt; ts_bienchon records that the dialog was
        ' opened from this form.
        ts_dongform = True : ts_bienchon = "frmMain"
        Dim frm As New frmKichHoat : frm.ShowDialog()
    End Sub
    ''' <summary>
    ''' Does the same as barDangKy_LinkClicked for the menu entry.
    ''' </summary>
    Private Sub mnDangKy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnDangKy.Click
        ts_dongform = True : ts_bienchon = "frmMain"
        Dim frm As New frmKichHoat : frm.ShowDialog()
    End Sub
    Private Sub SkinToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SkinToolStripMenuItem.Click
        frmGioiThieu.ShowDialog()
    End Sub
    Private Sub mnDiaChi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnDiaChi.Click
        ts_nhanflash = "Đang nạp dữ liệu..." & vbCr & "Vui lòng đợi" : frmFlash.Show() : Application.DoEvents()
        frmDiaChi.MdiParent = Me : frmDiaChi.Show() : frmDiaChi.Focus()
        frmFlash.Close() : Application.DoEvents()
    End Sub
    Private Sub barDiaChi_LinkClicked(ByVal sender As System.Object, ByVal e As DevExpress.XtraNavBar.NavBarLinkEventArgs) Handles barDiaChi.LinkClicked
        ts_nhanflash = "Đang nạp dữ liệu..." & vbCr & "Vui lòng đợi" : frmFlash.Show() : Application.DoEvents()
        frmDiaChi.MdiParent = Me : frmDiaChi.Show() : frmDiaChi.Focus()
        frmFlash.Close() : Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Uses reflection to find a method by name on the form's runtime type, ignoring case and
    ''' matching both instance and shared public methods; it returns True when at least one member
    ''' matches, so overloads also count.
    ''' </summary>
    Function MethodExist(ByVal frm As Form, ByVal MethodName As String) As Boolean
        MethodExist = frm.GetType().GetMember(MethodName, Reflection.MemberTypes.Method, Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Static Or Reflection.BindingFlags.IgnoreCase).Length > 0
    End Function

End Class
