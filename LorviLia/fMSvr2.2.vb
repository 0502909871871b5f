' Runs the main server window's lifecycle. On first display it insists on a working database
' connection, checks the database version and offers an update, then calls InitMAISSvr. On closing
' it asks for confirmation unless a system shutdown is under way, then disposes the tray icon,
' stops communication, aborts three worker threads and closes the serial ports and sockets. The
' shared flags ConfirmExit and Restart let a close skip both the prompt and the teardown, and
' Shown uses ConfirmExit to close before anything is started. Debug controls write a send wait
' time into BusCommSettings entries 1 to 8 while string send mode is checked.
Partial Public Class fMSvr2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes only when the text is non-empty and numeric. Bus 0 applies the value to entries 1
    ''' through 8, and buses 1 to 8 each update just their own entry.
    ''' </summary>
    Private Sub btnDebugSet_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDebugSet.Click
        Try
            If txtDebugSendWaitTime.Text <> "" And IsNumeric(txtDebugSendWaitTime.Text) Then
                ' The Value is a Decimal, so any value outside 0 to 8 matches no case and nothing
                ' is changed.
                Select Case nudDebugBUS.Value
                    Case 0 ' All Bus
                        ' For example, the text " 250 " with bus 0 gives SendWaitTime 250 on all
                        ' eight entries, and entry 0 is never touched.
                        BusCommSettings(1).SendWaitTime = CInt(txtDebugSendWaitTime.Text.Trim)
                        BusCommSettings(2).SendWaitTime = CInt(txtDebugSendWaitTime.Text.Trim)
                        BusCommSettings(3).SendWaitTime = CInt(txtDebugSendWaitTime.Text.Trim)
                        BusCommSettings(4).SendWaitTime = CInt(txtDebugSendWaitTime.Text.Trim)
                        BusCommSettings(5).SendWaitTime = CInt(txtDebugSendWaitTime.Text.Trim)
                        BusCommSettings(6).SendWaitTime = CInt(txtDebugSendWaitTime.Text.Trim)
                        BusCommSettings(7).SendWaitTime = CInt(txtDebugSendWaitTime.Text.Trim)
                        BusCommSettings(8).SendWaitTime = CInt(txtDebugSendWaitTime.Text.Trim)
                    Case 1
                        BusCommSettings(1).SendWaitTime = CInt(txtDebugSendWaitTime.Text.Trim)
                    Case 2
                        BusCommSettings(2).SendWaitTime = CInt(txtDebugSendWaitTime.Text.Trim)
                    Case 3
                        BusCommSettings(3).SendWaitTime = CInt(txtDebugSendWaitTime.Text.Trim)
                    Case 4
                        BusCommSettings(4).SendWaitTime = CInt(txtDebugSendWaitTime.Text.Trim)
                    Case 5
                        BusCommSettings(5).SendWaitTime = CInt(txtDebugSendWaitTime.Text.Trim)
                    Case 6
                        BusCommSettings(6).SendWaitTime = CInt(txtDebugSendWaitTime.Text.Trim)
                    Case 7
                        BusCommSettings(7).SendWaitTime = CInt(txtDebugSendWaitTime.Text.Trim)
                    Case 8
                        BusCommSettings(8).SendWaitTime = CInt(txtDebugSendWaitTime.Text.Trim)
                End Select
            End If

        Catch ex As Exception
            ' A failed conversion, such as a value beyond Integer range, throws at the first
            ' assignment, so it is logged here and no entry changes.
            MLog.WriteLog(2, "<fMSvr2 : Set Debug Send Wait Time> Error : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The checkbox gates the shared bSendStringMode flag and the wait-time controls together, so
    ''' wait times can be edited only while string sending is on.
    ''' </summary>
    Private Sub chkDebugSendString_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkDebugSendString.CheckedChanged
        Try
            btnDebugSet.Enabled = chkDebugSendString.Checked
            txtDebugSendWaitTime.Enabled = chkDebugSendString.Checked
            nudDebugBUS.Enabled = chkDebugSendString.Checked

            bSendStringMode = chkDebugSendString.Checked
        Catch ex As Exception
            MLog.WriteLog(2, "<fMSvr2 : Set Send by String> Error : " & ex.Message)
        End Try


    End Sub

    Private Sub fMSvr2_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' With ConfirmExit set, as Shown does when it gives up before InitMAISSvr, the form closes
        ' with no prompt and no teardown.
        If ConfirmExit Then Return
        ' A restart also closes at once and skips the teardown below.
        If Restart Then
            e.Cancel = False
            Return
        End If
        Dim yesno As Windows.Forms.DialogResult = Windows.Forms.DialogResult.None
        ' During a system shutdown the question is skipped and the code goes straight to teardown.
        If bSystemShutDown = False Then
            yesno = MsgBox("Confirm to close MAIS communication manager?", vbYesNo, "MAIS Communication Manager")
        Else
            yesno = Windows.Forms.DialogResult.Yes
        End If
        If yesno = Windows.Forms.DialogResult.Yes Then
            Try
                ' Order matters here: the tray icon goes first, then communication and the TCP
                ' ports stop before their worker threads are aborted, and the serial and socket
                ' endpoints close last.
                noiMAIS.Dispose()

                StopMAISComm()
                StopTermSvrTCPPorts()

                ' Abort is repeated, with UI messages pumped, until the thread reports it is no
                ' longer alive, so the close waits for each thread to end.
                Do Until ThSortClientCommand.IsAlive = False
                    ThSortClientCommand.Abort()
                    System.Windows.Forms.Application.DoEvents()
                Loop

                Do Until ThProcessReceivedData.IsAlive = False
                    ThProcessReceivedData.Abort()
                    System.Windows.Forms.Application.DoEvents()
                Loop
                Do Until ThProcessBroadcastClient.IsAlive = False
                    ThProcessBroadcastClient.Abort()
                    System.Windows.Forms.Application.DoEvents()
                Loop

                StopSerialPorts()
                StopSckClient()
                StopSckClient2()
                StopSckListener()
                StopSckListener2()
                StopSckListener3()

                ' If a step throws, the catch logs it, the remaining stop calls are skipped and
                ' e.Cancel keeps its incoming value.
                e.Cancel = False
            Catch ex As Exception
                MLog.WriteLog(2, "<fMSvr2 : Closing Event> Error : " & ex.Message)
            End Try
        Else
            ' Answering No keeps the server window open.
            e.Cancel = True
        End If
    End Sub

    Private Sub fMSvr2_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' A minimized window drops its taskbar button and is reached through the tray icon. A
        ' maximized window leaves ShowInTaskbar unchanged.
        If Me.WindowState = FormWindowState.Minimized Then
            Me.ShowInTaskbar = False
        ElseIf Me.WindowState = FormWindowState.Normal Then
            Me.ShowInTaskbar = True
        End If
    End Sub

    Private Sub noiMAIS_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles noiMAIS.MouseDoubleClick
        If Me.WindowState = FormWindowState.Minimized Then
            ' Setting Normal raises Resize, which restores the taskbar button.
            Me.WindowState = FormWindowState.Normal
            Return
        End If
    End Sub

    Private Sub fMSvr2_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Dim bShutDown As Boolean = False

        If ConfirmExit Then
            Me.Close()
            Exit Sub
        End If
        ' Both branches leave the loop, so the settings dialog is offered at most once and the
        ' connection is not retested after new settings are saved.
        Do While DBConnectionTest() = False
            MsgBox("No database connection. Please check the Database Settings and Services" _
                   , MsgBoxStyle.Exclamation, "Database Connection")

            Dim frmSettings As New fMSvrSettings
            If frmSettings.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' If the configuration fails to load, DBSetPath still runs with whatever
                ' MSvrCfgParam holds, but the flags already mark the form for closing.
                If MSvrCfg.LoadConfigSettings(MSvr2.AppPath, MSvrCfgParam) = False Then
                    MsgBox("Unable to load the server configuration settings", MsgBoxStyle.Exclamation, "MAIS 2 Server")
                    MLog.WriteLog(2, "<fMSvr2 : New> Error : " & _
                                 "2. Unable to retrieve the parameter settings from the configuration file.")
                    bShutDown = True
                    ConfirmExit = True
                End If
                DBSetPath(MSvrCfgParam.DatabasePath)
                Exit Do
            Else
                MsgBox("Settings Cancelled! MAIS Server will now close.", MsgBoxStyle.Exclamation, "MAIS 2 Server")
                bShutDown = True
                ConfirmExit = True
                Exit Do
            End If
        Loop

        Dim mres As MsgBoxResult
        ' Every branch sets bShutDown, so this runs at most once, and it is skipped when the
        ' connection step already chose to close.
        Do While bShutDown = False And ConfirmExit = False

            ' For example, if the version is incompatible, the user answers Yes and the recheck
            ' passes, then ConfirmExit stays False and InitMAISSvr runs.
            If Not CheckDBVersion() Then
                ' Ask the user to update the database
                mres = MsgBox("Database Version or Revision not compatible for this application. " & vbCrLf & _
                              "Do you want to update the database now?", vbQuestion + vbYesNo + vbCritical, "Database Incompatible")

                If mres = MsgBoxResult.Yes Then
                    ' User chooses to update the database

                    ' Perform the database update
                    PerformDBUpdate()
                    ' Check again if the database is now compatible
                    If Not CheckDBVersion() Then
                        ConfirmExit = True
                        bShutDown = True
                    Else
                        ConfirmExit = False
                        bShutDown = True
                    End If
                Else
                    ConfirmExit = True
                    bShutDown = True
                End If
            Else
                ConfirmExit = False
                bShutDown = True
            End If
        Loop

        ' Me.Close raises FormClosing, which returns early because ConfirmExit is set.
        If ConfirmExit = True Then
            Me.Close()
            Exit Sub
        End If

        InitMAISSvr()
        Exit Sub

    End Sub

#Region "Button Event Handlers"

    Private Sub btnPause_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPause.Click
        PauseServer()
    End Sub

    Private Sub btnStart_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnStart.Click
        StartServer()
    End Sub

    Private Sub btnStop_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnStop.Click
        StopServer()
    End Sub

    Private Sub btnShutdown_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnShutdown.Click
        Me.Close()
    End Sub

    Private Sub lnkConfigSettings_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkConfigSettings.LinkClicked
        ' A left click opens the settings dialog. The card command timer is paused while it is
        ' open, and the configuration is reloaded and applied whether or not OK was pressed.
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Dim fstng As fMSvrSettings = New fMSvrSettings
            ActiveCardCommandTimer(False)
            If fstng.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            End If

            LoadMServerConfig()
            SetSvrConfigSettings()
            ActiveCardCommandTimer(True)

        ElseIf (My.Computer.Keyboard.CtrlKeyDown And My.Computer.Keyboard.ShiftKeyDown And e.Button = Windows.Forms.MouseButtons.Right) Then
            ' Show Tracing
            If fTrView.Visible = False Then
                ' The trace viewer opens only on Ctrl+Shift+right-click, and only when it is not
                ' already visible.
                fTrView.Show(Me)
            End If
        End If
    End Sub

    Private Sub lnkKey_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkKey.LinkClicked
        Dim frmKeyInfo As New fKeyInfo

        ' Copies the key ID, licence and module values into the dialog before showing it modally.
        frmKeyInfo.MKeyID = MKeyID
        frmKeyInfo.MLicense = MLicense
        frmKeyInfo.MModule = MModule
        frmKeyInfo.ShowDialog(Me)
    End Sub


#End Region


End Class
