''' <summary>Shows the software key the server runs with (key ID, licence count, modules).</summary>
Public Class fKeyInfo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' These three values are read only when the form loads, so the caller must set them before
    ''' Show or ShowDialog. Changes made after that do not reach the label.
    ''' </summary>
    Public MKeyID As String
    Public MLicense As String
    Public MModule As String

    Private lblInfo As New Label
    Private WithEvents btnOK As New Button

    Public Sub New()
        Text = "Software Key"
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        StartPosition = FormStartPosition.CenterParent
        ClientSize = New Size(300, 130)
        lblInfo.SetBounds(12, 12, 276, 70)
        btnOK.SetBounds(206, 92, 82, 26)
        btnOK.Text = "OK"
        ' Clicking OK closes a modal dialog with OK, and the AcceptButton setting below makes
        ' Enter do the same.
        btnOK.DialogResult = DialogResult.OK
        AcceptButton = btnOK
        Controls.AddRange(New Control() {lblInfo, btnOK})
    End Sub

    Private Sub fKeyInfo_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        lblInfo.Text = "Key ID : " & MKeyID & vbCrLf & _
                       "License : " & MLicense & vbCrLf & _
                       "Modules : " & MModule
    End Sub
End Class
