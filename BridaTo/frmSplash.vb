Public Class frmSplash

    Private Sub frmSplash_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Image is set at load, so DisplayWaitMsg only needs to show it.
        PicLicense.BackgroundImage = My.Resources.License
    End Sub

    Public Sub DisplayWaitMsg()
        ' Nothing in this form hides the picture again.
        PicLicense.Visible = True
    End Sub
End Class
