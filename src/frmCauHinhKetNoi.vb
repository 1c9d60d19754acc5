Imports System.Data.SqlClient
Imports System.IO

Public Class frmCauHinhKetNoi
    Dim number As Boolean ' Với biến này ta nhập phím Space để kích hoạt và check số
    Dim con As SqlConnection
    Dim con1 As SqlConnection
    Dim cmd As SqlCommand
    Dim rs As SqlDataReader
    Dim strcapnhatcu As String
    Dim strcapnhatmoi As String
    ''' <summary>
    ''' Decides how a close proceeds from the shared flag ts_dongform. When it is True, the close
    ''' goes ahead silently and the flag is reset. When it is False, the user is asked whether to
    ''' quit: Yes runs End, which ends the whole program, and No cancels the close.
    ''' </summary>
    Private Sub frmCauHinhKetNoi_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If ts_dongform = False Then
            If DialogResult.Yes = MessageBox.Show("Anh (chị) có muốn thoát chương trình không? (Y/N)", "Thông báo", MessageBoxButtons.YesNo, MessageBoxIcon.Question) Then
                End
            Else
                e.Cancel = True
            End If
        Else
            ' Resetting here means the next close of this form asks the quit question again,
            ' unless a caller sets the flag first.
            ts_dongform = False
        End If
    End Sub
    Private Sub frmCauHinhKetNoi_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub
    ''' <summary>
    ''' Shows the splash form while it fills the four text boxes from the shared connection globals.
    ''' It also records a summary string of those values and then applies the font and colour
    ''' settings.
    ''' </summary>
    Private Sub frmCauHinhKetNoi_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ts_nhanflash = "Đang nạp ..." : frmFlash.Show() : Application.DoEvents()
        Dim myVersion As String = My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & "." & My.Application.Info.Version.Revision
        lblVerSion.Text = "Version: " & myVersion
        lblSogan.Text = My.Application.Info.ProductName
        txtMaychu.Text = servername
        txtTCSDL.Text = databasename
        txtTaiKhoan.Text = taikhoankn
        txtMatKhau.Text = matkhaukn
        strcapnhatcu = "Máy chủ: " & txtMaychu.Text & "; Cơ sở dữ liệu: " & txtTCSDL.Text & "; Tài khoản: " & txtTaiKhoan.Text & "; Mật khẩu: " & txtMatKhau.Text
        Call SetFont()
        frmFlash.Close() : Application.DoEvents()
    End Sub
    ''' <summary>
    ''' The font is applied only when ts_fontName is not empty, but the focused-field colour and the
    ''' button layout are applied every time.
    ''' </summary>
    Private Sub SetFont()
        If ts_fontName <> "" Then
            Me.Font = ts_myFont
            txtMaychu.Font = ts_myFont
            txtTCSDL.Font = ts_myFont
            txtTaiKhoan.Font = ts_myFont
            txtMatKhau.Font = ts_myFont
            cmdKetNoi.Font = ts_myFont
            cmdThoat.Font = ts_myFont
            lblTenCSDL.Font = ts_myFont
            lblTaiKhoan.Font = ts_myFont
            lblMK.Font = ts_myFont
        End If
        txtMaychu.Properties.AppearanceFocused.BackColor = Color.FromArgb(ts_mauA, ts_mauR, ts_mauG, ts_mauB)
        txtTCSDL.Properties.AppearanceFocused.BackColor = Color.FromArgb(ts_mauA, ts_mauR, ts_mauG, ts_mauB)
        txtTaiKhoan.Properties.AppearanceFocused.BackColor = Color.FromArgb(ts_mauA, ts_mauR, ts_mauG, ts_mauB)
        txtMatKhau.Properties.AppearanceFocused.BackColor = Color.FromArgb(ts_mauA, ts_mauR, ts_mauG, ts_mauB)
        ' Places the exit button 5 pixels to the right of the connect button, so Left 100 and
        ' Width 80 put cmdThoat at 185.
        cmdThoat.Left = cmdKetNoi.Left + cmdKetNoi.Width + 5
        ' When set, this uppercased name replaces the ProductName that Load wrote to the label.
        If ts_tenphanmem <> vbNullString Then
            lblSogan.Text = StrConv(ts_tenphanmem, VbStrConv.Uppercase)
        End If
    End Sub
    ''' <summary>
    ''' Clearing the flag makes FormClosing show the quit prompt, so this button asks to end the
    ''' program rather than just closing the form.
    ''' </summary>
    Private Sub cmdThoat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdThoat.Click
        ts_dongform = False
        Me.Close()
    End Sub
    ''' <summary>
    ''' The fields are checked in order, and the first empty one is reported before the method
    ''' stops. The splash appears only after all four are filled.
    ''' </summary>
    Private Sub cmdKetNoi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdKetNoi.Click
        If txtMaychu.Text = "" Then
            MessageBox.Show("Chưa nhập tên máy chủ", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Exclamation) : Exit Sub
        End If
        If txtTCSDL.Text = "" Then
            MessageBox.Show("Chưa nhập tên dữ liệu", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Exclamation) : Exit Sub
        End If
        If txtTaiKhoan.Text = "" Then
            MessageBox.Show("Chưa nhập tên tài khoản kết nối", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Exclamation) : Exit Sub
        End If
        If txtMatKhau.Text = "" Then
            MessageBox.Show("Chưa nhập mật khẩu kết nối", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Exclamation) : Exit Sub
        End If
        ts_nhanflash = "Kết nối dữ liệu..." : frmFlash.Show() : Application.DoEvents()
        Dim objDuLieu As New ClsDuLieu
        If objDuLieu.CheckConnect(txtMaychu.Text, txtTCSDL.Text, txtTaiKhoan.Text, txtMatKhau.Text) = True Then
            ' The shared globals change only when CheckConnect returns True. After a failure they
            ' keep their earlier values.
            servername = txtMaychu.Text
            databasename = txtTCSDL.Text
            taikhoankn = txtTaiKhoan.Text
            matkhaukn = txtMatKhau.Text
            ' The file is created if it is missing and emptied if it exists. The write below then
            ' replaces its whole content anyway.
            If File.Exists(Application.StartupPath & "\connect.txt") = False Then
                File.Create(Application.StartupPath & "\connect.txt").Close()
            Else
                File.WriteAllText(Application.StartupPath & "\connect.txt", "")
            End If
            ' Writes the four values in the order server, database, account, password. They are
            ' separated by a lone carriage return (vbCr), not CR+LF.
            File.WriteAllText(Application.StartupPath & "\connect.txt", servername & vbCr & databasename & vbCr & taikhoankn & vbCr & _
                              matkhaukn)

            frmFlash.Close() : Application.DoEvents()
            MessageBox.Show("Cấu hình kết nối thành công", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Information)
            strcapnhatcu = "Máy chủ: " & txtMaychu.Text & "; Cơ sở dữ liệu: " & txtTCSDL.Text & "; Tài khoản: " & txtTaiKhoan.Text
            ' Setting the flag before Close lets FormClosing skip the quit prompt and just reset
            ' the flag.
            ts_dongform = True : Me.Close()
        Else
            ' On failure the splash is closed before the message, and the form stays open for
            ' another attempt.
            frmFlash.Close() : Application.DoEvents()
            MessageBox.Show("Không thể kết nối với máy chủ cơ sở dữ liệu", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub
    Private Sub txtMaychu_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtMaychu.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtTCSDL.Focus()
        End If
    End Sub
    Private Sub txtTCSDL_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTCSDL.KeyDown
        ' The flag is cleared on every key, so it stays True only for the key event that
        ' immediately follows a Space KeyDown.
        number = False 'Thiết lập LAST KEY là <> SPACE

        If e.KeyCode = Keys.Enter Then
            txtTaiKhoan.Focus()
        ElseIf e.KeyCode = Keys.Left Then
            ' Left moves back to the server field only when the caret is already at position 0.
            If txtTCSDL.SelectionStart <= 0 Then
                txtMaychu.Focus()
            End If
        ElseIf e.KeyCode = Keys.Space Then
            ' The following KeyPress sees this flag and discards the space, so spaces cannot be
            ' typed into the database name.
            number = True 'Nếu là SPACE thì thiết lập true
        End If
    End Sub
    Private Sub txtTaiKhoan_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTaiKhoan.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtMatKhau.Focus()
        ElseIf e.KeyCode = Keys.Left And txtTaiKhoan.SelectionStart <= 0 Then
            txtTCSDL.Focus()
        End If
    End Sub
    Private Sub txtMatKhau_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtMatKhau.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter in the password box submits the form through the same handler as the connect
            ' button, with all its checks.
            cmdKetNoi_Click(sender, e)
        ElseIf e.KeyCode = Keys.Left And txtMatKhau.SelectionStart <= 0 Then
            txtTaiKhoan.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Unlike connecting, this requires only the server and database; the account and password may
    ''' be empty. The globals are overwritten without any connection check, and then frmPhucHoi
    ''' opens modally.
    ''' </summary>
    Private Sub cmdPhucHoi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPhucHoi.Click
        If txtMaychu.Text = "" Then
            MessageBox.Show("Chưa nhập tên máy chủ", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Exclamation) : Exit Sub
        End If
        If txtTCSDL.Text = "" Then
            MessageBox.Show("Chưa nhập tên dữ liệu", "Thông báo", MessageBoxButtons.OK, MessageBoxIcon.Exclamation) : Exit Sub
        End If
        servername = txtMaychu.Text
        databasename = txtTCSDL.Text
        taikhoankn = txtTaiKhoan.Text
        matkhaukn = txtMatKhau.Text
        frmPhucHoi.ShowDialog()
    End Sub
    Private Sub txtTCSDL_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTCSDL.KeyPress
        If number Then ' Nếu sự kiện KeyDown xác nhận là số
            ' Marking the event handled stops the space character from reaching the text box.
            ' Clearing the flag lets the next key through.
            e.Handled = True 'Hủy bỏ toàn bộ KeyPress
            number = False
            Exit Sub
        End If
    End Sub
End Class
