Imports System.Data.SqlClient
Public Class frmPhucHoi
        Dim strfilename As String

        Private Sub SetFont()
            If ts_fontName <> "" Then
                Me.Font = ts_myFont
                lblServer.Appearance.Font = ts_myFont
                lblDatabase.Appearance.Font = ts_myFont
                lblĐuonDan.Font = ts_myFont
                txtMaychu.Font = ts_myFont
                txtDatabase.Font = ts_myFont
                txtPath.Font = ts_myFont
                cmdPhuchoi.Font = ts_myFont
                cmdThoat.Font = ts_myFont
            End If
            Me.txtMaychu.Properties.AppearanceFocused.BackColor = Color.FromArgb(ts_mauA, ts_mauR, ts_mauG, ts_mauB)
            Me.txtDatabase.Properties.AppearanceFocused.BackColor = Color.FromArgb(ts_mauA, ts_mauR, ts_mauG, ts_mauB)
            Me.txtPath.Properties.AppearanceFocused.BackColor = Color.FromArgb(ts_mauA, ts_mauR, ts_mauG, ts_mauB)
            ' Puts Thoát right after the auto-sized Phục hồi button, whose width can change with
            ' the font.
            cmdThoat.Left = cmdPhuchoi.Left + cmdPhuchoi.Width
        End Sub
        Private Sub frmPhucHoi_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
            If e.KeyCode = Keys.Escape Then
                Me.Close()
            End If
        End Sub
        Private Sub frmPhucHoi_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
            ts_nhanflash = "Đang nạp..."
            frmFlash.Show()
            Application.DoEvents()
            SetFont()
            txtMaychu.Text = servername
            txtDatabase.Text = databasename
            frmFlash.Close()
            frmFlash.Close()
            Application.DoEvents()
        End Sub
        Private Sub txtPath_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPath.ButtonClick
            OpenFileDialog1.Filter = "File|*.bak"
            OpenFileDialog1.FileName = txtDatabase.Text
            If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                txtPath.Text = OpenFileDialog1.FileName
                strfilename = OpenFileDialog1.FileName
            End If
        End Sub

        Private Sub cmdPhuchoi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPhuchoi.Click
            If txtMaychu.Text = "" Then
                MsgBox("Chưa chọn tên máy chủ kết nối")
            ElseIf txtDatabase.Text = "" Then
                MsgBox("Chưa chọn cơ sở dữ liệu (Database) cần phục hồi")
            ElseIf txtPath.Text = "" Then
                MsgBox("Chưa chọn đường dẫn phục hồi")
            Else
                ' strfilename is used instead of txtPath.Text. Both are set together when a file
                ' is picked, and txtPath cannot be typed into, so a non-empty path means
                ' strfilename is set. Single quotes are doubled for the T-SQL string literal.
                query("restore database " & QuoteName(txtDatabase.Text) & " from disk='" & Replace(strfilename, "'", "''") & "' with replace")
            End If
        End Sub

        Private Sub cmdThoat_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdThoat.Click
            Me.Close()
        End Sub

        Private Function QuoteName(ByVal name As String) As String
            ' Closing brackets are doubled, so "a]b" becomes "[a]]b]".
            Return "[" & Replace(name, "]", "]]") & "]"
        End Function

        Private Sub query(ByVal que As String)
            Dim cm As SqlCommand
            Dim co As SqlConnection = Nothing

            ts_nhanflash = "Đang phục hồi..."
            frmFlash.Show()
            Application.DoEvents()
            Try
                ' No target database is named in the connection, so this session does not hold the
                ' database it restores.
                co = New SqlConnection("Server=" & txtMaychu.Text & ";Database='';User Id=" & taikhoankn & ";Password=" & matkhaukn)
                co.Open()
                ' The existing database is kept until the restore replaces it (WITH REPLACE), so a
                ' failed restore leaves it as it was. SINGLE_USER WITH ROLLBACK IMMEDIATE disconnects
                ' other sessions and rolls back their work so the RESTORE is not blocked; MULTI_USER
                ' lets them back in once it is done.
                cm = New SqlCommand("IF EXISTS (SELECT name FROM sys.databases WHERE name = N'" & Replace(txtDatabase.Text, "'", "''") & "') BEGIN ALTER DATABASE " & QuoteName(txtDatabase.Text) & " SET SINGLE_USER WITH ROLLBACK IMMEDIATE END", co)
                cm.ExecuteNonQuery()
                cm = New SqlCommand(que, co)
                ' A restore may take longer than the default 30 seconds; it runs without a timeout.
                cm.CommandTimeout = 0
                cm.ExecuteNonQuery()
                cm = New SqlCommand("ALTER DATABASE " & QuoteName(txtDatabase.Text) & " SET MULTI_USER", co)
                cm.ExecuteNonQuery()
                frmFlash.Close()
                Application.DoEvents()
                MsgBox("Phục hồi thành công")
            Catch ex As Exception
                frmFlash.Close()
                Application.DoEvents()
                MsgBox("Đã xãy ra lỗi dữ liệu trong quá trình phục hồi: " & ex.Message)
                If co IsNot Nothing AndAlso co.State = ConnectionState.Open Then
                    Try
                        ' Tries to return the database to MULTI_USER in case the failure left it
                        ' single-user. Errors here are ignored, for example when no database of that
                        ' name exists.
                        cm = New SqlCommand("ALTER DATABASE " & QuoteName(txtDatabase.Text) & " SET MULTI_USER;", co)
                        cm.ExecuteNonQuery()
                    Catch
                    End Try
                End If
            End Try
            If co IsNot Nothing Then co.Dispose()
        End Sub

End Class
