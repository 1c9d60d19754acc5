Imports Microsoft.Win32
Imports System.Data.SqlClient

''' <summary>
''' Form for activating the software licence. Load checks the licence held in the ts_ globals
''' against the server's tbl_banquyen table and locks or unlocks the inputs to match. cmdLuu
''' verifies an entered licence number, writes it to the registry and updates the main form's status
''' bar. cmdGuiYC sends a new licence request. The shared flag ts_dongform decides whether closing
''' the form asks before ending the whole application.
''' </summary>
Public Class frmKichHoat
    '----------------------Hàm bổ trợ-------------------
    Private Sub MotextKH(ByVal gt As Boolean)
        txtTenKH.Enabled = gt
        txtDiaChi.Enabled = gt
        txtDienthoai.Enabled = gt
        txtIDBQ.Enabled = gt
    End Sub
    Private Sub frmKichHoat_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' ts_dongform is a one-shot flag. When a caller has set it to True before Close, the form
        ' closes without asking, and the flag is reset to False for the next close.
        If ts_dongform = False Then
            If Windows.Forms.DialogResult.No = MessageBox.Show("Anh (chị) có muốn thoát chương trình không? (Y/N)", "Thông báo", MessageBoxButtons.YesNo, MessageBoxIcon.Question) Then
                ' Answering No cancels the close and leaves the form open.
                e.Cancel = True
            Else
                ' Yes sets the flag and then End stops the whole application, not just this form.
                ts_dongform = True
                End
            End If
        Else
            ts_dongform = False
        End If
    End Sub
    Private Sub frmKichHoat_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Escape
                Me.Close()
                Exit Sub
        End Select
    End Sub
    Private Sub SetFont()
        ' Every editor gets the same focused background colour, built from the four global ARGB
        ' components. Color.FromArgb throws if any component is outside 0 to 255.
        txtsobq.Properties.AppearanceFocused.BackColor = Color.FromArgb(ts_mauA, ts_mauR, ts_mauG, ts_mauB)
        txtsodk.Properties.AppearanceFocused.BackColor = Color.FromArgb(ts_mauA, ts_mauR, ts_mauG, ts_mauB)
        txtTenKH.Properties.AppearanceFocused.BackColor = Color.FromArgb(ts_mauA, ts_mauR, ts_mauG, ts_mauB)
        txtDiaChi.Properties.AppearanceFocused.BackColor = Color.FromArgb(ts_mauA, ts_mauR, ts_mauG, ts_mauB)
        txtDienthoai.Properties.AppearanceFocused.BackColor = Color.FromArgb(ts_mauA, ts_mauR, ts_mauG, ts_mauB)
        txtIDBQ.Properties.AppearanceFocused.BackColor = Color.FromArgb(ts_mauA, ts_mauR, ts_mauG, ts_mauB)
    End Sub

    Private Sub frmKichHoat_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The web service supplies both the server date and the licence lookup. The local clock is
        ' never used to judge expiry.
        Dim wsvn As New wspeldedex.WebService
        ts_nhanflash = "Đang nạp dữ liệu..."
        frmFlash.Show()
        Application.DoEvents()

        Dim dbo As New ClsDuLieu
        SetFont()

        lblTenphanmem.Text = ts_tenphanmem

        Dim ngayht As Date
        Dim m_daap As SqlDataAdapter
        Dim m_dtable As DataTable
        Dim m_dview As DataView
        ' Builds the version as Major.Minor.Build.Revision, for example 1.2.0.5.
        Dim version As String = My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & _
        My.Application.Info.Version.Build & "." & My.Application.Info.Version.Revision
        lblVersion.Text = ts_tenphanmem & " [Version: " & version & "]"

        ' Setting Checked raises the CheckedChanged handlers, which may enable cobNam. The
        ' explicit cobNam.Enabled line in each case runs afterwards, so it decides the final
        ' state; for example, the year box stays disabled for type 1 here.
        Select Case ts_loaibq
            Case 1
                chkCoTH.Checked = True
                chkCoTH.Select()
                cobNam.Enabled = False
            Case 2
                chkKhongTH.Checked = True
                chkKhongTH.Select()
                cobNam.Enabled = False
            Case 3
                chkDT.Checked = True
                chkDT.Select()
                cobNam.Enabled = True
        End Select

        ' Starts from the values already held in the globals. The server lookup below may
        ' overwrite them.
        txtsodk.Text = ts_unkey
        txtsobq.Text = ts_key
        txtTenKH.Text = ts_tenkh
        txtDiaChi.Text = ts_diachikh
        txtDienthoai.Text = ts_dienthoaikh
        txtIDBQ.Text = ts_idbq


        ' With no connection the whole form becomes read-only. ts_strloibanquyen and ts_songaysdpm
        ' keep whatever values the globals already had.
        If Not dbo.IsConnectionAvailable Then
            frmFlash.Close()
            Application.DoEvents()

            MsgBox("Không thể kết nối đến dữ liệu máy chủ. Vui lòng kiểm tra lại đường truyền internet")

            MotextKH(False)
            txtsobq.Enabled = False
            cmdLuu.Enabled = False
            cmdGuiYC.Enabled = False
            chkCoTH.Enabled = False
            chkKhongTH.Enabled = False
            chkDT.Enabled = False
        Else
            m_dtable = New DataTable
            m_dview = New DataView
            m_daap = New SqlClient.SqlDataAdapter

            ' The server date is taken once and used for every expiry comparison in this load.
            ngayht = wsvn.GetDateNow

            ' Single quotes in the registration and licence numbers are doubled so they stay
            ' inside the N'...' literals. The GROUP BY over every selected column with HAVING acts
            ' as a row filter. TOP 1 means at most one row returns, so the loop below runs zero or
            ' one time.
            m_dtable = wsvn.DocTableBanquyen("select top 1 id, tenphanmem, ngaybd, ngaykt, sodk, sobq, loaibq, tenkh, diachi, dienthoai, hoatdong, handung from tbl_banquyen " & _
                                             "Group by id, tenphanmem, ngaybd, ngaykt, sodk, sobq, loaibq, tenkh, diachi, dienthoai, hoatdong, handung " & _
                                             "Having sodk=N'" & Replace(ts_unkey, "'", "''") & "' and sobq=N'" & Replace(ts_key, "'", "''") & "' and loaibq=" & ts_loaibq & " and tenphanmem=N'" & _
                                             ts_tenphanmem & "' and id=" & ts_idbq & " order by id Desc")

            ' If no matching licence is found, the form is opened for a fresh trial registration.
            ' Type 3 is forced, the days remaining are set to 0 so the status label turns red, and
            ' the registration box is replaced by the value from DoiDonVi.GetCPUID.
            If m_dtable.Rows.Count <= 0 Then

                MotextKH(True)
                txtsobq.Enabled = True
                cmdLuu.Enabled = True
                cmdGuiYC.Enabled = True
                chkCoTH.Enabled = True
                chkKhongTH.Enabled = True
                chkDT.Enabled = True

                chkDT.Checked = True
                chkDT.Select()
                ts_loaibq = 3
                txtsodk.Text = DoiDonVi.GetCPUID()
                cobNam.Enabled = False
                ts_strloibanquyen = "Không tìm thấy bản quyền"
                ts_loaibq = 3
                ts_songaysdpm = 0

            Else

                ' Column indexes follow the SELECT list: 0 id, 3 ngaykt, 6 loaibq, 7 to 9 customer
                ' details, 10 hoatdong, 11 handung.
                For i As Integer = 0 To m_dtable.Rows.Count - 1
                    ' Type 2 never expires. The days value is copied straight from column 11
                    ' instead of being computed from the end date, and everything is locked.
                    If m_dtable.Rows(i).Item(6) = 2 Then
                        MotextKH(False)
                        txtsobq.Enabled = False
                        cmdLuu.Enabled = False
                        cmdGuiYC.Enabled = False
                        chkCoTH.Enabled = False
                        chkKhongTH.Enabled = False
                        chkDT.Enabled = False
                        cobNam.Enabled = False

                        chkKhongTH.Checked = True
                        chkKhongTH.Select()
                        ts_loaibq = 2
                        ts_songaysdpm = m_dtable.Rows(i).Item(11)

                        ts_strloibanquyen = "Bản quyền hợp lệ"
                    Else
                        ' Days left is the number of whole days from the server date to the end
                        ' date. An end date three days after today gives 3. An end date of today
                        ' gives 0, which already counts as expired.
                        ts_songaysdpm = DateDiff(DateInterval.Day, ngayht, m_dtable.Rows(i).Item(3))
                        ' For an expired type 1 or 3 licence, the inputs are reopened and switched
                        ' to trial so a new request can be sent. The registration box again gets
                        ' the GetCPUID value.
                        If ts_songaysdpm <= 0 Then

                            MotextKH(True)
                            txtsobq.Enabled = True
                            cmdLuu.Enabled = True
                            cmdGuiYC.Enabled = True
                            chkCoTH.Enabled = True
                            chkKhongTH.Enabled = True
                            chkDT.Enabled = True

                            chkDT.Checked = True
                            chkDT.Select()
                            ts_loaibq = 3
                            ts_strloibanquyen = "Bản quyền hết hạn"
                            txtsodk.Text = DoiDonVi.GetCPUID()
                            cobNam.Enabled = False
                        Else

                            ' For a licence that is still valid, the form is locked and its type
                            ' is taken from the server row.
                            MotextKH(False)
                            txtsobq.Enabled = False
                            cmdLuu.Enabled = False
                            cmdGuiYC.Enabled = False
                            chkCoTH.Enabled = False
                            chkKhongTH.Enabled = False
                            chkDT.Enabled = False
                            cobNam.Enabled = False

                            ts_loaibq = m_dtable.Rows(i).Item(6)
                            If m_dtable.Rows(i).Item(6) = 1 Then
                                chkCoTH.Checked = True
                                chkCoTH.Select()

                            Else
                                chkDT.Checked = True
                                chkDT.Select()
                            End If
                            ts_strloibanquyen = "Bản quyền hợp lệ"
                        End If
                    End If

                    ' Customer fields are overwritten from the server row in every branch. Column
                    ' 0, the id, is written back into txtIDBQ.
                    txtTenKH.Text = m_dtable.Rows(i).Item(7)
                    txtDiaChi.Text = m_dtable.Rows(i).Item(8)
                    txtDienthoai.Text = m_dtable.Rows(i).Item(9)
                    txtIDBQ.Text = m_dtable.Rows(i).Item(0)

                Next
            End If
            ' Reached only on the connected path. The disconnected path closed the splash form
            ' earlier.
            frmFlash.Close()
            Application.DoEvents()
        End If
        lblStrLoi.Text = ts_strloibanquyen

        ' The label is red with white text when a type 1 or 3 licence has zero or fewer days left
        ' (expired or not found). In every other case, including any type 2, it is blue.
        If ts_loaibq <> 2 Then
            If ts_songaysdpm <= 0 Then
                lblStrLoi.BackColor = Color.Red
                lblStrLoi.ForeColor = Color.White
            Else
                lblStrLoi.BackColor = Color.Blue
                lblStrLoi.ForeColor = Color.White
            End If
        Else
            lblStrLoi.BackColor = Color.Blue
            lblStrLoi.ForeColor = Color.White
        End If
        ' Right-aligns the label 10 pixels from the form's right edge. The Resize handler repeats
        ' this.
        lblStrLoi.Left = Me.Width - lblStrLoi.Width - 10
    End Sub
    ''' <summary>
    ''' Opens the subkey for writing, or creates it if it is missing, then stores the value. Errors
    ''' are shown in a message box and not rethrown, so a run of calls keeps going after one write
    ''' fails.
    ''' </summary>
    Private Sub WriteRegistry(ByVal ParentKey As Microsoft.Win32.RegistryKey, ByVal SubKey As String, ByVal ValueName As String, ByVal Value As Object)
        Try
            Dim RegKey As RegistryKey = ParentKey.OpenSubKey(SubKey, True)
            If RegKey Is Nothing Then
                RegKey = ParentKey.CreateSubKey(SubKey)
            End If
            RegKey.SetValue(ValueName, Value)
        Catch ex As Exception
            MsgBox("Lỗi ghi registry: " & ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Returns the value through the ByRef parameter. A missing subkey is raised as an exception
    ''' and then caught here, so the caller only sees a message box and Value is left unchanged.
    ''' </summary>
    Private Sub ReadRegistry(ByVal ParentKey As Microsoft.Win32.RegistryKey, ByVal SubKey As String, ByVal ValueName As String, ByRef Value As Object)
        Try
            Dim RegKey As RegistryKey = ParentKey.OpenSubKey(SubKey, True)
            If RegKey Is Nothing Then
                Throw New Exception("Khoá registry không tồn tại")
            End If
            Value = RegKey.GetValue(ValueName)

            If Value = Nothing Then
                MsgBox("Không")
            Else
                MsgBox("có")
            End If

        Catch ex As Exception
            MsgBox("Lỗi đọc registry: " & ex.Message)
        End Try
    End Sub
    '----------------------------------------------------
    Private Sub cmdLuu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLuu.Click
        ' Checks the required fields in screen order. The first empty one gets focus and stops the
        ' save.
        If txtsobq.Text = "" Then
            MsgBox("Chưa có số bản quyền")
            txtsobq.Focus()
            Exit Sub
        End If
        If txtTenKH.Text = "" Then
            MsgBox("Chưa có tên khách hàng")
            txtTenKH.Focus()
            Exit Sub
        End If
        If txtDiaChi.Text = "" Then
            MsgBox("Chưa có địa chỉ khách hàng")
            txtDiaChi.Focus()
            Exit Sub
        End If
        If txtDienthoai.Text = "" Then
            MsgBox("Chưa có số điện thoại khách hàng")
            txtDienthoai.Focus()
            Exit Sub
        End If
        If txtIDBQ.Text = "" Then
            MsgBox("Chưa có số ID bản quyền")
            txtIDBQ.Focus()
            Exit Sub
        End If

        ts_nhanflash = "Đang thực hiện..."
        frmFlash.Show()
        Application.DoEvents()

        Dim dbo As New ClsDuLieu
        Dim wsvn As New wspeldedex.WebService

        Dim ngaybd, ngaykt As Date
        Dim ngaybdstr, nambdstr, thangktstr, ngayktstr, namktstr As String
        Dim statex As String
        Dim idbq As Integer

        ' The entered licence number must equal DoiDonVi.Encodes applied to the registration
        ' number, ignoring surrounding spaces. This is checked locally before any server call.
        If Not Trim(DoiDonVi.Encodes(txtsodk.Text)) = Trim(txtsobq.Text) Then
            frmFlash.Close()
            Application.DoEvents()

            MsgBox("Số bản quyền không hợp lệ")
            txtsobq.Focus()
            Exit Sub
        End If

        ' Works out the type and expected days from the check boxes. cobNam must hold a number,
        ' for example "2" gives 730 days. A trial is always 10 days.
        If chkCoTH.Checked = True Then
            ts_loaibq = 1
            ts_songaysdpm = cobNam.Text * 365
        ElseIf chkKhongTH.Checked = True Then
            ts_loaibq = 2
            ts_songaysdpm = cobNam.Text * 365
        Else
            ts_loaibq = 3
            ts_songaysdpm = 10
        End If

        If Not dbo.IsConnectionAvailable Then
            frmFlash.Close()
            Application.DoEvents()

            MsgBox("Không thể kết nối đến dữ liệu máy chủ. Vui lòng kiểm tra lại đường truyền internet")
            Exit Sub
        End If
        ' The licence ID text is converted implicitly to Integer, so it must be numeric.
        idbq = txtIDBQ.Text

        Dim m_daap As SqlDataAdapter
        Dim m_dtable As DataTable
        Dim m_dview As DataView

        m_dtable = New DataTable
        m_dview = New DataView
        m_daap = New SqlClient.SqlDataAdapter

        Dim ngayht As Date = wsvn.GetDateNow

        ' Unlike the lookup in Load, the licence number is not part of this filter. It is compared
        ' against column 5 after the row comes back, so a wrong number gets its own message.
        m_dtable = wsvn.DocTableBanquyen("select top 1 id, tenphanmem, ngaybd, ngaykt, sodk, sobq, loaibq, tenkh, diachi, dienthoai, hoatdong, handung from tbl_banquyen " & _
                                         "Group by id, tenphanmem, ngaybd, ngaykt, sodk, sobq, loaibq, tenkh, diachi, dienthoai, hoatdong, handung " & _
                                         "Having sodk=N'" & Replace(txtsodk.Text, "'", "''") & "' and loaibq=" & ts_loaibq & " and tenphanmem=N'" & _
                                         ts_tenphanmem & "' and id=" & idbq & " order by id Desc")

        If m_dtable.Rows.Count <= 0 Then
            frmFlash.Close()
            Application.DoEvents()

            MsgBox("Không tìm thấy số bản quyền trong hệ thống máy chủ")
            Exit Sub
        End If

        For i As Integer = 0 To m_dtable.Rows.Count - 1
            ' A hoatdong value of 0 means the server row exists but has not been switched on yet.
            If m_dtable.Rows(i).Item(10) = 0 Then

                frmFlash.Close()
                Application.DoEvents()

                MsgBox("Bản quyền chưa được kích hoạt, thời gian kích hoạt trong 24h kể từ khi gửi yêu cầu")
                Exit Sub
            End If

            If m_dtable.Rows(i).Item(5) <> txtsobq.Text Then

                frmFlash.Close()
                Application.DoEvents()

                MsgBox("Số bản quyền không hợp lệ")

                Exit Sub
            End If

            ' Expiry and duration checks are skipped for type 2. For other types the end date must
            ' still be in the future, and the stored handung must equal the days computed above,
            ' for example one year chosen must match 365 on the server.
            If m_dtable.Rows(i).Item(6) <> 2 Then
                If DateDiff(DateInterval.Day, ngayht, m_dtable.Rows(i).Item(3)) <= 0 Then

                    frmFlash.Close()
                    Application.DoEvents()

                    MsgBox("Bản quyền đã hết hạn, khách hàng cần gửi yêu cầu gia hạn")

                    Exit Sub
                End If

                If m_dtable.Rows(i).Item(11) <> ts_songaysdpm Then

                    frmFlash.Close()
                    Application.DoEvents()

                    MsgBox("Thời hạn đăng ký không phù hợp với thời hạn bản quyền trong hệ thống máy chủ")

                    Exit Sub
                End If
            End If

            ' Takes the customer details and the licence start and end dates from the server row.
            ' The local text boxes are not used for these.
            With m_dtable
                ts_tenkh = .Rows(i).Item(7)
                ts_diachikh = .Rows(i).Item(8)
                ts_dienthoaikh = .Rows(i).Item(9)

                ngaybd = .Rows(i).Item(2)
                ngaykt = .Rows(i).Item(3)
            End With

        Next

        ' Zero-pads the day and month into dd/MM/yyyy, for example day 5 and month 3 become
        ' "05/03/" followed by the year. thangktstr holds the start month here and is reused for
        ' the end month below, so nambdstr must be built before it is overwritten.
        If ngaybd.Date.Day < 10 Then
            ngaybdstr = "0" & ngaybd.Date.Day
        Else
            ngaybdstr = ngaybd.Date.Day
        End If
        If ngaybd.Date.Month < 10 Then
            thangktstr = "0" & ngaybd.Date.Month
        Else
            thangktstr = ngaybd.Date.Month
        End If

        nambdstr = ngaybdstr & "/" & thangktstr & "/" & ngaybd.Date.Year

        If ngaykt.Date.Day < 10 Then
            ngayktstr = "0" & ngaykt.Date.Day
        Else
            ngayktstr = ngaykt.Date.Day
        End If
        If ngaykt.Date.Month < 10 Then
            thangktstr = "0" & ngaykt.Date.Month
        Else
            thangktstr = ngaykt.Date.Month
        End If

        namktstr = ngayktstr & "/" & thangktstr & "/" & ngaykt.Date.Year

        ' Only after every check has passed do the globals take the entered registration and
        ' licence numbers.
        ts_unkey = txtsodk.Text : ts_key = txtsobq.Text
        ' All values go under a per-product subkey of HKEY_CURRENT_USER, named by appending
        ' ts_tenphanmem to a fixed path.
        statex = "System\CurrentControlSet\Control\Nettransfer\Session" & ts_tenphanmem

        ' #datenow is written with the start date, and #count is reset to 0 on each successful
        ' activation.
        WriteRegistry(Microsoft.Win32.Registry.CurrentUser, statex, "#bg1", nambdstr)
        WriteRegistry(Microsoft.Win32.Registry.CurrentUser, statex, "#bg2", namktstr)
        WriteRegistry(Microsoft.Win32.Registry.CurrentUser, statex, "#count", 0)
        WriteRegistry(Microsoft.Win32.Registry.CurrentUser, statex, "#unkeyset", ts_unkey)
        WriteRegistry(Microsoft.Win32.Registry.CurrentUser, statex, "#keyset", ts_key)
        WriteRegistry(Microsoft.Win32.Registry.CurrentUser, statex, "#datenow", nambdstr)
        WriteRegistry(Microsoft.Win32.Registry.CurrentUser, statex, "#typeset", ts_loaibq)
        WriteRegistry(Microsoft.Win32.Registry.CurrentUser, statex, "#namesub", ts_tenkh)
        WriteRegistry(Microsoft.Win32.Registry.CurrentUser, statex, "#address", ts_diachikh)
        WriteRegistry(Microsoft.Win32.Registry.CurrentUser, statex, "#numphone", ts_dienthoaikh)
        WriteRegistry(Microsoft.Win32.Registry.CurrentUser, statex, "#idbq", idbq)
        ' Updates frmMain's status strip. Item 0 shows the customer, item 2 the licence type and
        ' item 4 the days remaining.
        frmMain.StatusStrip1.Items(0).Text = "Cấp cho: " & ts_tenkh

        Select Case ts_loaibq
            Case 1
                frmMain.StatusStrip1.Items(2).Text = "Bản quyền có thời hạn"
                frmMain.StatusStrip1.Items(4).Text = "Hạn dùng: " & ts_songaysdpm
            Case 2
                frmMain.StatusStrip1.Items(2).Text = "Bản quyền không thời hạn"
                frmMain.StatusStrip1.Items(4).Text = "Hạn dùng: còn hạn"
            Case 3
                frmMain.StatusStrip1.Items(2).Text = "Bản dùng thử"
                frmMain.StatusStrip1.Items(4).Text = "Hạn dùng: " & ts_songaysdpm
        End Select
        ' Zero or fewer days marks the licence as faulty and expired through the two global flags
        ' and turns item 4 dark red. One to ten days shows red, and more than ten shows green.
        If ts_songaysdpm <= 0 Then
            frmMain.StatusStrip1.Items(4).BackColor = Color.DarkRed
            ts_loibanquyen = True
            ts_hetbanquyen = True
        Else
            ts_loibanquyen = False
            ts_hetbanquyen = False

            If ts_songaysdpm <= 10 Then
                frmMain.StatusStrip1.Items(4).BackColor = Color.Red
            Else
                frmMain.StatusStrip1.Items(4).BackColor = Color.Green
            End If

        End If

        frmFlash.Close()
        Application.DoEvents()

        MsgBox("Cập nhật thành công")

        ' The flag is set first so FormClosing lets the form close without asking to quit the
        ' application.
        ts_dongform = True
        Me.Close()
    End Sub

    ''' <summary>
    ''' The splash form is shown before validation, so each failed check has to close it again
    ''' before showing its message.
    ''' </summary>
    Private Sub cmdGuiYC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGuiYC.Click
        ts_nhanflash = "Đang thực hiện..."
        frmFlash.Show()
        Application.DoEvents()

        Dim dbo As New ClsDuLieu
        Dim wsvn As New wspeldedex.WebService

        If txtTenKH.Text = "" Then
            frmFlash.Close()
            Application.DoEvents()

            MsgBox("Chưa nhập tên khách hàng")

            txtTenKH.Focus()
            Exit Sub
        End If
        If txtDiaChi.Text = "" Then
            frmFlash.Close()
            Application.DoEvents()

            MsgBox("Chưa nhập địa chỉ khách hàng")

            txtDiaChi.Focus()
            Exit Sub
        End If
        If txtDienthoai.Text = "" Then
            frmFlash.Close()
            Application.DoEvents()

            MsgBox("Chưa nhập điện thoại khách hàng")

            txtDienthoai.Focus()
            Exit Sub
        End If

        ' Uses the same type and days selection as cmdLuu; these values are sent with the request.
        If chkCoTH.Checked = True Then
            ts_loaibq = 1
            ts_songaysdpm = cobNam.Text * 365
        ElseIf chkKhongTH.Checked = True Then
            ts_loaibq = 2
            ts_songaysdpm = cobNam.Text * 365
        Else
            ts_loaibq = 3
            ts_songaysdpm = 10
        End If

        If Not dbo.IsConnectionAvailable Then
            frmFlash.Close()
            Application.DoEvents()

            MsgBox("Không thể kết nối đến dữ liệu máy chủ. Vui lòng kiểm tra lại đường truyền internet")
            Exit Sub
        End If

        Dim m_daap As SqlDataAdapter
        Dim m_dtable As DataTable
        Dim m_dview As DataView

        m_dtable = New DataTable
        m_dview = New DataView
        m_daap = New SqlClient.SqlDataAdapter

        Dim ngayht As Date = wsvn.GetDateNow

        ' Val returns 0 for a non-numeric licence ID, so an empty or invalid box searches for id 0
        ' instead of throwing.
        m_dtable = wsvn.DocTableBanquyen("select top 1 id, tenphanmem, ngaybd, ngaykt, sodk, sobq, loaibq, tenkh, diachi, dienthoai, hoatdong, handung from tbl_banquyen " & _
                                         "Group by id, tenphanmem, ngaybd, ngaykt, sodk, sobq, loaibq, tenkh, diachi, dienthoai, hoatdong, handung " & _
                                         "Having sodk=N'" & Replace(txtsodk.Text, "'", "''") & "' and loaibq=" & ts_loaibq & " and tenphanmem=N'" & _
                                         ts_tenphanmem & "' and id=" & Val(txtIDBQ.EditValue) & " order by id Desc")

        If m_dtable.Rows.Count > 0 Then
            For i As Integer = 0 To m_dtable.Rows.Count - 1
                Dim typebq As Object = m_dtable.Rows(i).Item(6)

                ' An existing row blocks a new request in three cases: type 3 (a trial can only be
                ' registered once), type 2 (a permanent licence exists), or type 1 with an end
                ' date still in the future. Only an expired type 1 licence goes on to a new
                ' request.
                If typebq = 3 Then

                    frmFlash.Close()
                    Application.DoEvents()

                    MsgBox("Bản dùng thử chỉ được đăng ký 1 lần, khách hàng vui lòng đăng ký có thời hạn")

                    Exit Sub
                ElseIf typebq = 2 Then

                    frmFlash.Close()
                    Application.DoEvents()

                    MsgBox("Bản quyền không thời hạn được tìm thấy, khách hàng chỉ cần đăng ký lại bản quyền nếu bị lỗi")

                    Exit Sub
                ElseIf typebq = 1 Then

                    If DateDiff(DateInterval.Day, ngayht, m_dtable.Rows(i).Item(3)) > 0 Then

                        frmFlash.Close()
                        Application.DoEvents()


                        MsgBox("Bản quyền còn thời hạn sử dụng, khách hàng chỉ cần đăng ký lại bản quyền")
                        Exit Sub
                    Else

                        ' The licence-number box is cleared before the call, so Guiyeucau always
                        ' receives an empty licence number along with the registration number and
                        ' customer details.
                        txtsobq.Text = ""

                        wsvn.Guiyeucau(ts_tenphanmem, txtsodk.Text, txtsobq.Text, ts_loaibq, ts_songaysdpm, txtTenKH.Text, txtDiaChi.Text, txtDienthoai.Text)

                        frmFlash.Close()
                        Application.DoEvents()


                        MsgBox("Yêu cầu của khách hàng được gửi đến softwarevendor.example. Chúng tôi sẽ liên hệ với bạn trong thời gian sớm nhất. " & vbCr & _
                               "Bản quyền được cấp khi khách hàng thanh toán đầy đủ phí cho chúng tôi theo hướng dẫn sau: " & vbCr & _
                               "Truy cập website softwarevendor.example, vào menu Giới thiệu và xem thông tin thanh toán tại mục Thông tin thanh toán")

                    End If
                End If
            Next
        Else

            ' With no existing row the request is sent straight away, with the same empty licence
            ' number.
            txtsobq.Text = ""

            wsvn.Guiyeucau(ts_tenphanmem, txtsodk.Text, txtsobq.Text, ts_loaibq, ts_songaysdpm, txtTenKH.Text, txtDiaChi.Text, txtDienthoai.Text)

            frmFlash.Close()
            Application.DoEvents()

            MsgBox("Yêu cầu của khách hàng được gửi đến softwarevendor.example. Chúng tôi sẽ liên hệ với bạn trong thời gian sớm nhất. " & vbCr & _
                   "Bản quyền được cấp khi khách hàng thanh toán đầy đủ phí cho chúng tôi theo hướng dẫn sau: " & vbCr & _
                   "Truy cập website softwarevendor.example, vào menu Giới thiệu và xem thông tin thanh toán tại mục Thông tin thanh toán")

        End If

    End Sub

    Private Sub cmdThoat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdThoat.Click
        ' When ts_bienchon is "frmMain", the form closes quietly. Otherwise FormClosing asks, and
        ' a Yes answer ends the application.
        If ts_bienchon = "frmMain" Then
            ts_dongform = True
        Else
            ts_dongform = False
        End If
        Me.Close()
    End Sub

    '----------------------------------------
    '----------------------------------------

    Private Sub txtsobq_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtsobq.KeyDown
        ' Enter moves focus through the fields in order: licence number, name, address, phone.
        If e.KeyCode = Keys.Enter Then
            txtTenKH.Focus()
            Exit Sub
        End If
    End Sub

    Private Sub txtTenKH_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTenKH.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtDiaChi.Focus()
            Exit Sub
        End If
    End Sub

    Private Sub txtDiaChi_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDiaChi.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtDienthoai.Focus()
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' This handler serves both the phone and licence ID boxes. Enter in either one runs the same
    ''' validation and save as the save button.
    ''' </summary>
    Private Sub txtDienthoai_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDienthoai.KeyDown, txtIDBQ.KeyDown
        Select Case e.KeyCode

            Case Keys.Enter
                cmdLuu_Click(sender, e)
                Exit Sub

        End Select
    End Sub

    Private Sub chkCoTH_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCoTH.CheckedChanged
        ' Each handler acts only when its box becomes checked. The year box is enabled only for
        ' chkCoTH, and unchecking a box leaves cobNam as it was.
        If chkCoTH.CheckState = CheckState.Checked Then
            cobNam.Enabled = True
        End If
    End Sub

    Private Sub chkKhongTH_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkKhongTH.CheckedChanged
        If chkKhongTH.CheckState = CheckState.Checked Then
            cobNam.Enabled = False
        End If
    End Sub

    Private Sub chkDT_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDT.CheckedChanged
        If chkDT.CheckState = CheckState.Checked Then
            cobNam.Enabled = False
        End If
    End Sub

    Private Sub frmKichHoat_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Keeps the status label pinned 10 pixels from the right edge, matching the placement set
        ' at the end of Load.
        lblStrLoi.Left = Me.Width - lblStrLoi.Width - 10
    End Sub
End Class
