' Runs the server's start, pause and stop cycle and the threads behind it: StartServer either
' resumes from a pause or reloads configuration and license before initialising, while StopServer
' and PauseServer shut the communication layers down to different depths. StartThread launches the
' shared worker threads plus a polling thread and a command thread for each activated bus through
' StartBusThread, and StopThread aborts them. Client commands flow from QueueClientCommand into
' CommandQ, then SortClientCommand moves them one per pass, with a 30 ms sleep, into per-bus
' buffers and counts them in TotalQCommand. DisplayCommandQueueCount shares that counter: under
' QCountMutex it recounts it from the bus and device queues and shows it on the form.
Option Explicit On
Imports TCPLib
Imports System.Threading
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports DAC100.LibFunctions
Imports DAC200.LibFunctions
Imports CPA300.LibFunctions
Imports LAC500.LibFunctions
Imports System.IO.Ports

Partial Public Class fMSvr2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Serialises updates to TotalQCommand between the SortClientCommand thread, which increments
    ''' it, and DisplayCommandQueueCount, which recomputes it on the UI thread.
    ''' </summary>
    Private QCountMutex As Mutex = New Mutex

#Region "Server Activation Module"
    ''' <summary>
    ''' Brings one bus (1 to 8) online: it marks the bus active through ChangeBusStat, then replaces
    ''' its polling thread and its command thread with fresh ones only where the existing thread is
    ''' no longer alive, so calling it for a bus that is already running leaves its threads
    ''' untouched. Any other WhichBus value does nothing. The thread fields must already hold Thread
    ''' objects; an exception here is logged and skips the remaining steps for that bus.
    ''' </summary>
    Private Sub StartBusThread(ByVal WhichBus As Integer)
        Try
            Select Case WhichBus
                Case 1
                    ChangeBusStat(1, True)
                    ' A finished .NET thread cannot be started again, so a new Thread object is
                    ' built on the same entry method.
                    If ThPollBus1.IsAlive = False Then
                        ThPollBus1.Abort()
                        ThPollBus1 = Nothing
                        ThPollBus1 = New System.Threading.Thread(AddressOf PollingMech1)
                        ThPollBus1.Start()
                    End If
                    If ThProcCmd1.IsAlive = False Then
                        ThProcCmd1.Abort()
                        ThProcCmd1 = Nothing
                        ThProcCmd1 = New System.Threading.Thread(AddressOf ProcessCommand1)
                        ThProcCmd1.Start()
                    End If
                Case 2
                    ChangeBusStat(2, True)
                    If ThPollBus2.IsAlive = False Then
                        ThPollBus2.Abort()
                        ThPollBus2 = Nothing
                        ThPollBus2 = New System.Threading.Thread(AddressOf PollingMech2)
                        ThPollBus2.Start()
                    End If
                    If ThProcCmd2.IsAlive = False Then
                        ThProcCmd2.Abort()
                        ThProcCmd2 = Nothing
                        ThProcCmd2 = New System.Threading.Thread(AddressOf ProcessCommand2)
                        ThProcCmd2.Start()
                    End If
                Case 3
                    ChangeBusStat(3, True)
                    If ThPollBus3.IsAlive = False Then
                        ThPollBus3.Abort()
                        ThPollBus3 = Nothing
                        ThPollBus3 = New System.Threading.Thread(AddressOf PollingMech3)
                        ThPollBus3.Start()
                    End If
                    If ThProcCmd3.IsAlive = False Then
                        ThProcCmd3.Abort()
                        ThProcCmd3 = Nothing
                        ThProcCmd3 = New System.Threading.Thread(AddressOf ProcessCommand3)
                        ThProcCmd3.Start()
                    End If
                Case 4
                    ChangeBusStat(4, True)
                    If ThPollBus4.IsAlive = False Then
                        ThPollBus4.Abort()
                        ThPollBus4 = Nothing
                        ThPollBus4 = New System.Threading.Thread(AddressOf PollingMech4)
                        ThPollBus4.Start()
                    End If
                    If ThProcCmd4.IsAlive = False Then
                        ThProcCmd4.Abort()
                        ThProcCmd4 = Nothing
                        ThProcCmd4 = New System.Threading.Thread(AddressOf ProcessCommand4)
                        ThProcCmd4.Start()
                    End If
                Case 5
                    ChangeBusStat(5, True)
                    If ThPollBus5.IsAlive = False Then
                        ThPollBus5.Abort()
                        ThPollBus5 = Nothing
                        ThPollBus5 = New System.Threading.Thread(AddressOf PollingMech5)
                        ThPollBus5.Start()
                    End If
                    If ThProcCmd5.IsAlive = False Then
                        ThProcCmd5.Abort()
                        ThProcCmd5 = Nothing
                        ThProcCmd5 = New System.Threading.Thread(AddressOf ProcessCommand5)
                        ThProcCmd5.Start()
                    End If

                Case 6
                    ChangeBusStat(6, True)
                    If ThPollBus6.IsAlive = False Then
                        ThPollBus6.Abort()
                        ThPollBus6 = Nothing
                        ThPollBus6 = New System.Threading.Thread(AddressOf PollingMech6)
                        ThPollBus6.Start()
                    End If
                    If ThProcCmd6.IsAlive = False Then
                        ThProcCmd6.Abort()
                        ThProcCmd6 = Nothing
                        ThProcCmd6 = New System.Threading.Thread(AddressOf ProcessCommand6)
                        ThProcCmd6.Start()
                    End If

                Case 7
                    ChangeBusStat(7, True)
                    If ThPollBus7.IsAlive = False Then
                        ThPollBus7.Abort()
                        ThPollBus7 = Nothing
                        ThPollBus7 = New System.Threading.Thread(AddressOf PollingMech7)
                        ThPollBus7.Start()
                    End If
                    If ThProcCmd7.IsAlive = False Then
                        ThProcCmd7.Abort()
                        ThProcCmd7 = Nothing
                        ThProcCmd7 = New System.Threading.Thread(AddressOf ProcessCommand7)
                        ThProcCmd7.Start()
                    End If
                Case 8
                    ChangeBusStat(8, True)
                    If ThPollBus8.IsAlive = False Then
                        ThPollBus8.Abort()
                        ThPollBus8 = Nothing
                        ThPollBus8 = New System.Threading.Thread(AddressOf PollingMech8)
                        ThPollBus8.Start()
                    End If
                    If ThProcCmd8.IsAlive = False Then
                        ThProcCmd8.Abort()
                        ThProcCmd8 = Nothing
                        ThProcCmd8 = New System.Threading.Thread(AddressOf ProcessCommand8)
                        ThProcCmd8.Start()
                    End If

            End Select
        Catch ex As Exception
            MLog.WriteLog(EnLogType.ErrorLog, "<fMSvr2 : StartBusThread> Error : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Starts the worker threads shared by all buses, the transaction viewer thread and the ping
    ''' timer, then the per-bus threads for each activated bus. Returns True unless an exception
    ''' occurs; threads started before the failure keep running.
    ''' </summary>
    Private Function StartThread() As Boolean
        StartThread = True

        Try
            ' Set before any thread starts, because SortClientCommand loops only while mProcActive
            ' is True.
            mProcActive = True
            ThSortClientCommand = New System.Threading.Thread(AddressOf SortClientCommand)
            ThProcessReceivedData = New System.Threading.Thread(AddressOf ProcessReceivedData)
            ThProcessBroadcastClient = New System.Threading.Thread(AddressOf ProcessBroadcastClient)
            ThCardCmd = New System.Threading.Thread(AddressOf ProcessCardCommand)

            ThSortClientCommand.Start()
            ThProcessReceivedData.Start()
            ThProcessBroadcastClient.Start()
            ThCardCmd.Start()
            fTrView.StartTransViewerThread()
            ' Change(0, PingTmrInterval) fires the first ping at once and then repeats every
            ' PingTmrInterval milliseconds.
            tmrPingTermServ.Change(0, PingTmrInterval)
            ' Buses with BusActivated False get no polling or command threads here.
            For intCount = 1 To MMaxBus Step 1
                If BusActivated(intCount) = True Then
                    StartBusThread(intCount)
                End If
            Next
        Catch ex As Exception
            MLog.WriteLog(EnLogType.ErrorLog, "<fMSvr2 : StartThread> Error : " & ex.Message)
            StartThread = False
        End Try
    End Function

    ''' <summary>
    ''' Aborts each worker thread that is still alive: the shared ones first, then the eight polling
    ''' threads, the eight command threads and the card thread, and finally the transaction viewer
    ''' thread. Abort raises ThreadAbortException inside each thread rather than waiting for its
    ''' loop to end. The first exception, such as a thread field still Nothing, is logged and the
    ''' threads after it are not aborted.
    ''' </summary>
    Private Function StopThread() As Boolean
        DisplayMsgStatus(0, "Stoping Threads...")

        Try
            If ThSortClientCommand.IsAlive Then
                ThSortClientCommand.Abort()
            End If

            If ThProcessReceivedData.IsAlive Then
                ThProcessReceivedData.Abort()
            End If

            If ThProcessBroadcastClient.IsAlive Then
                ThProcessBroadcastClient.Abort()
            End If


            If ThPollBus1.IsAlive Then
                ThPollBus1.Abort()
            End If
            If ThPollBus2.IsAlive Then
                ThPollBus2.Abort()
            End If
            If ThPollBus3.IsAlive Then
                ThPollBus3.Abort()
            End If
            If ThPollBus4.IsAlive Then
                ThPollBus4.Abort()
            End If
            If ThPollBus5.IsAlive Then
                ThPollBus5.Abort()
            End If
            If ThPollBus6.IsAlive Then
                ThPollBus6.Abort()
            End If
            If ThPollBus7.IsAlive Then
                ThPollBus7.Abort()
            End If
            If ThPollBus8.IsAlive Then
                ThPollBus8.Abort()
            End If

            If ThProcCmd1.IsAlive Then
                ThProcCmd1.Abort()
            End If
            If ThProcCmd2.IsAlive Then
                ThProcCmd2.Abort()
            End If
            If ThProcCmd3.IsAlive Then
                ThProcCmd3.Abort()
            End If
            If ThProcCmd4.IsAlive Then
                ThProcCmd4.Abort()
            End If
            If ThProcCmd5.IsAlive Then
                ThProcCmd5.Abort()
            End If
            If ThProcCmd6.IsAlive Then
                ThProcCmd6.Abort()
            End If
            If ThProcCmd7.IsAlive Then
                ThProcCmd7.Abort()
            End If
            If ThProcCmd8.IsAlive Then
                ThProcCmd8.Abort()
            End If
            If ThCardCmd.IsAlive Then
                ThCardCmd.Abort()
            End If

            fTrView.StopTransViewerThread()
        Catch ex As Exception
            MLog.WriteLog(EnLogType.ErrorLog, "<fMSvr2 : StopThread> Error : " & ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Brings the server to the active state from either a pause or a full stop. From Pause it
    ''' clears per-bus polling and queue state, reopens the serial ports and restarts communication;
    ''' from Stop it reloads the configuration file and license and runs the full initialisation.
    ''' Any other ServerState skips both branches but still enables the timers and updates the
    ''' controls.
    ''' </summary>
    Private Sub StartServer()
        Select Case ServerState
            ' Resume path: configuration and license stay as loaded by the earlier run.
            Case "Pause"
                For intCount = 1 To MMaxBus
                    ResetPollFlag(intCount)
                    ' The wire queue and the send/reply state start clean too, as InitVariables
                    ' sets them, so a command in flight at the pause is not left at the head.
                    SyncLock DeviceCommandQBuffer(intCount)
                        DeviceCommandQBuffer(intCount).Clear()
                    End SyncLock
                    mFTimeout(intCount) = False
                    mFDataReply(intCount) = False
                    SendingData(intCount) = True
                Next
                ' InitSerialPorts returning False means at least one bus failed; the user is
                ' warned and the server still starts with the buses that opened.
                If InitSerialPorts() = False Then
                    MsgBox("One or more buses could not be activated. Only those that are active will be able to communicate.", MsgBoxStyle.Exclamation, "MAIS Server")
                End If
                StartMAISComm()
            ' Full start runs in order: configuration file, software key, license check, then
            ' InitMAISSvr.
            Case "Stop"
                LoadMServerConfig()
                RetrieveSoftwareKey()

                ' On a key mismatch the event is audited, the key message is sent with client
                ' index 0, and the current key fields are copied into MCrtLic; the server then
                ' carries on with the current license rather than refusing to start.
                If VerifyCurrentSoftwareKey() = False Then
                    AuditTrail("Mismatch Software Key", "Notification")
                    SendDongleValue(0)
                    MsgBox("License information detected is different from the previous." & vbCrLf & "MAIS Server will run with the current Software License", MsgBoxStyle.Information, "MAIS Server")
                    MCrtLic.MValidKey = MValidKey
                    MCrtLic.MKeyID = MKeyID
                    MCrtLic.MLicense = MLicense
                    MCrtLic.MModule = MModule
                    MCrtLic.MVisitor = VisitorModule
                    MCrtLic.MAISDemo = MAISDemo
                End If
                InitMAISSvr()
        End Select

        ' Both counters are switched on together, keyed on tmrSendCmdTOCounter alone, so a second
        ' start leaves already running timers as they are.
        If tmrSendCmdTOCounter.Enabled = False Then
            tmrSendCmdTOCounter.Enabled = True
            tmrBusPollCounter.Enabled = True
        End If

        ' StopServer and PauseServer pass True here; False is the setting used while running.
        SetServerControls(False)
        DisplayMsgStatus(0, "Active")
    End Sub

    ''' <summary>
    ''' Full shutdown: everything PauseServer stops, plus the socket clients, the listeners and the
    ''' dongle check timer. Setting ServerState to Stop makes the next StartServer reload
    ''' configuration and license instead of just resuming.
    ''' </summary>
    Private Sub StopServer()
        ' Off the UI thread, BeginInvoke re-posts this call to the UI thread and returns at once
        ' without waiting for the shutdown to finish.
        If Me.InvokeRequired Then
            Dim d As New DelegateStopServer(AddressOf StopServer)
            Me.BeginInvoke(d)
        Else
            tmrCheckDongle.Enabled = False
            ServerState = "Stop"
            StopMAISComm()
            StopTermSvrTCPPorts()
            StopSerialPorts()
            StopSckClient()
            StopSckClient2()
            StopSckListener()
            StopSckListener2()
            StopSckListener3()
            SetServerControls(True)
            DisplayMsgStatus(0, "Inactive")
            ' The short sleep and DoEvents let queued UI messages, including the control updates
            ' above, be processed before returning.
            Threading.Thread.Sleep(10)
            Application.DoEvents()
        End If
    End Sub

    ''' <summary>
    ''' Lighter stop that halts communication, the terminal-server TCP ports and the serial ports
    ''' but does not touch the client sockets, listeners or dongle timer. ServerState Pause tells
    ''' StartServer to resume without reinitialising.
    ''' </summary>
    Private Sub PauseServer()
        ServerState = "Pause"
        SetServerControls(True)
        StopMAISComm()
        StopTermSvrTCPPorts()
        StopSerialPorts()
        DisplayMsgStatus(0, "Inactive")
    End Sub

    ''' <summary>
    ''' Recomputes TotalQCommand from the queues, replacing the running increments made by
    ''' SortClientCommand, then shows it in txtCmdQ. The total is each DeviceCommandQBuffer entry
    ''' containing neither PT nor MP, plus the three QDeviceCmd queues of each door-active device on
    ''' an activated bus. Off the UI thread it re-posts itself with BeginInvoke; an error on a
    ''' single entry or queue is skipped so the rest is still counted.
    ''' </summary>
    Private Sub DisplayCommandQueueCount()
        Try
            If Me.InvokeRequired Then
                Dim d As New DelegateDisplayCommandQueueCount(AddressOf DisplayCommandQueueCount)
                Me.BeginInvoke(d)
            Else
                'update command queue count value
                QCountMutex.WaitOne()
                Try
                If TotalQCommand < 0 Then TotalQCommand = 0
                Dim CommandsCount As Integer = 0
                Dim sCount As Integer = 0

                For intCount As Integer = 1 To MMaxBus
                    ' The upper bound is taken once when the loop starts; if entries are removed
                    ' meanwhile, the failing index is caught by the inner Catch and skipped.
                    For intCount1 As Integer = 0 To DeviceCommandQBuffer(intCount).Count - 1
                        Try
                            If DeviceCommandQBuffer(intCount).Count > 0 Then
                                ' Entries containing PT or MP anywhere are left out; every other
                                ' entry adds one.
                                If InStr(DeviceCommandQBuffer(intCount)(intCount1), "PT") > 0 Or InStr(DeviceCommandQBuffer(intCount)(intCount1), "MP") > 0 Then
                                Else
                                    CommandsCount = CommandsCount + 1
                                End If
                            End If
                        Catch ex As Exception

                        End Try
                    Next
                Next

                For intCount = 1 To MMaxBus
                    If BusActivated(intCount) Then
                        For intCount1 As Integer = 0 To BusUnitNo(intCount).Count - 1
                            ' Units are numbered 16 per bus, so the device key is the unit number
                            ' plus 16 for each preceding bus: unit 3 on bus 2 gives 3 + 16 = "19".
                            Dim OccurNo As String = CStr(BusUnitNo(intCount).Item(intCount1) + (16 * (intCount - 1)))
                            If DeviceController(OccurNo).DoorActive = True Then
                                ' Queues 1 to 3 of the device are summed; any queue that throws is
                                ' skipped.
                                For intCount2 = 1 To 3
                                    Try
                                        sCount = sCount + QDeviceCmd(OccurNo, intCount2).Count
                                    Catch ex As Exception
                                    End Try
                                Next
                            End If
                        Next
                    End If
                Next

                CommandsCount = CommandsCount + sCount
                ' A negative total is clamped to 0 before display.
                If CommandsCount < 0 Then
                    TotalQCommand = 0
                Else
                    TotalQCommand = CommandsCount
                End If
                Finally
                    QCountMutex.ReleaseMutex()
                End Try
                ' The text box is written after the mutex is released, and a failure there is
                ' ignored.
                Try
                    txtCmdQ.Text = TotalQCommand
                Catch ex As Exception

                End Try
            End If
        Catch ex As Exception
            MLog.WriteLog(EnLogType.ErrorLog, "<fMSvr2 : DisplayCommandQueueCount> Error : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Zeros the send-duration and poll counters for one bus; values outside 1 to 8 change nothing.
    ''' </summary>
    Private Sub ResetBusPollnSendDurationTimer(ByVal WhichTimer As Integer)
        Select Case WhichTimer
            Case 1
                mSendDuration(1) = 0
                BusPollCounter(1) = 0
            Case 2
                mSendDuration(2) = 0
                BusPollCounter(2) = 0
            Case 3
                mSendDuration(3) = 0
                BusPollCounter(3) = 0
            Case 4
                mSendDuration(4) = 0
                BusPollCounter(4) = 0
            Case 5
                mSendDuration(5) = 0
                BusPollCounter(5) = 0
            Case 6
                mSendDuration(6) = 0
                BusPollCounter(6) = 0
            Case 7
                mSendDuration(7) = 0
                BusPollCounter(7) = 0
            Case 8
                mSendDuration(8) = 0
                BusPollCounter(8) = 0
        End Select
    End Sub

    ''' <summary>
    ''' Clears the sending and reply flags and all 16 MovePntCmd entries of one bus; WhichBus must
    ''' be a valid index for these arrays.
    ''' </summary>
    Private Sub ResetPollFlag(ByVal WhichBus As Integer)
        SendingCommand(WhichBus) = False
        ReplyFromDevice(WhichBus) = False
        For intCount = 1 To 16
            MovePntCmd(WhichBus, intCount) = False
        Next
    End Sub

    ''' <summary>
    ''' Appends one raw device message to RcvDataQ under a Monitor lock on the queue itself, so the
    ''' enqueue cannot interleave with other code that locks RcvDataQ the same way.
    ''' </summary>
    Private Sub QueueDeviceData(ByVal DeviceData As String)
        Try
            Monitor.Enter(RcvDataQ)
            RcvDataQ.Enqueue(DeviceData)
        Catch ex As Exception
            MLog.WriteLog(EnLogType.ErrorLog, "<fMSvr2 : QueueDeviceData> Error : " & ex.Message)
        Finally
            Monitor.Exit(RcvDataQ)
        End Try
    End Sub

    ''' <summary>
    ''' Sends the key message: XCCKEY, then MKeyID, then MLicense as a two-digit number, then
    ''' MModule. A license of 7 becomes "07"; a non-numeric license makes CInt throw, which is
    ''' logged and nothing is sent. WhichClient 0 to 4 is passed through to SendMessageToClients;
    ''' any other value sends nothing.
    ''' </summary>
    Private Sub SendDongleValue(ByVal WhichClient As Integer)
        Dim Tmp_sMessage As String
        Try
            Tmp_sMessage = "XCCKEY" & MKeyID & String.Format("{0:00}", CInt(MLicense)) & MModule
            Select Case WhichClient
                Case 0
                    SendMessageToClients(Tmp_sMessage, 0)
                Case 1
                    SendMessageToClients(Tmp_sMessage, 1)
                Case 2
                    SendMessageToClients(Tmp_sMessage, 2)
                Case 3
                    SendMessageToClients(Tmp_sMessage, 3)
                Case 4
                    SendMessageToClients(Tmp_sMessage, 4)
            End Select
        Catch ex As Exception
            MLog.WriteLog(EnLogType.ErrorLog, "<fMSvr2 : SendDongleValue> Error : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Clips every send and receive indicator picture box and the aux port box to a 13 by 13 circle
    ''' by giving them a Region built from an ellipse path; all of them share the one Region object.
    ''' </summary>
    Private Sub DisplayCircularStatus()
        Dim GPath As New System.Drawing.Drawing2D.GraphicsPath
        Dim GRectangle As New Rectangle(0, 0, 13, 13)
        Dim GPen As New Pen(Color.Black)

        GPath.AddEllipse(GRectangle)
        Dim Rectangle As New Region(GPath)

        pboSend1.Region = Rectangle
        pboRcv1.Region = Rectangle
        pboSend2.Region = Rectangle
        pboRcv2.Region = Rectangle
        pboSend3.Region = Rectangle
        pboRcv3.Region = Rectangle
        pboSend4.Region = Rectangle
        pboRcv4.Region = Rectangle

        pboSend5.Region = Rectangle
        pboRcv5.Region = Rectangle
        pboSend6.Region = Rectangle
        pboRcv6.Region = Rectangle
        pboSend7.Region = Rectangle
        pboRcv7.Region = Rectangle
        pboSend8.Region = Rectangle
        pboRcv8.Region = Rectangle

        pboxAuxPort.Region = Rectangle

    End Sub

    ''' <summary>
    ''' Ensures MServerConfig.xml exists in the startup folder, creating it if needed, then loads
    ''' its settings into MSvrCfgParam. If the file cannot be created, loading is not attempted;
    ''' each failure shows a message box and is logged, and the caller carries on.
    ''' </summary>
    Private Sub LoadMServerConfig()
        Try
            If My.Computer.FileSystem.FileExists(System.Windows.Forms.Application.StartupPath & "\MServerConfig.xml") = False Then
                If MSvrCfg.CreateConfigFile(System.Windows.Forms.Application.StartupPath) = False Then
                    MsgBox("Unable to create configuration file. Please contact the administrator to allow access the rights to create files.", MsgBoxStyle.Exclamation, "MAIS 2 Server")
                    MLog.WriteLog(EnLogType.ErrorLog, "<fMSvr2 : New> Error : Unable to create configuration file. Access rights issue.")
                Else
                    If MSvrCfg.LoadConfigSettings(AppPath, MSvrCfgParam) = False Then
                        MsgBox("Unable to load the server configuration settings", MsgBoxStyle.Exclamation, "MAIS 2 Server")
                        MLog.WriteLog(EnLogType.ErrorLog, "<fMSvr2 : New> Error : 1. Unable to retrieve the parameter settings from the configuration file.")
                    End If
                End If
            Else
                If MSvrCfg.LoadConfigSettings(AppPath, MSvrCfgParam) = False Then
                    MsgBox("Unable to load the server configuration settings", MsgBoxStyle.Exclamation, "MAIS 2 Server")
                    MLog.WriteLog(EnLogType.ErrorLog, "<fMSvr2 : New> Error : 2. Unable to retrieve the parameter settings from the configuration file.")
                End If
            End If

        Catch ex As Exception
            MLog.WriteLog(EnLogType.ErrorLog, "<fMSvr2 : LoadMServerConfig> Error : " & ex.Message)
        End Try
    End Sub

    Private Sub SetAutoUpdateTimer(ByVal Enable As Boolean)
        Try
            If Enable Then
                tmrUpdateDateTime.Enabled = True
            Else
                tmrUpdateDateTime.Enabled = False
            End If
        Catch ex As Exception
            MLog.WriteLog(EnLogType.ErrorLog, "<fMSvr2 : SetAutoUpdateTimer> Error : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Entry point for a client command. The first two characters are stripped; a remainder
    ''' containing XCC is handled by ProcessClientLocalCommand, given the first character of the
    ''' original string and the remainder from its fourth character on. Otherwise the remainder is
    ''' queued on CommandQ only if the device named by its characters 3 and 4, read as hex, is
    ''' door-active; commands for other devices are dropped silently.
    ''' </summary>
    Public Sub QueueClientCommand(ByVal ClientCommand As String)
        Dim Str As String

        Try
            ' The requested length runs past the end of the string, which Mid allows, so the
            ' result is everything from the third character on.
            Str = Mid(ClientCommand, 3, ClientCommand.Length - 1)
            ' InStr returns the match position, and any nonzero position counts as True here.
            If InStr(Str, "XCC") Then
                ProcessClientLocalCommand(Mid(ClientCommand, 1, 1), Mid(Str, 4))
                Exit Sub
            End If

            If DeviceController(ConvertUnitNoHexToDec(Mid(Str, 3, 2))).DoorActive Then
                ' Commands containing CCA, CCD, CAE or CAX are upper-cased as a whole before
                ' queueing; others keep their case.
                If InStr(Str, "CCA") > 0 Or InStr(Str, "CCD") > 0 Or InStr(Str, "CAE") > 0 Or InStr(Str, "CAX") > 0 Then
                    Str = UCase(Str)
                End If

                'queue command 
                Try
                    ' SortClientCommand takes the same lock on CommandQ, so enqueue and dequeue
                    ' cannot interleave.
                    Monitor.Enter(CommandQ)
                    CommandQ.Enqueue(Str)
                Catch ex As Exception
                Finally
                    Monitor.Exit(CommandQ)
                End Try
            End If
        Catch ex As Exception
            MLog.WriteLog(EnLogType.ErrorLog, "<fMSvr2 : QueueClientCommand> Error : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Consumer loop for CommandQ. Each pass takes at most one command, splits it as type and
    ''' command text, resolves its bus and unit from the first two characters of the command, and
    ''' forwards types 1, 3 and 5 to QueueToBusBufferPriority, counting each in TotalQCommand. Other
    ''' types, unit 0 and inactive buses are dropped. The loop ends only when mProcActive is False
    ''' or the thread is aborted.
    ''' </summary>
    Private Sub SortClientCommand()
        Dim Data As String
        Dim Tmp_Bus As Integer
        Dim Tmp_Unit As Integer
        Dim TmpStr() As String
        Dim TypeofCmd As Integer
        Dim TmpCmd As String
        ' An alias of QCountMutex, so the increment below is serialised with the recount in
        ' DisplayCommandQueueCount.
        Dim BusMutex As Mutex = QCountMutex
        Data = ""
        While mProcActive
            Try
                Monitor.Enter(CommandQ)
                If CommandQ.Count > 0 Then
                    Data = CommandQ.Dequeue

                    TmpStr = Split(Data, ",")

                    ' The type text is converted implicitly to Integer; a non-numeric type or a
                    ' line without a comma throws, is logged with the data, and the already
                    ' dequeued command is lost.
                    TypeofCmd = TmpStr(0)
                    TmpCmd = TmpStr(1)

                    ' Reset before the lookup so values from the previous command cannot carry
                    ' over if the lookup leaves them unset.
                    Tmp_Bus = 0
                    Tmp_Unit = 0
                    RetrievePhysicalUnitAndBus(Mid(TmpCmd, 1, 2), Tmp_Bus, Tmp_Unit)
                    ' Tmp_Bus must be 1 to 8 and activated, and Tmp_Unit must be above 0.
                    ' Otherwise the command is dropped silently.
                    If Tmp_Bus > 0 And Tmp_Bus <= MMaxBus Then
                        If BusActivated(Tmp_Bus) Then
                            If Tmp_Unit > 0 And (TypeofCmd = 1 Or TypeofCmd = 3 Or TypeofCmd = 5) Then
                                BusMutex.WaitOne()
                                TotalQCommand = TotalQCommand + 1
                                BusMutex.ReleaseMutex()
                                ' CommandQ stays locked while the bus buffer is filled, so
                                ' QueueClientCommand waits until this finishes.
                                QueueToBusBufferPriority(Tmp_Bus, TypeofCmd, TmpCmd)
                            End If
                        End If
                    End If
                End If
            Catch ex As Exception
                MLog.WriteLog(EnLogType.ErrorLog, "<fMSvr2 : SortClientCommand> Error : " & ex.Message & " Data = " & Data)
            Finally
                Monitor.Exit(CommandQ)
            End Try
            ' Sleeping outside the lock gives QueueClientCommand a window to enqueue, and it
            ' limits intake to about one command per 30 ms.
            System.Threading.Thread.Sleep(30)
        End While
    End Sub
#End Region

End Class
