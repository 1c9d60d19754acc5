''' <summary>
''' Small loading form shown around slow work; its label shows ts_nhanflash each time it is shown.
''' </summary>
Public Class frmFlash
    Private Sub frmFlash_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        lblNhan.Text = ts_nhanflash
        lblNhan.Refresh()
    End Sub
End Class
