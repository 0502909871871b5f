''' <summary>
''' Warning shown by the auto-restart timer before the computer is restarted. OK returns
''' DialogResult.OK, which means restart; Cancel aborts this restart.
''' </summary>
Public Class fRestartWarning
    Inherits System.Windows.Forms.Form

    Private WithEvents lblWarning As New Label
    Private WithEvents btnOK As New Button
    Private WithEvents btnCancel As New Button

    ''' <summary>
    ''' The whole layout is built in code, with no designer file.
    ''' </summary>
    Public Sub New()
        Me.Text = "MAIS Startup - Restart Computer"
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = FormStartPosition.CenterScreen
        ' TopMost keeps the prompt above other windows so it cannot be hidden behind them.
        Me.TopMost = True
        Me.ClientSize = New Size(340, 110)
        lblWarning.SetBounds(12, 12, 316, 50)
        lblWarning.Text = "The computer will now restart." & vbCrLf & "Click OK to restart or Cancel to abort."
        btnOK.SetBounds(172, 74, 75, 23)
        btnOK.Text = "OK"
        ' A button's DialogResult closes a ShowDialog call with that result without a Click
        ' handler.
        btnOK.DialogResult = DialogResult.OK
        btnCancel.SetBounds(253, 74, 75, 23)
        btnCancel.Text = "Cancel"
        btnCancel.DialogResult = DialogResult.Cancel
        Me.Controls.AddRange(New Control() {lblWarning, btnOK, btnCancel})
        ' Enter therefore confirms the restart and Esc cancels it.
        Me.AcceptButton = btnOK
        Me.CancelButton = btnCancel
    End Sub

End Class
