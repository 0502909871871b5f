Public Class frmDelProcess
    Public StartDelPart As String = Nothing
    Public GetProcessPart As String = Nothing
    Private FrmTitle As String = "MAIS 2 Client"

    Private Sub btnCards_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCards_OK.Click

        Call ProcessDelete()

    End Sub

    Private Sub btnCards_Canc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCards_Canc.Click

        ' No tells the caller that nothing is to be deleted.
        Me.DialogResult = Windows.Forms.DialogResult.No

        Me.Close()

    End Sub

    Private Sub txtCards_Delete_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCards_Delete.KeyDown

        If e.KeyCode = Keys.Enter Then

            Call ProcessDelete()

        End If

    End Sub


    Private Sub ProcessDelete()
        ' if user wanna delete then type delete word inside the textbox else not. Else branch - this procedure will be use to checking the user did not forget to type word. If already entering the word into the textbox
        ' then, it auto will have go one step ahead. Which are, it will pass the value into the if statement. so that it can continue to delete the record that should be in a lists.

        If txtCards_Delete.Text.ToLower.Trim <> "delete" Then

            MsgBox("Invalid delete command. Please enter again.", MsgBoxStyle.Critical, FrmTitle)
            ' Selecting the wrong text lets the next typing replace it.
            txtCards_Delete.SelectAll()

            txtCards_Delete.Focus()

        Else

            ' Only these four values set StartDelPart. Any other GetProcessPart leaves it as it
            ' was, which is Nothing unless the caller set it.
            Select Case GetProcessPart

                Case "Cards"

                    StartDelPart = "Cards"
                Case "Personnel"

                    StartDelPart = "Personnel"
                Case "Department"

                    StartDelPart = "Department"
                Case "Position"

                    StartDelPart = "Position"
            End Select

            txtCards_Delete.Text = ""

            ' Setting DialogResult closes the form when it is shown with ShowDialog. A wrong entry
            ' never sets it, so the dialog stays open for another try.
            Me.DialogResult = Windows.Forms.DialogResult.OK

        End If

    End Sub

    Private Sub frmDelProcess_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        txtCards_Delete.Focus()
    End Sub

End Class
