Partial Public Class frmSysSetup
    Inherits System.Windows.Forms.Form

#Region "System Configuration tab: Update / Close"
    ''' <summary>
    ''' The save methods shown here catch and log their own database failures, so one failed update
    ''' does not stop the later steps, and the success message still appears.
    ''' </summary>
    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        Try
            If MsgBox("Are you sure you want to update?", MsgBoxStyle.YesNo, FrmTitle) <> MsgBoxResult.Yes Then Exit Sub

            checkExpiryCheck()
            checkAlarmCheck()
            checkAPBCheck()
            CheckAutoLogoutTime()
            ' The MyKad flag and the bay counter flag are written into ClientConfig.xml by
            ' SaveConnectionSettings, so both are taken from the form first.
            UpdateMyKadSetup()
            UpdatePBIOBoard()
            SaveConnectionSettings()
            AutoUpdate_DisEnable()
            SaveAutoUpdateDateTimeDuration()
            chkEnableFireEvac()
            SaveCardNumber()
            SaveEncoderType()
            Call AuditTrail(2)
            MsgBox("System configuration has been updated.", MsgBoxStyle.Information, FrmTitle)
        Catch ex As Exception
            LOG.WriteErrLog(ERROR_LEVEL.LEVEL7, "frmSystemSetup - btnUpdate_Click : " & ex.Message)
        End Try
    End Sub

    Private Sub btnClose_SysConfig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose_SysConfig.Click
        ' A caller of ShowDialog receives Ignore as the result.
        Me.DialogResult = Windows.Forms.DialogResult.Ignore
        Me.Close()
    End Sub
#End Region

#Region "Customer codes 2-8 leave"
    ''' <summary>
    ''' Code02 to Code08 do what Code01_Leave does for set 1: pad to three digits and refuse a code
    ''' another set already holds ("000" counts as unset).
    ''' </summary>
    Private Sub CodeN_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Code02.Leave, Code03.Leave, Code04.Leave, _
                                                                                        Code05.Leave, Code06.Leave, Code07.Leave, Code08.Leave
        ' The array order sets the set numbers: index 0 is set 1, so Idx + 1 is the set number in
        ' the message.
        Dim Codes() As TextBox = {Code01, Code02, Code03, Code04, Code05, Code06, Code07, Code08}
        Dim CodeBox As TextBox = CType(sender, TextBox)
        ' Idx is never -1, because this handler is wired only to boxes that are in the array.
        Dim Idx As Integer = Array.IndexOf(Codes, CodeBox)

        ' Val keeps only the leading number, so "7a" becomes "007" and "" becomes "000"; more than
        ' three digits are kept as typed, and a value beyond Integer range makes CInt throw.
        CodeBox.Text = String.Format("{0:000}", CInt(Val(CodeBox.Text)))
        If CodeBox.Text = "000" Then Exit Sub

        For i As Integer = 0 To Codes.Length - 1
            ' Only the first clashing set is reported; focus then returns to the box so the user
            ' can correct it.
            If i <> Idx AndAlso CodeBox.Text = Codes(i).Text AndAlso Codes(i).Text <> "000" Then
                MsgBox("Customer code set " & (Idx + 1) & " and set " & (i + 1) & " cannot be the same. Please change before continue.", MsgBoxStyle.Exclamation, "")
                CodeBox.Focus()
                CodeBox.SelectAll()
                Exit For
            End If
        Next
    End Sub
#End Region

End Class
