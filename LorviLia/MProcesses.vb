' Runs one command loop per field bus while mProcActive is true. Each loop alternates between
' sending queued commands and polling the bus's units in turn. On each pass it takes at most one
' command from the bus's high, medium or low priority list, serving units round robin within a
' level, and sends it; if none is pending, it sends the poll string to the unit at its cursor.
' SendingCommand and ReplyFromDevice form a handshake: the loop sets the first on a send, waits
' until the second also reads true, then clears both and moves on. Strings go out through
' InsertIntoBusBuffer, and a failed insert rolls the flags back so the send is tried again.
Imports System.Threading
Imports System.IO

Partial Module MProcesses

    Public ThPollBus1, ThPollBus2, ThPollBus3, ThPollBus4, ThPollBus5, ThPollBus6, ThPollBus7, ThPollBus8 As Thread
    Public ThProcCmd1, ThProcCmd2, ThProcCmd3, ThProcCmd4, ThProcCmd5, ThProcCmd6, ThProcCmd7, ThProcCmd8 As Thread

    Private ThProcFileTrans As Thread

    Public IsDBConnected As Boolean

    Private Const PollTransactCmd As String = "ATP"
    Private Const MovePointerCmd As String = "APM"

    ''' <summary>
    ''' Caps how many queued commands a bus loop takes back to back. With 5, five dequeues raise
    ''' NoOfCmdSent to 5. The next pass fails the &lt; 5 test, resets the count to 0 and sets
    ''' NewTransFound, so a poll can go out before queued commands resume.
    ''' </summary>
    Private MaxSendCmd As Integer = 5

    ''' <summary>
    ''' Arrays declared (MMaxBus) hold indices 0 to 8 and are indexed by bus number 1 to 8. Arrays
    ''' declared (MMaxBus, 16) are indexed by bus and unit, with unit 0 to 16.
    ''' </summary>
    Public PollSendCmd(MMaxBus) As Boolean
    ''' <summary>
    ''' Set per bus and unit to ask for a move-pointer command. The loop sends it only after a
    ''' reply, for the unit held in CurrMPUnitNo, and clears it once the command is queued.
    ''' </summary>
    Public MovePntCmd(MMaxBus, 16) As Boolean
    ''' <summary>
    ''' Set when a command containing SCS goes to a unit. While it is true for the unit in
    ''' CurrMPUnitNo, the poll cursor does not advance after a reply. Nothing in these loops clears
    ''' it.
    ''' </summary>
    Public DevColdStart(MMaxBus, 16) As Boolean
    ''' <summary>
    ''' Holds characters 7 to 12 of the device string last sent to the unit with a CCA, CCD or CAE
    ''' command.
    ''' </summary>
    Public DevCurrentCardNo(MMaxBus, 16) As String
    ''' <summary>
    ''' Together with ReplyFromDevice this decides the loop's step. Both false means it may poll.
    ''' This true with the reply false means it must wait. Both true means it may finish the
    ''' exchange.
    ''' </summary>
    Public SendingCommand(MMaxBus) As Boolean
    Public ReplyFromDevice(MMaxBus) As Boolean
    Private Corrupted(MMaxBus) As Integer
    ''' <summary>
    ''' Read as the unit number, converted from String to Integer, whose MovePntCmd and DevColdStart
    ''' entries are checked after a reply.
    ''' </summary>
    Private CurrMPUnitNo(MMaxBus) As String

    Public bPerformRestoreTransFromFile As Boolean

    Private strmReader As StreamReader
    Private strmWriter As StreamWriter
    Private strmFile As FileStream

    Private strmAttdTransReader As StreamReader
    Private strmAttdTransWriter As StreamWriter
    Private strmAttdTransFile As FileStream

    ''' <summary>
    ''' Drives bus 1 until mProcActive turns false. The poll cursor CurrBusUnit and the local flags
    ''' belong to this thread, while the module-level flag arrays are shared. The local PollSendCmd
    ''' hides the module array of the same name inside this method.
    ''' </summary>
    Public Sub ProcessCommand1()

        Dim DevStr, s() As String
        Dim CurrBusUnit As Integer
        Dim QUnitNo As Integer
        Dim MPUnitNo As Integer
        Dim PollSendCmd As Boolean
        Dim SendTrans As Boolean
        Dim NewTransFound As Boolean
        Dim CmdBuff As String
        Dim NoOfCmdSent As Integer

        NoOfCmdSent = 0
        CmdBuff = ""
        NewTransFound = True
        SendTrans = False
        DevStr = ""
        PollSendCmd = False
        CurrBusUnit = 0
        ' CurrentSendingDevice starts at unit 1. Later it takes characters 2 and 3 of each string
        ' sent.
        CurrentSendingDevice(1) = 1

        While mProcActive
           Try
                CmdBuff = ""
                ' Queued commands are taken only when no sent string is outstanding. PollSendCmd
                ' stays true from a send until the reply is handled or the insert fails.
                If BusActivated(1) And Not PollSendCmd Then

                    ' A pass dequeues at most one command, and the NoOfCmdSent test forces a poll
                    ' pass after MaxSendCmd commands in a row.
                    If (HPrioBuffer(1).Count > 0 Or MPrioBuffer(1).Count > 0 Or LPrioBuffer(1).Count > 0) And NoOfCmdSent < MaxSendCmd Then

                        ' High priority is served first. Medium is served only when the high list
                        ' is empty, and low only when both are empty.
                        If HPrioBuffer(1).Count > 0 Then
                            SyncLock HPrioBuffer(1)
                                ' The priority list holds unit numbers, and the cursor
                                ' CurrHPrioDev picks which unit is served. The String result
                                ' converts to Integer only because strict typing is off.
                                QUnitNo = HPrioBuffer(1).Item(CurrHPrioDev(1)).ToString
                                If QDeviceCmd(QUnitNo, 1).Count > 0 Then
                                    SyncLock QDeviceCmd(QUnitNo, 1)
                                        CmdBuff = QDeviceCmd(QUnitNo, 1).Dequeue
                                        ' When the unit's queue empties, RemoveUnitQueueBuffer is
                                        ' called with the bus and the priority level instead of
                                        ' advancing the cursor.
                                        If QDeviceCmd(QUnitNo, 1).Count = 0 Then
                                            Call RemoveUnitQueueBuffer(1, 1)
                                        Else
                                            ' Otherwise the cursor moves to the next unit, so
                                            ' units share the level round robin; with three units
                                            ' it goes 0, 1, 2, 0.
                                            If CurrHPrioDev(1) < HPrioBuffer(1).Count - 1 Then
                                                CurrHPrioDev(1) += 1
                                            ElseIf CurrHPrioDev(1) >= HPrioBuffer(1).Count - 1 Then
                                                CurrHPrioDev(1) = 0
                                            End If
                                        End If
                                    End SyncLock
                                Else
                                    ' A listed unit whose queue is already empty is also passed to
                                    ' RemoveUnitQueueBuffer, and CmdBuff stays empty for this
                                    ' pass.
                                    Call RemoveUnitQueueBuffer(1, 1)
                                End If
                            End SyncLock
                        ElseIf MPrioBuffer(1).Count > 0 Then
                            SyncLock MPrioBuffer(1)
                                QUnitNo = MPrioBuffer(1).Item(CurrMPrioDev(1)).ToString
                                If QDeviceCmd(QUnitNo, 2).Count > 0 Then
                                    SyncLock QDeviceCmd(QUnitNo, 2)
                                        CmdBuff = QDeviceCmd(QUnitNo, 2).Dequeue
                                        If QDeviceCmd(QUnitNo, 2).Count = 0 Then
                                            Call RemoveUnitQueueBuffer(1, 2)
                                        Else
                                            If CurrMPrioDev(1) < MPrioBuffer(1).Count - 1 Then
                                                CurrMPrioDev(1) += 1
                                            ElseIf CurrMPrioDev(1) >= MPrioBuffer(1).Count - 1 Then
                                                CurrMPrioDev(1) = 0
                                            End If
                                        End If
                                    End SyncLock
                                Else
                                    Call RemoveUnitQueueBuffer(1, 2)
                                End If
                            End SyncLock
                        ElseIf LPrioBuffer(1).Count > 0 Then
                            SyncLock LPrioBuffer(1)
                                QUnitNo = LPrioBuffer(1).Item(CurrLPrioDev(1)).ToString
                                If QDeviceCmd(QUnitNo, 3).Count > 0 Then
                                    SyncLock QDeviceCmd(QUnitNo, 3)
                                        CmdBuff = QDeviceCmd(QUnitNo, 3).Dequeue
                                        If QDeviceCmd(QUnitNo, 3).Count = 0 Then
                                            Call RemoveUnitQueueBuffer(1, 3)
                                        Else
                                            If CurrLPrioDev(1) < LPrioBuffer(1).Count - 1 Then
                                                CurrLPrioDev(1) += 1
                                            ElseIf CurrLPrioDev(1) >= LPrioBuffer(1).Count - 1 Then
                                                CurrLPrioDev(1) = 0
                                            End If
                                        End If
                                    End SyncLock
                                Else
                                    Call RemoveUnitQueueBuffer(1, 3)
                                End If
                            End SyncLock
                        End If

                        ' A dequeued command clears NewTransFound, which sends the pass to the
                        ' send branch below instead of the poll branch.
                        If CmdBuff <> "" Then
                            NewTransFound = False
                            NoOfCmdSent += 1
                        End If

                    Else
                        ' With no queued work, or with the MaxSendCmd limit reached, the counter
                        ' restarts and the pass falls through to polling.
                        NewTransFound = True
                        NoOfCmdSent = 0
                    End If
                End If

                If NewTransFound Then
                    ' Both flags false means the bus is idle, so the unit at CurrBusUnit can be polled.
                    ' Sending true with reply false means a reply is still awaited, so neither
                    ' branch runs and the loop waits.
                    If Not SendingCommand(1) And Not ReplyFromDevice(1) Then
                        If BusUnitNo(1).Count > 0 Then
                            If CheckDeviceInUsed(1, BusUnitNo(1).Item(CurrBusUnit)) Then
                                ' The poll string is the converted unit number, padded to two
                                ' characters, followed by ATP. A one-character result such as 5
                                ' becomes 05ATP before it goes to GetDeviceCommand.
                                DevStr = GetDeviceCommand(1, ConvertUnitNoDecToHex(BusUnitNo(1).Item(CurrBusUnit)).PadLeft(2, "0") & PollTransactCmd)
                                If DevStr <> "" Then
                                    ' Characters 2 and 3 of the device string are taken as the
                                    ' addressed unit number.
                                    CurrentSendingDevice(1) = Mid(DevStr, 2, 2)
                                    SendingCommand(1) = True
                                    ReplyFromDevice(1) = False
                                    PollSendCmd = True
                                    ' If the bus buffer rejects the poll, the flags are cleared
                                    ' and CurrBusUnit is left alone, so the same unit is polled again
                                    ' on the next pass.
                                    If Not InsertIntoBusBuffer(1, DevStr) Then
                                        SendingCommand(1) = False
                                        ReplyFromDevice(1) = False
                                        PollSendCmd = False
                                    End If
                                Else
                                    PollSendCmd = False
                                    ' Units that are not in use, or have no command string, are
                                    ' skipped. CurrBusUnit wraps to 0 after the last unit on the bus.
                                    If CurrBusUnit >= BusUnitNo(1).Count - 1 Then
                                        CurrBusUnit = 0
                                    Else
                                        CurrBusUnit += 1
                                    End If
                                End If
                            Else 'Else of If CheckDeviceInUsed(1, BusUnitNo(1).Item(CurrBusUnit)) Then
                                PollSendCmd = False
                                If CurrBusUnit >= BusUnitNo(1).Count - 1 Then
                                    CurrBusUnit = 0
                                Else
                                    CurrBusUnit += 1
                                End If
                            End If
                        End If
                    ElseIf SendingCommand(1) And ReplyFromDevice(1) Then
                        ' A reply has arrived. Any pending move-pointer command is sent without
                        ' waiting for another reply, since SendingCommand is not set for it.
                        MPUnitNo = CurrMPUnitNo(1)
                        If MovePntCmd(1, MPUnitNo) Then
                            DevStr = GetDeviceCommand(1, ConvertUnitNoDecToHex(MPUnitNo).PadLeft(2, "0") & MovePointerCmd)
                            If DevStr <> "" Then
                                PollSendCmd = True
                                ' The flag is cleared before the insert, so the move-pointer
                                ' command is queued once per request. A failed insert sets it
                                ' again.
                                MovePntCmd(1, MPUnitNo) = False
                                If Not InsertIntoBusBuffer(1, DevStr) Then
                                    MovePntCmd(1, MPUnitNo) = True
                                End If
                            End If
                        End If
                        ' While a cold start is flagged for the unit, CurrBusUnit is not advanced, so
                        ' the same unit is polled again.
                        If Not DevColdStart(1, MPUnitNo) Then
                            If CurrBusUnit >= BusUnitNo(1).Count - 1 Then
                                CurrBusUnit = 0
                            Else
                                CurrBusUnit += 1
                            End If
                        End If
                        ' Clearing both flags returns the bus to idle, so the next pass may
                        ' dequeue or poll again.
                        SendingCommand(1) = False
                        ReplyFromDevice(1) = False
                        PollSendCmd = False
                    End If
                Else
                    If CmdBuff <> "" Then
                        ' Queued entries have the form command|extra. s(0) becomes the device
                        ' string, and s(1) is appended after a |. An entry with no | makes s(1)
                        ' raise, which the Catch handles.
                        s = Split(CmdBuff, "|")
                        DevStr = GetDeviceCommand(1, s(0))
                        If DevStr <> "" Then
                            ' The string goes out if the addressed unit is in use, or if
                            ' characters 2 to 6 equal 001GA.
                            If CheckDeviceInUsed(1, Mid(DevStr, 2, 2)) Or Mid(DevStr, 2, 5) = "001GA" Then
                                If DevStr <> "" Then

                                    DevStr = DevStr & "|" & s(1)

                                    CurrentSendingDevice(1) = Mid(DevStr, 2, 2)
                                    ' Each command code has its own side effect. SCS flags a cold
                                    ' start and clears the unit's PrevDoorStatus. CCA, CCD and CAE
                                    ' store the card field, and ATX is logged.
                                    If InStr(CmdBuff, "SCS") > 0 Then
                                        Dim UnitNo As Integer
                                        UnitNo = Mid(DevStr, 2, 2)
                                        DevColdStart(1, UnitNo) = True
                                        DeviceController(UnitNo).PrevDoorStatus = ""
                                    ElseIf InStr(CmdBuff, "CCA") > 0 Or InStr(CmdBuff, "CCD") > 0 Or InStr(CmdBuff, "CAE") > 0 Then
                                        Dim UnitNo As Integer
                                        UnitNo = Mid(DevStr, 2, 2)
                                        DevCurrentCardNo(1, UnitNo) = Mid(DevStr, 7, 6)
                                    ElseIf InStr(CmdBuff, "ATX") > 0 Then
                                        Call MLog.WriteLog(2, "<MProcesses : ProcessCommand1> : Clear Transaction Command was sent to unit " & Mid(DevStr, 2, 2))
                                    End If

                                    ' Commands containing CAG skip the handshake. The flags stay
                                    ' clear and NewTransFound stays false, so the next pass can
                                    ' take another queued command at once. Other commands set
                                    ' NewTransFound so later passes wait for the reply.
                                    If InStr(CmdBuff, "CAG") <= 0 Then
                                        SendingCommand(1) = True
                                        ReplyFromDevice(1) = False
                                        PollSendCmd = True
                                        NewTransFound = True
                                    End If

                                    ' VB's And evaluates both sides, so InsertIntoBusBuffer is
                                    ' always called. Only non-CAG sends roll back on a failed
                                    ' insert, and a CAG command whose insert fails is not
                                    ' requeued.
                                    If Not InsertIntoBusBuffer(1, DevStr) And InStr(CmdBuff, "CAG") <= 0 Then
                                        SendingCommand(1) = False
                                        ReplyFromDevice(1) = False
                                        PollSendCmd = False
                                    End If

                                End If
                            End If

                        Else
                            ' With no device string for the command, the flags are cleared so the
                            ' next pass moves on.
                            SendingCommand(1) = False
                            ReplyFromDevice(1) = False
                            PollSendCmd = False
                        End If

                    End If
                End If
                ' The 40 ms pause paces the loop, so a reply is noticed at most once per pass.
                Thread.Sleep(40)
           Catch ex As Exception
                ' The log shows both the device string and the queued entry as they stood when the
                ' exception was raised.
                Call MLog.WriteLog(2, "<MProcesses : ProcessCommand1> Error : " & ex.Message & " Command : " & DevStr & "|" & CmdBuff)
                SendingCommand(1) = False
                ReplyFromDevice(1) = False
                PollSendCmd = False
                ' After any exception, the flags are cleared and polling restarts at the first
                ' unit. The Sleep is skipped, so the next pass starts at once.
                CurrBusUnit = 0
            End Try
        End While
    End Sub

    ''' <summary>
    ''' Runs the same loop as ProcessCommand1 for bus 2, with its own locals and the bus-2 entries
    ''' of the shared arrays.
    ''' </summary>
    Public Sub ProcessCommand2()
        Dim s() As String
        Dim DevStr As String
        Dim CmdBuff As String
        Dim CurrBusUnit As Integer
        Dim QUnitNo As Integer
        Dim MPUnitNo As Integer
        Dim PollSendCmd As Boolean
        Dim SendTrans As Boolean
        Dim NewTransFound As Boolean
        Dim NoOfCmdSent As Integer

        NoOfCmdSent = 0
        CmdBuff = ""
        NewTransFound = True
        SendTrans = False
        DevStr = ""
        PollSendCmd = False
        CurrBusUnit = 0
        CurrentSendingDevice(2) = 1

        While mProcActive
            Try
                CmdBuff = ""
                If BusActivated(2) And Not PollSendCmd Then

                    If (HPrioBuffer(2).Count > 0 Or MPrioBuffer(2).Count > 0 Or LPrioBuffer(2).Count > 0) And NoOfCmdSent < MaxSendCmd Then
                        If HPrioBuffer(2).Count > 0 Then
                            SyncLock HPrioBuffer(2)
                                QUnitNo = HPrioBuffer(2).Item(CurrHPrioDev(2)).ToString
                                If QDeviceCmd(QUnitNo, 1).Count > 0 Then
                                    SyncLock QDeviceCmd(QUnitNo, 1)
                                        CmdBuff = QDeviceCmd(QUnitNo, 1).Dequeue
                                        If QDeviceCmd(QUnitNo, 1).Count = 0 Then
                                            Call RemoveUnitQueueBuffer(2, 1)
                                        Else
                                            If CurrHPrioDev(2) < HPrioBuffer(2).Count - 1 Then
                                                CurrHPrioDev(2) += 1
                                            ElseIf CurrHPrioDev(2) >= HPrioBuffer(2).Count - 1 Then
                                                CurrHPrioDev(2) = 0
                                            End If
                                        End If
                                    End SyncLock
                                Else
                                    Call RemoveUnitQueueBuffer(2, 1)
                                End If
                            End SyncLock
                        ElseIf MPrioBuffer(2).Count > 0 Then
                            SyncLock MPrioBuffer(2)
                                QUnitNo = MPrioBuffer(2).Item(CurrMPrioDev(2)).ToString
                                If QDeviceCmd(QUnitNo, 2).Count > 0 Then
                                    SyncLock QDeviceCmd(QUnitNo, 2)
                                        CmdBuff = QDeviceCmd(QUnitNo, 2).Dequeue
                                        If QDeviceCmd(QUnitNo, 2).Count = 0 Then
                                            Call RemoveUnitQueueBuffer(2, 2)
                                        Else
                                            If CurrMPrioDev(2) < MPrioBuffer(2).Count - 1 Then
                                                CurrMPrioDev(2) += 1
                                            ElseIf CurrMPrioDev(2) >= MPrioBuffer(2).Count - 1 Then
                                                CurrMPrioDev(2) = 0
                                            End If
                                        End If
                                    End SyncLock
                                Else
                                    Call RemoveUnitQueueBuffer(2, 2)
                                End If
                            End SyncLock
                        ElseIf LPrioBuffer(2).Count > 0 Then
                            SyncLock LPrioBuffer(2)
                                QUnitNo = LPrioBuffer(2).Item(CurrLPrioDev(2)).ToString
                                If QDeviceCmd(QUnitNo, 3).Count > 0 Then
                                    SyncLock QDeviceCmd(QUnitNo, 3)
                                        CmdBuff = QDeviceCmd(QUnitNo, 3).Dequeue
                                        If QDeviceCmd(QUnitNo, 3).Count = 0 Then
                                            Call RemoveUnitQueueBuffer(2, 3)
                                        Else
                                            If CurrLPrioDev(2) < LPrioBuffer(2).Count - 1 Then
                                                CurrLPrioDev(2) += 1
                                            ElseIf CurrLPrioDev(2) >= LPrioBuffer(2).Count - 1 Then
                                                CurrLPrioDev(2) = 0
                                            End If
                                        End If
                                    End SyncLock
                                Else
                                    Call RemoveUnitQueueBuffer(2, 3)
                                End If
                            End SyncLock
                        End If

                        If CmdBuff <> "" Then
                            NewTransFound = False
                            NoOfCmdSent += 1
                        End If

                    Else
                        NewTransFound = True
                        NoOfCmdSent = 0
                    End If
                End If

                If NewTransFound Then
                    If Not SendingCommand(2) And Not ReplyFromDevice(2) Then
                        If BusUnitNo(2).Count > 0 Then
                            If CheckDeviceInUsed(2, BusUnitNo(2).Item(CurrBusUnit)) Then
                                ' BUS2_UNITNO is added to the bus-local unit number before
                                ' conversion, so bus-2 units are addressed by the offset number.
                                ' BusUnitNo and the flag arrays still use the local number.
                                DevStr = GetDeviceCommand(2, ConvertUnitNoDecToHex(BusUnitNo(2).Item(CurrBusUnit) + BUS2_UNITNO).PadLeft(2, "0") & PollTransactCmd)
                                If DevStr <> "" Then
                                    CurrentSendingDevice(2) = Mid(DevStr, 2, 2)
                                    SendingCommand(2) = True
                                    ReplyFromDevice(2) = False
                                    PollSendCmd = True
                                    If Not InsertIntoBusBuffer(2, DevStr) Then
                                        SendingCommand(2) = False
                                        ReplyFromDevice(2) = False
                                        PollSendCmd = False
                                    End If
                                Else
                                    PollSendCmd = False
                                    If CurrBusUnit >= BusUnitNo(2).Count - 1 Then
                                        CurrBusUnit = 0
                                    Else
                                        CurrBusUnit += 1
                                    End If
                                End If
                            Else 'Else of If CheckDeviceInUsed(2, BusUnitNo(2).Item(CurrBusUnit)) Then
                                PollSendCmd = False
                                If CurrBusUnit >= BusUnitNo(2).Count - 1 Then
                                    CurrBusUnit = 0
                                Else
                                    CurrBusUnit += 1
                                End If
                            End If
                        End If
                    ElseIf SendingCommand(2) And ReplyFromDevice(2) Then
                        MPUnitNo = CurrMPUnitNo(2)
                        If MovePntCmd(2, MPUnitNo) Then
                            ' The move-pointer string also uses the offset number, while
                            ' MovePntCmd stays indexed by the bus-local number.
                            DevStr = GetDeviceCommand(2, ConvertUnitNoDecToHex(MPUnitNo + BUS2_UNITNO).PadLeft(2, "0") & MovePointerCmd)
                            If DevStr <> "" Then
                                PollSendCmd = True
                                MovePntCmd(2, MPUnitNo) = False
                                If Not InsertIntoBusBuffer(2, DevStr) Then
                                    MovePntCmd(2, MPUnitNo) = True
                                End If
                            End If
                        End If
                        ' A flagged cold start keeps CurrBusUnit on the same unit, as on bus 1.
                        If Not DevColdStart(2, MPUnitNo) Then
                            If CurrBusUnit >= BusUnitNo(2).Count - 1 Then
                                CurrBusUnit = 0
                            Else
                                CurrBusUnit += 1
                            End If
                        End If
                        SendingCommand(2) = False
                        ReplyFromDevice(2) = False
                        PollSendCmd = False
                    End If
                Else
                    If CmdBuff <> "" Then
                        s = Split(CmdBuff, "|")
                        DevStr = GetDeviceCommand(2, s(0))
                        If DevStr <> "" Then
                            If CheckDeviceInUsed(2, Mid(DevStr, 2, 2)) Or Mid(DevStr, 2, 5) = "001GA" Then
                                If DevStr <> "" Then
                                    DevStr = DevStr & "|" & s(1)

                                    CurrentSendingDevice(2) = Mid(DevStr, 2, 2)

                                    If InStr(CmdBuff, "SCS") > 0 Then
                                        Dim UnitNo As Integer
                                        UnitNo = Mid(DevStr, 2, 2)
                                        DevColdStart(2, UnitNo) = True
                                        ' DeviceController is indexed by the number plus
                                        ' BUS2_UNITNO. DevColdStart and DevCurrentCardNo use the
                                        ' number read from the device string.
                                        DeviceController(UnitNo + BUS2_UNITNO).PrevDoorStatus = ""
                                    ElseIf InStr(CmdBuff, "CCA") > 0 Or InStr(CmdBuff, "CCD") > 0 Or InStr(CmdBuff, "CAE") > 0 Then
                                        Dim UnitNo As Integer
                                        UnitNo = Mid(DevStr, 2, 2)
                                        DevCurrentCardNo(2, UnitNo) = Mid(DevStr, 7, 6)
                                    ElseIf InStr(CmdBuff, "ATX") > 0 Then
                                        Call MLog.WriteLog(2, "<MProcesses : ProcessCommand2> : Clear Transaction Command was sent to unit " & Mid(DevStr, 2, 2))
                                    End If

                                    ' CAG commands skip the handshake here, as on bus 1.
                                    If InStr(CmdBuff, "CAG") <= 0 Then
                                        SendingCommand(2) = True
                                        ReplyFromDevice(2) = False
                                        PollSendCmd = True
                                        NewTransFound = True
                                    End If

                                    If Not InsertIntoBusBuffer(2, DevStr) And InStr(CmdBuff, "CAG") <= 0 Then
                                        SendingCommand(2) = False
                                        ReplyFromDevice(2) = False
                                        PollSendCmd = False
                                    End If

                                End If
                            End If
                        Else
                            SendingCommand(2) = False
                            ReplyFromDevice(2) = False
                            PollSendCmd = False
                        End If

                    End If
                End If
                Thread.Sleep(40)
            Catch ex As Exception
                ' The device string appears twice in this log line, followed by the queued entry.
                Call MLog.WriteLog(2, "<MProcesses : ProcessCommand2> Error : " & ex.Message & " Command : " & DevStr & " Command : " & DevStr & "|" & CmdBuff)
                SendingCommand(2) = False
                ReplyFromDevice(2) = False
                PollSendCmd = False
                ' As on bus 1, an exception resets the flags and the cursor and skips the pause.
                CurrBusUnit = 0
            End Try
        End While

    End Sub
End Module
