' Brings the server form's communication side up and down. InitMAISSvr fixes the start-up order:
' it resets the per-bus queues and flags, applies settings, opens the serial ports, creates the
' polling and command threads and the timers, loads devices, starts TCP, and then calls
' StartMAISComm. StartMAISComm switches on the optional features and the network listeners before
' it starts the threads. InitSerialPorts, StartMAISComm and ResetLicenseKey all read or write the
' license fields MValidKey and MAISDemo. ChangeBusStat and DisplayMsgStatus let any thread update
' the form, because they re-post themselves to the UI thread with BeginInvoke.
Imports DAC100.clsDAC100
Imports DAC200.clsDAC200
Imports CPA300.clsCPA300
Imports LAC500.clsLAC500
Imports IOB500Lib.clsIOB500
Imports System.Threading
Imports System.IO.Ports
Imports System.Text.RegularExpressions
Imports System.Windows
Imports System.Object

Partial Public Class fMSvr2
    Inherits System.Windows.Forms.Form

#Region "Variables"

    ' ---------- Variables for taking in account another flavour of MAIS Mobile Security software
    ' ---------- End of variables


#End Region

#Region "Initialization process"
    ''' <summary>
    ''' Resets the shared state for buses 1 to MMaxBus. Index 0 is never touched, so these arrays
    ''' are used from index 1. Every bus starts as not activated, and InitSerialPorts later sets the
    ''' flag only for ports it opens, so this must run first. An exception is logged and swallowed,
    ''' which leaves any later buses uninitialised while start-up carries on.
    ''' </summary>
    Private Sub InitVariables()
        Try
            TotalQCommand = 0
            TotalTermSvr = 0
            For BusCount As Integer = 1 To MMaxBus
                BusActivated(BusCount) = False
                ' New queue objects replace any earlier ones, so commands still pending for a bus
                ' are dropped when this runs again.
                CommandBufLowQ(BusCount) = New Queue()
                CommandBufMedQ(BusCount) = New Queue()
                CommandBufHghQ(BusCount) = New Queue()
                DeviceCommandQBuffer(BusCount) = New ArrayList

                HPrioBuffer(BusCount) = New ArrayList
                MPrioBuffer(BusCount) = New ArrayList
                LPrioBuffer(BusCount) = New ArrayList

                ' The current-device indexes for the three priority buffers all restart at 0.
                CurrHPrioDev(BusCount) = 0
                CurrMPrioDev(BusCount) = 0
                CurrLPrioDev(BusCount) = 0

                ' The per-device flags use a fixed count of 16 for each bus rather than
                ' MMaxDevice.
                For Devcnt As Integer = 1 To 16 '' 16 devices
                    DeviceInUse(BusCount, Devcnt) = False
                    DevColdStart(BusCount, Devcnt) = False
                Next

                mFTimeout(BusCount) = False
                mFDataReply(BusCount) = False
                SendingData(BusCount) = True
                ' Poll and send timing for the bus is cleared before any polling thread for it
                ' exists.
                ResetBusPollnSendDurationTimer(BusCount)
                mSendDuration(BusCount) = 0
                ResetPollFlag(BusCount)
                BusUnitNo(BusCount) = New ArrayList()
            Next
            ' The device command queues use indexes 1 to 128 for units and 1 to 3 for the
            ' priority slots.
            For UnitNo As Integer = 1 To MMaxDevice
                For PrioSlot As Integer = 1 To 3
                    ' Each unit has its own queue for each priority slot, so one unit's pending
                    ' commands at a given priority are kept apart from every other unit's.
                    QDeviceCmd(UnitNo, PrioSlot) = New Queue()
                Next
            Next

        Catch ex As Exception
            ' The error is only logged at level 2 and not rethrown, so InitMAISSvr goes on to the
            ' next step.
            MLog.WriteLog(2, "<fMSvr2 : InitVariablest> Error : " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Does anything only while the InitialStartup flag is set. It shows the settings dialog, and
    ''' only on OK does it save and reload the configuration. SaveInitial is reached only through
    ''' OK, so a cancelled dialog leaves the flag as it was and the prompt can come back on the next
    ''' start.
    ''' </summary>
    Private Sub CheckIsRunningFirstTime()
        If MSvrCfgParam.InitialStartup = True Then
            MsgBox("This is the first time you are running MAIS Server. Please configure the parameters for the system.", MsgBoxStyle.Exclamation, "MAIS 2 Server")

            Dim DlgSettings As New fMSvrSettings
            If DlgSettings.ShowDialog <> Windows.Forms.DialogResult.OK Then
                MsgBox("The settings might not have been set correctly. The server might not be working as expected.", MsgBoxStyle.Exclamation, "MAIS 2 Server")
            Else
                Try
                    ' Saving comes before loading, so that the reloaded MSvrCfgParam already holds
                    ' the updated start-up flag along with the new settings.
                    If MSvrCfg.SaveInitial(AppPath, False) = False Then    ' Only allow to be run once
                        MLog.WriteLog(2, "<fMSvr2 : CheckIsRunningFirstTime > Error : Unable to update the parameter SaveInitial in the configuration file")
                    End If

                    If MSvrCfg.LoadConfigSettings(AppPath, MSvrCfgParam) = False Then
                        MLog.WriteLog(2, "<fMSvr2 : CheckIsRunningFirstTime> Error : Unable to retrieve the configuration settings from the configuration file")
                    End If

                Catch ex As Exception
                    MsgBox("Error Check Configuration File : " & ex.Message, MsgBoxStyle.Exclamation, "MAIS 2 Server")
                    MLog.WriteLog(2, "<fMSvr2 : CheckIsRunningFirstTime> Error : " & ex.Message)
                    ' Unlike most methods here, this one rethrows after logging and showing the
                    ' message, so the caller sees the failure.
                    Throw ex
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Has the same signature as ChangeBusStat, so the method can post itself to the UI thread.
    ''' </summary>
    Private Delegate Sub DelegateChangeBusStat(ByVal WhichBus As Int32, ByVal bFlag As Boolean)
    ''' <summary>
    ''' Shows or hides the status box, label and send/receive pictures of bus 1 to 8. The text is
    ''' set to "Ready" whether the controls are shown or hidden. Any other bus number matches no
    ''' case and changes nothing. Called from another thread, it only queues itself with BeginInvoke
    ''' and returns at once, so the change appears later.
    ''' </summary>
    Private Sub ChangeBusStat(ByVal WhichBus As Int32, ByVal bFlag As Boolean)
        Try
            If Me.InvokeRequired Then
                Dim d As New DelegateChangeBusStat(AddressOf ChangeBusStat)
                Me.BeginInvoke(d, New Object() {WhichBus, bFlag})
            Else

                Select Case WhichBus
                    Case 1
                        txtBusStat1.Text = "Ready"
                        txtBusStat1.Visible = bFlag
                        lblBus1.Visible = bFlag
                        pboSend1.Visible = bFlag
                        pboRcv1.Visible = bFlag

                    Case 2
                        txtBusStat2.Text = "Ready"
                        txtBusStat2.Visible = bFlag
                        lblBus2.Visible = bFlag
                        pboSend2.Visible = bFlag
                        pboRcv2.Visible = bFlag

                    Case 3
                        txtBusStat3.Text = "Ready"
                        txtBusStat3.Visible = bFlag
                        lblBus3.Visible = bFlag
                        pboSend3.Visible = bFlag
                        pboRcv3.Visible = bFlag
                    Case 4
                        txtBusStat4.Text = "Ready"
                        txtBusStat4.Visible = bFlag
                        lblBus4.Visible = bFlag
                        pboSend4.Visible = bFlag
                        pboRcv4.Visible = bFlag

                    Case 5
                        txtBusStat5.Text = "Ready"
                        txtBusStat5.Visible = bFlag
                        lblBus5.Visible = bFlag
                        pboSend5.Visible = bFlag
                        pboRcv5.Visible = bFlag
                    Case 6
                        txtBusStat6.Text = "Ready"
                        txtBusStat6.Visible = bFlag
                        lblBus6.Visible = bFlag
                        pboSend6.Visible = bFlag
                        pboRcv6.Visible = bFlag

                    Case 7
                        txtBusStat7.Text = "Ready"
                        txtBusStat7.Visible = bFlag
                        lblBus7.Visible = bFlag
                        pboSend7.Visible = bFlag
                        pboRcv7.Visible = bFlag
                    Case 8
                        txtBusStat8.Text = "Ready"
                        txtBusStat8.Visible = bFlag
                        lblBus8.Visible = bFlag
                        pboSend8.Visible = bFlag
                        pboRcv8.Visible = bFlag
                End Select

                ' The sleep and DoEvents run only on the UI-thread path, giving the form a chance
                ' to repaint between calls such as the eight made by StopSerialPorts.
                System.Threading.Thread.Sleep(10)
                System.Windows.Forms.Application.DoEvents()
            End If
        Catch ex As Exception
            MLog.WriteLog(2, "<fMSvr2 : ChangeBusStat> Error : " & ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Bus 1 is opened whatever the key state, while buses 2 to 8 are opened only when MValidKey is
    ''' True. A port is skipped when its name is "Not In Use", is empty, or the port is already
    ''' open. For example, with an invalid key and bus 1 set to a real port, only BusActivated(1)
    ''' and sPortOpen(1) become True.
    ''' </summary>
    Private Function InitSerialPorts() As Boolean
        Try

            If (Not sPortBus1.PortName = "Not In Use") And (Not sPortBus1.PortName = "") And sPortBus1.IsOpen = False Then
                ' The flags are set only after Open returns, so a port that fails to open keeps
                ' both flags False.
                sPortBus1.Open()
                BusActivated(1) = True
                sPortOpen(1) = True
            End If
            If MValidKey = True Then        ' Enable all the buses to run if only the key is valid.
                If (Not sPortBus2.PortName = "Not In Use") And (Not sPortBus2.PortName = "") And sPortBus2.IsOpen = False Then
                    sPortBus2.Open()
                    BusActivated(2) = True
                    sPortOpen(2) = True
                End If
                If (Not sPortBus3.PortName = "Not In Use") And (Not sPortBus3.PortName = "") And sPortBus3.IsOpen = False Then
                    sPortBus3.Open()
                    BusActivated(3) = True
                    sPortOpen(3) = True
                End If
                If (Not sPortBus4.PortName = "Not In Use") And (Not sPortBus4.PortName = "") And sPortBus4.IsOpen = False Then
                    sPortBus4.Open()
                    BusActivated(4) = True
                    sPortOpen(4) = True
                End If
                If (Not sPortBus5.PortName = "Not In Use") And (Not sPortBus5.PortName = "") And sPortBus5.IsOpen = False Then
                    sPortBus5.Open()
                    BusActivated(5) = True
                    sPortOpen(5) = True
                End If
                If (Not sPortBus6.PortName = "Not In Use") And (Not sPortBus6.PortName = "") And sPortBus6.IsOpen = False Then
                    sPortBus6.Open()
                    BusActivated(6) = True
                    sPortOpen(6) = True
                End If
                If (Not sPortBus7.PortName = "Not In Use") And (Not sPortBus7.PortName = "") And sPortBus7.IsOpen = False Then
                    sPortBus7.Open()
                    BusActivated(7) = True
                    sPortOpen(7) = True
                End If
                If (Not sPortBus8.PortName = "Not In Use") And (Not sPortBus8.PortName = "") And sPortBus8.IsOpen = False Then
                    sPortBus8.Open()
                    BusActivated(8) = True
                    sPortOpen(8) = True
                End If
            End If

        Catch ex As Exception
            ' The first Open that throws ends the method, so no later bus is tried. The False
            ' result makes InitMAISSvr warn that some buses are inactive.
            MLog.WriteLog(2, "<fMSvr2 : InitSerialPorts> Error : " & ex.Message)
            Return False
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Closes every open port, then hides the indicators of buses 1 to MMaxBus and clears their
    ''' sPortOpen flags. BusActivated is left as it is.
    ''' </summary>
    Private Sub StopSerialPorts()
        Try
            If sPortBus1.IsOpen Then
                sPortBus1.Close()
            End If
            If sPortBus2.IsOpen Then
                sPortBus2.Close()
            End If

            If sPortBus3.IsOpen Then
                sPortBus3.Close()
            End If

            If sPortBus4.IsOpen Then
                sPortBus4.Close()
            End If

            If sPortBus5.IsOpen Then
                sPortBus5.Close()
            End If

            If sPortBus6.IsOpen Then
                sPortBus6.Close()
            End If

            If sPortBus7.IsOpen Then
                sPortBus7.Close()
            End If

            If sPortBus8.IsOpen Then
                sPortBus8.Close()
            End If

            ' This loop is skipped if any Close throws, so the indicators and sPortOpen flags then
            ' keep their old values.
            For BusCnt As Integer = 1 To MMaxBus
                ChangeBusStat(BusCnt, False)
                sPortOpen(BusCnt) = False
            Next
        Catch ex As Exception
            MLog.WriteLog(2, "<fMSvr2 : StopSerialPorts> Error : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The order matters here. State is reset, settings are applied and ports are opened before any
    ''' thread or timer exists, and devices and terminal servers are loaded before TCP starts. The
    ''' threads are only constructed here, and StartMAISComm starts them through StartThread. The
    ''' half-second sleeps pace the status messages on the form.
    ''' </summary>
    Private Sub InitMAISSvr()
        SetServerControls(False)
        DisplayMsgStatus(0, "Initializing Communication Manager...")
        InitVariables()
        SetSvrConfigSettings()
        System.Threading.Thread.Sleep(500)
        DisplayMsgStatus(0, "Initializing Serial Ports...")
        If InitSerialPorts() = False Then
            MsgBox("One or more buses could not be activated. Only those that are active will be able to communicate.", MsgBoxStyle.Exclamation, "MAIS Server")
        End If
        System.Threading.Thread.Sleep(500)

        ' Each of the eight buses gets a polling thread and a command-processing thread, whether
        ' or not its port was opened.
        ThPollBus1 = New Threading.Thread(AddressOf PollingMech1)
        ThProcCmd1 = New Threading.Thread(AddressOf MProcesses.ProcessCommand1)

        ThPollBus2 = New Threading.Thread(AddressOf PollingMech2)
        ThProcCmd2 = New Threading.Thread(AddressOf MProcesses.ProcessCommand2)

        ThPollBus3 = New Threading.Thread(AddressOf PollingMech3)
        ThProcCmd3 = New Threading.Thread(AddressOf MProcesses.ProcessCommand3)

        ThPollBus4 = New Threading.Thread(AddressOf PollingMech4)
        ThProcCmd4 = New Threading.Thread(AddressOf MProcesses.ProcessCommand4)

        ThPollBus5 = New Threading.Thread(AddressOf PollingMech5)
        ThProcCmd5 = New Threading.Thread(AddressOf MProcesses.ProcessCommand5)

        ThPollBus6 = New Threading.Thread(AddressOf PollingMech6)
        ThProcCmd6 = New Threading.Thread(AddressOf MProcesses.ProcessCommand6)

        ThPollBus7 = New Threading.Thread(AddressOf PollingMech7)
        ThProcCmd7 = New Threading.Thread(AddressOf MProcesses.ProcessCommand7)

        ThPollBus8 = New Threading.Thread(AddressOf PollingMech8)
        ThProcCmd8 = New Threading.Thread(AddressOf MProcesses.ProcessCommand8)

        ' A due time and period of Infinite leaves a timer idle until Change is called on it. Of
        ' this group, only tmrCountCmdQueue runs at once, firing at 0 ms and then every
        ' CountCmdQueueInterval ms.
        tmrPingTermServ = New Threading.Timer(New Threading.TimerCallback(AddressOf tmrPingTermSvr_TimerCallback), Nothing, Threading.Timeout.Infinite, Threading.Timeout.Infinite)
        tmrCountCmdQueue = New Threading.Timer(New Threading.TimerCallback(AddressOf tmrCountCmdQueue_TimerCallback), Nothing, 0, CountCmdQueueInterval)
        tmrMainDisplayReset = New Threading.Timer(New Threading.TimerCallback(AddressOf tmrMainDisplayReset_TimerCallback), Nothing, Threading.Timeout.Infinite, Threading.Timeout.Infinite)

        tmrGA2ndCmdWaitTime = New Threading.Timer(New Threading.TimerCallback(AddressOf tmrSendGA2ndCmd_TimerCallback), Nothing, Threading.Timeout.Infinite, Threading.Timeout.Infinite)

        ' The eight TCP dispose wait timers all start idle, one for each index from 1 to 8.
        tmrWaitTimeDisposeTCP1 = New Threading.Timer(New Threading.TimerCallback(AddressOf tmrWaitTimeDisposeTCP1_TimerCallback), Nothing, Threading.Timeout.Infinite, Threading.Timeout.Infinite)
        tmrWaitTimeDisposeTCP2 = New Threading.Timer(New Threading.TimerCallback(AddressOf tmrWaitTimeDisposeTCP2_TimerCallback), Nothing, Threading.Timeout.Infinite, Threading.Timeout.Infinite)
        tmrWaitTimeDisposeTCP3 = New Threading.Timer(New Threading.TimerCallback(AddressOf tmrWaitTimeDisposeTCP3_TimerCallback), Nothing, Threading.Timeout.Infinite, Threading.Timeout.Infinite)
        tmrWaitTimeDisposeTCP4 = New Threading.Timer(New Threading.TimerCallback(AddressOf tmrWaitTimeDisposeTCP4_TimerCallback), Nothing, Threading.Timeout.Infinite, Threading.Timeout.Infinite)
        tmrWaitTimeDisposeTCP5 = New Threading.Timer(New Threading.TimerCallback(AddressOf tmrWaitTimeDisposeTCP5_TimerCallback), Nothing, Threading.Timeout.Infinite, Threading.Timeout.Infinite)
        tmrWaitTimeDisposeTCP6 = New Threading.Timer(New Threading.TimerCallback(AddressOf tmrWaitTimeDisposeTCP6_TimerCallback), Nothing, Threading.Timeout.Infinite, Threading.Timeout.Infinite)
        tmrWaitTimeDisposeTCP7 = New Threading.Timer(New Threading.TimerCallback(AddressOf tmrWaitTimeDisposeTCP7_TimerCallback), Nothing, Threading.Timeout.Infinite, Threading.Timeout.Infinite)
        tmrWaitTimeDisposeTCP8 = New Threading.Timer(New Threading.TimerCallback(AddressOf tmrWaitTimeDisposeTCP8_TimerCallback), Nothing, Threading.Timeout.Infinite, Threading.Timeout.Infinite)

        DisplayMsgStatus(0, "Loading Devices...")
        ' Devices are loaded only after InitVariables has created the queues they are stored
        ' against.
        MSvr2.InitDevices()
        MSvr2.PopulateDeviceList()
        MSvr2.PopulateTerminalServer()

        InitTCP()
        System.Threading.Thread.Sleep(500)
        DisplayMsgStatus(0, "Starting Communication Manager")
        System.Windows.Forms.Application.DoEvents()
        System.Threading.Thread.Sleep(500)
        StartMAISComm()
        DisplayMsgStatus(0, "Active")
    End Sub

    ''' <summary>
    ''' Reads each feature switch and runs that feature's start-up work, starts the listeners unless
    ''' the server is paused, and then starts the threads. If the main listener fails, mProcActive
    ''' is cleared and the method returns before StartThread, so no worker threads run.
    ''' </summary>
    Private Sub StartMAISComm()

        '' Retrieve the card format
        CardFormat = GetCardNumberFormat()
        ' A result of "-1" counts as a load failure, and the format is replaced with "0", which
        ' the message describes as the 6-digit default.
        If CardFormat = "-1" Then             ''the card format is set to a 6 digit format
            MsgBox("Error loading card format. Set to default 6 digit format.", MsgBoxStyle.Exclamation, "")
            CardFormat = "0"
        End If

        '' added on 22 Oct 2004 to retrieve devices version number
        GetLiftDeviceVersion()
        ' Global APB
        If IsEnableGAPB() = True Then
            ' The APB reset timer runs only with Global APB on, and the list is loaded before the
            ' skip cards are processed.
            tmrResetCardAPB.Enabled = True
            bGlobalAPB = True
            LoadGAPBList()  ''load the GAPB list
            ProccessSkipAPBCard()   ''Process the card used to skip for the swipe count based command
        Else
            tmrResetCardAPB.Enabled = False
            bGlobalAPB = False
        End If

        ' Fire evacuation, CP Bay Counter starts from here

        '' Set Fire Evac
        EnFireEvac = IsEnFireEvac()
        If EnFireEvac = True Then
            ''Load Fire Evac device group
            LoadFireEvacDeviceGroup()
        End If

        ' enable Parking Counter starts

        UpdateCPBayCounter = IsEnableCPBayCounter()
        If UpdateCPBayCounter = True Then
            LoadCPBayInfo("")
            LoadCPBayGroup()     ''call this function if the Car Park Bay group are used by more than one bus
        End If

        ' enable update date
        UpdateAutoDateTimeValues(EnAutoDate)       '' Load date option in adv settings
        SetAutoUpdateTimer(EnAutoDate)      ''Set auto update time interval
        ''Perform auto update date if needed
        PerformAutoUpdateDate()

        ' enable card expiry
        LoadAutoExpiryCardCheckingValues()
        ' One expiry check runs straight away, and the timer handles the checks after that.
        If AutoExpiryCardChecking = True Then
            PerformCardExpiryCheck() ''do a check right after system is started
            tmrCardExp.Enabled = True
        End If

        ' In the "Pause" state every listener is skipped, but the threads and timers below still
        ' start.
        If ServerState <> "Pause" Then
            DisplayMsgStatus(0, "Starting Client Listener")
            System.Windows.Forms.Application.DoEvents()
            System.Threading.Thread.Sleep(500)

            If Not StartSckListener() Then  ' start network listener
                MsgBox("Failed to start communication manager!", MsgBoxStyle.Exclamation, "MAIS Communication Manager")
                mProcActive = False
                Exit Sub
            End If

            ' Start visitor management module for extended VMS software
            If (VisitorModule = True) Then
                If (StartSckListener2() = False) Then
                    pboxAuxPort.BackColor = Color.Red
                    MsgBox("Start auxiliary tcp port failed! Communication with VMS software will be disabled.", MsgBoxStyle.Exclamation, "MAIS Communication Manager ")
                Else
                    pboxAuxPort.BackColor = Color.Lime
                End If

                ' The visitor priorities are copied from the configuration and the device commands
                ' are re-sorted only when the visitor module is licensed.
                DevicePrio_Door = MSvrCfgParam.DoorAccessDeviceVisitorPriority
                DevicePrio_CarPark = MSvrCfgParam.CarParkDeviceVisitorPriority
                DevicePrio_Lift = MSvrCfgParam.LiftAccessDeviceVisitorPriority
                SortDeviceCommandPriority()
            End If

            ' Start thread for MAIS interface
            If (StartSckListener3() = False) Then
                pboxAuxPort.BackColor = Color.Red
                MsgBox("Start MAIS Interface tcp port failed! Communication with Interface Software will be disabled.", MsgBoxStyle.Exclamation, "MAIS Communication Manager ")
            Else
                ' Keeps a red set by a failed visitor listener. For example, with the visitor
                ' module on, listener 2 failed and listener 3 started, the indicator stays red, so
                ' green means that every listener tried has started.
                If Not (VisitorModule = True AndAlso pboxAuxPort.BackColor = Color.Red) Then
                    pboxAuxPort.BackColor = Color.Lime
                End If
            End If

        End If

        DisplayMsgStatus(0, "Starting Threads...")
        System.Windows.Forms.Application.DoEvents()
        System.Threading.Thread.Sleep(500)
        StartThread()
        ' enable timer for dongle checking
        If MAISDemo = False Then
            ' The dongle check runs only outside demo mode. ResetLicenseKey sets demo mode, which
            ' turns this check off on the next start.
            tmrCheckDongle.Enabled = True
        Else
            tmrCheckDongle.Enabled = False
        End If

        ' To check whether internal transaction list of the server is empty, and if empty, 
        ' check for previous transaction saved in file and reload the internal transaction list
        If IsFileTransactionDataExist() = True Then
            ' The restore is only flagged here, and other code acts on
            ' bPerformRestoreTransFromFile.
            bPerformRestoreTransFromFile = True
        End If

        ' The card command timer is switched on last, after the threads have started.
        ActiveCardCommandTimer(True)
    End Sub

    ''' <summary>
    ''' Clears mProcActive and parks the ping timer with Infinite. The two counter timers are
    ''' disabled together, and only when tmrSendCmdTOCounter is enabled. Ports are closed separately
    ''' by StopSerialPorts.
    ''' </summary>
    Private Sub StopMAISComm()
        Try
            mProcActive = False
            tmrPingTermServ.Change(Threading.Timeout.Infinite, Threading.Timeout.Infinite)

            If tmrSendCmdTOCounter.Enabled = True Then
                tmrSendCmdTOCounter.Enabled = False
                tmrBusPollCounter.Enabled = False
            End If

            ActiveCardCommandTimer(False)
        Catch ex As Exception
            MLog.WriteLog(2, "<fMSvr2 - StopMAISComm : Error>" & ex.Message)

        End Try

    End Sub

    ''' <summary>
    ''' True when MKeyID matches either of the two application IDs.
    ''' </summary>
    Private Function VerifySoftwareKey() As Boolean
        If MKeyID = MAppSID Or MKeyID = MAppSIDSingle Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Puts the license state into unlicensed demo mode. MKeyID becomes MAppSID, so
    ''' VerifySoftwareKey still returns True afterwards. Because MValidKey is now False,
    ''' InitSerialPorts would open only bus 1.
    ''' </summary>
    Private Sub ResetLicenseKey()
        Try
            MValidKey = False
            MKeyID = MAppSID
            MLicense = "0"
            MModule = "0000000000000000"
            VisitorModule = False
            MAISDemo = True

        Catch ex As Exception
            MLog.WriteLog(2, "<fMSvr2 - ResetLicenseKey : Error>" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Compares six license fields with the values held in MCrtLic, and any single difference gives
    ''' False. If an exception is thrown, the function falls through without a Return and yields the
    ''' Boolean default, False.
    ''' </summary>
    Private Function VerifyCurrentSoftwareKey() As Boolean
        Try
            If (MCrtLic.MValidKey <> MValidKey) Or _
                (MCrtLic.MKeyID <> MKeyID) Or _
                (MCrtLic.MLicense <> MLicense) Or _
                (MCrtLic.MModule <> MModule) Or _
                (MCrtLic.MVisitor <> VisitorModule) Or _
                (MCrtLic.MAISDemo <> MAISDemo) Then

                Return False
            Else
                Return True
            End If
        Catch ex As Exception
            MLog.WriteLog(2, "<fMSvr2 - VerifyCurrentSoftwareKey : Error>" & ex.Message)
        End Try

    End Function
#End Region

#Region "Main GUI Hardware Status (LAC, DACs)"
    Private Delegate Sub DelegateDisplayMessage(ByVal WhichBus As Int32, ByVal Msg As String)
    ''' <summary>
    ''' Bus 0 writes to the overall communication status box and buses 1 to 8 write to their own
    ''' boxes. Any other number is ignored.
    ''' </summary>
    Private Sub DisplayMsgStatus(ByVal WhichBus As Int32, ByVal Msg As String)
        Try
            If Me.InvokeRequired Then
                Dim d As New DelegateDisplayMessage(AddressOf DisplayMsgStatus)
                Me.BeginInvoke(d, New Object() {WhichBus, Msg})
            Else
                Select Case WhichBus
                    Case 0
                        txtCommStat.Text = Msg

                    Case 1
                        txtBusStat1.Text = Msg

                    Case 2
                        txtBusStat2.Text = Msg

                    Case 3
                        txtBusStat3.Text = Msg

                    Case 4
                        txtBusStat4.Text = Msg

                    Case 5
                        txtBusStat5.Text = Msg

                    Case 6
                        txtBusStat6.Text = Msg

                    Case 7
                        txtBusStat7.Text = Msg

                    Case 8
                        txtBusStat8.Text = Msg
                End Select
            End If
            ' This sleep sits outside the If, so a worker thread that only queued the update also
            ' pauses for 10 ms.
            Threading.Thread.Sleep(10)
        Catch ex As Exception
            MLog.WriteLog(2, "<fMSvr2 : DisplayMsgStatus> Error : " & ex.Message)
        End Try

    End Sub

#End Region

#Region "LiftCar"

#End Region

End Class
