' Two procedures, ProcessCommand3 and ProcessCommand4, each run the send loop for one bus (3 and
' 4) while MProcActive is set, doing one step every 40 ms. A step either takes one queued device
' command, choosing high, then medium, then low priority and rotating across devices within a
' priority, or polls the next in-use bus unit for transactions. Each procedure shares per-bus
' arrays with other code and uses them as a handshake. When it hands a command to
' InsertIntoBusBuffer it sets SendingCommand and clears ReplyFromDevice, then idles until
' ReplyFromDevice is set elsewhere. The two procedures differ only in the bus index and the unit
' offset they use.
Imports System.Threading
Imports System.IO.Ports
Imports LorviLia.MSvr2


Partial Module MProcesses

    ''' <summary>
    ''' Never returns while MProcActive stays True. Loop state lives in locals, so it is not shared
    ''' with ProcessCommand4 or any other caller. All coordination with the receive side goes
    ''' through the bus-3 slots of the shared arrays.
    ''' </summary>
    Public Sub ProcessCommand3()
        ' SendCmdCount counts queued commands taken since polling last got a turn. Cmd holds the
        ' raw queue entry taken in this pass and is cleared at the top of every pass.
        Dim SendCmdCount As Integer = 0, Cmd As String = ""
        Dim DeviceNo As Integer
        Dim AllSent As Boolean = True, SendCmd As String = ""
        ' PollCmd is True while a sent poll or command is waiting for its reply. While it is set,
        ' the queue is not read.
        Dim PollCmd As Boolean = False
        ' CurrBusUnit is an index into BusUnitNo(3), not a unit number. It wraps to 0 after the
        ' last entry.
        Dim CurrBusUnit As Integer = 0

        ' Seeds CurrentSendingDevice(3) before anything has been sent, so other code reading it
        ' sees unit 1 instead of 0.
        CurrentSendingDevice(3) = 1
        ' Each pass ends in one Thread.Sleep(40), and at most one InsertIntoBusBuffer call is made
        ' per pass. That caps bus 3 at about 25 inserts a second.
        While MProcActive
            Try
                Cmd = ""
                ' VB And does not short-circuit, so PollCmd is tested even when the bus is
                ' inactive; the result is the same either way.
                If BusActivated(3) And (Not PollCmd) Then
                    ' The SendCmdCount < MaxSendCmd test caps how many queued commands go out in a row. Once
                    ' SendCmdCount reaches MaxSendCmd, the Else branch resets SendCmdCount and gives polling one turn,
                    ' so a full queue cannot starve transaction polling. With MaxSendCmd 3, three
                    ' queued commands go out and then one unit is polled. If MaxSendCmd stays 0,
                    ' queued commands are never taken.
                    If (HPrioBuffer(3).Count > 0 Or MPrioBuffer(3).Count > 0 Or LPrioBuffer(3).Count > 0) And SendCmdCount < MaxSendCmd Then
                        ' High priority always wins. Medium entries are read only when
                        ' HPrioBuffer(3) is empty, and low only when both others are empty.
                        If HPrioBuffer(3).Count > 0 Then    'High Priority
                            SyncLock HPrioBuffer(3)
                                ' HPrioBuffer(3) holds device numbers, and CurrHPrioDev(3) is the
                                ' round-robin position in it. The entry is turned into an Integer
                                ' through its string form. The buffer lock is held across the
                                ' device-queue lock, so the list cannot change between reading the
                                ' device and dequeuing.
                                DeviceNo = CInt(HPrioBuffer(3).Item(CurrHPrioDev(3)).ToString)
                                ' An empty device queue still calls RemoveUnitQueueBuffer, and Cmd
                                ' stays "" for this pass.
                                If QDeviceCmd(DeviceNo, 1).Count > 0 Then
                                    SyncLock QDeviceCmd(DeviceNo, 1)
                                        Cmd = QDeviceCmd(DeviceNo, 1).Dequeue   '[FID][Unit No]SNDPRI[Command]
                                        ' The round-robin index moves on only when the device
                                        ' still has commands. After RemoveUnitQueueBuffer the
                                        ' index is left alone.
                                        If QDeviceCmd(DeviceNo, 1).Count = 0 Then
                                            RemoveUnitQueueBuffer(3, 1)
                                        Else
                                            ' The ElseIf always holds when the first test fails,
                                            ' so this is a plain wrap. With 3 devices and
                                            ' CurrHPrioDev(3) = 2, 2 < 2 fails and the index goes
                                            ' back to 0.
                                            If CurrHPrioDev(3) < HPrioBuffer(3).Count - 1 Then
                                                CurrHPrioDev(3) += 1
                                            ElseIf CurrHPrioDev(3) >= HPrioBuffer(3).Count - 1 Then
                                                CurrHPrioDev(3) = 0
                                            End If
                                        End If
                                    End SyncLock
                                Else
                                    ' Runs when the listed device has nothing at this priority. No
                                    ' command is taken, so SendCmdCount does not grow this pass.
                                    RemoveUnitQueueBuffer(3, 1)
                                End If
                            End SyncLock
                        ElseIf MPrioBuffer(3).Count > 0 Then    'Medium Priority
                            ' Same selection as the high-priority block, using
                            ' QDeviceCmd(DeviceNo, 2) and CurrMPrioDev(3).
                            SyncLock MPrioBuffer(3)
                                DeviceNo = CInt(MPrioBuffer(3).Item(CurrMPrioDev(3)).ToString)
                                If QDeviceCmd(DeviceNo, 2).Count > 0 Then
                                    SyncLock QDeviceCmd(DeviceNo, 2)
                                        Cmd = QDeviceCmd(DeviceNo, 2).Dequeue   '[FID][Unit No]SNDPRI[Command]
                                        If QDeviceCmd(DeviceNo, 2).Count = 0 Then
                                            RemoveUnitQueueBuffer(3, 2)
                                        Else
                                            If CurrMPrioDev(3) < MPrioBuffer(3).Count - 1 Then
                                                CurrMPrioDev(3) += 1
                                            ElseIf CurrMPrioDev(3) >= MPrioBuffer(3).Count - 1 Then
                                                CurrMPrioDev(3) = 0
                                            End If
                                        End If
                                    End SyncLock
                                Else
                                    RemoveUnitQueueBuffer(3, 2)
                                End If
                            End SyncLock
                        ElseIf LPrioBuffer(3).Count > 0 Then    'Low Priority
                            ' Same selection again for low priority, using QDeviceCmd(DeviceNo, 3)
                            ' and CurrLPrioDev(3).
                            SyncLock LPrioBuffer(3)
                                DeviceNo = CInt(LPrioBuffer(3).Item(CurrLPrioDev(3)).ToString)
                                If QDeviceCmd(DeviceNo, 3).Count > 0 Then
                                    SyncLock QDeviceCmd(DeviceNo, 3)
                                        Cmd = QDeviceCmd(DeviceNo, 3).Dequeue   '[FID][Unit No]SNDPRI[Command]
                                        If QDeviceCmd(DeviceNo, 3).Count = 0 Then
                                            RemoveUnitQueueBuffer(3, 3)
                                        Else
                                            If CurrLPrioDev(3) < LPrioBuffer(3).Count - 1 Then
                                                CurrLPrioDev(3) += 1
                                            ElseIf CurrLPrioDev(3) >= LPrioBuffer(3).Count - 1 Then
                                                CurrLPrioDev(3) = 0
                                            End If
                                        End If
                                    End SyncLock
                                Else
                                    RemoveUnitQueueBuffer(3, 3)
                                End If
                            End SyncLock
                        End If
                        ' When nothing was dequeued, AllSent keeps the value it had from the
                        ' previous pass.
                        If Cmd <> "" Then
                            AllSent = False
                            SendCmdCount += 1
                        End If
                    Else
                        ' Reached when all three buffers are empty or the MaxSendCmd cap is hit.
                        ' Either way the count restarts, and the poll path below gets this pass.
                        AllSent = True
                        SendCmdCount = 0
                    End If
                End If

                ' AllSent True means poll or wait for a reply. False means send the command taken
                ' above.
                If AllSent Then
                    ' Both flags False means the bus is idle, so a new transaction poll may go
                    ' out.
                    If (Not SendingCommand(3)) And (Not ReplyFromDevice(3)) Then
                        ' With no units on the bus, nothing is polled and the loop just sleeps.
                        If BusUnitNo(3).Count > 0 Then
                            ' Units not in use are skipped by advancing CurrBusUnit, so one pass
                            ' can only step past one unit.
                            If CheckDeviceInUsed(3, BusUnitNo(3).Item(CurrBusUnit)) Then
                                ' The address is the bus-relative unit number plus BUS3_UNITNO,
                                ' converted and left-padded with "0" to two characters. For
                                ' example, "5" becomes "05". PollTransactCmd is then appended
                                ' before GetDeviceCommand builds the frame.
                                SendCmd = GetDeviceCommand(3, ConvertUnitNoDecToHex(BusUnitNo(3).Item(CurrBusUnit) + BUS3_UNITNO).PadLeft(2, "0"c) & PollTransactCmd)
                                If SendCmd <> "" Then
                                    ' Characters 2 and 3 of the built frame are read as a decimal
                                    ' unit number. Non-numeric characters make CInt throw, and the
                                    ' Catch block resets the loop.
                                    CurrentSendingDevice(3) = CInt(Mid(SendCmd, 2, 2))
                                    SendingCommand(3) = True
                                    ReplyFromDevice(3) = False
                                    PollCmd = True
                                    ' If the bus buffer refuses the frame, the flags are cleared
                                    ' and CurrBusUnit is not advanced. The same unit is tried
                                    ' again next pass.
                                    If Not InsertIntoBusBuffer(3, SendCmd) Then
                                        SendingCommand(3) = False
                                        ReplyFromDevice(3) = False
                                        PollCmd = False
                                    End If
                                Else
                                    ' Without a frame to send, the poll cursor simply moves to the
                                    ' next unit with wrap-around.
                                    PollCmd = False
                                    If CurrBusUnit >= BusUnitNo(3).Count - 1 Then
                                        CurrBusUnit = 0
                                    Else
                                        CurrBusUnit += 1
                                    End If
                                End If
                            Else
                                ' Same wrap-around step for a unit that CheckDeviceInUsed rejects.
                                PollCmd = False
                                If CurrBusUnit >= BusUnitNo(3).Count - 1 Then
                                    CurrBusUnit = 0
                                Else
                                    CurrBusUnit += 1
                                End If
                            End If
                        End If
                    ElseIf SendingCommand(3) And ReplyFromDevice(3) Then
                        ' Both flags True means the reply to the last poll or command has arrived.
                        ' The replying unit is taken from CurrMPUnitNo(3), not from CurrBusUnit.
                        DeviceNo = CInt(CurrMPUnitNo(3))
                        ' A pending move-pointer request for that unit is sent right after its
                        ' reply. The flag is cleared before inserting and set again if the insert
                        ' fails, so the request is retried after the unit's next reply.
                        If MovePntCmd(3, DeviceNo) Then
                            SendCmd = GetDeviceCommand(3, ConvertUnitNoDecToHex(DeviceNo + BUS3_UNITNO).PadLeft(2, "0"c) & MovePointerCmd)
                            If SendCmd <> "" Then
                                PollCmd = True
                                MovePntCmd(3, DeviceNo) = False
                                If Not InsertIntoBusBuffer(3, SendCmd) Then
                                    MovePntCmd(3, DeviceNo) = True
                                End If
                            End If
                        End If
                        ' While DevColdStart is set for the replying unit, CurrBusUnit is not
                        ' advanced, so the poll cursor stays on the current entry.
                        If Not DevColdStart(3, DeviceNo) Then
                            If CurrBusUnit >= BusUnitNo(3).Count - 1 Then
                                CurrBusUnit = 0
                            Else
                                CurrBusUnit += 1
                            End If
                        End If
                        ' All three flags end cleared on this path, whether or not a move-pointer
                        ' frame was queued. The next pass may therefore send again.
                        SendingCommand(3) = False
                        ReplyFromDevice(3) = False
                        PollCmd = False
                    End If
                Else
                    ' The queue entry has the form [text]|[suffix]. The part before the first "|"
                    ' is built into a frame, and the part after is carried through unchanged. An
                    ' entry with no "|" makes CmdInBuffer(1) throw, and the Catch block handles
                    ' it.
                    If Cmd <> "" Then
                        Dim CmdInBuffer() As String = Split(Cmd, "|")
                        SendCmd = GetDeviceCommand(3, CmdInBuffer(0))
                        If SendCmd <> "" Then
                            ' VB Or evaluates both sides. A frame whose characters 2 to 6 equal
                            ' the literal "001GA" is sent even when CheckDeviceInUsed returns
                            ' False.
                            If CheckDeviceInUsed(3, CInt(Mid(SendCmd, 2, 2))) Or Mid(SendCmd, 2, 5) = "001GA" Then
                                If SendCmd <> "" Then
                                    ' Appending the suffix means the frame handed to
                                    ' InsertIntoBusBuffer again carries "|" plus the original
                                    ' second field.
                                    SendCmd = SendCmd & "|" & CmdInBuffer(1)
                                    CurrentSendingDevice(3) = CInt(Mid(SendCmd, 2, 2))
                                    ' These checks search the whole queue entry, not just the
                                    ' command field, for the marker text.
                                    If InStr(Cmd, "SCS") > 0 Then
                                        DeviceNo = CInt(Mid(SendCmd, 2, 2))
                                        ' Marking a cold start holds the poll cursor after this
                                        ' unit's replies, as shown in the reply branch.
                                        ' PrevDoorStatus is cleared on the controller indexed by
                                        ' the unit number plus BUS3_UNITNO.
                                        DevColdStart(3, DeviceNo) = True
                                        DeviceController(DeviceNo + BUS3_UNITNO).PrevDoorStatus = ""
                                    ElseIf InStr(Cmd, "CCA") > 0 Or InStr(Cmd, "CCD") > 0 Or InStr(Cmd, "CAE") > 0 Then
                                        DeviceNo = CInt(Mid(SendCmd, 2, 2))
                                        ' Characters 7 through 12 of the frame are stored as the
                                        ' unit's current card number. For a frame
                                        ' "X05YYY123456...", this gives "123456".
                                        DevCurrentCardNo(3, DeviceNo) = Mid(SendCmd, 7, 6)
                                    ElseIf InStr(Cmd, "ATX") > 0 Then   'Clear Trans
                                        MLog.WriteLog(2, "<MProcesses : ProcessCommand3> : Clear Transaction Command was sent to unit " & Mid(SendCmd, 2, 2))
                                    End If

                                    ' Every command except one containing "CAG" waits for a reply.
                                    ' It sets the handshake flags and sets AllSent, so the next
                                    ' passes skip the queue and idle until ReplyFromDevice(3) goes
                                    ' True. A "CAG" command leaves AllSent False, so the following
                                    ' pass can take another queued command at once.
                                    If InStr(Cmd, "CAG") <= 0 Then
                                        SendingCommand(3) = True
                                        ReplyFromDevice(3) = False
                                        PollCmd = True
                                        AllSent = True
                                    End If

                                    ' Because And does not short-circuit, InsertIntoBusBuffer is
                                    ' called for "CAG" commands too. Only non-"CAG" failures roll
                                    ' the flags back, and the dequeued entry is not re-queued.
                                    If Not InsertIntoBusBuffer(3, SendCmd) And InStr(Cmd, "CAG") <= 0 Then
                                        SendingCommand(3) = False
                                        ReplyFromDevice(3) = False
                                        PollCmd = False
                                    End If
                                End If
                            End If
                        Else
                            ' When GetDeviceCommand yields no frame, the flags are cleared and the
                            ' entry is dropped.
                            SendingCommand(3) = False
                            ReplyFromDevice(3) = False
                            PollCmd = False
                        End If
                    End If
                End If

                ' Pacing delay for every pass, including passes that sent nothing.
                Thread.Sleep(40)

            Catch ex As Exception
                ' The dequeued entry is logged with the last built frame and then discarded.
                ' Clearing the handshake flags stops the loop from waiting for a reply that may
                ' never come.
                MLog.WriteLog(2, "<MProcesses : ProcessCommand3> Error : " & ex.Message & " Command : " & SendCmd & "|" & Cmd)
                SendingCommand(3) = False
                ReplyFromDevice(3) = False
                PollCmd = False
                ' Polling starts again from the first unit in BusUnitNo(3) after any exception.
                CurrBusUnit = 0
            End Try
        End While
    End Sub

    ''' <summary>
    ''' Same send loop as ProcessCommand3, run against the bus-4 slots of the shared arrays and
    ''' offset by BUS4_UNITNO. It keeps its own local SendCmdCount, PollCmd and CurrBusUnit.
    ''' </summary>
    Public Sub ProcessCommand4()
        Dim SendCmdCount As Integer = 0, Cmd As String = ""
        Dim DeviceNo As Integer
        Dim AllSent As Boolean = True, SendCmd As String = ""
        Dim PollCmd As Boolean = False
        Dim CurrBusUnit As Integer = 0

        ' Seeds the bus-4 sending-device slot before the first send, as for bus 3.
        CurrentSendingDevice(4) = 1
        While MProcActive
            Try
                Cmd = ""
                ' While a bus-4 reply is pending (PollCmd True), the queue is left untouched.
                If BusActivated(4) And (Not PollCmd) Then
                    ' SendCmdCount caps consecutive queued sends here too; reaching MaxSendCmd yields one
                    ' poll turn.
                    If (HPrioBuffer(4).Count > 0 Or MPrioBuffer(4).Count > 0 Or LPrioBuffer(4).Count > 0) And SendCmdCount < MaxSendCmd Then
                        If HPrioBuffer(4).Count > 0 Then    'High Priority
                            SyncLock HPrioBuffer(4)
                                ' Priority order, shared-lock nesting and round-robin wrap match
                                ' the bus-3 loop, using CurrHPrioDev(4), CurrMPrioDev(4) and
                                ' CurrLPrioDev(4).
                                DeviceNo = CInt(HPrioBuffer(4).Item(CurrHPrioDev(4)).ToString)
                                If QDeviceCmd(DeviceNo, 1).Count > 0 Then
                                    SyncLock QDeviceCmd(DeviceNo, 1)
                                        Cmd = QDeviceCmd(DeviceNo, 1).Dequeue   '[FID][Unit No]SNDPRI[Command]
                                        If QDeviceCmd(DeviceNo, 1).Count = 0 Then
                                            RemoveUnitQueueBuffer(4, 1)
                                        Else
                                            If CurrHPrioDev(4) < HPrioBuffer(4).Count - 1 Then
                                                CurrHPrioDev(4) += 1
                                            ElseIf CurrHPrioDev(4) >= HPrioBuffer(4).Count - 1 Then
                                                CurrHPrioDev(4) = 0
                                            End If
                                        End If
                                    End SyncLock
                                Else
                                    RemoveUnitQueueBuffer(4, 1)
                                End If
                            End SyncLock
                        ElseIf MPrioBuffer(4).Count > 0 Then    'Medium Priority
                            SyncLock MPrioBuffer(4)
                                DeviceNo = CInt(MPrioBuffer(4).Item(CurrMPrioDev(4)).ToString)
                                If QDeviceCmd(DeviceNo, 2).Count > 0 Then
                                    SyncLock QDeviceCmd(DeviceNo, 2)
                                        Cmd = QDeviceCmd(DeviceNo, 2).Dequeue   '[FID][Unit No]SNDPRI[Command]
                                        If QDeviceCmd(DeviceNo, 2).Count = 0 Then
                                            RemoveUnitQueueBuffer(4, 2)
                                        Else
                                            If CurrMPrioDev(4) < MPrioBuffer(4).Count - 1 Then
                                                CurrMPrioDev(4) += 1
                                            ElseIf CurrMPrioDev(4) >= MPrioBuffer(4).Count - 1 Then
                                                CurrMPrioDev(4) = 0
                                            End If
                                        End If
                                    End SyncLock
                                Else
                                    RemoveUnitQueueBuffer(4, 2)
                                End If
                            End SyncLock
                        ElseIf LPrioBuffer(4).Count > 0 Then    'Low Priority
                            SyncLock LPrioBuffer(4)
                                DeviceNo = CInt(LPrioBuffer(4).Item(CurrLPrioDev(4)).ToString)
                                If QDeviceCmd(DeviceNo, 3).Count > 0 Then
                                    SyncLock QDeviceCmd(DeviceNo, 3)
                                        Cmd = QDeviceCmd(DeviceNo, 3).Dequeue   '[FID][Unit No]SNDPRI[Command]
                                        If QDeviceCmd(DeviceNo, 3).Count = 0 Then
                                            RemoveUnitQueueBuffer(4, 3)
                                        Else
                                            If CurrLPrioDev(4) < LPrioBuffer(4).Count - 1 Then
                                                CurrLPrioDev(4) += 1
                                            ElseIf CurrLPrioDev(4) >= LPrioBuffer(4).Count - 1 Then
                                                CurrLPrioDev(4) = 0
                                            End If
                                        End If
                                    End SyncLock
                                Else
                                    RemoveUnitQueueBuffer(4, 3)
                                End If
                            End SyncLock
                        End If
                        ' Only a non-empty dequeue counts toward MaxSendCmd, so passes on empty
                        ' device queues do not use up the cap.
                        If Cmd <> "" Then
                            AllSent = False
                            SendCmdCount += 1
                        End If
                    Else
                        AllSent = True
                        SendCmdCount = 0
                    End If
                End If

                ' Polling and reply handling for bus 4. They run only while no queued command is
                ' ready to send.
                If AllSent Then
                    If (Not SendingCommand(4)) And (Not ReplyFromDevice(4)) Then
                        If BusUnitNo(4).Count > 0 Then
                            If CheckDeviceInUsed(4, BusUnitNo(4).Item(CurrBusUnit)) Then
                                ' The unit address is the bus-4 relative number plus BUS4_UNITNO,
                                ' padded to two characters before PollTransactCmd is appended.
                                SendCmd = GetDeviceCommand(4, ConvertUnitNoDecToHex(BusUnitNo(4).Item(CurrBusUnit) + BUS4_UNITNO).PadLeft(2, "0"c) & PollTransactCmd)
                                If SendCmd <> "" Then
                                    CurrentSendingDevice(4) = CInt(Mid(SendCmd, 2, 2))
                                    SendingCommand(4) = True
                                    ReplyFromDevice(4) = False
                                    PollCmd = True
                                    If Not InsertIntoBusBuffer(4, SendCmd) Then
                                        SendingCommand(4) = False
                                        ReplyFromDevice(4) = False
                                        PollCmd = False
                                    End If
                                Else
                                    PollCmd = False
                                    If CurrBusUnit >= BusUnitNo(4).Count - 1 Then
                                        CurrBusUnit = 0
                                    Else
                                        CurrBusUnit += 1
                                    End If
                                End If
                            Else
                                PollCmd = False
                                If CurrBusUnit >= BusUnitNo(4).Count - 1 Then
                                    CurrBusUnit = 0
                                Else
                                    CurrBusUnit += 1
                                End If
                            End If
                        End If
                    ElseIf SendingCommand(4) And ReplyFromDevice(4) Then
                        ' The unit that replied on bus 4 comes from CurrMPUnitNo(4). Its
                        ' move-pointer and cold-start flags are read from the bus-4 row.
                        DeviceNo = CInt(CurrMPUnitNo(4))
                        If MovePntCmd(4, DeviceNo) Then
                            SendCmd = GetDeviceCommand(4, ConvertUnitNoDecToHex(DeviceNo + BUS4_UNITNO).PadLeft(2, "0"c) & MovePointerCmd)
                            If SendCmd <> "" Then
                                PollCmd = True
                                MovePntCmd(4, DeviceNo) = False
                                If Not InsertIntoBusBuffer(4, SendCmd) Then
                                    MovePntCmd(4, DeviceNo) = True
                                End If
                            End If
                        End If
                        ' A set DevColdStart(4, unit) keeps the bus-4 poll cursor from advancing
                        ' after the reply.
                        If Not DevColdStart(4, DeviceNo) Then
                            If CurrBusUnit >= BusUnitNo(4).Count - 1 Then
                                CurrBusUnit = 0
                            Else
                                CurrBusUnit += 1
                            End If
                        End If
                        SendingCommand(4) = False
                        ReplyFromDevice(4) = False
                        PollCmd = False
                    End If
                Else
                    If Cmd <> "" Then
                        ' Bus-4 queue entries use the same [text]|[suffix] layout, and the suffix
                        ' is re-appended after GetDeviceCommand.
                        Dim CmdInBuffer() As String = Split(Cmd, "|")
                        SendCmd = GetDeviceCommand(4, CmdInBuffer(0))
                        If SendCmd <> "" Then
                            ' The "001GA" literal lets a frame skip the in-use check on bus 4 as
                            ' well.
                            If CheckDeviceInUsed(4, CInt(Mid(SendCmd, 2, 2))) Or Mid(SendCmd, 2, 5) = "001GA" Then
                                If SendCmd <> "" Then
                                    SendCmd = SendCmd & "|" & CmdInBuffer(1)
                                    CurrentSendingDevice(4) = CInt(Mid(SendCmd, 2, 2))
                                    If InStr(Cmd, "SCS") > 0 Then
                                        DeviceNo = CInt(Mid(SendCmd, 2, 2))
                                        DevColdStart(4, DeviceNo) = True
                                        DeviceController(DeviceNo + BUS4_UNITNO).PrevDoorStatus = ""
                                    ElseIf InStr(Cmd, "CCA") > 0 Or InStr(Cmd, "CCD") > 0 Or InStr(Cmd, "CAE") > 0 Then
                                        DeviceNo = CInt(Mid(SendCmd, 2, 2))
                                        DevCurrentCardNo(4, DeviceNo) = Mid(SendCmd, 7, 6)
                                    ElseIf InStr(Cmd, "ATX") > 0 Then   'Clear Trans
                                        MLog.WriteLog(2, "<MProcesses : ProcessCommand4> : Clear Transaction Command was sent to unit " & Mid(SendCmd, 2, 2))
                                    End If

                                    ' Non-"CAG" commands start the reply handshake on bus 4. "CAG"
                                    ' commands go out without waiting.
                                    If InStr(Cmd, "CAG") <= 0 Then
                                        SendingCommand(4) = True
                                        ReplyFromDevice(4) = False
                                        PollCmd = True
                                        AllSent = True
                                    End If

                                    ' Insertion always runs here, and only a failed non-"CAG"
                                    ' insert clears the flags.
                                    If Not InsertIntoBusBuffer(4, SendCmd) And InStr(Cmd, "CAG") <= 0 Then
                                        SendingCommand(4) = False
                                        ReplyFromDevice(4) = False
                                        PollCmd = False
                                    End If
                                End If
                            End If
                        Else
                            SendingCommand(4) = False
                            ReplyFromDevice(4) = False
                            PollCmd = False
                        End If
                    End If
                End If

                ' Same 40 ms pacing as bus 3, about 25 inserts a second at most.
                Thread.Sleep(40)

            Catch ex As Exception
                MLog.WriteLog(2, "<MProcesses : ProcessCommand4> Error : " & ex.Message & " Command : " & SendCmd & "|" & Cmd)
                SendingCommand(4) = False
                ReplyFromDevice(4) = False
                PollCmd = False
                ' After an error the bus-4 poll cursor restarts at the first unit, and the loop
                ' goes on while MProcActive holds.
                CurrBusUnit = 0
            End Try
        End While
    End Sub

End Module
