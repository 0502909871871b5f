' Runs one endless dispatch loop for bus 5 and another for bus 6, and each loop keeps going while
' mProcActive is True. Each pass does one of two things. It may take one queued command from the
' bus's high, medium or low priority buffer, turn it into a device command with GetDeviceCommand
' and hand it to InsertIntoBusBuffer. Otherwise it polls the next in-use unit on the bus for
' transactions. SendingCommand and ReplyFromDevice hold per-bus state shared with other code: no
' new poll starts while either is set, and both are cleared once both are set.
Imports System.Threading
Partial Module MProcesses
    '--------------------------------------------------------------------------------------
    'Process Database Command for Bus 5
    '--------------------------------------------------------------------------------------
    Public Sub ProcessCommand5()
        ' Holds the raw entry dequeued this pass, made of a database command, a '|' and an extra
        ' field. It is reset to empty at the top of every pass.
        Dim CmdToDB As String
        ' Index into BusUnitNo(5) of the unit to poll next. It wraps to 0 after the last entry and
        ' is reset to 0 after any exception.
        Dim tLoc As Integer
        Dim SendCmdCount As Integer
        ' True selects the poll/reply branch below and False the send branch. It keeps its value
        ' across passes where the dequeue step is skipped.
        Dim ErrFree As Boolean
        ' While True, the dequeue step is skipped, so no queued command is taken until the
        ' outstanding exchange is closed.
        Dim Blocked As Boolean
        Dim DeviceCmd As String
        Dim DeviceNo As Integer
        Dim UnitNo As Integer
        SendCmdCount = 0
        CmdToDB = ""
        ErrFree = True
        Blocked = False
        DeviceCmd = ""
        Blocked = False
        tLoc = 0
        ' Starts at 1 and is overwritten with the unit number taken from each poll or command that
        ' is sent.
        CurrentSendingDevice(5) = 1
        ' Each pass does at most one dequeue and at most one insert into the bus buffer.
        While mProcActive
            ' Exceptions are caught per pass, so one bad command or index does not end the loop.
            Try
                CmdToDB = ""
                ' With MaxSendCmd = 3 and commands waiting, unblocked passes dequeue while
                ' SendCmdCount is 0, 1 and 2. The next unblocked pass finds 3, takes the Else
                ' branch and polls. When the bus is inactive or Blocked, nothing is dequeued.
                If BusActivated(5) And Not Blocked Then
                    'check if cmd available and not exceed cmd per board
                    If (HPrioBuffer(5).Count > 0 Or MPrioBuffer(5).Count > 0 Or LPrioBuffer(5).Count > 0) And SendCmdCount < MaxSendCmd Then
                        ' Only the highest nonempty priority is served in a pass, so medium and
                        ' low commands wait until every higher buffer is empty. Within a level,
                        ' the CurrXPrioDev index picks devices in round-robin order.
                        If HPrioBuffer(5).Count > 0 Then
                            Try
                                ' The buffer lock is held while the device queue lock is taken
                                ' inside it. Any other code that holds both must lock them in the
                                ' same order to avoid a deadlock.
                                Monitor.Enter(HPrioBuffer(5))
                                ' The entry's text is converted implicitly to the integer device
                                ' number that indexes QDeviceCmd, so it must be numeric. An index
                                ' outside the buffer makes Item throw, and the pass ends in Catch.
                                DeviceNo = HPrioBuffer(5).Item(CurrHPrioDev(5)).ToString
                                If QDeviceCmd(DeviceNo, 1).Count > 0 Then
                                    Try
                                        Monitor.Enter(QDeviceCmd(DeviceNo, 1))
                                        CmdToDB = QDeviceCmd(DeviceNo, 1).Dequeue
                                        ' When this dequeue empties the device's queue, the device
                                        ' is removed from the buffer and the index is not advanced
                                        ' here.
                                        If QDeviceCmd(DeviceNo, 1).Count = 0 Then
                                            'clear the high prio buffer
                                            RemoveUnitQueueBuffer(5, 1)
                                        Else
                                            ' Otherwise the index moves to the next device and
                                            ' wraps at the end; with 3 devices, index 2 becomes 0.
                                            If CurrHPrioDev(5) < HPrioBuffer(5).Count - 1 Then
                                                CurrHPrioDev(5) += 1
                                            ElseIf CurrHPrioDev(5) >= HPrioBuffer(5).Count - 1 Then
                                                CurrHPrioDev(5) = 0
                                            End If
                                        End If
                                    Finally
                                        Monitor.Exit(QDeviceCmd(DeviceNo, 1))
                                    End Try
                                Else
                                    'remove from hprio buffer since no cmd in the queue 
                                    RemoveUnitQueueBuffer(5, 1)
                                End If
                            Finally
                                Monitor.Exit(HPrioBuffer(5))
                            End Try
                        ElseIf MPrioBuffer(5).Count > 0 Then
                            Try
                                Monitor.Enter(MPrioBuffer(5))
                                ' Follows the same steps as the high branch, using queue level 2
                                ' and CurrMPrioDev(5).
                                DeviceNo = MPrioBuffer(5).Item(CurrMPrioDev(5)).ToString
                                If QDeviceCmd(DeviceNo, 2).Count > 0 Then
                                    Try
                                        Monitor.Enter(QDeviceCmd(DeviceNo, 2))
                                        CmdToDB = QDeviceCmd(DeviceNo, 2).Dequeue
                                        If QDeviceCmd(DeviceNo, 2).Count = 0 Then
                                            RemoveUnitQueueBuffer(5, 2)
                                        Else
                                            If CurrMPrioDev(5) < MPrioBuffer(5).Count - 1 Then
                                                CurrMPrioDev(5) += 1
                                            ElseIf CurrMPrioDev(5) >= MPrioBuffer(5).Count - 1 Then
                                                CurrMPrioDev(5) = 0
                                            End If
                                        End If
                                    Finally
                                        Monitor.Exit(QDeviceCmd(DeviceNo, 2))
                                    End Try
                                Else
                                    'remove from mprio buffer since no cmd in the queue 
                                    RemoveUnitQueueBuffer(5, 2)
                                End If
                            Finally
                                Monitor.Exit(MPrioBuffer(5))
                            End Try
                        ElseIf LPrioBuffer(5).Count > 0 Then
                            Try
                                Monitor.Enter(LPrioBuffer(5))
                                ' Reached only when both higher buffers are empty; uses queue
                                ' level 3 and CurrLPrioDev(5).
                                DeviceNo = LPrioBuffer(5).Item(CurrLPrioDev(5)).ToString
                                If QDeviceCmd(DeviceNo, 3).Count > 0 Then
                                    Try
                                        Monitor.Enter(QDeviceCmd(DeviceNo, 3))
                                        CmdToDB = QDeviceCmd(DeviceNo, 3).Dequeue
                                        If QDeviceCmd(DeviceNo, 3).Count = 0 Then
                                            RemoveUnitQueueBuffer(5, 3)
                                        Else
                                            If CurrLPrioDev(5) < LPrioBuffer(5).Count - 1 Then
                                                CurrLPrioDev(5) += 1
                                            ElseIf CurrLPrioDev(5) >= LPrioBuffer(5).Count - 1 Then
                                                CurrLPrioDev(5) = 0
                                            End If
                                        End If
                                    Finally
                                        Monitor.Exit(QDeviceCmd(DeviceNo, 3))
                                    End Try
                                Else
                                    'remove from lprio buffer since no cmd in the queue 
                                    RemoveUnitQueueBuffer(5, 3)
                                End If
                            Finally
                                Monitor.Exit(LPrioBuffer(5))
                            End Try
                        End If
                        ' ErrFree is False only on a pass that dequeued a command, and that pass
                        ' sends the command instead of polling. SendCmdCount counts consecutive
                        ' dequeues.
                        If CmdToDB <> "" Then
                            ErrFree = False
                            SendCmdCount += 1
                        End If
                    Else
                        ' This runs when all three buffers are empty or MaxSendCmd commands were
                        ' taken in a row. Resetting SendCmdCount lets this same pass fall through to
                        ' polling, so a run of queued commands gives way to a poll turn.
                        ErrFree = True
                        SendCmdCount = 0
                    End If
                End If
                ' Starts a poll when neither flag is set, or closes the exchange when both are
                ' set. With only one flag set the pass does nothing, so Blocked stays True and the
                ' loop waits.
                If ErrFree Then
                    'no error on the comm buffer command, next do database command
                    If Not SendingCommand(5) And Not ReplyFromDevice(5) Then
                        If BusUnitNo(5).Count > 0 Then
                            ' Only a unit that CheckDeviceInUsed reports as in use is polled.
                            ' Blocked briefly holds that result.
                            Blocked = CheckDeviceInUsed(5, BusUnitNo(5)(tLoc))
                            If Blocked Then
                                ' The unit number plus BUS5_UNITNO is converted and left-padded to
                                ' two characters before PollTransactCmd is appended, so a
                                ' one-character result such as "7" becomes "07".
                                DeviceCmd = GetDeviceCommand(5, ConvertUnitNoDecToHex(BusUnitNo(5)(tLoc) + BUS5_UNITNO).PadLeft(2, "0") & PollTransactCmd)
                                If DeviceCmd <> "" Then
                                    ' Characters 2 and 3 of the device command give the addressed
                                    ' unit. tLoc is not advanced after a poll is queued; it moves
                                    ' on only when the exchange is closed.
                                    CurrentSendingDevice(5) = Mid(DeviceCmd, 2, 2)
                                    SendingCommand(5) = True
                                    ReplyFromDevice(5) = False
                                    Blocked = True
                                    ' If the bus buffer refuses the poll, the state is rolled
                                    ' back, so the next idle pass polls the same unit at tLoc
                                    ' again.
                                    If Not InsertIntoBusBuffer(5, DeviceCmd) Then
                                        SendingCommand(5) = False
                                        ReplyFromDevice(5) = False
                                        Blocked = False
                                    End If
                                Else
                                    Blocked = False
                                    ' The unit has no poll command, so polling steps to the next
                                    ' entry with wrap-around; with 4 units, tLoc 3 becomes 0.
                                    If tLoc >= BusUnitNo(5).Count - 1 Then
                                        tLoc = 0
                                    Else
                                        tLoc += 1
                                    End If
                                End If
                            Else
                                Blocked = False
                                If tLoc >= BusUnitNo(5).Count - 1 Then
                                    tLoc = 0
                                Else
                                    tLoc += 1
                                End If
                            End If
                        End If
                    ElseIf SendingCommand(5) And ReplyFromDevice(5) Then
                        'previous transaction exist mean move pointer cmd failed
                        DeviceNo = CurrMPUnitNo(5)
                        'need to check if space previous cmd is move pointer
                        If MovePntCmd(5, DeviceNo) Then
                            ' Rebuilds the move pointer command for CurrMPUnitNo(5) in the same
                            ' way as the poll command.
                            DeviceCmd = GetDeviceCommand(5, ConvertUnitNoDecToHex(DeviceNo + BUS5_UNITNO).PadLeft(2, "0") & MovePointerCmd)
                            If DeviceCmd <> "" Then
                                'command found
                                Blocked = True
                                ' The flag is cleared before the resend, so each time MovePntCmd
                                ' is set this branch resends at most once. A failed insert sets it
                                ' again.
                                MovePntCmd(5, DeviceNo) = False
                                If Not InsertIntoBusBuffer(5, DeviceCmd) Then
                                    MovePntCmd(5, DeviceNo) = True
                                End If
                            End If
                        End If
                        ' A unit not in cold start gives up its turn and tLoc moves on. A
                        ' cold-started unit keeps tLoc, so it is polled again next.
                        If Not DevColdStart(5, DeviceNo) Then
                            'unit not cold start, do not send the insert cmd to the
                            'current device but move to other device for command insert
                            If tLoc >= BusUnitNo(5).Count - 1 Then
                                tLoc = 0
                            Else
                                tLoc += 1
                            End If
                        End If
                        ' The exchange is always closed here: both flags are cleared and Blocked
                        ' ends False, even after a move pointer resend, so the next pass may
                        ' dequeue again.
                        SendingCommand(5) = False
                        ReplyFromDevice(5) = False
                        Blocked = False
                    End If
                Else
                    ' CmdToDB can be empty here when an earlier pass left ErrFree False and this
                    ' pass dequeued nothing. In that case the pass does nothing.
                    If CmdToDB <> "" Then
                        Dim Data() As String
                        ' Data(1) needs the '|' separator. Without it the index throws, and Catch
                        ' resets the bus state.
                        Data = Split(CmdToDB, "|")
                        DeviceCmd = GetDeviceCommand(5, Data(0))
                        If DeviceCmd <> "" Then
                            ' The command goes out when its unit, read from characters 2 and 3, is
                            ' in use, or when characters 2 to 6 read "001GA". Otherwise nothing is
                            ' sent and the entry is not put back. Or evaluates both sides, so CInt
                            ' must succeed in either case.
                            If CheckDeviceInUsed(5, CInt(Mid(DeviceCmd, 2, 2))) Or Mid(DeviceCmd, 2, 5) = "001GA" Then
                                If DeviceCmd <> "" Then
                                    ' The extra field is passed to the bus buffer after a '|'.
                                    DeviceCmd &= "|" & Data(1)
                                    CurrentSendingDevice(5) = CInt(Mid(DeviceCmd, 2, 2))
                                    ' These substring tests search the whole queued entry, extra
                                    ' field included, and only the first match applies.
                                    If InStr(CmdToDB, "SCS") > 0 Then
                                        UnitNo = Mid(DeviceCmd, 2, 2)
                                        ' Marks the unit as cold-started; the reply branch reads
                                        ' this flag to decide whether tLoc stays on that unit.
                                        DevColdStart(5, UnitNo) = True
                                        'new cold start, set reset previous door status so new door accecpt will insert
                                        'gate transaction
                                        DeviceController(UnitNo + BUS5_UNITNO).PrevDoorStatus = ""
                                    ElseIf InStr(CmdToDB, "CCA") > 0 Or InStr(CmdToDB, "CCD") > 0 Or InStr(CmdToDB, "CAE") > 0 Then
                                        UnitNo = Mid(DeviceCmd, 2, 2)
                                        ' Stores the six characters starting at position 7 of the
                                        ' device command as the unit's current card number.
                                        DevCurrentCardNo(5, UnitNo) = Mid(DeviceCmd, 7, 6)
                                    ElseIf InStr(CmdToDB, "ATX") > 0 Then
                                        MLog.WriteLog(2, "<MProcesses : ProcessCommand5> : Clear Transaction Command was sent to unit " & Mid(DeviceCmd, 2, 2))
                                    End If
                                    ' A command containing "CAG" does not wait for a reply: no
                                    ' flags change and ErrFree stays False, so the next pass may
                                    ' dequeue again at once. Every other command marks an
                                    ' outstanding exchange and sets ErrFree, so later passes go to
                                    ' the reply handling.
                                    If InStr(CmdToDB, "CAG") <= 0 Then
                                        SendingCommand(5) = True
                                        ReplyFromDevice(5) = False
                                        Blocked = True
                                        ErrFree = True
                                    End If
                                    ' VB's And evaluates both operands, so InsertIntoBusBuffer
                                    ' runs for every command. Only a failed non-CAG insert rolls
                                    ' the flags back.
                                    If Not InsertIntoBusBuffer(5, DeviceCmd) And InStr(CmdToDB, "CAG") <= 0 Then
                                        SendingCommand(5) = False
                                        ReplyFromDevice(5) = False
                                        Blocked = False
                                    End If
                                End If
                            End If
                        Else
                            'device not available ---> not exist.
                            SendingCommand(5) = False
                            ' GetDeviceCommand gave nothing for this entry, so the exchange state
                            ' is cleared and the entry is dropped.
                            ReplyFromDevice(5) = False
                            Blocked = False
                        End If
                    End If
                End If
                ' A pass that throws skips this 40 ms pause and starts the next pass at once.
                Thread.Sleep(40)
            Catch ex As Exception
                ' DeviceCmd is not reset per pass, so the log may show the device command from an
                ' earlier pass.
                MLog.WriteLog(2, "<MProcesses : ProcessCommand5> Error : " & ex.Message & " Command : " & DeviceCmd & "|" & CmdToDB)
                SendingCommand(5) = False
                ReplyFromDevice(5) = False
                Blocked = False
                ' Polling restarts at the first unit, while ErrFree and SendCmdCount keep their
                ' values.
                tLoc = 0
            End Try
        End While
    End Sub
    '--------------------------------------------------------------------------------------
    'Process Database Command for Bus 6
    '--------------------------------------------------------------------------------------
    Public Sub ProcessCommand6()
        ' The same dispatch loop as ProcessCommand5, for bus 6, with BUS6_UNITNO added to unit
        ' numbers. Its locals play the same roles.
        Dim CmdToDB As String
        Dim tLoc As Integer
        Dim SendCmdCount As Integer
        Dim ErrFree As Boolean
        Dim Blocked As Boolean
        Dim DeviceCmd As String
        Dim DeviceNo As Integer
        Dim UnitNo As Integer
        SendCmdCount = 0
        CmdToDB = ""
        ErrFree = True
        Blocked = False
        DeviceCmd = ""
        Blocked = False
        tLoc = 0
        ' All per-bus state here is indexed by 6, so this loop does not touch bus 5's flags,
        ' buffers or round-robin indexes. QDeviceCmd is indexed by device number instead.
        CurrentSendingDevice(6) = 1
        While mProcActive
            Try
                CmdToDB = ""
                If BusActivated(6) And Not Blocked Then
                    'check if cmd available and not exceed cmd per board
                    If (HPrioBuffer(6).Count > 0 Or MPrioBuffer(6).Count > 0 Or LPrioBuffer(6).Count > 0) And SendCmdCount < MaxSendCmd Then
                        ' The highest nonempty priority wins. With MaxSendCmd = 2, two unblocked
                        ' passes dequeue and the third resets the count and polls.
                        If HPrioBuffer(6).Count > 0 Then
                            Try
                                Monitor.Enter(HPrioBuffer(6))
                                ' The device number comes from the entry's text at the round-robin
                                ' index, so it must be numeric and the index in range.
                                DeviceNo = HPrioBuffer(6).Item(CurrHPrioDev(6)).ToString
                                If QDeviceCmd(DeviceNo, 1).Count > 0 Then
                                    Try
                                        Monitor.Enter(QDeviceCmd(DeviceNo, 1))
                                        CmdToDB = QDeviceCmd(DeviceNo, 1).Dequeue
                                        ' An emptied queue removes the device from the buffer;
                                        ' otherwise the index advances with wrap-around.
                                        If QDeviceCmd(DeviceNo, 1).Count = 0 Then
                                            'clear the high prio buffer
                                            RemoveUnitQueueBuffer(6, 1)
                                        Else
                                            ' With 2 devices, index 1 wraps to 0.
                                            If CurrHPrioDev(6) < HPrioBuffer(6).Count - 1 Then
                                                CurrHPrioDev(6) += 1
                                            ElseIf CurrHPrioDev(6) >= HPrioBuffer(6).Count - 1 Then
                                                CurrHPrioDev(6) = 0
                                            End If
                                        End If
                                    Finally
                                        Monitor.Exit(QDeviceCmd(DeviceNo, 1))
                                    End Try
                                Else
                                    'remove from hprio buffer since no cmd in the queue 
                                    RemoveUnitQueueBuffer(6, 1)
                                End If
                            Finally
                                Monitor.Exit(HPrioBuffer(6))
                            End Try
                        ElseIf MPrioBuffer(6).Count > 0 Then
                            Try
                                Monitor.Enter(MPrioBuffer(6))
                                DeviceNo = MPrioBuffer(6).Item(CurrMPrioDev(6)).ToString
                                If QDeviceCmd(DeviceNo, 2).Count > 0 Then
                                    Try
                                        Monitor.Enter(QDeviceCmd(DeviceNo, 2))
                                        CmdToDB = QDeviceCmd(DeviceNo, 2).Dequeue
                                        If QDeviceCmd(DeviceNo, 2).Count = 0 Then
                                            RemoveUnitQueueBuffer(6, 2)
                                        Else
                                            If CurrMPrioDev(6) < MPrioBuffer(6).Count - 1 Then
                                                CurrMPrioDev(6) += 1
                                            ElseIf CurrMPrioDev(6) >= MPrioBuffer(6).Count - 1 Then
                                                CurrMPrioDev(6) = 0
                                            End If
                                        End If
                                    Finally
                                        Monitor.Exit(QDeviceCmd(DeviceNo, 2))
                                    End Try
                                Else
                                    'remove from mprio buffer since no cmd in the queue 
                                    RemoveUnitQueueBuffer(6, 2)
                                End If
                            Finally
                                Monitor.Exit(MPrioBuffer(6))
                            End Try
                        ElseIf LPrioBuffer(6).Count > 0 Then
                            Try
                                Monitor.Enter(LPrioBuffer(6))
                                ' Low priority is served only when the high and medium buffers for
                                ' bus 6 are both empty.
                                DeviceNo = LPrioBuffer(6).Item(CurrLPrioDev(6)).ToString
                                If QDeviceCmd(DeviceNo, 3).Count > 0 Then
                                    Try
                                        Monitor.Enter(QDeviceCmd(DeviceNo, 3))
                                        CmdToDB = QDeviceCmd(DeviceNo, 3).Dequeue
                                        If QDeviceCmd(DeviceNo, 3).Count = 0 Then
                                            RemoveUnitQueueBuffer(6, 3)
                                        Else
                                            If CurrLPrioDev(6) < LPrioBuffer(6).Count - 1 Then
                                                CurrLPrioDev(6) += 1
                                            ElseIf CurrLPrioDev(6) >= LPrioBuffer(6).Count - 1 Then
                                                CurrLPrioDev(6) = 0
                                            End If
                                        End If
                                    Finally
                                        Monitor.Exit(QDeviceCmd(DeviceNo, 3))
                                    End Try
                                Else
                                    'remove from lprio buffer since no cmd in the queue 
                                    RemoveUnitQueueBuffer(6, 3)
                                End If
                            Finally
                                Monitor.Exit(LPrioBuffer(6))
                            End Try
                        End If
                        ' A dequeued command switches this loop to the send branch and counts
                        ' towards MaxSendCmd.
                        If CmdToDB <> "" Then
                            ErrFree = False
                            SendCmdCount += 1
                        End If
                    Else
                        ' Nothing to take, or the burst limit was reached, so the count resets and
                        ' this pass polls instead.
                        ErrFree = True
                        SendCmdCount = 0
                    End If
                End If
                If ErrFree Then
                    'no error on the comm buffer command, next do database command
                    If Not SendingCommand(6) And Not ReplyFromDevice(6) Then
                        If BusUnitNo(6).Count > 0 Then
                            ' Polls only in-use units, starting from tLoc.
                            Blocked = CheckDeviceInUsed(6, BusUnitNo(6)(tLoc))
                            If Blocked Then
                                ' BUS6_UNITNO is added to the unit number before conversion and
                                ' padding.
                                DeviceCmd = GetDeviceCommand(6, ConvertUnitNoDecToHex(BusUnitNo(6)(tLoc) + BUS6_UNITNO).PadLeft(2, "0") & PollTransactCmd)
                                If DeviceCmd <> "" Then
                                    CurrentSendingDevice(6) = Mid(DeviceCmd, 2, 2)
                                    SendingCommand(6) = True
                                    ReplyFromDevice(6) = False
                                    Blocked = True
                                    If Not InsertIntoBusBuffer(6, DeviceCmd) Then
                                        SendingCommand(6) = False
                                        ReplyFromDevice(6) = False
                                        Blocked = False
                                    End If
                                Else
                                    Blocked = False
                                    ' Skips a unit with no poll command and wraps at the end of
                                    ' BusUnitNo(6).
                                    If tLoc >= BusUnitNo(6).Count - 1 Then
                                        tLoc = 0
                                    Else
                                        tLoc += 1
                                    End If
                                End If
                            Else
                                Blocked = False
                                If tLoc >= BusUnitNo(6).Count - 1 Then
                                    tLoc = 0
                                Else
                                    tLoc += 1
                                End If
                            End If
                        End If
                    ElseIf SendingCommand(6) And ReplyFromDevice(6) Then
                        'previous transaction exist mean move pointer cmd failed
                        DeviceNo = CurrMPUnitNo(6)
                        'need to check if space previous cmd is move pointer
                        If MovePntCmd(6, DeviceNo) Then
                            ' Resends the move pointer command to CurrMPUnitNo(6) when its flag is
                            ' set.
                            DeviceCmd = GetDeviceCommand(6, ConvertUnitNoDecToHex(DeviceNo + BUS6_UNITNO).PadLeft(2, "0") & MovePointerCmd)
                            If DeviceCmd <> "" Then
                                'command found
                                Blocked = True
                                MovePntCmd(6, DeviceNo) = False
                                If Not InsertIntoBusBuffer(6, DeviceCmd) Then
                                    MovePntCmd(6, DeviceNo) = True
                                End If
                            End If
                        End If
                        ' Only a unit that is not cold-started loses its polling turn here.
                        If Not DevColdStart(6, DeviceNo) Then
                            'unit not cold start, do not send the insert cmd to the
                            'current device but move to other device for command insert
                            If tLoc >= BusUnitNo(6).Count - 1 Then
                                tLoc = 0
                            Else
                                tLoc += 1
                            End If
                        End If
                        ' Both flags are cleared and Blocked ends False, whether or not a resend
                        ' was queued.
                        SendingCommand(6) = False
                        ReplyFromDevice(6) = False
                        Blocked = False
                    End If
                Else
                    ' Skips passes where ErrFree was left False but nothing was dequeued.
                    If CmdToDB <> "" Then
                        Dim Data() As String
                        Data = Split(CmdToDB, "|")
                        DeviceCmd = GetDeviceCommand(6, Data(0))
                        If DeviceCmd <> "" Then
                            ' The send goes ahead for an in-use unit or for the "001GA" form;
                            ' otherwise the entry is discarded.
                            If CheckDeviceInUsed(6, CInt(Mid(DeviceCmd, 2, 2))) Or Mid(DeviceCmd, 2, 5) = "001GA" Then
                                If DeviceCmd <> "" Then
                                    DeviceCmd &= "|" & Data(1)
                                    CurrentSendingDevice(6) = CInt(Mid(DeviceCmd, 2, 2))
                                    If InStr(CmdToDB, "SCS") > 0 Then
                                        UnitNo = Mid(DeviceCmd, 2, 2)
                                        ' A cold start also clears PrevDoorStatus on
                                        ' DeviceController(UnitNo + BUS6_UNITNO).
                                        DevColdStart(6, UnitNo) = True
                                        'new cold start, set reset previous door status so new door accecpt will insert
                                        'gate transaction
                                        DeviceController(UnitNo + BUS6_UNITNO).PrevDoorStatus = ""
                                    ElseIf InStr(CmdToDB, "CCA") > 0 Or InStr(CmdToDB, "CCD") > 0 Or InStr(CmdToDB, "CAE") > 0 Then
                                        UnitNo = Mid(DeviceCmd, 2, 2)
                                        ' Six characters from position 7 become the unit's current
                                        ' card number.
                                        DevCurrentCardNo(6, UnitNo) = Mid(DeviceCmd, 7, 6)
                                    ElseIf InStr(CmdToDB, "ATX") > 0 Then
                                        MLog.WriteLog(2, "<MProcesses : ProcessCommand6> : Clear Transaction Command was sent to unit " & Mid(DeviceCmd, 2, 2))
                                    End If
                                    ' A "CAG" command leaves the flags unchanged and does not
                                    ' block further dequeues.
                                    If InStr(CmdToDB, "CAG") <= 0 Then
                                        SendingCommand(6) = True
                                        ReplyFromDevice(6) = False
                                        Blocked = True
                                        ErrFree = True
                                    End If
                                    ' The insert always runs, but only a failed non-CAG insert
                                    ' undoes the flags set just above.
                                    If Not InsertIntoBusBuffer(6, DeviceCmd) And InStr(CmdToDB, "CAG") <= 0 Then
                                        SendingCommand(6) = False
                                        ReplyFromDevice(6) = False
                                        Blocked = False
                                    End If
                                End If
                            End If
                        Else
                            'device not available ---> not exist.
                            SendingCommand(6) = False
                            ReplyFromDevice(6) = False
                            Blocked = False
                        End If
                    End If
                End If
                ' Keeps each pass at least 40 ms apart unless the pass throws.
                Thread.Sleep(40)
            Catch ex As Exception
                MLog.WriteLog(2, "<MProcesses : ProcessCommand6> Error : " & ex.Message & " Command : " & DeviceCmd & "|" & CmdToDB)
                SendingCommand(6) = False
                ReplyFromDevice(6) = False
                Blocked = False
                ' After an error, polling restarts at the first unit on bus 6.
                tLoc = 0
            End Try
        End While
    End Sub
End Module
