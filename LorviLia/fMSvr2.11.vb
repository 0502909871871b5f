' Drives command traffic for buses 6 to 8 of the device server form. Each PollingMech loop is a
' per-bus send, wait and retry state machine. It hands the head of DeviceCommandQBuffer to its
' SendCommandBus routine, then watches the shared mFDataReply and mFTimeout flags to decide
' whether to resend, give up or move on to the next command. After MaxCmdRetry failed attempts a
' loop sends a soft timeout string to clients through QueueDeviceData, may requeue a prioritised
' copy, and drops the command. SendDeviceCommandCOM and SendDeviceCommandTCP write one command
' over a serial port or a named TCP client, lighting the bus send indicator while they work.
' BroadcastCommandTCP fans one command out to every listed unit on a bus, and all of these check
' mProcActive before writing.
Imports System.Threading
Imports System.IO.Ports
Imports System.Math
Imports MTCPClient
Imports Microsoft.Win32

Partial Public Class fMSvr2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs until mProcActive goes False, switching bus 6 between two phases chosen by
    ''' SendingData(6). When it is True the loop tries to send, and a True result from
    ''' SendCommandBus6 switches to waiting; while waiting it reacts to the reply and timeout flags.
    ''' The local i numbers the attempt for the command at the head of the queue, starting at 1 and
    ''' going back to 1 whenever a command ends by reply or by soft timeout.
    ''' </summary>
    Public Sub PollingMech6()
        Dim i As Integer = 1
        ' Nothing in this loop assigns it after this line; on a retry it decides whether
        ' SendingData(6) goes back to True (resend) or False (keep waiting).
        Dim isFullRequeue As Boolean = False

        While mProcActive

            Try
                If SendingData(6) Then
                    ' If the send call returns False, SendingData(6) stays True, so the next pass
                    ' 20 ms later tries again.
                    If SendCommandBus6(isFullRequeue) Then
                        SendingData(6) = False
                    End If
                Else
                    ' No reply yet but the timeout flag is up, so the attempt failed. This loop
                    ' only ever clears the two flags, never sets them, and clearing them below
                    ' makes this branch fire once per timeout.
                    If mFDataReply(6) = False And mFTimeout(6) = True Then
                        ' Attempts 1 to MaxCmdRetry-1 end in a retry. For example, with
                        ' MaxCmdRetry = 3, timeouts at i = 1 and i = 2 retry, and the timeout at i
                        ' = 3 gives up, so a command gets three attempts in all.
                        If i < MaxCmdRetry Then
                            If isFullRequeue = True Then
                                SendingData(6) = False
                            Else
                                SendingData(6) = True
                            End If
                            ' Restarting the bus timer and clearing both flags lets the next
                            ' attempt be judged fresh; a flag left True would count against the
                            ' new attempt as soon as the loop was waiting again.
                            ResetBusPollnSendDurationTimer(6)
                            i = i + 1
                            mFDataReply(6) = False
                            mFTimeout(6) = False
                        ElseIf i = MaxCmdRetry Then

                            'SEND SOFT TIMEOUT TO CLIENT
                            Dim cmdParts() As String = Split(DeviceCommandQBuffer(6)(0).ToString, "|")
                            ' The head entry is split on "|": the first part is the command text
                            ' and an optional second part is its priority. Characters 2-3 are
                            ' taken as the unit address and 4-6 as the command code. For example,
                            ' a head entry "#05DCS123456|2" gives dadd "05", cmd2send "DCS" and
                            ' respReply "6,$05DCSTO".
                            Dim dadd As String = Mid$(cmdParts(0), 2, 2)
                            Dim cmd2send As String = Mid$(cmdParts(0), 4, 3)
                            Dim respReply As String = "6,$" & dadd & cmd2send & "TO"
                            ' Only entries that carry a priority field are requeued, and what goes
                            ' back is the ConvertToSoftProtocal form rather than the raw command
                            ' text; a priority other than 1 or 2 requeues nothing.
                            If cmdParts.Length > 1 Then
                                Dim dPriority As String = cmdParts(1)
                                Dim cmd2insert As String = ConvertToSoftProtocal(cmdParts(0), 6) 'Convert To SoftProtocal
                                SyncLock QDeviceCmd(dadd, dPriority)
                                    ' dPriority is text, so these comparisons convert it to a
                                    ' number: "1" selects Medium level and "2" High.
                                    If dPriority = 1 Then
                                        QueueToBusBufferPriority(6, PriorityLevelDir.Medium, cmd2insert)
                                    ElseIf dPriority = 2 Then
                                        QueueToBusBufferPriority(6, PriorityLevelDir.High, cmd2insert)
                                    End If
                                End SyncLock
                            End If
                            ' For these codes the timeout reply also carries characters 7-12 of
                            ' the queued entry; in the example above "123456" is appended, giving
                            ' "6,$05DCSTO123456". A code matches if the two letters appear
                            ' anywhere within its three characters.
                            If InStr(cmd2send, "AC") > 0 Or InStr(cmd2send, "DC") > 0 _
                                Or InStr(cmd2send, "AU") > 0 Or InStr(cmd2send, "AE") > 0 _
                                Or InStr(cmd2send, "AF") > 0 Then
                                respReply = respReply & Mid$(DeviceCommandQBuffer(6)(0).ToString, 7, 6)
                            End If

                            'Reason to this unexpected timeout. 
                            MLog.WriteLog(1, "<fMSvr2 : PollingMech6> Timeout : Unit " + dadd + " failed to respond in a timely manner")

                            'Clearing counters and variables
                            QueueDeviceData(respReply)
                            ' Back to sending with the attempt count reset, so the next queued
                            ' command starts at attempt 1.
                            SendingData(6) = True
                            ResetBusPollnSendDurationTimer(6)
                            mFDataReply(6) = False
                            mFTimeout(6) = False
                            i = 1

                            ' The head is removed last, after every field needed from it has been
                            ' read above.
                            DeviceCommandQBuffer(6).RemoveAt(0) 'Remove the first command from queue after timeout

                        End If
                    ElseIf mFDataReply(6) = True Then
                        ' A reply arrived. The Count guard lets this path run even when the queue
                        ' is already empty.
                        If DeviceCommandQBuffer(6).Count > 0 Then
                            DeviceCommandQBuffer(6).RemoveAt(0) 'Remove the first command from queue
                        End If
                        ResetBusPollnSendDurationTimer(6)
                        i = 1
                        SendingData(6) = True
                    Else
                        'Busy
                    End If
                End If
                ' The 20 ms sleep sets how often bus 6 is polled and keeps the loop from spinning
                ' while it waits for the flags.
                Thread.Sleep(20)

            Catch ex As Exception
                ' A failure in one pass is only logged; i, SendingData and the flags keep their
                ' values and the loop carries on with the next pass.
                MLog.WriteLog(2, "<fMSvr2 : PollingMech6> Error : " + ex.Message)
            End Try

        End While
    End Sub


    ''' <summary>
    ''' Same state machine as PollingMech6, bound to bus 7: it uses index 7 of SendingData,
    ''' mFDataReply, mFTimeout and DeviceCommandQBuffer, SendCommandBus7 for sending, and a "7,"
    ''' prefix on soft timeout replies. Its own local i and isFullRequeue keep its retry count apart
    ''' from the other buses, so each bus can be at a different attempt.
    ''' </summary>
    Public Sub PollingMech7()
        Dim i As Integer = 1
        Dim isFullRequeue As Boolean = False

        While mProcActive

            Try
                If SendingData(7) Then
                    If SendCommandBus7(isFullRequeue) Then
                        SendingData(7) = False
                    End If
                Else
                    If mFDataReply(7) = False And mFTimeout(7) = True Then
                        ' Retry until the counter reaches MaxCmdRetry; when isFullRequeue is True
                        ' the loop stays in the waiting phase instead of resending.
                        If i < MaxCmdRetry Then
                            If isFullRequeue = True Then
                                SendingData(7) = False
                            Else
                                SendingData(7) = True
                            End If
                            ResetBusPollnSendDurationTimer(7)
                            i = i + 1
                            mFDataReply(7) = False
                            mFTimeout(7) = False
                        ElseIf i = MaxCmdRetry Then

                            'SEND SOFT TIMEOUT TO CLIENT
                            Dim cmdParts() As String = Split(DeviceCommandQBuffer(7)(0).ToString, "|")
                            ' Address and code come from fixed positions 2-3 and 4-6 of the
                            ' command part, so a shorter command yields shorter or empty fields
                            ' from Mid$.
                            Dim dadd As String = Mid$(cmdParts(0), 2, 2)
                            Dim cmd2send As String = Mid$(cmdParts(0), 4, 3)
                            Dim respReply As String = "7,$" & dadd & cmd2send & "TO"
                            If cmdParts.Length > 1 Then
                                Dim dPriority As String = cmdParts(1)
                                Dim cmd2insert As String = ConvertToSoftProtocal(cmdParts(0), 7) 'Convert To SoftProtocal
                                SyncLock QDeviceCmd(dadd, dPriority)
                                    If dPriority = 1 Then
                                        QueueToBusBufferPriority(7, PriorityLevelDir.Medium, cmd2insert)
                                    ElseIf dPriority = 2 Then
                                        QueueToBusBufferPriority(7, PriorityLevelDir.High, cmd2insert)
                                    End If
                                End SyncLock
                            End If
                            ' The six appended characters are taken from the whole queued entry,
                            ' priority suffix included, starting at character 7.
                            If InStr(cmd2send, "AC") > 0 Or InStr(cmd2send, "DC") > 0 _
                                Or InStr(cmd2send, "AU") > 0 Or InStr(cmd2send, "AE") > 0 _
                                Or InStr(cmd2send, "AF") > 0 Then
                                respReply = respReply & Mid$(DeviceCommandQBuffer(7)(0).ToString, 7, 6)
                            End If

                            'Reason to this unexpected timeout. 
                            MLog.WriteLog(1, "<fMSvr2 : PollingMech7> Timeout : Unit " + dadd + " failed to respond in a timely manner")

                            'Clearing counters and variables
                            QueueDeviceData(respReply)
                            SendingData(7) = True
                            ResetBusPollnSendDurationTimer(7)
                            mFDataReply(7) = False
                            mFTimeout(7) = False
                            i = 1

                            ' On the next pass SendingData(7) is True, so the new head of the
                            ' queue is sent.
                            DeviceCommandQBuffer(7).RemoveAt(0) 'Remove the first command from queue after timeout

                        End If
                    ElseIf mFDataReply(7) = True Then
                        ' A reply completes the command: the command is dropped and the counter
                        ' resets, so the next command gets its full MaxCmdRetry attempts.
                        If DeviceCommandQBuffer(7).Count > 0 Then
                            DeviceCommandQBuffer(7).RemoveAt(0) 'Remove the first command from queue
                        End If
                        ResetBusPollnSendDurationTimer(7)
                        i = 1
                        SendingData(7) = True
                    Else
                        'Busy
                    End If
                End If
                Thread.Sleep(20)

            Catch ex As Exception
                MLog.WriteLog(2, "<fMSvr2 : PollingMech7> Error : " + ex.Message)
            End Try

        End While
    End Sub


    ''' <summary>
    ''' Bus 8 copy of the polling state machine; apart from the bus index, SendCommandBus8 and the
    ''' log tag, it follows the same steps as PollingMech6.
    ''' </summary>
    Public Sub PollingMech8()
        Dim i As Integer = 1
        Dim isFullRequeue As Boolean = False

        While mProcActive

            Try
                If SendingData(8) Then
                    If SendCommandBus8(isFullRequeue) Then
                        SendingData(8) = False
                    End If
                Else
                    If mFDataReply(8) = False And mFTimeout(8) = True Then
                        If i < MaxCmdRetry Then
                            If isFullRequeue = True Then
                                SendingData(8) = False
                            Else
                                SendingData(8) = True
                            End If
                            ResetBusPollnSendDurationTimer(8)
                            i = i + 1
                            mFDataReply(8) = False
                            mFTimeout(8) = False
                        ElseIf i = MaxCmdRetry Then

                            'SEND SOFT TIMEOUT TO CLIENT
                            Dim cmdParts() As String = Split(DeviceCommandQBuffer(8)(0).ToString, "|")
                            Dim dadd As String = Mid$(cmdParts(0), 2, 2)
                            Dim cmd2send As String = Mid$(cmdParts(0), 4, 3)
                            ' The leading "8," is the bus number, matching the index this loop
                            ' uses throughout.
                            Dim respReply As String = "8,$" & dadd & cmd2send & "TO"
                            If cmdParts.Length > 1 Then
                                Dim dPriority As String = cmdParts(1)
                                Dim cmd2insert As String = ConvertToSoftProtocal(cmdParts(0), 8) 'Convert To SoftProtocal
                                SyncLock QDeviceCmd(dadd, dPriority)
                                    If dPriority = 1 Then
                                        QueueToBusBufferPriority(8, PriorityLevelDir.Medium, cmd2insert)
                                    ElseIf dPriority = 2 Then
                                        QueueToBusBufferPriority(8, PriorityLevelDir.High, cmd2insert)
                                    End If
                                End SyncLock
                            End If
                            If InStr(cmd2send, "AC") > 0 Or InStr(cmd2send, "DC") > 0 _
                                Or InStr(cmd2send, "AU") > 0 Or InStr(cmd2send, "AE") > 0 _
                                Or InStr(cmd2send, "AF") > 0 Then
                                respReply = respReply & Mid$(DeviceCommandQBuffer(8)(0).ToString, 7, 6)
                            End If

                            'Reason to this unexpected timeout. 
                            MLog.WriteLog(1, "<fMSvr2 : PollingMech8> Timeout : Unit " + dadd + " failed to respond in a timely manner")

                            'Clearing counters and variables
                            QueueDeviceData(respReply)
                            SendingData(8) = True
                            ResetBusPollnSendDurationTimer(8)
                            mFDataReply(8) = False
                            mFTimeout(8) = False
                            i = 1

                            ' Once the timed-out head is gone, the next pass sends whatever
                            ' command is now first on bus 8.
                            DeviceCommandQBuffer(8).RemoveAt(0) 'Remove the first command from queue after timeout

                        End If
                    ElseIf mFDataReply(8) = True Then
                        If DeviceCommandQBuffer(8).Count > 0 Then
                            DeviceCommandQBuffer(8).RemoveAt(0) 'Remove the first command from queue
                        End If
                        ResetBusPollnSendDurationTimer(8)
                        i = 1
                        SendingData(8) = True
                    Else
                        'Busy
                    End If
                End If
                Thread.Sleep(20)

            Catch ex As Exception
                MLog.WriteLog(2, "<fMSvr2 : PollingMech8> Error : " + ex.Message)
            End Try

        End While
    End Sub

    ''' <summary>
    ''' Writes one command to the serial port of the given bus (1-8) if that port is open; any other
    ''' bus number, a closed port or a False mProcActive makes it do nothing. With bSendStringMode
    ''' False the command goes out one character at a time, with a sleep of
    ''' BusCommSettings(bus).SendWaitTime milliseconds after each; otherwise it goes in one Write
    ''' followed by a single sleep. For example, a 12-character command with a 5 ms wait spends
    ''' about 60 ms sleeping in character mode and 5 ms in string mode.
    ''' </summary>
    Private Sub SendDeviceCommandCOM(ByVal WhichBus As Integer, ByVal Command As String)
        'Continuous Send
        Dim Length As Integer = Command.Length
        Dim cnt As Integer = 0

        Try
            If mProcActive Then
                ' Each Case differs only in the port, indicator and settings entry it uses.
                Select Case WhichBus
                    Case 1
                        If sPortBus1.IsOpen = True Then
                            pboSend1.BackColor = Color.DeepSkyBlue
                            ' Characters 2-3 of the command are shown as the unit address, the
                            ' same positions the polling loops read.
                            DisplayMsgStatus(1, "Sending Command : " + "Unit " & Mid$(Command, 2, 2))
                            If bSendStringMode = False Then
                                For cnt = 1 To Length
                                    ' Mid is 1-based, so cnt from 1 to Length covers every
                                    ' character exactly once.
                                    sPortBus1.Write(Mid(Command, cnt, 1))
                                    System.Threading.Thread.Sleep(BusCommSettings(1).SendWaitTime)
                                Next
                            Else
                                sPortBus1.Write(Command)
                                System.Threading.Thread.Sleep(BusCommSettings(1).SendWaitTime)
                            End If

                            ' The command is echoed to the transaction view only after the whole
                            ' write; if a write throws, control jumps straight to the Catch, which
                            ' only logs.
                            fTrView.DisplayTrans("<BUS " & WhichBus & " : Sending> : " & Command)
                            pboSend1.BackColor = Color.Black
                        End If
                    Case 2
                        If sPortBus2.IsOpen = True Then
                            pboSend2.BackColor = Color.DeepSkyBlue
                            DisplayMsgStatus(2, "Sending Command : " + "Unit " & Mid$(Command, 2, 2))
                            If bSendStringMode = False Then
                                For cnt = 1 To Length
                                    sPortBus2.Write(Mid(Command, cnt, 1))
                                    System.Threading.Thread.Sleep(BusCommSettings(2).SendWaitTime)
                                Next
                            Else
                                sPortBus2.Write(Command)
                                System.Threading.Thread.Sleep(BusCommSettings(2).SendWaitTime)
                            End If

                            fTrView.DisplayTrans("<BUS " & WhichBus & " : Sending> : " & Command)
                            pboSend2.BackColor = Color.Black
                        End If
                    Case 3
                        If sPortBus3.IsOpen = True Then
                            pboSend3.BackColor = Color.DeepSkyBlue
                            DisplayMsgStatus(3, "Sending Command : " + "Unit " & Mid$(Command, 2, 2))
                            If bSendStringMode = False Then
                                For cnt = 1 To Length
                                    sPortBus3.Write(Mid(Command, cnt, 1))
                                    System.Threading.Thread.Sleep(BusCommSettings(3).SendWaitTime)
                                Next
                            Else
                                sPortBus3.Write(Command)
                                System.Threading.Thread.Sleep(BusCommSettings(3).SendWaitTime)
                            End If

                            fTrView.DisplayTrans("<BUS " & WhichBus & " : Sending> : " & Command)
                            pboSend3.BackColor = Color.Black
                        End If
                    Case 4
                        If sPortBus4.IsOpen = True Then
                            pboSend4.BackColor = Color.DeepSkyBlue
                            DisplayMsgStatus(4, "Sending Command : " + "Unit " & Mid$(Command, 2, 2))
                            If bSendStringMode = False Then
                                For cnt = 1 To Length
                                    sPortBus4.Write(Mid(Command, cnt, 1))
                                    System.Threading.Thread.Sleep(BusCommSettings(4).SendWaitTime)
                                Next
                            Else
                                sPortBus4.Write(Command)
                                System.Threading.Thread.Sleep(BusCommSettings(4).SendWaitTime)
                            End If
                            fTrView.DisplayTrans("<BUS " & WhichBus & " : Sending> : " & Command)
                            pboSend4.BackColor = Color.Black
                        End If

                    Case 5
                        If sPortBus5.IsOpen = True Then
                            pboSend5.BackColor = Color.DeepSkyBlue
                            DisplayMsgStatus(5, "Sending Command : " + "Unit " & Mid$(Command, 2, 2))
                            If bSendStringMode = False Then
                                For cnt = 1 To Length
                                    sPortBus5.Write(Mid(Command, cnt, 1))
                                    System.Threading.Thread.Sleep(BusCommSettings(5).SendWaitTime)
                                Next
                            Else
                                sPortBus5.Write(Command)
                                System.Threading.Thread.Sleep(BusCommSettings(5).SendWaitTime)
                            End If
                            fTrView.DisplayTrans("<BUS " & WhichBus & " : Sending> : " & Command)
                            pboSend5.BackColor = Color.Black
                        End If

                    Case 6
                        If sPortBus6.IsOpen = True Then
                            pboSend6.BackColor = Color.DeepSkyBlue
                            DisplayMsgStatus(6, "Sending Command : " + "Unit " & Mid$(Command, 2, 2))
                            If bSendStringMode = False Then
                                For cnt = 1 To Length
                                    sPortBus6.Write(Mid(Command, cnt, 1))
                                    System.Threading.Thread.Sleep(BusCommSettings(6).SendWaitTime)
                                Next
                            Else
                                sPortBus6.Write(Command)
                                System.Threading.Thread.Sleep(BusCommSettings(6).SendWaitTime)
                            End If
                            fTrView.DisplayTrans("<BUS " & WhichBus & " : Sending> : " & Command)
                            pboSend6.BackColor = Color.Black
                        End If
                    Case 7
                        If sPortBus7.IsOpen = True Then
                            pboSend7.BackColor = Color.DeepSkyBlue
                            DisplayMsgStatus(7, "Sending Command : " + "Unit " & Mid$(Command, 2, 2))
                            If bSendStringMode = False Then
                                For cnt = 1 To Length
                                    sPortBus7.Write(Mid(Command, cnt, 1))
                                    System.Threading.Thread.Sleep(BusCommSettings(7).SendWaitTime)
                                Next
                            Else
                                sPortBus7.Write(Command)
                                System.Threading.Thread.Sleep(BusCommSettings(7).SendWaitTime)
                            End If
                            fTrView.DisplayTrans("<BUS " & WhichBus & " : Sending> : " & Command)
                            pboSend7.BackColor = Color.Black
                        End If
                    Case 8
                        If sPortBus8.IsOpen = True Then
                            pboSend8.BackColor = Color.DeepSkyBlue
                            DisplayMsgStatus(8, "Sending Command : " + "Unit " & Mid$(Command, 2, 2))
                            If bSendStringMode = False Then
                                For cnt = 1 To Length
                                    sPortBus8.Write(Mid(Command, cnt, 1))
                                    System.Threading.Thread.Sleep(BusCommSettings(8).SendWaitTime)
                                Next
                            Else
                                sPortBus8.Write(Command)
                                System.Threading.Thread.Sleep(BusCommSettings(8).SendWaitTime)
                            End If
                            fTrView.DisplayTrans("<BUS " & WhichBus & " : Sending> : " & Command)
                            pboSend8.BackColor = Color.Black
                        End If
                End Select
            End If

        Catch ex As Exception
            MLog.WriteLog(2, "<fMSvr2 : SendDeviceCommandCOM> Error : " + ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Sends one command over the TCP client whose Name equals the TermSvrTag of
    ''' DeviceController(DeviceID); BusID only picks the indicator, the status line and the
    ''' SendWaitTime used for pacing. The first matching client that is connected gets the data, and
    ''' the method then sleeps three times that wait, e.g. 15 ms for a wait of 5. A matching client
    ''' that is not connected is skipped and the search goes on; if no client matches, nothing is
    ''' sent but the indicator still flashes.
    ''' </summary>
    Private Sub SendDeviceCommandTCP(ByVal DeviceID As Integer, ByVal Command As String, ByVal BusID As Integer)
        Dim dAdd As String = "00"
        ' Holds the last slot examined, so the Catch below can name and rebuild the client in use
        ' when an error occurred.
        Dim WhichTCP As Integer = 0
        ' Set once a client with the matching name is found; only then does an error lead to that
        ' connection being disposed and recreated.
        Dim FDisposeTCP As Boolean = False

        Try
            dAdd = Mid((Command), 2, 2)
            If mProcActive Then
                fTrView.DisplayTrans("<BUS " & BusID & " Sending TCP> : " & Command)

                Select Case BusID
                    Case 1
                        pboSend1.BackColor = Color.DeepSkyBlue
                        DisplayMsgStatus(1, "Sending Command : " + "Unit " & dAdd)
                    Case 2
                        pboSend2.BackColor = Color.DeepSkyBlue
                        DisplayMsgStatus(2, "Sending Command : " + "Unit " & dAdd)
                    Case 3
                        pboSend3.BackColor = Color.DeepSkyBlue
                        DisplayMsgStatus(3, "Sending Command : " + "Unit " & dAdd)
                    Case 4
                        pboSend4.BackColor = Color.DeepSkyBlue
                        DisplayMsgStatus(4, "Sending Command : " + "Unit " & dAdd)
                    Case 5
                        pboSend5.BackColor = Color.DeepSkyBlue
                        DisplayMsgStatus(5, "Sending Command : " + "Unit " & dAdd)
                    Case 6
                        pboSend6.BackColor = Color.DeepSkyBlue
                        DisplayMsgStatus(6, "Sending Command : " + "Unit " & dAdd)
                    Case 7
                        pboSend7.BackColor = Color.DeepSkyBlue
                        DisplayMsgStatus(7, "Sending Command : " + "Unit " & dAdd)
                    Case 8
                        pboSend8.BackColor = Color.DeepSkyBlue
                        DisplayMsgStatus(8, "Sending Command : " + "Unit " & dAdd)
                End Select

                ' Slots start at 1. The bound comes from DeviceTerminalSvr while the slots read
                ' are in mTCP, so mTCP must have at least as many slots.
                For tcp As Integer = 1 To DeviceTerminalSvr.GetUpperBound(0)
                    WhichTCP = tcp
                    If mTCP(tcp) IsNot Nothing Then
                        If mTCP(tcp).Name = DeviceController(DeviceID).TermSvrTag Then
                            FDisposeTCP = True
                            If mTCP(tcp).IsConnected = True And mProcActive Then
                                mTCP(tcp).SendData(Command)
                                ' Pacing after the write; Exit For stops at the first connected
                                ' match, so the command is sent at most once.
                                Thread.Sleep(BusCommSettings(BusID).SendWaitTime * 3)
                                Exit For
                            End If
                        End If
                    End If
                Next

                ' The indicator is reset whether or not anything was sent.
                Select Case BusID
                    Case 1
                        pboSend1.BackColor = Color.Black
                    Case 2
                        pboSend2.BackColor = Color.Black
                    Case 3
                        pboSend3.BackColor = Color.Black
                    Case 4
                        pboSend4.BackColor = Color.Black
                    Case 5
                        pboSend5.BackColor = Color.Black
                    Case 6
                        pboSend6.BackColor = Color.Black
                    Case 7
                        pboSend7.BackColor = Color.Black
                    Case 8
                        pboSend8.BackColor = Color.Black
                End Select
            End If
        Catch ex As Exception
            ' The message includes the host of slot WhichTCP, the slot being examined when the
            ' failure happened.
            MLog.WriteLog(2, "<fMSvr2 : SendDeviceCommandTCP> Error : " + ex.Message + Command + ", IP " + mTCP(WhichTCP).HostIP)
            ' Only a client that was actually matched is reconnected, by disposing it and creating
            ' a fresh one in the same slot.
            If FDisposeTCP = True Then
                DisposeTCP(WhichTCP)
                CreateTCP(WhichTCP)
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Sends Command to the terminal-server connection of every unit in UnitNoList that belongs to
    ''' WhichBus. The list is a run of two-digit unit numbers, and bus n owns units 16(n-1)+1
    ''' through 16n. There is no sleep after each send, and a connection failure for one unit is
    ''' handled inside the loop, so the rest of the list still gets the command. Units that share a
    ''' terminal server each cause their own SendData call, so that server gets the command once per
    ''' such unit.
    ''' </summary>
    Private Sub BroadcastCommandTCP(ByVal Command As String, ByVal UnitNoList As String, ByVal WhichBus As Integer)
        Dim idx As Integer = 0
        Dim j As Integer = 0
        Dim FDisposeTCP As Boolean = False

        Try
            Dim k As Integer
            ' Two characters per unit, so an even-length list such as "031718" gives 3 units.
            Dim NoOfUnits As Integer = UnitNoList.Length / 2
            For k = 1 To NoOfUnits

                ' j trails k by one, so k + j equals 2k - 1 and pairs are read from positions 1,
                ' 3, 5 and so on; for "031718" they are "03", "17" and "18".
                Dim devStr As String = Mid(UnitNoList, k + j, 2)
                ' Keeps only units on this bus: with WhichBus 2 the range is 17 to 32, so in the
                ' example "03" is skipped and "17" and "18" are sent. A pair that is not numeric
                ' makes CDbl raise, and the outer Catch logs it and abandons the rest of the list.
                If CDbl(devStr) > (16 * (WhichBus - 1)) And CDbl(devStr) <= (16 * WhichBus) Then
                    ' Units with an empty terminal-server tag have no TCP route and are passed
                    ' over.
                    If DeviceController(CInt(devStr)).TermSvrTag <> "" Then
                        ' Here the loop bound comes from mTCP itself, starting at slot 1.
                        For tcp As Integer = 1 To mTCP.GetUpperBound(0)
                            If mTCP(tcp) IsNot Nothing AndAlso mTCP(tcp).Name = DeviceController(CInt(devStr)).TermSvrTag Then
                                ' Errors are caught per connection, so one failed client does not
                                ' stop the broadcast.
                                Try
                                    idx = tcp
                                    If mTCP(tcp) IsNot Nothing Then
                                        FDisposeTCP = True
                                        If mTCP(tcp).IsConnected = True And mProcActive Then
                                            mTCP(tcp).SendData(Command)
                                        End If
                                    End If
                                Catch ex As Exception
                                    MLog.WriteLog(2, "<fMSvr2 : BroadcastCommandTCP - TCP> Error : " + ex.Message + Command + ", IP " + mTCP(idx).HostIP)
                                    If FDisposeTCP = True Then
                                        DisposeTCP(idx)
                                        CreateTCP(idx)
                                    End If
                                Finally
                                    ' Cleared after every attempt, so a later failure only
                                    ' rebuilds a client matched in that same attempt.
                                    FDisposeTCP = False
                                End Try
                                ' Stops at the first client whose name matches, whether or not it
                                ' was connected.
                                Exit For
                            End If
                        Next
                    End If
                End If

                ' j advances with k, which keeps the read positions two characters apart.
                j += 1
            Next
        Catch ex As Exception
            MLog.WriteLog(2, "<fMSvr2 : BroadcastCommandTCP> Error : " + ex.Message)
        End Try

    End Sub


End Class
