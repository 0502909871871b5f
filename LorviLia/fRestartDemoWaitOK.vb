''' <summary>
''' A dialog that closes when OK is pressed, or by itself after the timer counts down from 5 and
''' shows the remaining count on the button.
''' </summary>
Public Class fRestartDemoWaitOK

    Private Counter As Integer

    Private Sub tmrOK_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrOK.Tick
        ' Ticks show 4, 3, 2, 1 and then 0. The form closes on the sixth tick.
        If Counter = 0 Then Me.Close()
        Counter -= 1
        btnOK.Text = "OK (" & Counter & ")"
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.Close()
    End Sub

    Private Sub fRestartDemoWaitOK_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        tmrOK.Enabled = True
        Counter = 5
    End Sub

End Class 'end Class
