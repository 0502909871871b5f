' Handles local commands that clients send to the server and manages the short-lived links used to
' scan devices. ProcessClientLocalCommand dispatches on a three-letter code to reload settings,
' switch timers, or answer a client. Its SDI branch scans device IDs over a COM bus, over
' temporary TCP links to a range of terminal servers, or by queuing per-unit SDI commands. The
' per-bus DevTCP array is built by the scan and released by that bus's dispose timer callback. A
' second command buffer, GA2ndBuffer, holds commands for five timer ticks before moving them to
' the per-bus DeviceCommandQBuffer lists; GA2ndEachCmdCounter must stay index-aligned with it.
Imports DAC100.MDAC100
Imports DAC200.MDAC200
Imports ServerConfig.MSvrConfig
Imports MSSQLLib.MMSSQLLib
Imports LAC500.MIOBRD500
Imports IOB500Lib.MIOB500


Partial Public Class fMSvr2
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' SysCommand is a three-letter code followed by its parameters; codes not listed here are
    ''' ignored. Any exception, such as CDbl on a non-numeric field, is logged and the command is
    ''' dropped.
    ''' </summary>
    Private Sub ProcessClientLocalCommand(ByVal WhichClient As Integer, ByVal SysCommand As String)
        Dim Cmd, sBusCard, sCard, sAutoScan As String
        Dim Bus, Dev As Integer
        Try
            Cmd = Mid(SysCommand, 1, 3) ' Get Command
            Select Case Cmd
                Case "RRL" ' Force reload data
                    PauseServer() ' Pause server during data reload at server side
                    MSvr2.InitDevices() ' Reload all devices
                    MSvr2.PopulateDeviceList()
                    MSvr2.PopulateTerminalServer()
                    ' Serial ports and TCP links are reopened only after the device and terminal
                    ' server lists reload, and StartServer runs last so the server resumes on the
                    ' new data.
                    InitSerialPorts()
                    InitTCP()
                    StartServer()
                Case "RXS" ' Ctrl Room get reader status command
                    ' Characters 4–6 and 7–8 are passed through as strings; for example "RXS00102"
                    ' gives "001" and "02".
                    sBusCard = Mid(SysCommand, 4, 3)
                    sCard = Mid(SysCommand, 7, 2)
                    MSvr2.UpdateReaderStatus(sBusCard, sCard)
                    SendMessageToClients("XCCRXS", 0)
                Case "RCX"
                    MSvr2.LoadAutoExpiryCardCheckingValues() ' Auto Card Checking
                    ' The card expiry timer follows the flag that was just reloaded, so disabling
                    ' the setting also stops the timer.
                    If MSvr2.AutoExpiryCardChecking Then
                        tmrCardExp.Enabled = True
                    Else
                        tmrCardExp.Enabled = False
                    End If
                Case "RGP"
                    ' The reset timer and bGlobalAPB are switched together; the GAPB list and the
                    ' skip-card processing run only when the feature is enabled.
                    If MSvr2.IsEnableGAPB Then
                        tmrResetCardAPB.Enabled = True
                        MSvr2.bGlobalAPB = True
                        MSvr2.LoadGAPBList()
                        MSvr2.ProccessSkipAPBCard()
                    Else
                        tmrResetCardAPB.Enabled = False
                        MSvr2.bGlobalAPB = False
                    End If
                Case "KEY" ' Check Dongle key
                    SendDongleValue(WhichClient)

                Case "RDT"
                    MSvr2.UpdateAutoDateTimeValues(EnAutoDate)
                    SetAutoUpdateTimer(EnAutoDate)
                Case "RCB"
                    If MSvr2.IsEnableCPBayCounter Then
                        ' Everything after the three-letter code is passed on as the bay info
                        ' argument; nothing is loaded while the counter is disabled.
                        MSvr2.LoadCPBayInfo(Mid(SysCommand, 4))
                        MSvr2.LoadCPBayGroup() ' Load Car Park Counter Group
                    End If
                Case "RCI"
                    If MSvr2.UpdateCPBayCounter Then
                        ' The reply carries only the first bay entry, as "XCCRCI" followed by
                        ' CurrentIn, "|" and Exceeded.
                        MSvr2.QueueClientData("XCCRCI" & CStr(MSvr2.CPBayInf(0).CurrentIn) & "|" & CStr(MSvr2.CPBayInf(0).Exceeded))
                    End If
                Case "RFE"
                    MSvr2.EnFireEvac = MSvr2.IsEnFireEvac
                    If MSvr2.EnFireEvac Then
                        MSvr2.LoadFireEvacDeviceGroup()
                    End If
                Case "RCF" ' Req Card No Format
                    MSvr2.CardFormat = MSvr2.GetCardNumberFormat()
                    ProcessCardFormatCommand(MSvr2.CardFormat) ' Process Card Format

                    'Auto Scan Comport Device
                Case "SDI" ' SDI (Scan Device ID)
                    ' SDI layout: characters 4–5 are the bus/card, 6 the scan mode (1 to 4), 7 the
                    ' auto-scan flag, and 8 onward the address range for mode 2. For example,
                    ' "SDI0321" gives "03", mode "2" and flag "1".
                    sBusCard = Mid(SysCommand, 4, 2)
                    sAutoScan = Mid(SysCommand, 6, 1)
                    sCard = Mid(SysCommand, 7, 1)

                    ' An empty or non-numeric field makes CDbl throw, which the outer handler
                    ' logs, so no scan starts.
                    If CDbl(sCard) = 1 Then AutoScanMode = True Else AutoScanMode = False
                    ' A bus/card of "00" skips every scan mode; only AutoScanMode is updated.
                    If sBusCard <> "00" Then
                        ' Bus and Dev are filled in from the text that starts at character 4.
                        MSvr2.RetrievePhysicalUnitAndBus(Mid(SysCommand, 4), Bus, Dev)
                        If CDbl(sAutoScan) = 1 Then ' In store server
                            ' Dev is padded to two digits, so device 7 is sent "$07" followed by
                            ' the device-info command on its COM bus.
                            Dim L_sCmd As String = "$" & Dev.ToString.PadLeft(2, "0") & GetDevInfoCmd()
                            SendDeviceCommandCOM(Bus, L_sCmd)
                        ElseIf CDbl(sAutoScan) = 2 Then ' Queue from client
                            Dim Address, IPnPort As String
                            Dim sArr(), IParr(), Portarr() As String
                            Dim IPnAddrArr() As String
                            Dim j, f As Integer
                            Address = Mid(SysCommand, 8)
                            IPnAddrArr = Address.Split("|")
                            IParr = IPnAddrArr(0).Split(".")
                            Portarr = IPnAddrArr(1).Split(".")
                            sArr = New String() {IParr(0), ".", IParr(1), ".", IParr(2), "."}
                            IPnPort = String.Concat(sArr)
                            Try
                                ' A missing or non-numeric octet makes CInt throw here; the inner
                                ' handler logs it under CreateTCP and no links are created.
                                Dim FirstHost As Integer = CInt(IParr(3))
                                Dim LastHost As Integer = CInt(Portarr(3))
                                If FirstHost < 0 OrElse LastHost > 255 OrElse FirstHost > LastHost Then
                                    Throw New ArgumentOutOfRangeException("Address", "Invalid terminal server address range")
                                End If
                                ' Links are built only while the bus has none. A second scan on
                                ' the same bus does nothing until that bus's dispose timer has set
                                ' DevTCP(Bus) back to Nothing.
                                If DevTCP(Bus) Is Nothing Then
                                    ' The array holds one entry per host, LastHost - FirstHost + 1
                                    ' in total; a range of 5 to 7 gives three entries.
                                    Dim L_TCP(0 To LastHost - FirstHost) As MTCPClient.TCP
                                    DevTCP(Bus) = L_TCP
                                    j = 0
                                    For f = FirstHost To LastHost
                                        DevTCP(Bus)(j) = New MTCPClient.TCP
                                        With DevTCP(Bus)(j)
                                            .HostIP = IPnPort & f
                                            .HostPort = "4001"
                                        End With
                                        ' A host that fails the ping keeps an unstarted entry, so
                                        ' the array still covers the whole range, and the dispose
                                        ' callback closes those entries too.
                                        If DevTCP(Bus)(j).PingTerminalServer Then
                                            ' Each bus has its own receive handler, so a reply can
                                            ' be traced back to its bus. A bus outside 1–8 gets no
                                            ' handler but is still started.
                                            Select Case Bus
                                                Case 1
                                                    AddHandler DevTCP(Bus)(j).DataReceived, AddressOf TCPBus1_DataReceived
                                                Case 2
                                                    AddHandler DevTCP(Bus)(j).DataReceived, AddressOf TCPBus2_DataReceived
                                                Case 3
                                                    AddHandler DevTCP(Bus)(j).DataReceived, AddressOf TCPBus3_DataReceived
                                                Case 4
                                                    AddHandler DevTCP(Bus)(j).DataReceived, AddressOf TCPBus4_DataReceived
                                                Case 5
                                                    AddHandler DevTCP(Bus)(j).DataReceived, AddressOf TCPBus5_DataReceived
                                                Case 6
                                                    AddHandler DevTCP(Bus)(j).DataReceived, AddressOf TCPBus6_DataReceived
                                                Case 7
                                                    AddHandler DevTCP(Bus)(j).DataReceived, AddressOf TCPBus7_DataReceived
                                                Case 8
                                                    AddHandler DevTCP(Bus)(j).DataReceived, AddressOf TCPBus8_DataReceived
                                            End Select
                                            DevTCP(Bus)(j).Start()
                                        End If
                                        j += 1
                                    Next
                                    ' The device-info command goes out only after every link has
                                    ' been started. Each connected link gets the same "$00"
                                    ' command with a 300 ms gap between sends, and a failed send
                                    ' is swallowed so the remaining links are still queried.
                                    For i As Integer = 0 To DevTCP(Bus).Length - 1
                                        If DevTCP(Bus)(i).IsConnected Then
                                            Dim L_sCmd As String = "$00" & GetDevInfoCmd()
                                            Try
                                                DevTCP(Bus)(i).SendData(L_sCmd)
                                                Threading.Thread.Sleep(300)
                                            Catch ex As Exception
                                            End Try
                                        End If
                                    Next

                                    ' Each bus has its own dispose timer. WaitTimeDisposeTCPInterval after the scan its
                                    ' callback closes that bus's links (the replies have come in by then) and clears
                                    ' DevTCP(Bus) so that a later scan can rebuild them.
                                    Select Case Bus
                                        Case 1
                                            tmrWaitTimeDisposeTCP1.Change(WaitTimeDisposeTCPInterval, WaitTimeDisposeTCPInterval)
                                        Case 2
                                            tmrWaitTimeDisposeTCP2.Change(WaitTimeDisposeTCPInterval, WaitTimeDisposeTCPInterval)
                                        Case 3
                                            tmrWaitTimeDisposeTCP3.Change(WaitTimeDisposeTCPInterval, WaitTimeDisposeTCPInterval)
                                        Case 4
                                            tmrWaitTimeDisposeTCP4.Change(WaitTimeDisposeTCPInterval, WaitTimeDisposeTCPInterval)
                                        Case 5
                                            tmrWaitTimeDisposeTCP5.Change(WaitTimeDisposeTCPInterval, WaitTimeDisposeTCPInterval)
                                        Case 6
                                            tmrWaitTimeDisposeTCP6.Change(WaitTimeDisposeTCPInterval, WaitTimeDisposeTCPInterval)
                                        Case 7
                                            tmrWaitTimeDisposeTCP7.Change(WaitTimeDisposeTCPInterval, WaitTimeDisposeTCPInterval)
                                        Case 8
                                            tmrWaitTimeDisposeTCP8.Change(WaitTimeDisposeTCPInterval, WaitTimeDisposeTCPInterval)
                                    End Select
                                End If
                            Catch ex As Exception
                                MSvr2.MLog.WriteLog(LOG_LVL.ErrMsg, "<fMSvr2 - ProcessClientLocalCommand - CreateTCP> Error : " & ex.Message)
                            End Try
                        ElseIf CDbl(sAutoScan) = 3 Then ' Queue From Ctrl Room client.
                            ' Mode 3 walks terminal server indexes from 1 to the upper bound of
                            ' DeviceTerminalSvr and reads mTCP at the same index. For each
                            ' connected link it queues "1,3," plus its two-character unit number
                            ' and "SDI".
                            For i As Integer = 1 To MSvr2.DeviceTerminalSvr.GetUpperBound(0)
                                Try
                                    ' Each index has its own Try, so one failing link does not
                                    ' stop the loop.
                                    If Not mTCP(i) Is Nothing Then
                                        If mTCP(i).IsConnected Then
                                            Dim L_sCmd As String = "1,3," & MSvr2.ConvertUnitNoDecToHex(mTCP(i).UnitNo).PadLeft(2, "0") & "SDI"
                                            QueueClientCommand(L_sCmd)
                                        End If
                                    End If
                                Catch ex As Exception

                                End Try
                            Next
                        ElseIf CDbl(sAutoScan) = 4 Then ' Queue From Ctrl Room client. For Terminal IP exceed 1 bus
                            ' Mode 4 queues the same SDI command for every device from 1 to
                            ' MMaxDevice whose door is active and whose TermSvrTag is empty, using
                            ' the device index as the unit number.
                            For i As Integer = 1 To MMaxDevice
                                If MSvr2.DeviceController(i).DoorActive And MSvr2.DeviceController(i).TermSvrTag = "" Then
                                    Dim L_sCmd As String = "1,3," & MSvr2.ConvertUnitNoDecToHex(CStr(i)).PadLeft(2, "0") & "SDI"
                                    QueueClientCommand(L_sCmd)
                                End If
                            Next
                        End If
                    End If
            End Select
        Catch ex As Exception
            MSvr2.MLog.WriteLog(LOG_LVL.ErrMsg, "fMSvr2 - ProcessClientLocalCommand() : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the four-slot DevicePriority table from the Door, CarPark and Lift settings. For
    ''' example, Door=0, CarPark=0 and Lift=2 give slot 0 "Door,CarPark," and slot 2 "Lift". A
    ''' setting outside 0–3 places its type nowhere.
    ''' </summary>
    Private Sub SortDeviceCommandPriority()

        ' ReDim drops the previous table, so each call starts again from four empty slots, 0 to 3.
        ReDim MSvr2.DevicePriority(3)
        Select Case MSvr2.DevicePrio_Door
            Case 0
                ' Slot 0 can hold several types joined by commas. Slots 1–3 hold a single name, so
                ' when two types share a slot, the one handled later (CarPark after Door, Lift
                ' after both) replaces it.
                MSvr2.DevicePriority(0) = MSvr2.DevicePriority(0) & "Door" & ","
            Case 1
                MSvr2.DevicePriority(1) = "Door"
            Case 2
                MSvr2.DevicePriority(2) = "Door"
            Case 3
                MSvr2.DevicePriority(3) = "Door"
        End Select
        Select Case MSvr2.DevicePrio_CarPark
            Case 0
                MSvr2.DevicePriority(0) = MSvr2.DevicePriority(0) & "CarPark" & ","
            Case 1
                MSvr2.DevicePriority(1) = "CarPark"
            Case 2
                MSvr2.DevicePriority(2) = "CarPark"
            Case 3
                MSvr2.DevicePriority(3) = "CarPark"
        End Select
        Select Case MSvr2.DevicePrio_Lift
            Case 0
                ' Lift is appended without a trailing comma, so with all three at 0 the slot reads
                ' "Door,CarPark,Lift".
                MSvr2.DevicePriority(0) = MSvr2.DevicePriority(0) & "Lift"
            Case 1
                MSvr2.DevicePriority(1) = "Lift"
            Case 2
                MSvr2.DevicePriority(2) = "Lift"
            Case 3
                MSvr2.DevicePriority(3) = "Lift"
        End Select
        ' Priority Queue command
        ' Zero = Highest priority
    End Sub


    ''' <summary>
    ''' Queues a command for delayed delivery as "bus|command". Command must contain a "|" itself,
    ''' because the timer callback reads a third field when it moves the command back to the bus.
    ''' </summary>
    Private Sub InsertToGA2ndBuffer(ByVal Command As String, ByVal WhichBus As Integer)
        Try
            GA2ndBuffer.Enqueue(CStr(WhichBus) & "|" & Command)
            ' A zero counter is added for each entry, so GA2ndEachCmdCounter(n) counts the ticks
            ' waited by the nth queued command.
            GA2ndEachCmdCounter.Add(0)
            ' The timer is started only when it is idle; later inserts rely on the tick that is
            ' already running.
            If Not IstmrGA2ndEn Then
                If GA2ndBuffer.Count > 0 Then
                    tmrGA2ndCmdWaitTime.Change(tmrGA2ndCmdWaitTimeInterval, tmrGA2ndCmdWaitTimeInterval)
                    IstmrGA2ndEn = True
                End If
            End If
        Catch ex As Exception
            MSvr2.MLog.WriteLog(LOG_LVL.ErrMsg, "<fMSvr2 : InsertToGA2ndBuffer> Error : " & ex.Message)
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Each tick adds one to every counter. When the head reaches 5 it is moved to its bus queue,
    ''' so a command waits about five timer intervals. For example, counters [4,2,0] become [3,1]
    ''' after one tick, and the first command is sent.
    ''' </summary>
    Private Sub tmrSendGA2ndCmd_TimerCallback(ByVal state As Object)
        Dim Cmd As String = ""
        Dim i As Integer
        Dim sParam() As String

        Try
            Try
                If GA2ndEachCmdCounter.Count > 0 Then
                    For i = 0 To GA2ndEachCmdCounter.Count - 1
                        ' Removing an entry shrinks the list while the loop bound stays fixed, so
                        ' this check skips indexes that no longer exist.
                        If i <= GA2ndEachCmdCounter.Count - 1 Then
                            GA2ndEachCmdCounter(i) += 1
                            If GA2ndEachCmdCounter(i) >= 5 Then
                                If GA2ndBuffer.Count > 0 Then
                                    Cmd = GA2ndBuffer.Dequeue
                                    ' Index 0 is removed to match the Dequeue. This keeps the two
                                    ' lists aligned because older entries always hold equal or
                                    ' higher counts, so the head reaches 5 first.
                                    GA2ndEachCmdCounter.RemoveAt(0)
                                    ' Stepping i back makes the next pass visit the entry that
                                    ' moved into this index, so it is still incremented once this
                                    ' tick.
                                    i -= 1
                                    sParam = Cmd.Split("|")
                                    'sParam(0) Which Bus, sParam(1) Command
                                    Try
                                        ' The per-bus list is used as the lock object; other code
                                        ' that touches that list must lock the same object.
                                        Threading.Monitor.Enter(MSvr2.DeviceCommandQBuffer(CInt(sParam(0))))
                                        ' Back on the bus as "command|units|": the unit list is
                                        ' broadcast again, and with a third field it does not come
                                        ' back to this buffer.
                                        MSvr2.DeviceCommandQBuffer(CInt(sParam(0))).Add(sParam(1) & "|" & sParam(2) & "|")
                                    Catch ex As Exception
                                        MSvr2.MLog.WriteLog(LOG_LVL.ErrMsg, "<fMSvr2 : tmrSendGA2ndCmd TimerCallback - Enqueue> Error : " & ex.Message)
                                    Finally
                                        Threading.Monitor.Exit(MSvr2.DeviceCommandQBuffer(CInt(sParam(0))))
                                    End Try
                                End If
                            End If
                        End If
                    Next
                Else
                    ' With nothing left, the timer stops and the flag is cleared, so the next
                    ' insert restarts it.
                    IstmrGA2ndEn = False
                    tmrGA2ndCmdWaitTime.Change(-1, -1)
                End If
            Catch ex As Exception
                MSvr2.MLog.WriteLog(LOG_LVL.ErrMsg, "<fMSvr2 : tmrSendGA2ndCmd TimerCallback - Dequeue> Error : " & ex.Message)
            End Try
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Releases the scan links for bus 1. A fired timer with no links present hits a null
    ''' DevTCP(1), and that error is only logged.
    ''' </summary>
    Private Sub tmrWaitTimeDisposeTCP1_TimerCallback(ByVal state As Object)
        Try
            ' The timer is stopped first so the callback runs once per scan.
            tmrWaitTimeDisposeTCP1.Change(-1, -1)
            For i As Integer = 0 To DevTCP(1).Length - 1
                DevTCP(1)(i).Close()
                ' It detaches the same handler the scan attached for bus 1.
                RemoveHandler DevTCP(1)(i).DataReceived, AddressOf TCPBus1_DataReceived
            Next
            Dim L_TCP(0 To 0) As MTCPClient.TCP
            DevTCP(1) = L_TCP
            ' Setting the entry to Nothing is what lets the next mode-2 scan build fresh links for
            ' bus 1.
            DevTCP(1) = Nothing
        Catch ex As Exception
            MSvr2.MLog.WriteLog(LOG_LVL.ErrMsg, "<fMSvr2 : tmrWaitTimeDisposeTCP1 TimerCallback - Dequeue> Error : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same release for bus 2; it must detach TCPBus2_DataReceived, the handler the scan attached
    ''' for bus 2.
    ''' </summary>
    Private Sub tmrWaitTimeDisposeTCP2_TimerCallback(ByVal state As Object)
        Try
            tmrWaitTimeDisposeTCP2.Change(-1, -1)
            For i As Integer = 0 To DevTCP(2).Length - 1
                DevTCP(2)(i).Close()
                RemoveHandler DevTCP(2)(i).DataReceived, AddressOf TCPBus2_DataReceived
            Next
            Dim L_TCP(0 To 0) As MTCPClient.TCP
            DevTCP(2) = L_TCP
            ' Clearing DevTCP(2) allows a new scan on bus 2.
            DevTCP(2) = Nothing
        Catch ex As Exception
            MSvr2.MLog.WriteLog(LOG_LVL.ErrMsg, "<fMSvr2 : tmrWaitTimeDisposeTCP2 TimerCallback - Dequeue> Error : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same release for bus 3, detaching TCPBus3_DataReceived.
    ''' </summary>
    Private Sub tmrWaitTimeDisposeTCP3_TimerCallback(ByVal state As Object)
        Try
            tmrWaitTimeDisposeTCP3.Change(-1, -1)
            For i As Integer = 0 To DevTCP(3).Length - 1
                DevTCP(3)(i).Close()
                RemoveHandler DevTCP(3)(i).DataReceived, AddressOf TCPBus3_DataReceived
            Next
            Dim L_TCP(0 To 0) As MTCPClient.TCP
            DevTCP(3) = L_TCP
            DevTCP(3) = Nothing
        Catch ex As Exception
            MSvr2.MLog.WriteLog(LOG_LVL.ErrMsg, "<fMSvr2 : tmrWaitTimeDisposeTCP3 TimerCallback - Dequeue> Error : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same release for bus 4, detaching TCPBus4_DataReceived.
    ''' </summary>
    Private Sub tmrWaitTimeDisposeTCP4_TimerCallback(ByVal state As Object)
        Try
            tmrWaitTimeDisposeTCP4.Change(-1, -1)
            For i As Integer = 0 To DevTCP(4).Length - 1
                DevTCP(4)(i).Close()
                RemoveHandler DevTCP(4)(i).DataReceived, AddressOf TCPBus4_DataReceived
            Next
            Dim L_TCP(0 To 0) As MTCPClient.TCP
            DevTCP(4) = L_TCP
            DevTCP(4) = Nothing
        Catch ex As Exception
            MSvr2.MLog.WriteLog(LOG_LVL.ErrMsg, "<fMSvr2 : tmrWaitTimeDisposeTCP4 TimerCallback - Dequeue> Error : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same release for bus 5, detaching TCPBus5_DataReceived.
    ''' </summary>
    Private Sub tmrWaitTimeDisposeTCP5_TimerCallback(ByVal state As Object)
        Try
            tmrWaitTimeDisposeTCP5.Change(-1, -1)
            For i As Integer = 0 To DevTCP(5).Length - 1
                DevTCP(5)(i).Close()
                RemoveHandler DevTCP(5)(i).DataReceived, AddressOf TCPBus5_DataReceived
            Next
            Dim L_TCP(0 To 0) As MTCPClient.TCP
            DevTCP(5) = L_TCP
            DevTCP(5) = Nothing
        Catch ex As Exception
            MSvr2.MLog.WriteLog(LOG_LVL.ErrMsg, "<fMSvr2 : tmrWaitTimeDisposeTCP5 TimerCallback - Dequeue> Error : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same release for bus 6, detaching TCPBus6_DataReceived.
    ''' </summary>
    Private Sub tmrWaitTimeDisposeTCP6_TimerCallback(ByVal state As Object)
        Try
            tmrWaitTimeDisposeTCP6.Change(-1, -1)
            For i As Integer = 0 To DevTCP(6).Length - 1
                DevTCP(6)(i).Close()
                RemoveHandler DevTCP(6)(i).DataReceived, AddressOf TCPBus6_DataReceived
            Next
            Dim L_TCP(0 To 0) As MTCPClient.TCP
            DevTCP(6) = L_TCP
            DevTCP(6) = Nothing
        Catch ex As Exception
            MSvr2.MLog.WriteLog(LOG_LVL.ErrMsg, "<fMSvr2 : tmrWaitTimeDisposeTCP6 TimerCallback - Dequeue> Error : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same release for bus 7, detaching TCPBus7_DataReceived.
    ''' </summary>
    Private Sub tmrWaitTimeDisposeTCP7_TimerCallback(ByVal state As Object)
        Try
            tmrWaitTimeDisposeTCP7.Change(-1, -1)
            For i As Integer = 0 To DevTCP(7).Length - 1
                DevTCP(7)(i).Close()
                RemoveHandler DevTCP(7)(i).DataReceived, AddressOf TCPBus7_DataReceived
            Next
            Dim L_TCP(0 To 0) As MTCPClient.TCP
            DevTCP(7) = L_TCP
            DevTCP(7) = Nothing
        Catch ex As Exception
            MSvr2.MLog.WriteLog(LOG_LVL.ErrMsg, "<fMSvr2 : tmrWaitTimeDisposeTCP7 TimerCallback - Dequeue> Error : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same release for bus 8, detaching TCPBus8_DataReceived; clearing DevTCP(8) allows the next
    ''' scan on that bus.
    ''' </summary>
    Private Sub tmrWaitTimeDisposeTCP8_TimerCallback(ByVal state As Object)
        Try
            tmrWaitTimeDisposeTCP8.Change(-1, -1)
            For i As Integer = 0 To DevTCP(8).Length - 1
                DevTCP(8)(i).Close()
                RemoveHandler DevTCP(8)(i).DataReceived, AddressOf TCPBus8_DataReceived
            Next
            Dim L_TCP(0 To 0) As MTCPClient.TCP
            DevTCP(8) = L_TCP
            DevTCP(8) = Nothing
        Catch ex As Exception
            MSvr2.MLog.WriteLog(LOG_LVL.ErrMsg, "<fMSvr2 : tmrWaitTimeDisposeTCP8 TimerCallback - Dequeue> Error : " & ex.Message)
        End Try
    End Sub

End Class
