''' <summary>
''' A Yes/No dialog that hides instead of closing, so the caller can still call MsgFlag afterwards.
''' MsgFlag returns the button choice (True by default) and copies the stop-display checkbox into
''' StopDisplay.
''' </summary>
Public Class frmMsgBox
    Public MsgBoxFlag As Boolean = True
    Public StopDisplay As Boolean

    Private Sub btnYes_Msgbox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnYes_Msgbox.Click
        MsgBoxFlag = True
        Me.Hide()
    End Sub

    Private Sub btnNo_MsgBox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNo_MsgBox.Click
        MsgBoxFlag = False
        Me.Hide()
    End Sub

    Public Function MsgFlag() As Boolean
        StopDisplay = chkboxStopDisplay.Checked
        Return MsgBoxFlag
    End Function
End Class
