Imports MSWinsockLib
Imports System.Threading
Imports MSSQLLib
Imports KeyLib
Imports System.Net.NetworkInformation
Imports ServerConfig

Imports System.Net.Sockets
Imports TCPLib

Partial Public Class fMSvr2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sends the command at the head of the bus 1 queue without removing it; the head is only
    ''' dropped once it has become Nothing. Returns False when the bus is inactive, the queue is
    ''' empty or a Nothing head was dropped. Returns True otherwise, including when the send threw
    ''' and the error was only counted. IsCommandColdStart is ByRef, so the caller learns whether
    ''' the head command is a cold start.
    ''' </summary>
    Private Function SendCommandBus1(ByRef IsCommandColdStart As Boolean) As Boolean
        ' This default stays the result on every path that does not return False explicitly, the
        ' Catch blocks included.
        SendCommandBus1 = True
        Dim DeviceCommand As String = ""
        Dim DeviceNo As Integer = 0
        Dim Pswd As String = ""
        Dim CommandSplit() As String

        If BusActivated(1) = True And DeviceCommandQBuffer(1).Count > 0 Then
            ' Enter sits outside the Try, so the Finally never calls Exit for a lock that was not
            ' taken. A Return inside the Try still runs the Finally.
            Monitor.Enter(DeviceCommandQBuffer(1)) ' this code will lock the process until Monitor.Exit is called
            Try
                If DeviceCommandQBuffer(1).Item(0) = Nothing Then
                    'remove the previous sent command from buffer
                    DeviceCommandQBuffer(1).RemoveAt(0)
                    Return False ' return without sending any command (this must be done because if we resend polling command, lost of stamp will occured)
                End If
                'reset datareply flag: the datareply flag will only be true for bus1 if there is login request (ie GA command is sent)
                mFDataReply(1) = False
                'reset mftimeout flag
                mFTimeout(1) = False
                ' Entries are "command|password". Field 0 goes on the wire; field 1 is read only
                ' for GA requests.
                CommandSplit = Split(DeviceCommandQBuffer(1).Item(0).ToString, "|")
                DeviceCommand = CommandSplit(0)
                ' CurrentCmd1 keeps the command as queued, before any transmit time is inserted
                ' below.
                CurrentCmd1 = CommandSplit(0)
                '****** "XS" (cold start) is a special case, TimeOut need to be enlarge
                If InStr(DeviceCommand, "XS") > 0 Then
                    IsCommandColdStart = True
                Else
                    IsCommandColdStart = False
                End If
                '****** "AR" has exclamation mark, so the read return string is more than 9 characters ending with CR
                '       "XS" (cold start) is a special case, Timeout need to be enlarge
                If InStr(DeviceCommand, "AR") > 0 Or InStr(DeviceCommand, "XS") > 0 Or InStr(DeviceCommand, "XC") > 0 Then
                    ' On bus 1, AR, XS and XC get the long timeout. Every other command restores
                    ' the configured value, so a long timeout lasts for one command only. InStr
                    ' matches the code anywhere in the string, not only at a fixed position.
                    BusCommSettings(1).PollTimeOut = 20 'Set timeout to a very long period
                Else
                    'ReInitialise Bus1 timeout period (reset from cold start )
                    BusCommSettings(1).PollTimeOut = MSvrCfgParam.Bus1PollTimeout 'Reseting the bus timeout
                End If

                'NOTE: Converting some message both in here amd InsertCommand of FMSVR2 formm, if you change anything here, also need to change the other
                DeviceNo = CInt(Mid(DeviceCommand, 2, 2)) 'get the device no located inside
                ' DeviceNo comes from characters 2 and 3 (Mid is 1-based), e.g. "07" there gives
                ' 7. A non-numeric pair makes CInt throw, and the last Catch counts it. The
                ' logical number is what indexes DeviceController below.
                ConvertPhysicalToLogicalUnitNo(1, DeviceNo, DeviceNo) 'Change DeviceNo into LogicalDoorNo
                '********* Insert time synchronisation point for DAC100 when a GS-time command was transmitted
                If InStr(DeviceCommand, "1DT") > 0 Then 'special case for 1 CU ONLY
                    ' This holds the current date and time; only its time of day is used.
                    Dim tStartToday As DateTime = DateTime.Now 'gets today's start time
                    ' The inserted time is 2 seconds ahead of now, e.g. 09:59:59 gives "100001".
                    ' At 23:59:59 it wraps to "000001" because the date is dropped.
                    Dim tTransmitTime As DateTime = tStartToday.AddSeconds(2)
                    ' "HH" is 24-hour, so the field is always six digits.
                    Dim tTransmitTime_String As String = tTransmitTime.ToString("HHmmss")
                    ' Keeps characters 1 to 13, discards anything after them, then appends the
                    ' time, a checksum and a CR. The checksum covers characters 7 to 13 plus the
                    ' time, 7 + 6 = 13 characters. Changing the prefix length means moving the cut
                    ' at 13 and the checksum range together.
                    DeviceCommand = Mid(DeviceCommand, 1, 13) & tTransmitTime_String & GenerateCheckSum((Mid(DeviceCommand, 7, 7) + tTransmitTime_String)) + vbCr
                End If

                'broadcast the command to all objects associated to all L1_DOOR
                'Special Case: This lines of codes is unique for GA command (First Time Login enquiry). Second enquiry will be handled through ga2second
                'If found that there is GA command in the queue of device, we broadcast it immediately to all online devices
                If InStr(DeviceCommand, "1GA") > 0 Then
                    ' A GA request always goes out on the bus serial link and is also broadcast
                    ' over TCP, whatever the DoorCommType of the addressed device.
                    SendDeviceCommandCOM(1, DeviceCommand)
                    ' A GA entry must carry a password field. Without it, CommandSplit(1) throws
                    ' after the serial send has already gone out, and the last Catch counts the
                    ' error.
                    Pswd = CommandSplit(1)
                    BroadcastCommandTCP(DeviceCommand, Pswd, 1) 'broadcast this command to all device
                    ' Both flags are set only after both sends, so if either send throws they stay
                    ' False from the reset above.
                    mFDataReply(1) = True    'set the datareply=true because a first GA need to be monitored by DAC200
                    mFTimeout(1) = True      'flat to set enter ga2second is drect polling
                    '***** Second enquiry must execute within 5 seconds off first GA string (else there will be error on the server)
                    If CommandSplit.Length = 2 Then
                        'if the gas is a second GA from previous login, send it to ga2second buffer so that it will be sent within 5 seconds.
                        InsertToGA2ndBuffer(DeviceCommand & "|" & CommandSplit(1), 1)
                    End If
                Else
                    ' Type 1 goes over the serial link, and 2 or 3 over TCP. Any other value sends
                    ' nothing while the function still returns True.
                    If DeviceController(DeviceNo).DoorCommType = enuComType.RS232 Then
                        SendDeviceCommandCOM(1, DeviceCommand)
                    ElseIf DeviceController(DeviceNo).DoorCommType = enuComType.TCPIP_CLIENT Or DeviceController(DeviceNo).DoorCommType = enuComType.TCPIP_SERVER Then
                        SendDeviceCommandTCP(DeviceNo, DeviceCommand, 1)
                    End If
                End If
            Catch ex As SynchronizationLockException
                ' All four Catch blocks feed one counter, so mixed failure types add up toward the
                ' same limit of 3.
                SendBusErrCount(1) += 1
                If SendBusErrCount(1) >= 3 Then
                    ' Reset before logging and stopping, so counting starts again from zero after
                    ' each stop.
                    SendBusErrCount(1) = 0
                    ' DeviceCommand may still be empty if the failure came before it was read, or
                    ' may already hold the rewritten clock command.
                    MLog.WriteLog(LogLevel.LOG_ERROR_MSG, "<fMSvr2 : SendCommandBus1> Error : Synchronization Lock : " + ex.Message + "|Command : " + DeviceCommand)
                    MLog.WriteLog(LogLevel.LOG_ERROR_MSG, "<fMSvr2 : SendCommandBus1> Error : " + ex.Source + "|" + ex.StackTrace)
                    Call StopServer()
                End If
            Catch ex As ThreadInterruptedException
                SendBusErrCount(1) += 1
                If SendBusErrCount(1) >= 3 Then
                    SendBusErrCount(1) = 0
                    MLog.WriteLog(LogLevel.LOG_ERROR_MSG, "<fMSvr2 : SendCommandBus1> Error : Thread Interrupted : " + ex.Message + "|Command : " + DeviceCommand)
                    MLog.WriteLog(LogLevel.LOG_ERROR_MSG, "<fMSvr2 : SendCommandBus1> Error : " + ex.Source + "|" + ex.StackTrace)
                    Call StopServer()
                End If
            Catch ex As NullReferenceException
                SendBusErrCount(1) += 1
                If SendBusErrCount(1) >= 3 Then
                    SendBusErrCount(1) = 0
                    MLog.WriteLog(LogLevel.LOG_ERROR_MSG, "<fMSvr2 : SendCommandBus1> Error : Null Reference : " + ex.Message + "|Command : " + DeviceCommand)
                    MLog.WriteLog(LogLevel.LOG_ERROR_MSG, "<fMSvr2 : SendCommandBus1> Error : " + ex.Source + "|" + ex.StackTrace)
                    Call StopServer()
                End If
            Catch ex As Exception
                SendBusErrCount(1) += 1
                If SendBusErrCount(1) >= 3 Then
                    SendBusErrCount(1) = 0
                    MLog.WriteLog(LogLevel.LOG_ERROR_MSG, "<fMSvr2 : SendCommandBus1> Error : " + ex.Message + "|Command : " + DeviceCommand)
                    MLog.WriteLog(LogLevel.LOG_ERROR_MSG, "<fMSvr2 : SendCommandBus1> Error : " + ex.Source + "|" + ex.StackTrace)
                    Call StopServer()
                End If
            Finally
                'must always release the lock
                Monitor.Exit(DeviceCommandQBuffer(1))
            End Try
        Else
            ' Nothing is sent here, and the flags and timeout keep their previous values.
            Return False
        End If
    End Function

    ''' <summary>
    ''' Same flow as SendCommandBus1, for bus 2 with its own queue, flags, CurrentCmd2 and error
    ''' counter. This parameter is ByRef.
    ''' </summary>
    Private Function SendCommandBus2(ByRef IsCommandColdStart As Boolean) As Boolean
        ' Stays the result on every path that does not return False, the Catch blocks included.
        SendCommandBus2 = True
        Dim DeviceCommand As String = ""
        Dim DeviceNo As Integer = 0
        Dim Pswd As String = ""
        Dim CommandSplit() As String

        If BusActivated(2) = True And DeviceCommandQBuffer(2).Count > 0 Then
            ' Enter is outside the Try, so Exit in the Finally only runs for a lock that was
            ' taken.
            Monitor.Enter(DeviceCommandQBuffer(2)) ' this code will lock the process until Monitor.Exit is called
            Try
                If DeviceCommandQBuffer(2).Item(0) = Nothing Then
                    'the command had been sent into the bus, remove the command from the buffer, no matter
                    '... it is failed to reach the door
                    DeviceCommandQBuffer(2).RemoveAt(0)
                    Return False ' return without sending any command
                End If
                'reset datareply flag
                mFDataReply(2) = False
                'reset mftimeout flag
                mFTimeout(2) = False
                ' Entries are "command|password", as on bus 1.
                CommandSplit = Split(DeviceCommandQBuffer(2).Item(0).ToString, "|")
                DeviceCommand = CommandSplit(0)
                CurrentCmd2 = CommandSplit(0)
                '****** "XS" (cold start) is a special case, TimeOut need to be enlarge
                If InStr(DeviceCommand, "XS") > 0 Then
                    IsCommandColdStart = True
                Else
                    IsCommandColdStart = False
                End If
                '****** "AR" has exclamation mark, so the read return string is more than 9 characters ending with CR
                '       "XS" (cold start) is a special case, TimeOut need to be enlarge
                If InStr(DeviceCommand, "AR") > 0 Or InStr(DeviceCommand, "XS") > 0 Then
                    ' On bus 2, only AR and XS get the long timeout. Every other command, XC
                    ' included, restores the configured bus 2 value.
                    BusCommSettings(2).PollTimeOut = 20 'Set timeout to a very long period
                Else
                    'ReInitialise Bus2 timeout period (reset from cold start )
                    BusCommSettings(2).PollTimeOut = MSvrCfgParam.Bus2PollTimeout 'Reseting the bus timeout
                End If

                'NOTE: Converting some message both in here amd InsertCommand of FMSVR2 formm, if you change anything here, also need to change the other
                DeviceNo = CInt(Mid(DeviceCommand, 2, 2)) 'get the device no located inside
                ' DeviceNo comes from characters 2 and 3 and is converted to the logical number
                ' that indexes DeviceController.
                ConvertPhysicalToLogicalUnitNo(2, DeviceNo, DeviceNo) 'Change DeviceNo into LogicalDoorNo
                '********* Insert time synchronisation point for DAC100 when a GS-time command was transmitted
                If InStr(DeviceCommand, "1DT") > 0 Then 'special case for 1 CU ONLY
                    Dim tStartToday As DateTime = DateTime.Now 'gets today's start time
                    Dim tTransmitTime As DateTime = tStartToday.AddSeconds(2)
                    Dim tTransmitTime_String As String = tTransmitTime.ToString("HHmmss")
                    ' Same rewrite as bus 1: the first 13 characters, then HHmmss of now plus 2
                    ' seconds, then a checksum over characters 7 to 13 plus that time, then a CR.
                    DeviceCommand = Mid(DeviceCommand, 1, 13) & tTransmitTime_String & GenerateCheckSum((Mid(DeviceCommand, 7, 7) + tTransmitTime_String)) + vbCr
                End If

                'broadcast the command to all objects associated to all L2_DOOR
                'Special Case: This lines of codes is unique for GA command (First Time Login enquiry). Second enquiry will be handled through ga2second
                'If found that there is GA command in the queue of device, we broadcast it immediately to all online devices
                If InStr(DeviceCommand, "1GA") > 0 Then
                    ' Goes out on serial and over the TCP broadcast regardless of the device's
                    ' DoorCommType. CommandSplit(1) needs a password field.
                    SendDeviceCommandCOM(2, DeviceCommand)
                    Pswd = CommandSplit(1)
                    BroadcastCommandTCP(DeviceCommand, Pswd, 2) 'broadcast this command to all device
                    mFDataReply(2) = True    'set the datareply=true because a first GA need to be monitored by DAC200
                    mFTimeout(2) = True      'flat to set enter ga2second is drect polling
                    '***** Second enquiry must execute within 5 seconds off first GA string (else there will be error on the server)
                    If CommandSplit.Length = 2 Then
                        'if the gas is a second GA from previous login, send it to ga2second buffer so that it will be sent within 5 seconds.
                        InsertToGA2ndBuffer(DeviceCommand & "|" & CommandSplit(1), 2)
                    End If
                Else
                    ' Type 1 is serial, 2 or 3 is TCP, and any other value sends nothing.
                    If DeviceController(DeviceNo).DoorCommType = enuComType.RS232 Then
                        SendDeviceCommandCOM(2, DeviceCommand)
                    ElseIf DeviceController(DeviceNo).DoorCommType = enuComType.TCPIP_CLIENT Or DeviceController(DeviceNo).DoorCommType = enuComType.TCPIP_SERVER Then
                        SendDeviceCommandTCP(DeviceNo, DeviceCommand, 2)
                    End If
                End If
            Catch ex As SynchronizationLockException
                ' One counter for all exception types on bus 2; the third error of any kind stops
                ' the server.
                SendBusErrCount(2) += 1
                If SendBusErrCount(2) >= 3 Then
                    SendBusErrCount(2) = 0
                    MLog.WriteLog(LogLevel.LOG_ERROR_MSG, "<fMSvr2 : SendCommandBus2> Error : Null Reference: " + ex.Message + "|Command : " + DeviceCommand)
                    MLog.WriteLog(LogLevel.LOG_ERROR_MSG, "<fMSvr2 : SendCommandBus2> Error : " + ex.Source + "|" + ex.StackTrace)
                    Call StopServer()
                End If
            Catch ex As ThreadInterruptedException
                SendBusErrCount(2) += 1
                If SendBusErrCount(2) >= 3 Then
                    SendBusErrCount(2) = 0
                    MLog.WriteLog(LogLevel.LOG_ERROR_MSG, "<fMSvr2 : SendCommandBus2> Error : Null Reference: " + ex.Message + "|Command : " + DeviceCommand)
                    MLog.WriteLog(LogLevel.LOG_ERROR_MSG, "<fMSvr2 : SendCommandBus2> Error : " + ex.Source + "|" + ex.StackTrace)
                    Call StopServer()
                End If
            Catch ex As NullReferenceException
                SendBusErrCount(2) += 1
                If SendBusErrCount(2) >= 3 Then
                    SendBusErrCount(2) = 0
                    MLog.WriteLog(LogLevel.LOG_ERROR_MSG, "<fMSvr2 : SendCommandBus2> Error : Null Reference: " + ex.Message + "|Command : " + DeviceCommand)
                    MLog.WriteLog(LogLevel.LOG_ERROR_MSG, "<fMSvr2 : SendCommandBus2> Error : " + ex.Source + "|" + ex.StackTrace)
                    Call StopServer()
                End If
            Catch ex As Exception
                SendBusErrCount(2) += 1
                If SendBusErrCount(2) >= 3 Then
                    SendBusErrCount(2) = 0
                    MLog.WriteLog(LogLevel.LOG_ERROR_MSG, "<fMSvr2 : SendCommandBus2> Error : Null Reference: " + ex.Message + "|Command : " + DeviceCommand)
                    MLog.WriteLog(LogLevel.LOG_ERROR_MSG, "<fMSvr2 : SendCommandBus2> Error : " + ex.Source + "|" + ex.StackTrace)
                    Call StopServer()
                End If
            Finally
                'must always release the lock
                Monitor.Exit(DeviceCommandQBuffer(2))
            End Try
        Else
            ' Bus inactive or queue empty: nothing is sent.
            Return False
        End If
    End Function

    ''' <summary>
    ''' Same flow as SendCommandBus1, for bus 3 with its own queue, flags, CurrentCmd3 and error
    ''' counter. This parameter is ByRef.
    ''' </summary>
    Private Function SendCommandBus3(ByRef IsCommandColdStart As Boolean) As Boolean
        SendCommandBus3 = True
        Dim DeviceCommand As String = ""
        Dim DeviceNo As Integer = 0
        Dim Pswd As String = ""
        Dim CommandSplit() As String

        If BusActivated(3) = True And DeviceCommandQBuffer(3).Count > 0 Then
            ' Enter is outside the Try, so Exit in the Finally only runs for a lock that was
            ' taken.
            Monitor.Enter(DeviceCommandQBuffer(3)) ' this code will lock the process until Monitor.Exit is called
            Try
                If DeviceCommandQBuffer(3).Item(0) = Nothing Then
                    'the command had been sent into the bus, remove the command from the buffer, no matter
                    '... it is failed to reach the door
                    DeviceCommandQBuffer(3).RemoveAt(0)
                    Return False 'return without sending any command
                End If
                'reset datareply flag
                mFDataReply(3) = False
                'reset mftimeout flag
                mFTimeout(3) = False
                CommandSplit = Split(DeviceCommandQBuffer(3).Item(0).ToString, "|")
                DeviceCommand = CommandSplit(0)
                CurrentCmd3 = CommandSplit(0)
                '****** "XS" (cold start) is a special case, TimeOut need to be enlarge
                If InStr(DeviceCommand, "XS") > 0 Then
                    IsCommandColdStart = True
                Else
                    IsCommandColdStart = False
                End If
                '****** "AR" has exclamation mark, so the read return string is more than 9 characters ending with CR
                '       "XS" (cold start) is a special case, TimeOut need to be enlarge
                If InStr(DeviceCommand, "AR") > 0 Or InStr(DeviceCommand, "XS") > 0 Then
                    ' On bus 3, only AR and XS get the long timeout. Every other command restores
                    ' the configured bus 3 value.
                    BusCommSettings(3).PollTimeOut = 20 'Set timeout to a very long period
                Else
                    'ReInitialise Bus3 timeout period (reset from cold start )
                    BusCommSettings(3).PollTimeOut = MSvrCfgParam.Bus3PollTimeout 'Reseting the bus timeout
                End If

                'NOTE: Converting some message both in here amd InsertCommand of FMSVR2 formm, if you change anything here, also need to change the other
                DeviceNo = CInt(Mid(DeviceCommand, 2, 2)) 'get the device no located inside
                ' The logical number from this conversion is what indexes DeviceController below.
                ConvertPhysicalToLogicalUnitNo(3, DeviceNo, DeviceNo) 'Change DeviceNo into LogicalDoorNo
                '********* Insert time synchronisation point for DAC100 when a GS-time command was transmitted
                If InStr(DeviceCommand, "1DT") > 0 Then 'special case for 1 CU ONLY
                    Dim tStartToday As DateTime = DateTime.Now 'gets today's start time
                    Dim tTransmitTime As DateTime = tStartToday.AddSeconds(2)
                    Dim tTransmitTime_String As String = tTransmitTime.ToString("HHmmss")
                    ' The first 13 characters are kept, then the time 2 seconds ahead, the
                    ' checksum over characters 7 to 13 plus that time, and a CR.
                    DeviceCommand = Mid(DeviceCommand, 1, 13) & tTransmitTime_String & GenerateCheckSum((Mid(DeviceCommand, 7, 7) + tTransmitTime_String)) + vbCr
                End If

                'broadcast the command to all objects associated to all L3_DOOR
                'Special Case: This lines of codes is unique for GA command (First Time Login enquiry). Second enquiry will be handled through ga2second
                'If found that there is GA command in the queue of device, we broadcast it immediately to all online devices
                If InStr(DeviceCommand, "1GA") > 0 Then
                    ' Sent on serial and broadcast over TCP regardless of DoorCommType. A missing
                    ' password field throws after this send.
                    SendDeviceCommandCOM(3, DeviceCommand)
                    Pswd = CommandSplit(1)
                    BroadcastCommandTCP(DeviceCommand, Pswd, 3) 'broadcast this command to all device
                    mFDataReply(3) = True    'set the datareply=true because a first GA need to be monitored by DAC200
                    mFTimeout(3) = True      'flat to set enter ga2second is drect polling
                    '***** Second enquiry must execute within 5 seconds off first GA string (else there will be error on the server)
                    If CommandSplit.Length = 2 Then
                        'if the gas is a second GA from previous login, send it to ga2second buffer so that it will be sent within 5 seconds.
                        InsertToGA2ndBuffer(DeviceCommand & "|" & CommandSplit(1), 3)
                    End If
                Else
                    ' Type 1 is serial, 2 or 3 is TCP, and any other value sends nothing.
                    If DeviceController(DeviceNo).DoorCommType = enuComType.RS232 Then
                        SendDeviceCommandCOM(3, DeviceCommand)
                    ElseIf DeviceController(DeviceNo).DoorCommType = enuComType.TCPIP_CLIENT Or DeviceController(DeviceNo).DoorCommType = enuComType.TCPIP_SERVER Then
                        SendDeviceCommandTCP(DeviceNo, DeviceCommand, 3)
                    End If
                End If
            Catch ex As SynchronizationLockException
                ' One counter for all exception types on bus 3; the third error of any kind stops
                ' the server.
                SendBusErrCount(3) += 1
                If SendBusErrCount(3) >= 3 Then
                    SendBusErrCount(3) = 0
                    MLog.WriteLog(LogLevel.LOG_ERROR_MSG, "<fMSvr2 : SendCommandBus3> Error : Null Reference: " + ex.Message + "|Command : " + DeviceCommand)
                    MLog.WriteLog(LogLevel.LOG_ERROR_MSG, "<fMSvr2 : SendCommandBus3> Error : " + ex.Source + "|" + ex.StackTrace)
                    Call StopServer()
                End If
            Catch ex As ThreadInterruptedException
                SendBusErrCount(3) += 1
                If SendBusErrCount(3) >= 3 Then
                    SendBusErrCount(3) = 0
                    MLog.WriteLog(LogLevel.LOG_ERROR_MSG, "<fMSvr2 : SendCommandBus3> Error : Null Reference: " + ex.Message + "|Command : " + DeviceCommand)
                    MLog.WriteLog(LogLevel.LOG_ERROR_MSG, "<fMSvr2 : SendCommandBus3> Error : " + ex.Source + "|" + ex.StackTrace)
                    Call StopServer()
                End If
            Catch ex As NullReferenceException
                SendBusErrCount(3) += 1
                If SendBusErrCount(3) >= 3 Then
                    SendBusErrCount(3) = 0
                    MLog.WriteLog(LogLevel.LOG_ERROR_MSG, "<fMSvr2 : SendCommandBus3> Error : Null Reference: " + ex.Message + "|Command : " + DeviceCommand)
                    MLog.WriteLog(LogLevel.LOG_ERROR_MSG, "<fMSvr2 : SendCommandBus3> Error : " + ex.Source + "|" + ex.StackTrace)
                    Call StopServer()
                End If
            Catch ex As Exception
                SendBusErrCount(3) += 1
                If SendBusErrCount(3) >= 3 Then
                    SendBusErrCount(3) = 0
                    MLog.WriteLog(LogLevel.LOG_ERROR_MSG, "<fMSvr2 : SendCommandBus3> Error : Null Reference: " + ex.Message + "|Command : " + DeviceCommand)
                    MLog.WriteLog(LogLevel.LOG_ERROR_MSG, "<fMSvr2 : SendCommandBus3> Error : " + ex.Source + "|" + ex.StackTrace)
                    Call StopServer()
                End If
            Finally
                'must always release the lock
                Monitor.Exit(DeviceCommandQBuffer(3))
            End Try
        Else
            ' Bus inactive or queue empty: nothing is sent.
            Return False
        End If
    End Function

    ''' <summary>
    ''' Same flow as SendCommandBus1, for bus 4 with its own queue, flags, CurrentCmd4 and error
    ''' counter. This parameter is ByRef.
    ''' </summary>
    Private Function SendCommandBus4(ByRef IsCommandColdStart As Boolean) As Boolean
        SendCommandBus4 = True
        Dim DeviceCommand As String = ""
        Dim DeviceNo As Integer = 0
        Dim Pswd As String = ""
        Dim CommandSplit() As String

        If BusActivated(4) = True And DeviceCommandQBuffer(4).Count > 0 Then
            ' Enter is outside the Try, so Exit in the Finally only runs for a lock that was
            ' taken.
            Monitor.Enter(DeviceCommandQBuffer(4)) ' this code will lock the process until Monitor.Exit is called
            Try
                If DeviceCommandQBuffer(4).Item(0) = Nothing Then
                    'the command had been sent into the bus, remove the command from the buffer, no matter
                    '... it is failed to reach the door
                    DeviceCommandQBuffer(4).RemoveAt(0)
                    Return False ' return without sending any command
                End If
                'reset datareply flag
                mFDataReply(4) = False
                'reset mftimeout flag
                mFTimeout(4) = False
                CommandSplit = Split(DeviceCommandQBuffer(4).Item(0).ToString, "|")
                DeviceCommand = CommandSplit(0)
                CurrentCmd4 = CommandSplit(0)
                '****** "XS" (cold start) is a special case, TimeOut need to be enlarge
                If InStr(DeviceCommand, "XS") > 0 Then
                    IsCommandColdStart = True
                Else
                    IsCommandColdStart = False
                End If
                '****** "AR" has exclamation mark, so the read return string is more than 9 characters ending with CR
                '       "XS" (cold start) is a special case, TimeOut need to be enlarge
                If InStr(DeviceCommand, "AR") > 0 Or InStr(DeviceCommand, "XS") > 0 Then
                    ' On bus 4, only AR and XS get the long timeout. Every other command restores
                    ' the configured bus 4 value.
                    BusCommSettings(4).PollTimeOut = 20 'Set timeout to a very long period
                Else
                    'ReInitialise Bus4 timeout period (reset from cold start )
                    BusCommSettings(4).PollTimeOut = MSvrCfgParam.Bus4PollTimeout 'Reseting the bus timeout
                End If

                'NOTE: Converting some message both in here amd InsertCommand of FMSVR2 formm, if you change anything here, also need to change the other
                DeviceNo = CInt(Mid(DeviceCommand, 2, 2)) 'get the device no located inside
                ' The logical number from this conversion is what indexes DeviceController below.
                ConvertPhysicalToLogicalUnitNo(4, DeviceNo, DeviceNo) 'Change DeviceNo into LogicalDoorNo
                '********* Insert time synchronisation point for DAC100 when a GS-time command was transmitted
                If InStr(DeviceCommand, "1DT") > 0 Then 'special case for 1 CU ONLY
                    ' Now returns the same value as the DateTime.Now used on the other buses.
                    Dim tStartToday As DateTime = Now 'gets today's start time
                    Dim tTransmitTime As DateTime = tStartToday.AddSeconds(2)
                    Dim tTransmitTime_String As String = tTransmitTime.ToString("HHmmss")
                    ' The first 13 characters are kept, then the time 2 seconds ahead, the
                    ' checksum over characters 7 to 13 plus that time, and a CR.
                    DeviceCommand = Mid(DeviceCommand, 1, 13) & tTransmitTime_String & GenerateCheckSum((Mid(DeviceCommand, 7, 7) + tTransmitTime_String)) + vbCr
                End If

                'broadcast the command to all objects associated to all L4_DOOR
                'Special Case: This lines of codes is unique for GA command (First Time Login enquiry). Second enquiry will be handled through ga2second
                'If found that there is GA command in the queue of device, we broadcast it immediately to all online devices
                If InStr(DeviceCommand, "1GA") > 0 Then
                    ' Sent on serial and broadcast over TCP regardless of DoorCommType. A missing
                    ' password field throws after this send.
                    SendDeviceCommandCOM(4, DeviceCommand)
                    Pswd = CommandSplit(1)
                    BroadcastCommandTCP(DeviceCommand, Pswd, 4) 'broadcast this command to all device
                    mFDataReply(4) = True    'set the datareply=true because a first GA need to be monitored by DAC200
                    mFTimeout(4) = True      'flat to set enter ga2second is drect polling
                    '***** Second enquiry must execute within 5 seconds off first GA string (else there will be error on the server)
                    If CommandSplit.Length = 2 Then
                        'if the gas is a second GA from previous login, send it to ga2second buffer so that it will be sent within 5 seconds.
                        InsertToGA2ndBuffer(DeviceCommand & "|" & CommandSplit(1), 4)
                    End If
                Else
                    ' Type 1 is serial, 2 or 3 is TCP, and any other value sends nothing.
                    If DeviceController(DeviceNo).DoorCommType = enuComType.RS232 Then
                        SendDeviceCommandCOM(4, DeviceCommand)
                    ElseIf DeviceController(DeviceNo).DoorCommType = enuComType.TCPIP_CLIENT Or DeviceController(DeviceNo).DoorCommType = enuComType.TCPIP_SERVER Then
                        SendDeviceCommandTCP(DeviceNo, DeviceCommand, 4)
                    End If
                End If
            Catch ex As SynchronizationLockException
                ' One counter for all exception types on bus 4; the third error of any kind stops
                ' the server.
                SendBusErrCount(4) += 1
                If SendBusErrCount(4) >= 3 Then
                    SendBusErrCount(4) = 0
                    MLog.WriteLog(LogLevel.LOG_ERROR_MSG, "<fMSvr2 : SendCommandBus4> Error : Null Reference: " + ex.Message + "|Command : " + DeviceCommand)
                    MLog.WriteLog(LogLevel.LOG_ERROR_MSG, "<fMSvr2 : SendCommandBus4> Error : " + ex.Source + "|" + ex.StackTrace)
                    Call StopServer()
                End If
            Catch ex As ThreadInterruptedException
                SendBusErrCount(4) += 1
                If SendBusErrCount(4) >= 3 Then
                    SendBusErrCount(4) = 0
                    MLog.WriteLog(LogLevel.LOG_ERROR_MSG, "<fMSvr2 : SendCommandBus4> Error : Null Reference: " + ex.Message + "|Command : " + DeviceCommand)
                    MLog.WriteLog(LogLevel.LOG_ERROR_MSG, "<fMSvr2 : SendCommandBus4> Error : " + ex.Source + "|" + ex.StackTrace)
                    Call StopServer()
                End If
            Catch ex As NullReferenceException
                SendBusErrCount(4) += 1
                If SendBusErrCount(4) >= 3 Then
                    SendBusErrCount(4) = 0
                    MLog.WriteLog(LogLevel.LOG_ERROR_MSG, "<fMSvr2 : SendCommandBus4> Error : Null Reference: " + ex.Message + "|Command : " + DeviceCommand)
                    MLog.WriteLog(LogLevel.LOG_ERROR_MSG, "<fMSvr2 : SendCommandBus4> Error : " + ex.Source + "|" + ex.StackTrace)
                    Call StopServer()
                End If
            Catch ex As Exception
                SendBusErrCount(4) += 1
                If SendBusErrCount(4) >= 3 Then
                    SendBusErrCount(4) = 0
                    MLog.WriteLog(LogLevel.LOG_ERROR_MSG, "<fMSvr2 : SendCommandBus4> Error : Null Reference: " + ex.Message + "|Command : " + DeviceCommand)
                    MLog.WriteLog(LogLevel.LOG_ERROR_MSG, "<fMSvr2 : SendCommandBus4> Error : " + ex.Source + "|" + ex.StackTrace)
                    Call StopServer()
                End If
            Finally
                'must always release the lock
                Monitor.Exit(DeviceCommandQBuffer(4))
            End Try
        Else
            ' Bus inactive or queue empty: nothing is sent.
            Return False
        End If
    End Function

End Class
