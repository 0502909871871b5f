Option Strict Off
Option Explicit On

Imports MTCPClient
Imports System.Threading
Imports LorviLia.MSvr2

Partial Public Class fMSvr2
	Inherits System.Windows.Forms.Form

	'General Flags

	'Terminal Server

    'POLLING MECH VARIABLE

	''' <summary>
	''' Watchdog for the buses. Each tick counts one cycle per activated bus, and on the third
	''' counted cycle it forces that bus's polling loop to move on.
	''' </summary>
	Private Sub tmrBusPollCounter_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrBusPollCounter.Tick
		'*** CARE SHOULD BE TAKEN IN CONSIDERING THE PURPOSE OF THIS TIMER WOULD BE FOR OVERALL STATUS OF MONITORING, BUT NOT EACH DEVICE; DEVICE STATUS WOULD BE
		'MONITORED BY EACH DEVICE'S OWN ACTIVITY COUNTER

		Dim i As Integer
		Dim hasActiveDevice As Boolean

		' Each bus is wrapped in its own Try, so an error on one bus still lets the other buses be
		' checked on this tick.
		For i = 1 To MMaxBus
			Try
				If BusActivated(i) = True Then
					BusPollCounter(i) = BusPollCounter(i) + 1 	'Add 1 to the polling cycle counter for the bus
					If BusPollCounter(i) >= 3 Then		'If the process click more than once without a proper response
						'*** Finding an active device in the bus ***
						hasActiveDevice = False
						' The counter is cleared before the device scan, so the next forced
						' restart needs another three ticks.
						BusPollCounter(i) = 0
						For Counter As Integer = 1 To 16
							' Each bus owns 16 consecutive controller slots; for example bus 2,
							' unit 1 maps to slot 1 + (2 - 1) * 16 = 17.
							If DeviceController(Counter + ((i - 1) * 16)).DoorActive = True Then
								DisplayMsgStatus(i, "Polling Error : Not Responding")
								ResetPollFlag(i)		'Reset the polling flags to continue polling
								' Setting the reply flag sends the bus's polling loop into its
								' reply branch, which drops the head command and returns to
								' sending.
								mFDataReply(i) = True
								hasActiveDevice = True
								MLog.WriteLog(2, "<fMSvr2 : tmrBusPollCounter Tick> : Bus " & i & " polling restarted")
								' One active door is enough to restart the bus, so the scan stops
								' at the first one.
								Exit For
							End If
						Next
						If Not hasActiveDevice Then
							DisplayMsgStatus(i, "No active devices for Bus " & i)
						End If
					End If
				End If
			Catch exc As Exception
				MLog.WriteLog(2, "<fMSvr2 : tmrBusPollCounter Tick> Error : " & exc.Message)
			End Try
		Next
	End Sub

	''' <summary>
	''' Runs through the terminal servers starting at slot 1, so slot 0 of mTCP is never pinged.
	''' </summary>
	Private Sub tmrPingTermSvr_TimerCallback(ByVal state As Object)
		Dim tcpIdx As Integer
		Dim ex1 As Exception

		If (mTCP Is Nothing) Then
			Return
		End If

		For tcpIdx = 1 To mTCP.Length - 1
			Try
				If (Not mTCP(tcpIdx) Is Nothing) Then
					' A server that answers the ping but is created and not connected gets a fresh
					' client; one that was never created is only started.
					If (mTCP(tcpIdx).PingTerminalServer()) Then
						'Success
                        mTCPNoRespondCount(tcpIdx) = 0
                        If (Not mTCP(tcpIdx).IsTCPCreated) Then
                            mTCP(tcpIdx).Start()
                        ElseIf (Not mTCP(tcpIdx).IsConnected) Then
                            DisposeTCP(tcpIdx)
                            CreateTCP(tcpIdx)
                        End If
					Else
						'Fail
						mTCPNoRespondCount(tcpIdx) += 1
						' This alarm is raised on exactly every fifth consecutive failed ping, and
						' the count then starts over.
						If (mTCPNoRespondCount(tcpIdx) = 5) Then
							mTCPNoRespondCount(tcpIdx) = 0
							MLog.WriteLog(2, "<fMSvr2 : InitTCP> Error : No respond from terminal server " & mTCP(tcpIdx).Name & " IP " & mTCP(tcpIdx).HostIP)
							DisplayMsgStatus(0, "No respond from terminal server " & mTCP(tcpIdx).Name & " IP " & mTCP(tcpIdx).HostIP)
							tmrMainDisplayReset.Change(0, MainDisplayResetInterval)
						End If
					End If
				Else
					' An empty slot is filled on this pass, and the server is pinged on the next
					' run.
					CreateTCP(tcpIdx)
				End If

			Catch ex As Exception
				' Logging the Name and HostIP can itself fail, for example when the slot is
				' Nothing, so the fallback logs only the message.
				Try
					MLog.WriteLog(2, "<fMSvr2 : tmrPingTermSvr TimerCallback> Error : " & ex.Message & " " & mTCP(tcpIdx).Name & " " & mTCP(tcpIdx).HostIP)
				Catch ex1
					MLog.WriteLog(2, "<fMSvr2 : tmrPingTermSvr TimerCallback> Error : " & ex.Message)
				End Try
			End Try
		Next tcpIdx
	End Sub

	Private Sub tmrMainDisplayReset_TimerCallback(ByVal state As Object)
		DisplayMsgStatus(0, "Active")
		' Stops the timer, so "Active" is written only once for each time the timer is armed.
		tmrMainDisplayReset.Change(System.Threading.Timeout.Infinite, System.Threading.Timeout.Infinite)
	End Sub

	''' <summary>
	''' Send and reply state machine for bus 1; PollingMech2 to 5 follow the same steps for their
	''' own bus. It runs until mProcActive is cleared, checking every 20 ms.
	''' </summary>
	Public Sub PollingMech1()
		Dim FlagInf As Boolean
		Dim FailCount As Integer 'count number of failure of each attempt

		FailCount = 1
		FlagInf = False
		Do While (mProcActive = True) '(constantly loop and act like a thread not breaking off from loop
			Try
				If (SendingData(1) = True) Then
					If (SendCommandBus1(FlagInf) = True) Then
						SendingData(1) = False '(Already complete Data Sending, so change to reply checking state see below
					End If
				Else
					If (mFDataReply(1) = False) And (mFTimeout(1) = True) Then 'check if there is reply

						' FailCount starts at 1 and counts sends of the current command. With
						' MaxCmdRetry = 3 the command is sent three times, and the third timeout
						' takes the branch below.
						If (FailCount < MaxCmdRetry) Then 'Set Softprotocall
							' When FlagInf is True the resend is skipped and the loop stays in
							' reply-check state, waiting for the next timeout.
							If (FlagInf = True) Then 'Prevent Data Checksum again
								SendingData(1) = False
							Else
								SendingData(1) = True
							End If
							ResetBusPollnSendDurationTimer(1)
							FailCount = FailCount + 1
							mFDataReply(1) = False
							mFTimeout(1) = False
						ElseIf (FailCount = MaxCmdRetry) Then 'Set Hardprotocall
							Dim tmpStr() As String
							Dim tStr As String
							Dim UnitAddr As String '* "*" is to differentiate declared variables when they present here, name to distinguish
							Dim CmdCode As String
							Dim StatStr As String 'Status Text
							Dim tmpStr1 As String

							' The head of the queue must exist here. An empty queue throws, and
							' the outer Catch logs the error.
							tmpStr = Split(DeviceCommandQBuffer(1)(0).ToString(), "|")

							' Mid is 1-based: characters 2-3 are the unit and 4-6 the command
							' code. For example "#12ABC..." gives "12" and "ABC", so the status is
							' "1,$12ABCTO".
							UnitAddr = Mid(tmpStr(0), 2, 2)
							CmdCode = Mid(tmpStr(0), 4, 3)
							StatStr = "1," & "$" & UnitAddr & CmdCode & "TO"


							' Only entries with a second "|" field name a device type. That field
							' picks the priority used to requeue the converted command; other
							' values are not requeued.
							If (tmpStr.Length > 1) Then
								tmpStr1 = tmpStr(1)
								tStr = ConvertToSoftProtocal((tmpStr(0)), 1)

								SyncLock QDeviceCmd(UnitAddr, tmpStr1)
									If (tmpStr1 = CONTROLLINGDEVICE) Then
										QueueToBusBufferPriority(WhichBus:=1, WhichPriority:=Q_FIRST_PRIO, Command:=tStr)
									ElseIf (tmpStr1 = UNCONTROLLINGDEVICE) Then
										QueueToBusBufferPriority(WhichBus:=1, WhichPriority:=Q_SECOND_PRIO, Command:=tStr)
									End If
								End SyncLock
							End If

							' For these command codes, characters 7-12 of the first field are
							' appended to the timeout status.
							If (InStr(CmdCode, "AC") > 0) Or (InStr(CmdCode, "DC") > 0) Or (InStr(CmdCode, "AU") > 0) Or (InStr(CmdCode, "AE") > 0) Or (InStr(CmdCode, "AF") > 0) Or (InStr(CmdCode, "AX") > 0) Then
								StatStr = StatStr & Mid(tmpStr(0), 7, 6)
							End If

							MLog.WriteLog(LOG_WARNING, "<fMSvr2 : PollingMech1> Timeout : Unit " & UnitAddr & " failed to respond in a timely manner") ' Write In LOG FILE

							QueueDeviceData(StatStr)

							SendingData(1) = True
							ResetBusPollnSendDurationTimer(1)
							mFDataReply(1) = False
							mFTimeout(1) = False
							FailCount = 1

							' The head is removed only after it has been read above, so nothing
							' later in this branch may use it.
							DeviceCommandQBuffer(1).RemoveAt(0) 'Which is not responding, error, so remove it from queue
						End If

					ElseIf (mFDataReply(1) = True) Then
						' The reply can arrive after the queue was emptied, so removal is guarded
						' here but not in the timeout branch.
						If DeviceCommandQBuffer(1).Count > 0 Then
							DeviceCommandQBuffer(1).RemoveAt(0)
						End If
						ResetBusPollnSendDurationTimer(1)
						FailCount = 1
						SendingData(1) = True
					End If
				End If
				Thread.Sleep(20)
			Catch e As Exception
				MLog.WriteLog(LOG_ERROR, "<fMSvr2 : PollingMech1> Error : " & e.Message)
			End Try
		Loop
	End Sub

	Public Sub PollingMech2()
		Dim FlagInf As Boolean
		Dim FailCount As Integer 'count number of failure of each attempt

		FailCount = 1
		FlagInf = False
		Do While (mProcActive = True) '(constantly loop and act like a thread not breaking off from loop
			Try
				If (SendingData(2) = True) Then
					If (SendCommandBus2(FlagInf) = True) Then
						SendingData(2) = False '(Already complete Data Sending, so change to reply checking state see below
					End If
				Else
					If (mFDataReply(2) = False) And (mFTimeout(2) = True) Then 'check if there is reply

						If (FailCount < MaxCmdRetry) Then 'Set Softprotocall
							If (FlagInf = True) Then 'Prevent Data Checksum again
								SendingData(2) = False
							Else
								SendingData(2) = True
							End If
							ResetBusPollnSendDurationTimer(2)
							FailCount = FailCount + 1
							mFDataReply(2) = False
							mFTimeout(2) = False
						ElseIf (FailCount = MaxCmdRetry) Then 'Set Hardprotocall
							Dim tmpStr() As String
							Dim tStr As String
							Dim UnitAddr As String '* "*" is to differentiate declared variables when they present here, name to distinguish
							Dim CmdCode As String
							Dim StatStr As String 'Status Text
							Dim tmpStr1 As String

							tmpStr = Split(DeviceCommandQBuffer(2)(0).ToString(), "|")

							UnitAddr = Mid(tmpStr(0), 2, 2)
							CmdCode = Mid(tmpStr(0), 4, 3)
							' Same layout as bus 1, but the status begins with the bus number "2".
							StatStr = "2," & "$" & UnitAddr & CmdCode & "TO"

							If (tmpStr.Length > 1) Then 'To prevent error of Out of Bound
								tmpStr1 = tmpStr(1)
								tStr = ConvertToSoftProtocal((tmpStr(0)), 2)

								SyncLock QDeviceCmd(UnitAddr, tmpStr1)
									If (tmpStr1 = CONTROLLINGDEVICE) Then
										QueueToBusBufferPriority(WhichBus:=2, WhichPriority:=Q_FIRST_PRIO, Command:=tStr)
									ElseIf (tmpStr1 = UNCONTROLLINGDEVICE) Then
										QueueToBusBufferPriority(WhichBus:=2, WhichPriority:=Q_SECOND_PRIO, Command:=tStr)
									End If
								End SyncLock
							End If

							If (InStr(CmdCode, "AC") > 0) Or (InStr(CmdCode, "DC") > 0) Or (InStr(CmdCode, "AU") > 0) Or (InStr(CmdCode, "AE") > 0) Or (InStr(CmdCode, "AF") > 0) Then
								' Unlike bus 1, this reads characters 7-12 of the whole queue
								' entry, not of the first "|" field, and the code list has no
								' "AX". It needs the head still in place, so RemoveAt must stay
								' below.
								StatStr = StatStr & (Mid(DeviceCommandQBuffer(2)(0).ToString(), 7, 6))
							End If

							MLog.WriteLog(LOG_WARNING, "<fMSvr2 : PollingMech2> Timeout : Unit " & UnitAddr & " failed to respond in a timely manner") ' Write In LOG FILE

							QueueDeviceData(StatStr)

							SendingData(2) = True
							ResetBusPollnSendDurationTimer(2)
							mFDataReply(2) = False
							mFTimeout(2) = False
							FailCount = 1

							' This must stay after the Mid call above, which reads entry 0.
							DeviceCommandQBuffer(2).RemoveAt(0) 'Which is not responding, error, so remove it from queue
						End If
					ElseIf (mFDataReply(2) = True) Then
						If DeviceCommandQBuffer(2).Count > 0 Then
							DeviceCommandQBuffer(2).RemoveAt(0)
						End If
						ResetBusPollnSendDurationTimer(2)
						FailCount = 1
						SendingData(2) = True
					End If
				End If
				Thread.Sleep(20)
			Catch e As Exception
				MLog.WriteLog(LOG_ERROR, "<fMSvr2 : PollingMech2> Error : " & e.Message)
			End Try
		Loop
	End Sub

	Public Sub PollingMech3()
		Dim FlagInf As Boolean
		Dim FailCount As Integer 'count number of failure of each attempt

		FailCount = 1
		FlagInf = False
		Do While (mProcActive = True) '(constantly loop and act like a thread not breaking off from loop
			Try
				If (SendingData(3) = True) Then
					If (SendCommandBus3(FlagInf) = True) Then
						SendingData(3) = False '(Already complete Data Sending, so change to reply checking state see below
					End If
				Else
					If (mFDataReply(3) = False) And (mFTimeout(3) = True) Then 'check if there is reply

						If (FailCount < MaxCmdRetry) Then 'Set Softprotocall
							If (FlagInf = True) Then 'Prevent Data Checksum again
								SendingData(3) = False
							Else
								SendingData(3) = True
							End If
							ResetBusPollnSendDurationTimer(3)
							FailCount = FailCount + 1
							mFDataReply(3) = False '(Reset reply buffer flag
							mFTimeout(3) = False
						ElseIf (FailCount = MaxCmdRetry) Then 'Set Hardprotocall
							Dim tmpStr() As String
							Dim tStr As String
							Dim UnitAddr As String '* "*" is to differentiate declared variables when they present here, name to distinguish
							Dim CmdCode As String
							Dim StatStr As String 'Status Text
							Dim tmpStr1 As String

							tmpStr = Split(DeviceCommandQBuffer(3)(0).ToString(), "|")

							UnitAddr = Mid(tmpStr(0), 2, 2)
							CmdCode = Mid(tmpStr(0), 4, 3)
							StatStr = "3," & "$" & UnitAddr & CmdCode & "TO"


							If (tmpStr.Length > 1) Then
								tmpStr1 = tmpStr(1)
								tStr = ConvertToSoftProtocal((tmpStr(0)), 3)

								SyncLock QDeviceCmd(UnitAddr, tmpStr1)
									If tmpStr1 = CONTROLLINGDEVICE Then
										QueueToBusBufferPriority(WhichBus:=3, WhichPriority:=Q_FIRST_PRIO, Command:=tStr)
									ElseIf tmpStr1 = UNCONTROLLINGDEVICE Then
										QueueToBusBufferPriority(WhichBus:=3, WhichPriority:=Q_SECOND_PRIO, Command:=tStr)
									End If
								End SyncLock
							End If

							If (InStr(CmdCode, "AC") > 0) Or (InStr(CmdCode, "DC") > 0) Or (InStr(CmdCode, "AU") > 0) Or (InStr(CmdCode, "AE") > 0) Or (InStr(CmdCode, "AF") > 0) Then
								' Reads entry 0 again, so the removal below has to stay after this
								' line.
								StatStr = StatStr & (Mid(DeviceCommandQBuffer(3)(0).ToString(), 7, 6))
							End If

							MLog.WriteLog(LOG_WARNING, "<fMSvr2 : PollingMech3> Timeout : Unit " & UnitAddr & " failed to respond in a timely manner") ' Write In LOG FILE

							QueueDeviceData(StatStr)

							SendingData(3) = True
							ResetBusPollnSendDurationTimer(3)
							mFDataReply(3) = False
							mFTimeout(3) = False
							FailCount = 1


							DeviceCommandQBuffer(3).RemoveAt(0) 'Which is not responding, error, so remove it from queue
						End If
					ElseIf (mFDataReply(3) = True) Then
						If DeviceCommandQBuffer(3).Count > 0 Then
							DeviceCommandQBuffer(3).RemoveAt(0)
						End If
						ResetBusPollnSendDurationTimer(3)
						FailCount = 1
						SendingData(3) = True
					End If
				End If
				Thread.Sleep(20)
			Catch e As Exception
				MLog.WriteLog(LOG_ERROR, "<fMSvr2 : PollingMech3> Error : " & e.Message)
			End Try
		Loop
	End Sub

	Public Sub PollingMech4()
		Dim FlagInf As Boolean
		Dim FailCount As Integer 'count number of failure of each attempt

		FailCount = 1
		FlagInf = False
		Do While (mProcActive = True) '(constantly loop and act like a thread not breaking off from loop
			Try
				If (SendingData(4) = True) Then
					If (SendCommandBus4(FlagInf) = True) Then
						SendingData(4) = False '(Already complete Data Sending, so change to reply checking state see below
					End If
				Else
					If (mFDataReply(4) = False) And (mFTimeout(4) = True) Then 'check if there is reply

						If (FailCount < MaxCmdRetry) Then 'Set Softprotocall
							If (FlagInf = True) Then 'Prevent Data Checksum again
								SendingData(4) = False
							Else
								SendingData(4) = True
							End If
							ResetBusPollnSendDurationTimer(4)
							FailCount = FailCount + 1
							mFDataReply(4) = False
							mFTimeout(4) = False
						ElseIf (FailCount = MaxCmdRetry) Then 'Set Hardprotocall
							Dim tmpStr() As String
							Dim tStr As String
							Dim UnitAddr As String '* "*" is to differentiate declared variables when they present here, name to distinguish
							Dim CmdCode As String
							Dim StatStr As String 'Status Text
							Dim tmpStr1 As String

							tmpStr = Split(DeviceCommandQBuffer(4)(0).ToString(), "|")

							UnitAddr = Mid(tmpStr(0), 2, 2)
							CmdCode = Mid(tmpStr(0), 4, 3)
							StatStr = "4," & "$" & UnitAddr & CmdCode & "TO"


							If (tmpStr.Length > 1) Then
								tmpStr1 = tmpStr(1)
								tStr = ConvertToSoftProtocal((tmpStr(0)), 4)

								SyncLock QDeviceCmd(UnitAddr, tmpStr1)
									If (tmpStr1 = CONTROLLINGDEVICE) Then
										QueueToBusBufferPriority(WhichBus:=4, WhichPriority:=Q_FIRST_PRIO, Command:=tStr)
									ElseIf (tmpStr1 = UNCONTROLLINGDEVICE) Then
										QueueToBusBufferPriority(WhichBus:=4, WhichPriority:=Q_SECOND_PRIO, Command:=tStr)
									End If
								End SyncLock
							End If

							If (InStr(CmdCode, "AC") > 0) Or (InStr(CmdCode, "DC") > 0) Or (InStr(CmdCode, "AU") > 0) Or (InStr(CmdCode, "AE") > 0) Or (InStr(CmdCode, "AF") > 0) Then
								' Reads entry 0 again, so the removal below has to stay after this
								' line.
								StatStr = StatStr & (Mid(DeviceCommandQBuffer(4)(0).ToString(), 7, 6))
							End If

							MLog.WriteLog(LOG_WARNING, "<fMSvr2 : PollingMech4> Timeout : Unit " & UnitAddr & " failed to respond in a timely manner") ' Write In LOG FILE

							QueueDeviceData(StatStr)

							SendingData(4) = True
							ResetBusPollnSendDurationTimer(4)
							mFDataReply(4) = False
							mFTimeout(4) = False
							FailCount = 1

							DeviceCommandQBuffer(4).RemoveAt(0) 'Which is not responding, error, so remove it from queue
						End If
					ElseIf (mFDataReply(4) = True) Then
						If DeviceCommandQBuffer(4).Count > 0 Then
							DeviceCommandQBuffer(4).RemoveAt(0)
						End If
						ResetBusPollnSendDurationTimer(4)
						FailCount = 1
						SendingData(4) = True
					End If
				End If
				Thread.Sleep(20)
			Catch e As Exception
				MLog.WriteLog(LOG_ERROR, "<fMSvr2 : PollingMech4> Error : " & e.Message)
			End Try
		Loop
	End Sub

	Public Sub PollingMech5()
		Dim FlagInf As Boolean
		Dim FailCount As Integer 'count number of failure of each attempt

		FailCount = 1
		FlagInf = False
		Do While (mProcActive = True) '(constantly loop and act like a thread not breaking off from loop
			Try
				If (SendingData(5) = True) Then
					If (SendCommandBus5(FlagInf) = True) Then
						SendingData(5) = False '(Already complete Data Sending, so change to reply checking state see below
					End If
				Else
					If (mFDataReply(5) = False) And (mFTimeout(5) = True) Then 'check if there is reply

						If (FailCount < MaxCmdRetry) Then 'Set Softprotocall
							If (FlagInf = True) Then 'Prevent Data Checksum again
								SendingData(5) = False
							Else
								SendingData(5) = True
							End If
							ResetBusPollnSendDurationTimer(5)
							FailCount = FailCount + 1
							mFDataReply(5) = False
							mFTimeout(5) = False
						ElseIf (FailCount = MaxCmdRetry) Then 'Set Hardprotocall
							Dim tmpStr() As String
							Dim tStr As String
							Dim UnitAddr As String '* "*" is to differentiate declared variables when they present here, name to distinguish
							Dim CmdCode As String
							Dim StatStr As String 'Status Text
							Dim tmpStr1 As String

							tmpStr = Split(DeviceCommandQBuffer(5)(0).ToString(), "|")
							UnitAddr = Mid(tmpStr(0), 2, 2)
							CmdCode = Mid(tmpStr(0), 4, 3)
							StatStr = "5," & "$" & UnitAddr & CmdCode & "TO"


							If (tmpStr.Length > 1) Then
								tmpStr1 = tmpStr(1)
								tStr = ConvertToSoftProtocal((tmpStr(0)), 5)

								SyncLock QDeviceCmd(UnitAddr, tmpStr1)
									If (tmpStr1 = CONTROLLINGDEVICE) Then
										QueueToBusBufferPriority(WhichBus:=5, WhichPriority:=Q_FIRST_PRIO, Command:=tStr)
									ElseIf (tmpStr1 = UNCONTROLLINGDEVICE) Then
										QueueToBusBufferPriority(WhichBus:=5, WhichPriority:=Q_SECOND_PRIO, Command:=tStr)
									End If
								End SyncLock
							End If

							If (InStr(CmdCode, "AC") > 0) Or (InStr(CmdCode, "DC") > 0) Or (InStr(CmdCode, "AU") > 0) Or (InStr(CmdCode, "AE") > 0) Or (InStr(CmdCode, "AF") > 0) Then
								' Reads entry 0 again, so the removal below has to stay after this
								' line.
								StatStr = StatStr & (Mid(DeviceCommandQBuffer(5)(0).ToString(), 7, 6))
							End If

							MLog.WriteLog(LOG_WARNING, "<fMSvr2 : PollingMech5> Timeout : Unit " & UnitAddr & " failed to respond in a timely manner") ' Write In LOG FILE

							QueueDeviceData(StatStr)

							SendingData(5) = True
							ResetBusPollnSendDurationTimer(5)
							mFDataReply(5) = False
							mFTimeout(5) = False
							FailCount = 1

							DeviceCommandQBuffer(5).RemoveAt(0) 'Which is not responding, error, so remove it from queue
						End If
					ElseIf (mFDataReply(5) = True) Then
						If DeviceCommandQBuffer(5).Count > 0 Then
							DeviceCommandQBuffer(5).RemoveAt(0)
						End If
						ResetBusPollnSendDurationTimer(5)
						FailCount = 1
						SendingData(5) = True
					End If
				End If
				Thread.Sleep(20)
			Catch e As Exception
				MLog.WriteLog(LOG_ERROR, "<fMSvr2 : PollingMech5> Error : " & e.Message)
			End Try
		Loop
	End Sub

End Class
