''' <summary>
''' Small loading form shown around slow work; its label shows ts_nhanflash.
''' </summary>
Public Class frmFlash
    Private Sub frmFlash_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblNhan.Text = ts_nhanflash
    End Sub

    Private Sub frmFlash_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        lblNhan.Text = ts_nhanflash
        lblNhan.Refresh()
    End Sub
End Class
