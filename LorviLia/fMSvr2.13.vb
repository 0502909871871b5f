' Sends the command at the head of each of the per-bus command queues for buses 5 to 8 over serial
' or TCP, and runs the timer that watches for a card command file. Each SendCommandBusN does the
' same work for its own bus index. It locks that bus's queue and reads the head entry without
' removing it, unless the entry is empty. It then sets the cold-start flag and poll timeout,
' rebuilds a date/time command with a fresh time and checksum, and either broadcasts a GA command
' or routes the command by the door's comm type. Each bus index has its own mFDataReply,
' mFTimeout, SendBusErrCount and BusCommSettings entries, and these methods update them. The card
' command timer is switched off before a file is read, and two helpers let any thread switch it on
' or off.
Imports System.Threading
Imports IOB500Lib

Partial Public Class fMSvr2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sends the command at the head of the bus 5 queue. Returns False when the bus is inactive,
    ''' the queue is empty or an empty head entry was dropped. A failed send and an unknown comm
    ''' type return True. IsCommandColdStart is ByRef, so the caller learns whether the head
    ''' command is a cold start.
    ''' </summary>
    Private Function SendCommandBus5(ByRef IsCommandColdStart As Boolean) As Boolean
        Dim cmd As String
        Dim AssignedDoorNo As Integer
        Dim DeviceCommGAtail As String

        Dim arrStr() As String
        Dim TimeNow As DateTime
        Dim TimeThen As DateTime
        Dim strTimeThen As String

        ' Only the inactive-bus or empty-queue branch below sets this to False; a caught exception
        ' leaves it True.
        Dim Success As Boolean = True

        cmd = ""
        AssignedDoorNo = 0
        DeviceCommGAtail = ""

        ' VB's And evaluates both sides, so DeviceCommandQBuffer(5) must exist even when bus 5 is
        ' not activated, or the Count read throws outside the Try.
        If (BusActivated(5)) And (DeviceCommandQBuffer(5).Count > 0) Then

            ' The lock is taken on the queue list itself and held through the whole send, so other
            ' code locking the same list waits until the command is out.
            SyncLock DeviceCommandQBuffer(5)
                Try

                    ' An empty head entry is removed and nothing is sent. Exit Function releases
                    ' the SyncLock and returns False, as the return value is never set.
                    If DeviceCommandQBuffer(5)(0) = Nothing Then
                        DeviceCommandQBuffer(5).RemoveAt(0)
                        Exit Function
                    End If

                    ' Both flags are cleared before anything is sent, so only the GA branch below
                    ' leaves them True; a routed RS232 or TCP send leaves both False.
                    mFDataReply(5) = False
                    mFTimeout(5) = False
                    ' Each queue entry is "command|tail". arrStr(0) is the wire command and
                    ' arrStr(1) is used only by GA commands. The head stays in the queue, because
                    ' this method only removes an empty head.
                    arrStr = Split(DeviceCommandQBuffer(5)(0).ToString, "|")
                    cmd = arrStr(0)
                    ' CurrentCmd5 gets the command as queued, before any 1DT rewrite below changes
                    ' cmd.
                    CurrentCmd5 = arrStr(0)

                    ' The match is a substring test anywhere in the command, not at a fixed
                    ' position, and the flag reaches the caller through the ByRef parameter.
                    If InStr(cmd, "XS") > 0 Then
                        IsCommandColdStart = True
                    Else
                        IsCommandColdStart = False
                    End If

                    ' AR and XS commands get a fixed PollTimeOut of 20. Every other command
                    ' restores the configured bus 5 value, so the fixed value lasts only until the
                    ' next non-AR/XS command.
                    If InStr(cmd, "AR") > 0 Or InStr(cmd, "XS") > 0 Then
                        BusCommSettings(5).PollTimeOut = 20
                    Else
                        BusCommSettings(5).PollTimeOut = MSvrCfgParam.Bus5PollTimeout
                    End If

                    ' Characters 2-3 of the command hold the unit number, so a command starting
                    ' "@05" gives 5. Non-numeric characters there make CInt throw, which is
                    ' counted in the catches below.
                    AssignedDoorNo = CInt(Mid$(cmd, 2, 2))
                    ' The same variable is passed as both the physical and the logical unit
                    ' number, and whatever it holds afterwards indexes DeviceController below.
                    ConvertPhysicalToLogicalUnitNo(5, AssignedDoorNo, AssignedDoorNo)
                    ' A 1DT command keeps its first 13 characters and drops the rest. It then gets
                    ' the time two seconds from now as HHmmss, a checksum over characters 7-13
                    ' plus that time, and a carriage return.
                    If InStr(cmd, "1DT") > 0 Then
                        TimeNow = Now
                        ' Now is local time, so at 23:59:59 the added two seconds give "000001",
                        ' and the date is not part of the string.
                        TimeThen = TimeNow.AddSeconds(2)
                        strTimeThen = TimeThen.ToString("HHmmss")
                        ' For example, at 10:20:30 strTimeThen is "102032", and GenerateCheckSum
                        ' receives the 7 characters from position 7 followed by "102032", 13
                        ' characters in all.
                        cmd = Mid$(cmd, 1, 13) & strTimeThen & GenerateCheckSum(Mid$(cmd, 7, 7) & strTimeThen) & vbCr
                    End If

                    ' This test runs on cmd after any 1DT rewrite, so a command containing both
                    ' markers is sent in its rebuilt form.
                    If InStr(cmd, "1GA") > 0 Then
                        ' A GA command goes out on the bus 5 serial port whatever the door's comm
                        ' type is, and is then sent to the bus 5 TCP clients with its tail.
                        SendDeviceCommandCOM(5, cmd)                       'if GA command then send command to Bus 5
                        ' A GA entry with no "|" has no arrStr(1), so this line throws and the
                        ' send counts as an error, although the serial send above has already gone
                        ' out.
                        DeviceCommGAtail = arrStr(1)                       'Write EO /OTHER GA command tail
                        BroadcastCommandTCP(cmd, DeviceCommGAtail, 5)      'Send command to Bus 5 TCP clients

                        ' These flags are set only after both GA sends return; if either send
                        ' throws, they stay False.
                        mFDataReply(5) = True
                        mFTimeout(5) = True 'set timeout
                        ' Only an entry that split into exactly two parts is stored again in the
                        ' second GA buffer, rebuilt as "command|tail" from the possibly rewritten
                        ' cmd.
                        If arrStr.Length = 2 Then InsertToGA2ndBuffer(cmd & "|" & arrStr(1), 5)
                    Else
                        ' A unit whose comm type is neither RS232 nor one of the two TCP types
                        ' gets nothing sent, and nothing here marks that case.
                        If DeviceController(AssignedDoorNo).DoorCommType = enuComType.RS232 Then
                            SendDeviceCommandCOM(5, cmd)
                        ElseIf DeviceController(AssignedDoorNo).DoorCommType = enuComType.TCPIP_CLIENT Or _
                               DeviceController(AssignedDoorNo).DoorCommType = enuComType.TCPIP_SERVER Then

                            SendDeviceCommandTCP(AssignedDoorNo, cmd, 5)
                        End If
                    End If
                Catch ex As System.Threading.SynchronizationLockException
                    ' Each of the four catches does the same thing. SendBusErrCount(5) is never
                    ' reset by a successful send here, so the third caught failure since the last
                    ' reset stops the server, not only three in a row.
                    SendBusErrCount(5) += 1
                    If SendBusErrCount(5) >= 3 Then
                        ' The counter is cleared before logging and StopServer, so a later restart
                        ' starts counting from zero.
                        SendBusErrCount(5) = 0
                        MLog.WriteLog(2, "<fMSvr2 : SendCommandBus5> Error : Null Reference: " & ex.Message & "|Command : " & cmd)
                        MLog.WriteLog(2, "<fMSvr2 : SendCommandBus5> Error : " & ex.Source & "|" & ex.StackTrace)
                        ' StopServer runs while the bus 5 queue lock is still held.
                        StopServer()
                    End If
                Catch ex As System.Threading.ThreadInterruptedException
                    SendBusErrCount(5) += 1
                    If SendBusErrCount(5) >= 3 Then
                        SendBusErrCount(5) = 0
                        MLog.WriteLog(2, "<fMSvr2 : SendCommandBus5> Error : Null Reference: " & ex.Message & "|Command : " & cmd)
                        MLog.WriteLog(2, "<fMSvr2 : SendCommandBus5> Error : " & ex.Source & "|" & ex.StackTrace)
                        StopServer()
                    End If
                Catch ex As System.NullReferenceException
                    SendBusErrCount(5) += 1
                    If SendBusErrCount(5) >= 3 Then
                        SendBusErrCount(5) = 0
                        MLog.WriteLog(2, "<fMSvr2 : SendCommandBus5> Error : Null Reference: " & ex.Message & "|Command : " & cmd)
                        MLog.WriteLog(2, "<fMSvr2 : SendCommandBus5> Error : " & ex.Source & "|" & ex.StackTrace)
                        StopServer()
                    End If
                Catch ex As Exception
                    SendBusErrCount(5) += 1
                    If SendBusErrCount(5) >= 3 Then
                        SendBusErrCount(5) = 0
                        MLog.WriteLog(2, "<fMSvr2 : SendCommandBus5> Error : Null Reference: " & ex.Message & "|Command : " & cmd)
                        MLog.WriteLog(2, "<fMSvr2 : SendCommandBus5> Error : " & ex.Source & "|" & ex.StackTrace)
                        StopServer()
                    End If
                End Try

            End SyncLock
        Else
            ' The bus is inactive or the queue is empty, so nothing is read or changed, and the
            ' ByRef cold-start flag keeps the caller's value.
            Success = False
        End If

        Return Success
    End Function

    ''' <summary>
    ''' Works like SendCommandBus5 but for index 6, with CurrentCmd6 and Bus6PollTimeout. It returns
    ''' False only for an inactive bus, an empty queue or a dropped empty head.
    ''' </summary>
    Private Function SendCommandBus6(ByRef IsCommandColdStart As Boolean) As Boolean
        Dim cmd As String
        Dim AssignedDoorNo As Integer
        Dim DeviceCommGAtail As String

        Dim arrStr() As String
        Dim TimeNow As DateTime
        Dim TimeThen As DateTime
        Dim strTimeThen As String

        Dim Success As Boolean = True

        cmd = ""
        AssignedDoorNo = 0
        DeviceCommGAtail = ""

        ' And evaluates both sides here too, so the bus 6 queue must exist even when the bus is
        ' off.
        If (BusActivated(6)) And (DeviceCommandQBuffer(6).Count > 0) Then

            SyncLock DeviceCommandQBuffer(6)
                Try

                    ' An empty head entry is removed, and the early exit releases the lock and
                    ' returns False because the return value was never assigned.
                    If DeviceCommandQBuffer(6)(0) = Nothing Then
                        DeviceCommandQBuffer(6).RemoveAt(0)
                        Exit Function
                    End If

                    mFDataReply(6) = False
                    mFTimeout(6) = False
                    arrStr = Split(DeviceCommandQBuffer(6)(0).ToString, "|")
                    cmd = arrStr(0)
                    CurrentCmd6 = arrStr(0)

                    If InStr(cmd, "XS") > 0 Then
                        IsCommandColdStart = True
                    Else
                        IsCommandColdStart = False
                    End If
                    If InStr(cmd, "AR") > 0 Or InStr(cmd, "XS") > 0 Then
                        BusCommSettings(6).PollTimeOut = 20
                    Else
                        BusCommSettings(6).PollTimeOut = MSvrCfgParam.Bus6PollTimeout
                    End If

                    ' Characters 2-3 give the unit number here as well, for example "@12" gives
                    ' 12, before it is mapped for bus 6.
                    AssignedDoorNo = CInt(Mid$(cmd, 2, 2))
                    ConvertPhysicalToLogicalUnitNo(6, AssignedDoorNo, AssignedDoorNo)
                    If InStr(cmd, "1DT") > 0 Then
                        TimeNow = Now
                        TimeThen = TimeNow.AddSeconds(2)
                        strTimeThen = TimeThen.ToString("HHmmss")
                        ' The same 1DT rewrite applies: 13 kept characters, HHmmss two seconds
                        ' ahead, a checksum over characters 7-13 plus the time, and CR.
                        cmd = Mid$(cmd, 1, 13) & strTimeThen & GenerateCheckSum(Mid$(cmd, 7, 7) & strTimeThen) & vbCr
                    End If


                    If InStr(cmd, "1GA") > 0 Then
                        SendDeviceCommandCOM(6, cmd)                       'if GA command then send command to Bus 6
                        DeviceCommGAtail = arrStr(1)                       'Write EO /OTHER GA command tail
                        BroadcastCommandTCP(cmd, DeviceCommGAtail, 6)      'Send command to Bus 6 TCP clients
                        mFDataReply(6) = True
                        mFTimeout(6) = True 'set timeout

                        ' The second GA buffer is keyed by bus 6 and gets the entry only when it
                        ' split into exactly two parts.
                        If arrStr.Length = 2 Then InsertToGA2ndBuffer(cmd & "|" & arrStr(1), 6)

                    Else
                        If DeviceController(AssignedDoorNo).DoorCommType = enuComType.RS232 Then
                            SendDeviceCommandCOM(6, cmd)
                        ElseIf DeviceController(AssignedDoorNo).DoorCommType = enuComType.TCPIP_CLIENT Or _
                               DeviceController(AssignedDoorNo).DoorCommType = enuComType.TCPIP_SERVER Then

                            SendDeviceCommandTCP(AssignedDoorNo, cmd, 6)
                        End If
                    End If
                Catch ex As System.Threading.SynchronizationLockException
                    ' This counter belongs to bus 6 alone. Errors on other buses do not add to it,
                    ' and the third catch since the last reset stops the whole server.
                    SendBusErrCount(6) += 1
                    If SendBusErrCount(6) >= 3 Then
                        SendBusErrCount(6) = 0
                        MLog.WriteLog(2, "<fMSvr2 : SendCommandBus6> Error : Null Reference: " & ex.Message & "|Command : " & cmd)
                        MLog.WriteLog(2, "<fMSvr2 : SendCommandBus6> Error : " & ex.Source & "|" & ex.StackTrace)
                        StopServer()
                    End If
                Catch ex As System.Threading.ThreadInterruptedException
                    SendBusErrCount(6) += 1
                    If SendBusErrCount(6) >= 3 Then
                        SendBusErrCount(6) = 0
                        MLog.WriteLog(2, "<fMSvr2 : SendCommandBus6> Error : Null Reference: " & ex.Message & "|Command : " & cmd)
                        MLog.WriteLog(2, "<fMSvr2 : SendCommandBus6> Error : " & ex.Source & "|" & ex.StackTrace)
                        StopServer()
                    End If
                Catch ex As System.NullReferenceException
                    SendBusErrCount(6) += 1
                    If SendBusErrCount(6) >= 3 Then
                        SendBusErrCount(6) = 0
                        MLog.WriteLog(2, "<fMSvr2 : SendCommandBus6> Error : Null Reference: " & ex.Message & "|Command : " & cmd)
                        MLog.WriteLog(2, "<fMSvr2 : SendCommandBus6> Error : " & ex.Source & "|" & ex.StackTrace)
                        StopServer()
                    End If
                Catch ex As Exception
                    SendBusErrCount(6) += 1
                    If SendBusErrCount(6) >= 3 Then
                        SendBusErrCount(6) = 0
                        MLog.WriteLog(2, "<fMSvr2 : SendCommandBus6> Error : Null Reference: " & ex.Message & "|Command : " & cmd)
                        MLog.WriteLog(2, "<fMSvr2 : SendCommandBus6> Error : " & ex.Source & "|" & ex.StackTrace)
                        StopServer()
                    End If
                End Try

            End SyncLock
        Else
            Success = False
        End If

        Return Success
    End Function

    ''' <summary>
    ''' Works like SendCommandBus5 but for index 7, with CurrentCmd7 and Bus7PollTimeout.
    ''' </summary>
    Private Function SendCommandBus7(ByRef IsCommandColdStart As Boolean) As Boolean
        Dim cmd As String
        Dim AssignedDoorNo As Integer
        Dim DeviceCommGAtail As String

        Dim arrStr() As String
        Dim TimeNow As DateTime
        Dim TimeThen As DateTime
        Dim strTimeThen As String

        Dim Success As Boolean = True

        cmd = ""
        AssignedDoorNo = 0
        DeviceCommGAtail = ""

        If (BusActivated(7)) And (DeviceCommandQBuffer(7).Count > 0) Then

            SyncLock DeviceCommandQBuffer(7)
                Try

                    ' An empty head entry is removed without sending, and the function returns
                    ' False from inside the lock.
                    If DeviceCommandQBuffer(7)(0) = Nothing Then
                        DeviceCommandQBuffer(7).RemoveAt(0)
                        Exit Function
                    End If

                    mFDataReply(7) = False
                    mFTimeout(7) = False
                    arrStr = Split(DeviceCommandQBuffer(7)(0).ToString, "|")
                    cmd = arrStr(0)
                    CurrentCmd7 = arrStr(0)

                    If InStr(cmd, "XS") > 0 Then
                        IsCommandColdStart = True
                    Else
                        IsCommandColdStart = False
                    End If

                    ' The poll timeout is set before the unit number is parsed, so an AR or XS
                    ' command whose number fails CInt still leaves PollTimeOut at 20.
                    If InStr(cmd, "AR") > 0 Or InStr(cmd, "XS") > 0 Then
                        BusCommSettings(7).PollTimeOut = 20
                    Else
                        BusCommSettings(7).PollTimeOut = MSvrCfgParam.Bus7PollTimeout
                    End If

                    AssignedDoorNo = CInt(Mid$(cmd, 2, 2))
                    ConvertPhysicalToLogicalUnitNo(7, AssignedDoorNo, AssignedDoorNo)
                    If InStr(cmd, "1DT") > 0 Then
                        TimeNow = Now
                        TimeThen = TimeNow.AddSeconds(2)
                        strTimeThen = TimeThen.ToString("HHmmss")
                        cmd = Mid$(cmd, 1, 13) & strTimeThen & GenerateCheckSum(Mid$(cmd, 7, 7) & strTimeThen) & vbCr
                    End If


                    If InStr(cmd, "1GA") > 0 Then
                        SendDeviceCommandCOM(7, cmd)                       'if GA command then send command to Bus 7
                        DeviceCommGAtail = arrStr(1)                       'Write EO /OTHER GA command tail
                        BroadcastCommandTCP(cmd, DeviceCommGAtail, 7)      'Send command to Bus 7 TCP clients
                        mFDataReply(7) = True
                        mFTimeout(7) = True 'set timeout

                        ' As on the other buses, the GA entry is stored again only when it split
                        ' into exactly two parts.
                        If arrStr.Length = 2 Then InsertToGA2ndBuffer(cmd & "|" & arrStr(1), 7)
                    Else

                        If DeviceController(AssignedDoorNo).DoorCommType = enuComType.RS232 Then
                            SendDeviceCommandCOM(7, cmd)
                        ElseIf DeviceController(AssignedDoorNo).DoorCommType = enuComType.TCPIP_CLIENT Or _
                               DeviceController(AssignedDoorNo).DoorCommType = enuComType.TCPIP_SERVER Then

                            SendDeviceCommandTCP(AssignedDoorNo, cmd, 7)
                        End If
                    End If
                Catch ex As System.Threading.SynchronizationLockException
                    ' This uses the same per-bus counting as the other buses: the third caught
                    ' failure since the last reset logs the error and stops the server.
                    SendBusErrCount(7) += 1
                    If SendBusErrCount(7) >= 3 Then
                        SendBusErrCount(7) = 0
                        MLog.WriteLog(2, "<fMSvr2 : SendCommandBus7> Error : Null Reference: " & ex.Message & "|Command : " & cmd)
                        MLog.WriteLog(2, "<fMSvr2 : SendCommandBus7> Error : " & ex.Source & "|" & ex.StackTrace)
                        StopServer()
                    End If
                Catch ex As System.Threading.ThreadInterruptedException
                    SendBusErrCount(7) += 1
                    If SendBusErrCount(7) >= 3 Then
                        SendBusErrCount(7) = 0
                        MLog.WriteLog(2, "<fMSvr2 : SendCommandBus7> Error : Null Reference: " & ex.Message & "|Command : " & cmd)
                        MLog.WriteLog(2, "<fMSvr2 : SendCommandBus7> Error : " & ex.Source & "|" & ex.StackTrace)
                        StopServer()
                    End If
                Catch ex As System.NullReferenceException
                    SendBusErrCount(7) += 1
                    If SendBusErrCount(7) >= 3 Then
                        SendBusErrCount(7) = 0
                        MLog.WriteLog(2, "<fMSvr2 : SendCommandBus7> Error : Null Reference: " & ex.Message & "|Command : " & cmd)
                        MLog.WriteLog(2, "<fMSvr2 : SendCommandBus7> Error : " & ex.Source & "|" & ex.StackTrace)
                        StopServer()
                    End If
                Catch ex As Exception
                    SendBusErrCount(7) += 1
                    If SendBusErrCount(7) >= 3 Then
                        SendBusErrCount(7) = 0
                        MLog.WriteLog(2, "<fMSvr2 : SendCommandBus7> Error : Null Reference: " & ex.Message & "|Command : " & cmd)
                        MLog.WriteLog(2, "<fMSvr2 : SendCommandBus7> Error : " & ex.Source & "|" & ex.StackTrace)
                        StopServer()
                    End If
                End Try

            End SyncLock
        Else
            Success = False
        End If
        ' The function returns True after any send attempt that reached the lock and had a
        ' non-empty head, whether or not an exception was caught.
        Return Success
    End Function

    ''' <summary>
    ''' Works like SendCommandBus5 but for index 8, with CurrentCmd8 and Bus8PollTimeout.
    ''' </summary>
    Private Function SendCommandBus8(ByRef IsCommandColdStart As Boolean) As Boolean
        Dim cmd As String
        Dim AssignedDoorNo As Integer
        Dim DeviceCommGAtail As String

        Dim arrStr() As String
        Dim TimeNow As DateTime
        Dim TimeThen As DateTime
        Dim strTimeThen As String

        Dim Success As Boolean = True

        cmd = ""
        AssignedDoorNo = 0
        DeviceCommGAtail = ""

        If (BusActivated(8)) And (DeviceCommandQBuffer(8).Count > 0) Then

            SyncLock DeviceCommandQBuffer(8)
                Try

                    ' An empty head entry is removed, and the early exit returns False without
                    ' touching the reply or timeout flags.
                    If DeviceCommandQBuffer(8)(0) = Nothing Then
                        DeviceCommandQBuffer(8).RemoveAt(0)
                        Exit Function
                    End If

                    mFDataReply(8) = False
                    mFTimeout(8) = False
                    arrStr = Split(DeviceCommandQBuffer(8)(0).ToString, "|")
                    cmd = arrStr(0)
                    CurrentCmd8 = arrStr(0)

                    If InStr(cmd, "XS") > 0 Then
                        IsCommandColdStart = True
                    Else
                        IsCommandColdStart = False
                    End If

                    If InStr(cmd, "AR") > 0 Or InStr(cmd, "XS") > 0 Then
                        BusCommSettings(8).PollTimeOut = 20
                    Else
                        BusCommSettings(8).PollTimeOut = MSvrCfgParam.Bus8PollTimeout
                    End If

                    ' If characters 2-3 are not numeric, the cold-start flag and poll timeout have
                    ' already been set, but nothing is sent.
                    AssignedDoorNo = CInt(Mid$(cmd, 2, 2))
                    ConvertPhysicalToLogicalUnitNo(8, AssignedDoorNo, AssignedDoorNo)
                    If InStr(cmd, "1DT") > 0 Then
                        TimeNow = Now
                        TimeThen = TimeNow.AddSeconds(2)
                        strTimeThen = TimeThen.ToString("HHmmss")
                        cmd = Mid$(cmd, 1, 13) & strTimeThen & GenerateCheckSum(Mid$(cmd, 7, 7) & strTimeThen) & vbCr
                    End If


                    ' Any 1DT rewrite has already changed cmd, so the GA broadcast and the second
                    ' GA buffer both get the rebuilt command.
                    If InStr(cmd, "1GA") > 0 Then
                        SendDeviceCommandCOM(8, cmd)                       'if GA command then send command to Bus 8
                        DeviceCommGAtail = arrStr(1)                       'Write EO /OTHER GA command tail
                        BroadcastCommandTCP(cmd, DeviceCommGAtail, 8)      'Send command to Bus 8 TCP clients
                        mFDataReply(8) = True
                        mFTimeout(8) = True 'set timeout

                        If arrStr.Length = 2 Then InsertToGA2ndBuffer(cmd & "|" & arrStr(1), 8)
                    Else
                        If DeviceController(AssignedDoorNo).DoorCommType = enuComType.RS232 Then
                            SendDeviceCommandCOM(8, cmd)
                        ElseIf DeviceController(AssignedDoorNo).DoorCommType = enuComType.TCPIP_CLIENT Or _
                               DeviceController(AssignedDoorNo).DoorCommType = enuComType.TCPIP_SERVER Then

                            SendDeviceCommandTCP(AssignedDoorNo, cmd, 8)
                        End If
                    End If
                Catch ex As System.Threading.SynchronizationLockException
                    ' Each exception type has its own catch but they all update SendBusErrCount(8)
                    ' the same way, so the catch order changes nothing.
                    SendBusErrCount(8) += 1
                    If SendBusErrCount(8) >= 3 Then
                        SendBusErrCount(8) = 0
                        MLog.WriteLog(2, "<fMSvr2 : SendCommandBus8> Error : Null Reference: " & ex.Message & "|Command : " & cmd)
                        MLog.WriteLog(2, "<fMSvr2 : SendCommandBus8> Error : " & ex.Source & "|" & ex.StackTrace)
                        StopServer()
                    End If
                Catch ex As System.Threading.ThreadInterruptedException
                    SendBusErrCount(8) += 1
                    If SendBusErrCount(8) >= 3 Then
                        SendBusErrCount(8) = 0
                        MLog.WriteLog(2, "<fMSvr2 : SendCommandBus8> Error : Null Reference: " & ex.Message & "|Command : " & cmd)
                        MLog.WriteLog(2, "<fMSvr2 : SendCommandBus8> Error : " & ex.Source & "|" & ex.StackTrace)
                        StopServer()
                    End If
                Catch ex As System.NullReferenceException
                    SendBusErrCount(8) += 1
                    If SendBusErrCount(8) >= 3 Then
                        SendBusErrCount(8) = 0
                        MLog.WriteLog(2, "<fMSvr2 : SendCommandBus8> Error : Null Reference: " & ex.Message & "|Command : " & cmd)
                        MLog.WriteLog(2, "<fMSvr2 : SendCommandBus8> Error : " & ex.Source & "|" & ex.StackTrace)
                        StopServer()
                    End If
                Catch ex As Exception
                    SendBusErrCount(8) += 1
                    If SendBusErrCount(8) >= 3 Then
                        SendBusErrCount(8) = 0
                        MLog.WriteLog(2, "<fMSvr2 : SendCommandBus8> Error : Null Reference: " & ex.Message & "|Command : " & cmd)
                        MLog.WriteLog(2, "<fMSvr2 : SendCommandBus8> Error : " & ex.Source & "|" & ex.StackTrace)
                        StopServer()
                    End If
                End Try

            End SyncLock
        Else
            ' This is the only path that returns False without touching the queue, so the caller
            ' can tell "nothing to send" from "sent or failed".
            Success = False
        End If

        Return Success
    End Function

    ''' <summary>
    ''' Polls for the card command file. The timer is switched off before the file is read so that
    ''' later ticks do not start a second read of the same file while the first is running.
    ''' </summary>
    Private Sub tmrEnCardCommand_Tick(sender As System.Object, e As System.EventArgs) Handles tmrEnCardCommand.Tick
        Dim CardCmdFullPath As String
        ' The path is built by joining the configured folder and file name with a backslash, so
        ' the folder setting must not end in one.
        CardCmdFullPath = MSvrCfgParam.PathSaveCardCommand & "\" & MSvrCfgParam.CardCommandFilename


        Try
            If My.Computer.FileSystem.FileExists(CardCmdFullPath) = True Then
                ' If ReadCardCommandFromFile throws, the timer stays off, because nothing in this
                ' handler turns it back on; ReenableCardCmdTimer is the only shown way to turn it
                ' on again.
                tmrEnCardCommand.Enabled = False
                ReadCardCommandFromFile(CardCmdFullPath)
            End If

        Catch ex As Exception
            ' Errors go to the card command log in the same configured folder at level 2, not to
            ' the main server log.
            MLog.WriteCardCommandLog(MSvrCfgParam.PathSaveCardCommand, 2, "<Card Command Timer>" & ex.Message)

        End Try
    End Sub

    ''' <summary>
    ''' Turns the card command timer back on from any thread. A WinForms timer belongs to the form's
    ''' thread, so calls from other threads are marshalled there.
    ''' </summary>
    Private Sub ReenableCardCmdTimer()
        If Me.InvokeRequired Then
            Dim d As New DelegateReenableCardCmdTmr(AddressOf ReenableCardCmdTimer)
            ' BeginInvoke queues the call and returns at once, so the timer is not yet enabled
            ' when a caller from another thread gets control back. The queued call runs this same
            ' method on the form's thread and takes the Else branch.
            Me.BeginInvoke(d)
        Else
            tmrEnCardCommand.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Turns the card command timer off from any thread, marshalling the call to the form's thread
    ''' the same way ReenableCardCmdTimer does.
    ''' </summary>
    Private Sub StopCardCmdTimer()
        If Me.InvokeRequired Then
            ' Because BeginInvoke does not wait, a tick already queued on the form's thread can
            ' still run before this stop takes effect.
            Dim d As New DelegateStopCardCmdTmr(AddressOf StopCardCmdTimer)
            Me.BeginInvoke(d)
        Else
            tmrEnCardCommand.Enabled = False
        End If
    End Sub


End Class
