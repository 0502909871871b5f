''' <summary>
''' Shown when the dongle check fails. It keeps checking; the answers the server reads are
''' No (restart in demo mode), Abort (stop the server) and Retry (keep waiting). OK comes back
''' only when the dongle for SWKeyLicense is found again.
''' </summary>
Public Class fDongleWarning
    Inherits System.Windows.Forms.Form

    Public SWKeyLicense As String

    Private lblMsg As New Label
    Private WithEvents btnWait As New Button
    Private WithEvents btnDemo As New Button
    Private WithEvents btnStop As New Button
    Private WithEvents tmrCheck As New Timer

    Public Sub New()
        Text = "MAIS 2 Server - Dongle"
        FormBorderStyle = FormBorderStyle.FixedDialog
        ControlBox = False
        StartPosition = FormStartPosition.CenterParent
        ClientSize = New Size(380, 130)
        lblMsg.SetBounds(12, 12, 356, 60)
        lblMsg.Text = "The software key (dongle) is not detected. Plug it in to continue, " & _
                      "restart the server in demonstration mode, or stop the server."
        btnWait.SetBounds(12, 90, 110, 28) : btnWait.Text = "Wait" : btnWait.DialogResult = DialogResult.Retry
        btnDemo.SetBounds(134, 90, 110, 28) : btnDemo.Text = "Demo mode" : btnDemo.DialogResult = DialogResult.No
        btnStop.SetBounds(256, 90, 110, 28) : btnStop.Text = "Stop server" : btnStop.DialogResult = DialogResult.Abort
        Controls.AddRange(New Control() {lblMsg, btnWait, btnDemo, btnStop})
        tmrCheck.Interval = 5000
    End Sub

    Private Sub fDongleWarning_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        tmrCheck.Enabled = True
    End Sub

    Private Sub tmrCheck_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmrCheck.Tick
        Try
            If New KeyLib().CheckDongle(CInt(SWKeyLicense)) Then
                tmrCheck.Enabled = False
                DialogResult = DialogResult.OK
            End If
        Catch ex As Exception
            MLog.WriteLog(2, "<fDongleWarning : Check> Error : " & ex.Message)
        End Try
    End Sub
End Class
