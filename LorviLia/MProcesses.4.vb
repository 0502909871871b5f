' Runs an endless send loop for one bus, here buses 7 and 8, each continuing until mProcActive
' turns False. On each pass it either takes the next queued command or polls the next unit in
' BusUnitNo. Commands come from the high, then medium, then low priority unit list, visited in
' round-robin order. Frames are built by GetDeviceCommand and handed to InsertIntoBusBuffer. The
' bus's SendingCommand and ReplyFromDevice flags, which this code only sets, clears and tests,
' hold the loop until the reply to the last frame arrives.
Option Strict Off
Option Explicit On

Imports System.Threading

Partial Module MProcesses

    Sub ProcessCommand7()
        Dim SendCmdStr As String
        Dim UnitNo As Integer
        Dim CmdInBuffer() As String
        Dim SendCmdCount As Integer
        Dim GetNewPacket As Boolean
        Dim SendingPolling As Boolean
        Dim DevStr As String
        Dim PollingSent As Boolean
        Dim I As Integer
        Dim CmdUnitNo As Integer

        SendCmdCount = 0
        SendCmdStr = ""
        GetNewPacket = True
        SendingPolling = False
        DevStr = ""
        PollingSent = False
        I = 0

        ' Start value before any frame has gone out; every poll or command sent later overwrites
        ' it from the frame.
        Currentsendingdevice(7) = 1

        Do While mProcActive
            Try
                SendCmdStr = ""
                ' Nothing is dequeued while PollingSent is True, so at most one frame waits for a
                ' reply at a time, and commands stay queued until the reply handling below clears
                ' the flag.
                If BusActivated(7) = True And PollingSent = False Then
                    ' SendCmdCount caps how many commands go out back to back. With MaxSendCmd =
                    ' 3, three passes each take a command; on the fourth pass the Else resets the
                    ' count and sets GetNewPacket, so one polling cycle runs before more commands
                    ' are taken. The same Else runs when all three lists are empty.
                    If (HPrioBuffer(7).Count > 0 Or MPrioBuffer(7).Count > 0 Or LPrioBuffer(7).Count > 0) And SendCmdCount < MaxSendCmd Then
                        ' The medium list is read only when the high list is empty, and the low
                        ' list only when both are empty.
                        If HPrioBuffer(7).Count > 0 Then
                            Try
                                ' The list is locked before its entry is read, and the Finally
                                ' releases it even if the index or CInt throws.
                                Monitor.Enter(HPrioBuffer(7))
                                ' CurrHPrioDev(7) is the round-robin position in the list; the
                                ' entry there is a unit number whose priority-1 queue is read.
                                UnitNo = CInt(HPrioBuffer(7)(CurrHPrioDev(7)).ToString)
                                If QDeviceCmd(UnitNo, 1).Count > 0 Then
                                    Try
                                        Monitor.Enter(QDeviceCmd(UnitNo, 1))
                                        SendCmdStr = QDeviceCmd(UnitNo, 1).Dequeue
                                        ' When this dequeue empties the unit's queue,
                                        ' RemoveUnitQueueBuffer is called and the position is left
                                        ' unchanged. Otherwise the position moves on, so the next
                                        ' unit in the list gets the next turn.
                                        If QDeviceCmd(UnitNo, 1).Count = 0 Then
                                            RemoveUnitQueueBuffer(7, 1)
                                        Else
                                            ' Wraps the position: with 3 units listed it goes 0,
                                            ' 1, 2, 0.
                                            If CurrHPrioDev(7) < HPrioBuffer(7).Count - 1 Then
                                                CurrHPrioDev(7) += 1
                                            ElseIf CurrHPrioDev(7) >= HPrioBuffer(7).Count - 1 Then
                                                CurrHPrioDev(7) = 0
                                            End If
                                        End If
                                    Finally
                                        Monitor.Exit(QDeviceCmd(UnitNo, 1))
                                    End Try
                                Else
                                    ' The unit was listed but its queue was already empty.
                                    ' SendCmdStr stays empty, GetNewPacket keeps its value, and
                                    ' neither the count nor the position changes.
                                    RemoveUnitQueueBuffer(7, 1)
                                End If
                            Finally
                                Monitor.Exit(HPrioBuffer(7))
                            End Try
                        ElseIf MPrioBuffer(7).Count > 0 Then
                            ' Same steps as the high branch, on the priority-2 queues and
                            ' CurrMPrioDev(7).
                            Try
                                Monitor.Enter(MPrioBuffer(7))
                                UnitNo = CInt(MPrioBuffer(7)(CurrMPrioDev(7)).ToString)
                                If QDeviceCmd(UnitNo, 2).Count > 0 Then
                                    Try
                                        Monitor.Enter(QDeviceCmd(UnitNo, 2))
                                        SendCmdStr = QDeviceCmd(UnitNo, 2).Dequeue
                                        If QDeviceCmd(UnitNo, 2).Count = 0 Then
                                            RemoveUnitQueueBuffer(7, 2)
                                        Else
                                            If CurrMPrioDev(7) < MPrioBuffer(7).Count - 1 Then
                                                CurrMPrioDev(7) += 1
                                            ElseIf CurrMPrioDev(7) >= MPrioBuffer(7).Count - 1 Then
                                                CurrMPrioDev(7) = 0
                                            End If
                                        End If
                                    Finally
                                        Monitor.Exit(QDeviceCmd(UnitNo, 2))
                                    End Try
                                Else
                                    RemoveUnitQueueBuffer(7, 2)
                                End If
                            Finally
                                Monitor.Exit(MPrioBuffer(7))
                            End Try
                        ElseIf LPrioBuffer(7).Count > 0 Then
                            ' Same steps again, on the priority-3 queues and CurrLPrioDev(7).
                            Try
                                Monitor.Enter(LPrioBuffer(7))
                                UnitNo = CInt(LPrioBuffer(7)(CurrLPrioDev(7)).ToString)
                                If QDeviceCmd(UnitNo, 3).Count > 0 Then
                                    Try
                                        Monitor.Enter(QDeviceCmd(UnitNo, 3))
                                        SendCmdStr = QDeviceCmd(UnitNo, 3).Dequeue
                                        If QDeviceCmd(UnitNo, 3).Count = 0 Then
                                            RemoveUnitQueueBuffer(7, 3)
                                        Else
                                            If CurrLPrioDev(7) < LPrioBuffer(7).Count - 1 Then
                                                CurrLPrioDev(7) += 1
                                            ElseIf CurrLPrioDev(7) >= LPrioBuffer(7).Count - 1 Then
                                                CurrLPrioDev(7) = 0
                                            End If
                                        End If
                                    Finally
                                        Monitor.Exit(QDeviceCmd(UnitNo, 3))
                                    End Try
                                Else
                                    RemoveUnitQueueBuffer(7, 3)
                                End If
                            Finally
                                Monitor.Exit(LPrioBuffer(7))
                            End Try
                        End If
                        ' Only a command actually taken counts toward MaxSendCmd and sends this
                        ' pass to the command branch below.
                        If SendCmdStr <> "" Then
                            GetNewPacket = False
                            SendCmdCount += 1
                        End If
                    Else
                        GetNewPacket = True
                        SendCmdCount = 0
                    End If
                End If

                ' The polling branch either starts a poll or, once the reply to the last frame has
                ' come, finishes that exchange. While SendingCommand is True and ReplyFromDevice
                ' is still False, neither branch runs and the pass only sleeps.
                If GetNewPacket Then
                    If SendingCommand(7) = False And ReplyFromDevice(7) = False Then
                        If BusUnitNo(7).Count > 0 Then
                            If CheckDeviceInUsed(7, CInt(BusUnitNo(7).Item(I))) Then
                                ' The poll address is the unit number plus the BUS7_UNITNO offset,
                                ' converted to hex and padded to two characters, followed by
                                ' PollTransactCmd.
                                DevStr = GetDeviceCommand(7, ConvertUnitNoDecToHex(BusUnitNo(7).Item(I) + BUS7_UNITNO).PadLeft(2, "0"c) & PollTransactCmd)
                                If DevStr <> "" Then
                                    ' Characters 2 and 3 of the built frame are read back as the
                                    ' number of the device now being addressed.
                                    currentsendingdevice(7) = CInt(Mid(DevStr, 2, 2))
                                    SendingCommand(7) = True
                                    ReplyFromDevice(7) = False
                                    PollingSent = True
                                    If Not InsertIntoBusBuffer(7, DevStr) Then
                                        SendingCommand(7) = False
                                        ReplyFromDevice(7) = False
                                        PollingSent = False
                                    End If
                                Else
                                    PollingSent = False
                                    If I >= BusUnitNo(7).Count - 1 Then
                                        I = 0
                                    Else
                                        I += 1
                                    End If
                                End If
                            Else
                                PollingSent = False
                                If I >= BusUnitNo(7).Count - 1 Then
                                    I = 0
                                Else
                                    I += 1
                                End If
                            End If
                        End If
                    ElseIf SendingCommand(7) = True And ReplyFromDevice(7) = True Then
                        ' Reply received; the unit handled here comes from CurrMPUnitNo(7), not
                        ' from position I.
                        UnitNo = CInt(CurrMPUnitNo(7))
                        ' The flag is cleared only when a frame was built and queued. If
                        ' GetDeviceCommand returns "" or the insert fails, the move is tried again
                        ' after the next reply from this unit.
                        If MovePntCmd(7, UnitNo) = True Then
                            ' Built like the poll frame, but ending in MovePointerCmd instead.
                            DevStr = GetDeviceCommand(7, ConvertUnitNoDecToHex(UnitNo + BUS7_UNITNO).PadLeft(2, "0"c) & MovePointerCmd)
                            If DevStr <> "" Then
                                PollingSent = True
                                MovePntCmd(7, UnitNo) = False
                                If Not InsertIntoBusBuffer(7, DevStr) Then
                                    MovePntCmd(7, UnitNo) = True
                                End If
                            End If
                        End If
                        If DevColdStart(7, UnitNo) = False Then
                            If I >= BusUnitNo(7).Count - 1 Then
                                I = 0
                            Else
                                I += 1
                            End If
                        End If
                        ' Clearing all three ends the exchange and lets the next pass dequeue
                        ' again. The move-pointer frame above is queued without setting
                        ' SendingCommand, so no pass waits for its reply.
                        SendingCommand(7) = False
                        ReplyFromDevice(7) = False
                        PollingSent = False
                    End If
                Else
                    If SendCmdStr <> "" Then
                        ' An entry holds the command before the "|" and extra text after it. Only
                        ' the first part goes to GetDeviceCommand; the rest is appended to the
                        ' frame after a "|".
                        CmdInBuffer = Split(SendCmdStr, "|")
                        DevStr = GetDeviceCommand(7, CmdInBuffer(0))
                        If DevStr <> "" Then
                            ' A command for a unit not in use is dropped here without touching the
                            ' flags, unless characters 2 to 6 of the frame read "001GA".
                            If CheckDeviceInUsed(7, CInt(Mid(DevStr, 2, 2))) Or Mid(DevStr, 2, 5) = "001GA" Then
                                If DevStr <> "" Then
                                    ' A queued entry must hold a "|". Without it, CmdInBuffer(1)
                                    ' throws, the Catch below runs, and the dequeued command is
                                    ' lost.
                                    DevStr = DevStr & "|" & CmdInBuffer(1)
                                    CurrentSendingDevice(7) = CInt(Mid(DevStr, 2, 2))
                                    ' The command codes are searched anywhere in the whole entry,
                                    ' the part after "|" included, and only the first matching
                                    ' case below applies.
                                    If InStr(SendCmdStr, "SCS") > 0 Then
                                        CmdUnitNo = CInt(Mid(DevStr, 2, 2))
                                        ' SCS marks the unit as cold-starting, which keeps the
                                        ' poll position on it after the next reply. It also clears
                                        ' PrevDoorStatus of the controller at the offset unit
                                        ' number.
                                        DevColdStart(7, CmdUnitNo) = True
                                        DeviceController(CmdUnitNo + BUS7_UNITNO).PrevDoorStatus = ""
                                    ElseIf InStr(SendCmdStr, "CCA") > 0 Or InStr(SendCmdStr, "CCD") > 0 Or InStr(SendCmdStr, "CAE") > 0 Then
                                        CmdUnitNo = CInt(Mid(DevStr, 2, 2))
                                        ' Stores the six characters from position 7 of the frame
                                        ' as the unit's current card number.
                                        DevCurrentCardNo(7, CmdUnitNo) = Mid(DevStr, 7, 6)
                                    ElseIf InStr(SendCmdStr, "ATX") > 0 Then
                                        MLog.WriteLog(2, "<MProcesses : ProcessCommand7> : Clear Transaction Command was sent to unit " & Mid(DevStr, 2, 2))
                                    End If
                                    ' A CAG entry is queued without setting the wait flags, so
                                    ' dequeuing is not held for a reply and GetNewPacket stays
                                    ' False. Any other command makes the loop wait for its reply
                                    ' and then take the polling branch.
                                    If InStr(SendCmdStr, "CAG") <= 0 Then
                                        SendingCommand(7) = True
                                        ReplyFromDevice(7) = False
                                        PollingSent = True
                                        GetNewPacket = True
                                    End If
                                    ' VB's And does not short-circuit, and the insert is its left
                                    ' operand anyway, so a CAG frame is queued too. Only a non-CAG
                                    ' frame that fails to queue has its flags cleared, and that
                                    ' command is not put back in its queue.
                                    If Not InsertIntoBusBuffer(7, DevStr) And InStr(SendCmdStr, "CAG") <= 0 Then
                                        SendingCommand(7) = False
                                        ReplyFromDevice(7) = False
                                        PollingSent = False
                                    End If
                                End If
                            End If
                        Else
                            ' No frame could be built, so the flags are cleared and the dequeued
                            ' command is not requeued.
                            SendingCommand(7) = False
                            ReplyFromDevice(7) = False
                            PollingSent = False
                        End If
                    End If
                End If

                ' Paces the loop at one pass per 40 ms; a pass that throws skips this wait.
                System.Threading.Thread.Sleep(40)
            Catch ex As Exception
                ' Any exception ends the pass: the flags are cleared and polling restarts from the
                ' first unit in BusUnitNo(7). Locks taken above have already been released by
                ' their Finally blocks.
                MLog.WriteLog(2, "<MProcesses : ProcessCommand7> Error : " & ex.Message & " Command : " & DevStr & "|" & SendCmdStr)
                SendingCommand(7) = False
                ReplyFromDevice(7) = False
                PollingSent = False
                I = 0
            End Try
        Loop
    End Sub

    ''' <summary>
    ''' Same loop as ProcessCommand7, but for bus 8: every bus-indexed array uses index 8, and unit
    ''' addresses use the BUS8_UNITNO offset. The order of steps matches ProcessCommand7 line for
    ''' line, so the two behave alike only while both are kept the same.
    ''' </summary>
    Sub ProcessCommand8()
        Dim SendCmdStr As String
        Dim UnitNo As Integer
        Dim CmdInBuffer() As String
        Dim SendCmdCount As Integer
        Dim GetNewPacket As Boolean
        Dim SendingPolling As Boolean
        Dim DevStr As String
        Dim PollingSent As Boolean
        Dim I As Integer
        Dim CmdUnitNo As Integer

        SendCmdCount = 0
        SendCmdStr = ""
        GetNewPacket = True
        SendingPolling = False
        DevStr = ""
        PollingSent = False
        I = 0

        Currentsendingdevice(8) = 1

        Do While mProcActive
            Try
                SendCmdStr = ""
                If BusActivated(8) = True And PollingSent = False Then
                    ' After MaxSendCmd commands in a row, the Else resets the count and forces a
                    ' polling cycle for bus 8; it also runs when all three lists are empty.
                    If (HPrioBuffer(8).Count > 0 Or MPrioBuffer(8).Count > 0 Or LPrioBuffer(8).Count > 0) And SendCmdCount < MaxSendCmd Then
                        If HPrioBuffer(8).Count > 0 Then
                            Try
                                Monitor.Enter(HPrioBuffer(8))
                                ' The entry at the round-robin position CurrHPrioDev(8) names the
                                ' unit whose priority-1 queue is read.
                                UnitNo = CInt(HPrioBuffer(8)(CurrHPrioDev(8)).ToString)
                                If QDeviceCmd(UnitNo, 1).Count > 0 Then
                                    Try
                                        Monitor.Enter(QDeviceCmd(UnitNo, 1))
                                        SendCmdStr = QDeviceCmd(UnitNo, 1).Dequeue
                                        If QDeviceCmd(UnitNo, 1).Count = 0 Then
                                            RemoveUnitQueueBuffer(8, 1)
                                        Else
                                            ' The position advances only while the unit still has
                                            ' commands, and wraps to 0 after the last listed unit.
                                            If CurrHPrioDev(8) < HPrioBuffer(8).Count - 1 Then
                                                CurrHPrioDev(8) += 1
                                            ElseIf CurrHPrioDev(8) >= HPrioBuffer(8).Count - 1 Then
                                                CurrHPrioDev(8) = 0
                                            End If
                                        End If
                                    Finally
                                        Monitor.Exit(QDeviceCmd(UnitNo, 1))
                                    End Try
                                Else
                                    RemoveUnitQueueBuffer(8, 1)
                                End If
                            Finally
                                Monitor.Exit(HPrioBuffer(8))
                            End Try
                        ElseIf MPrioBuffer(8).Count > 0 Then
                            Try
                                Monitor.Enter(MPrioBuffer(8))
                                UnitNo = CInt(MPrioBuffer(8)(CurrMPrioDev(8)).ToString)
                                If QDeviceCmd(UnitNo, 2).Count > 0 Then
                                    Try
                                        Monitor.Enter(QDeviceCmd(UnitNo, 2))
                                        SendCmdStr = QDeviceCmd(UnitNo, 2).Dequeue
                                        If QDeviceCmd(UnitNo, 2).Count = 0 Then
                                            RemoveUnitQueueBuffer(8, 2)
                                        Else
                                            If CurrMPrioDev(8) < MPrioBuffer(8).Count - 1 Then
                                                CurrMPrioDev(8) += 1
                                            ElseIf CurrMPrioDev(8) >= MPrioBuffer(8).Count - 1 Then
                                                CurrMPrioDev(8) = 0
                                            End If
                                        End If
                                    Finally
                                        Monitor.Exit(QDeviceCmd(UnitNo, 2))
                                    End Try
                                Else
                                    RemoveUnitQueueBuffer(8, 2)
                                End If
                            Finally
                                Monitor.Exit(MPrioBuffer(8))
                            End Try
                        ElseIf LPrioBuffer(8).Count > 0 Then
                            Try
                                Monitor.Enter(LPrioBuffer(8))
                                UnitNo = CInt(LPrioBuffer(8)(CurrLPrioDev(8)).ToString)
                                If QDeviceCmd(UnitNo, 3).Count > 0 Then
                                    Try
                                        Monitor.Enter(QDeviceCmd(UnitNo, 3))
                                        SendCmdStr = QDeviceCmd(UnitNo, 3).Dequeue
                                        If QDeviceCmd(UnitNo, 3).Count = 0 Then
                                            RemoveUnitQueueBuffer(8, 3)
                                        Else
                                            If CurrLPrioDev(8) < LPrioBuffer(8).Count - 1 Then
                                                CurrLPrioDev(8) += 1
                                            ElseIf CurrLPrioDev(8) >= LPrioBuffer(8).Count - 1 Then
                                                CurrLPrioDev(8) = 0
                                            End If
                                        End If
                                    Finally
                                        Monitor.Exit(QDeviceCmd(UnitNo, 3))
                                    End Try
                                Else
                                    RemoveUnitQueueBuffer(8, 3)
                                End If
                            Finally
                                Monitor.Exit(LPrioBuffer(8))
                            End Try
                        End If
                        ' A pass whose dequeue found an empty queue leaves GetNewPacket and
                        ' SendCmdCount as they were.
                        If SendCmdStr <> "" Then
                            GetNewPacket = False
                            SendCmdCount += 1
                        End If
                    Else
                        GetNewPacket = True
                        SendCmdCount = 0
                    End If
                End If

                ' Polling for bus 8. A pass with a frame outstanding and no reply yet does nothing
                ' but sleep.
                If GetNewPacket Then
                    If SendingCommand(8) = False And ReplyFromDevice(8) = False Then
                        If BusUnitNo(8).Count > 0 Then
                            If CheckDeviceInUsed(8, CInt(BusUnitNo(8).Item(I))) Then
                                ' Address is the unit number plus BUS8_UNITNO, in two hex
                                ' characters, followed by PollTransactCmd.
                                DevStr = GetDeviceCommand(8, ConvertUnitNoDecToHex(BusUnitNo(8).Item(I) + BUS8_UNITNO).PadLeft(2, "0"c) & PollTransactCmd)
                                If DevStr <> "" Then
                                    currentsendingdevice(8) = CInt(Mid(DevStr, 2, 2))
                                    SendingCommand(8) = True
                                    ReplyFromDevice(8) = False
                                    PollingSent = True
                                    ' A failed insert clears the flags without moving I, so the
                                    ' same unit is polled again.
                                    If Not InsertIntoBusBuffer(8, DevStr) Then
                                        SendingCommand(8) = False
                                        ReplyFromDevice(8) = False
                                        PollingSent = False
                                    End If
                                Else
                                    PollingSent = False
                                    If I >= BusUnitNo(8).Count - 1 Then
                                        I = 0
                                    Else
                                        I += 1
                                    End If
                                End If
                            Else
                                PollingSent = False
                                If I >= BusUnitNo(8).Count - 1 Then
                                    I = 0
                                Else
                                    I += 1
                                End If
                            End If
                        End If
                    ElseIf SendingCommand(8) = True And ReplyFromDevice(8) = True Then
                        ' Reply received for bus 8; the unit comes from CurrMPUnitNo(8).
                        UnitNo = CInt(CurrMPUnitNo(8))
                        If MovePntCmd(8, UnitNo) = True Then
                            DevStr = GetDeviceCommand(8, ConvertUnitNoDecToHex(UnitNo + BUS8_UNITNO).PadLeft(2, "0"c) & MovePointerCmd)
                            If DevStr <> "" Then
                                PollingSent = True
                                MovePntCmd(8, UnitNo) = False
                                If Not InsertIntoBusBuffer(8, DevStr) Then
                                    MovePntCmd(8, UnitNo) = True
                                End If
                            End If
                        End If
                        ' A cold-starting unit keeps the poll position where it is for the next
                        ' pass.
                        If DevColdStart(8, UnitNo) = False Then
                            If I >= BusUnitNo(8).Count - 1 Then
                                I = 0
                            Else
                                I += 1
                            End If
                        End If
                        ' Ends the exchange; the move-pointer frame, if one was queued, is not
                        ' waited for.
                        SendingCommand(8) = False
                        ReplyFromDevice(8) = False
                        PollingSent = False
                    End If
                Else
                    If SendCmdStr <> "" Then
                        CmdInBuffer = Split(SendCmdStr, "|")
                        DevStr = GetDeviceCommand(8, CmdInBuffer(0))
                        If DevStr <> "" Then
                            ' Frames for units not in use are dropped, except those whose
                            ' characters 2 to 6 read "001GA".
                            If CheckDeviceInUsed(8, CInt(Mid(DevStr, 2, 2))) Or Mid(DevStr, 2, 5) = "001GA" Then
                                If DevStr <> "" Then
                                    DevStr = DevStr & "|" & CmdInBuffer(1)
                                    CurrentSendingDevice(8) = CInt(Mid(DevStr, 2, 2))
                                    ' SCS sets cold start for the unit and clears PrevDoorStatus
                                    ' of its controller at the BUS8_UNITNO offset.
                                    If InStr(SendCmdStr, "SCS") > 0 Then
                                        CmdUnitNo = CInt(Mid(DevStr, 2, 2))
                                        DevColdStart(8, CmdUnitNo) = True
                                        DeviceController(CmdUnitNo + BUS8_UNITNO).PrevDoorStatus = ""
                                    ElseIf InStr(SendCmdStr, "CCA") > 0 Or InStr(SendCmdStr, "CCD") > 0 Or InStr(SendCmdStr, "CAE") > 0 Then
                                        CmdUnitNo = CInt(Mid(DevStr, 2, 2))
                                        ' The six characters from position 7 of the frame become
                                        ' the unit's current card number.
                                        DevCurrentCardNo(8, CmdUnitNo) = Mid(DevStr, 7, 6)
                                    ElseIf InStr(SendCmdStr, "ATX") > 0 Then
                                        MLog.WriteLog(2, "<MProcesses : ProcessCommand8> : Clear Transaction Command was sent to unit " & Mid(DevStr, 2, 2))
                                    End If
                                    ' Every command except CAG makes the loop wait for a reply
                                    ' before dequeuing again.
                                    If InStr(SendCmdStr, "CAG") <= 0 Then
                                        SendingCommand(8) = True
                                        ReplyFromDevice(8) = False
                                        PollingSent = True
                                        GetNewPacket = True
                                    End If
                                    ' The insert always runs; only a failed non-CAG insert has its
                                    ' flags cleared.
                                    If Not InsertIntoBusBuffer(8, DevStr) And InStr(SendCmdStr, "CAG") <= 0 Then
                                        SendingCommand(8) = False
                                        ReplyFromDevice(8) = False
                                        PollingSent = False
                                    End If
                                End If
                            End If
                        Else
                            ' No frame was built, so the flags are cleared and the command is not
                            ' requeued.
                            SendingCommand(8) = False
                            ReplyFromDevice(8) = False
                            PollingSent = False
                        End If
                    End If
                End If

                System.Threading.Thread.Sleep(40)
            Catch ex As Exception
                ' Logs the frame and entry, clears the flags and sends polling back to the first
                ' unit of BusUnitNo(8).
                MLog.WriteLog(2, "<MProcesses : ProcessCommand8> Error : " & ex.Message & " Command : " & DevStr & "|" & SendCmdStr)
                SendingCommand(8) = False
                ReplyFromDevice(8) = False
                PollingSent = False
                I = 0
            End Try
        Loop
    End Sub

End Module
