Imports System.Threading

Partial Public Class fMSvr2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Signatures matching parameterless subs, except DelegateSetNotifyIcon, which carries the
    ''' Integer passed on as WhichType.
    ''' </summary>
    Private Delegate Sub DelegateStopServer()
    Private Delegate Sub DelegateStopSckClient()
    Private Delegate Sub DelegateStopCardCmdTmr()
    Private Delegate Sub DelegateReenableCardCmdTmr()
    Private Delegate Sub DelegateSetNotifyIcon(ByVal WhichType As Integer)
    Private Delegate Sub DelegateDisplayCommandQueueCount()

    ''' <summary>
    ''' The order of steps matters. LoadMServerConfig must run before DBSetPath, which reads
    ''' MSvrCfgParam.DatabasePath. RetrieveSoftwareKey must fill the key fields before they are
    ''' copied into MCrtLic. Setting chkDebugSendString.Checked last raises CheckedChanged when the
    ''' value changes, which sets bSendStringMode and enables the debug controls.
    ''' </summary>
    Public Sub New()
        InitializeComponent()

        AppPath = Application.StartupPath
        MSvrCfg = New ServerConfig
        fTrView = New fTranViewer
        GA2ndBuffer = New Queue
        GA2ndEachCmdCounter = New ArrayList
        CardCommandList = New List(Of String)
        ' Client slots 1..4 on 18444 and 5 for the VMS link; per-bus arrays 1..8.
        ReDim mClientID(5)
        ' ReDim with an upper bound of MMaxBus allocates indices 0 through MMaxBus.
        ReDim mBufSerPortReply(MMaxBus)
        ReDim mFDataReply(MMaxBus)
        ReDim mFTimeout(MMaxBus)
        ReDim mSendDuration(MMaxBus)
        ReDim SendBusErrCount(MMaxBus)
        ReDim BusPollCounter(MMaxBus)
        ReDim SendingData(MMaxBus)
        ReDim DevTCP(MMaxBus)
        ' mTCP and mTCPNoRespondCount start as one-element arrays holding only index 0.
        ReDim mTCP(0)
        ReDim mTCPNoRespondCount(0)
        MyCalendar = Globalization.CultureInfo.CurrentCulture.DateTimeFormat
        WaitTimeDisposeTCPInterval = 5000
        tmrGA2ndCmdWaitTimeInterval = 1000
        ServerState = "Stop"

        LoadMServerConfig()
        DBSetPath(MSvrCfgParam.DatabasePath)
        RetrieveSoftwareKey()
        MCrtLic.MValidKey = MValidKey
        MCrtLic.MKeyID = MKeyID
        MCrtLic.MLicense = MLicense
        MCrtLic.MModule = MModule
        MCrtLic.MVisitor = VisitorModule
        MCrtLic.MAISDemo = MAISDemo

        CheckIsRunningFirstTime()
        DisplayCircularStatus()
        SetNotifyIconType(0)
        chkDebugSendString.Checked = (MSvrCfgParam.EnableSendByString <> 0)
    End Sub

    ''' <summary>
    ''' Reads the key through KeyLib. Without a dongle KeyLib hands back its demo values, and the
    ''' server runs as a demo (bus 1, four readers).
    ''' </summary>
    Private Sub RetrieveSoftwareKey()
        ' Any exception from KeyLib is logged and the key is reset. The check below then runs in
        ' every case.
        Try
            Dim KLib As New KeyLib
            KLib.RetrieveLicenseKey(MValidKey, MKeyID, MLicense, MModule, VisitorModule, MAISDemo)
        Catch ex As Exception
            MLog.WriteLog(2, "<fMSvr2 : RetrieveSoftwareKey> Error : " & ex.Message)
            ResetLicenseKey()
        End Try
        ' OrElse skips VerifySoftwareKey when no key ID was returned, so a missing ID and a failed
        ' verification both end in ResetLicenseKey.
        If MKeyID Is Nothing OrElse Not VerifySoftwareKey() Then ResetLicenseKey()
        lnkKey.Text = MKeyID & If(MAISDemo, " (Demo)", "")
    End Sub

    ''' <summary>
    ''' Compares the first DB_Version row, split on "|", with DBVersion and DBRev after trimming
    ''' each field. A failed query, an empty table or a row with fewer than two fields returns
    ''' False. AndAlso keeps Data(1) from being read when only one field exists.
    ''' </summary>
    Private Function CheckDBVersion() As Boolean
        Dim Result As New ArrayList
        Dim Data() As String
        If DBQuery("SELECT * FROM DB_Version", Result) = False Then
            MLog.WriteLog(2, "<fMSvr2 : CheckDBVersion> Error : Failed to retrieve information from table DB_Version")
            Return False
        End If
        If Result.Count = 0 Then Return False
        Data = Split(CStr(Result(0)), "|")
        Return Data.Length > 1 AndAlso Trim(Data(0)) = DBVersion AndAlso Trim(Data(1)) = DBRev
    End Function

    ''' <summary>Runs the database setup program beside this one and waits for it.</summary>
    Private Sub PerformDBUpdate()
        ' With UseShellExecute False the file is started directly as an executable. WaitForExit
        ' blocks the UI thread until setup ends, so the caller's second version check sees the
        ' updated database. A failed start is only logged, and that recheck then fails.
        Try
            Dim p As New Process
            With p.StartInfo
                .UseShellExecute = False
                .FileName = Application.StartupPath & "\MAIS 2 Database Setup.exe"
            End With
            p.Start()
            p.WaitForExit()
        Catch ex As Exception
            MLog.WriteLog(2, "<fMSvr2 : PerformDBUpdate> Error : " & ex.Message)
        End Try
    End Sub

    ''' <summary>The card-command file timer runs only while the feature is enabled.</summary>
    Private Sub ActiveCardCommandTimer(ByVal Enable As Boolean)
        ' Interval is in seconds times 1000, and Math.Max keeps it at least 1000 ms. An
        ' IntCardCommand of 0 gives 1000, and 30 gives 30000. The worker thread is created only
        ' when none is alive, so repeated enabling does not start duplicates. Disabling stops only
        ' the timer and leaves the thread as it is.
        If Enable AndAlso MSvrCfgParam.EnableCardCommand AndAlso MSvrCfgParam.PathSaveCardCommand <> "" Then
            tmrEnCardCommand.Interval = Math.Max(1, MSvrCfgParam.IntCardCommand) * 1000
            tmrEnCardCommand.Enabled = True
            If ThCardCmd Is Nothing OrElse Not ThCardCmd.IsAlive Then
                ThCardCmd = New Thread(AddressOf ProcessCardCommand)
                ThCardCmd.IsBackground = True
                ThCardCmd.Start()
            End If
        Else
            tmrEnCardCommand.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Sends the reader format of the card number setting ("1": 10 digits, else 6 digits) to the
    ''' car-park and lift units, whose readers take a format command.
    ''' </summary>
    Private Sub ProcessCardFormatCommand(ByVal Format As String)
        ' The four format fields are concatenated with no separator.
        Dim Data As String
        If Format = "1" Then
            Data = CardFormat26Bit10Digit.MaxBit & CardFormat26Bit10Digit.OffSet & CardFormat26Bit10Digit.Length & CardFormat26Bit10Digit.FCustCode
        Else
            Data = CardFormat26Bit6Digit.MaxBit & CardFormat26Bit6Digit.OffSet & CardFormat26Bit6Digit.Length & CardFormat26Bit6Digit.FCustCode
        End If
        ' Index 0 of DeviceController is skipped, and only active units whose model is in the list
        ' receive the command.
        For i As Integer = 1 To DeviceController.GetUpperBound(0)
            Select Case DeviceController(i).DoorModel
                Case "03", "06", "09", "04", "07", "0A"
                    If DeviceController(i).DoorActive Then
                        ' PadLeft widens a one-character unit string to two, so "A" becomes "0A".
                        QueueClientCommand("0,1," & ConvertUnitNoDecToHex(i).PadLeft(2, "0"c) & "CFT" & Data)
                    End If
            End Select
        Next
    End Sub

    ''' <summary>
    ''' Text from the visitor (VMS) link: CR-separated commands in the client format, queued as
    ''' client 5 (its slot). No reply of its own is known: an empty one sends nothing.
    ''' </summary>
    Private Function ProcessVMSData(ByVal Data As String) As String
        ' Only CR splits the pieces, and Trim removes a following LF. "ab" CR LF "cd" CR queues
        ' "5,ab" and "5,cd". The empty last piece is skipped.
        For Each Piece As String In Data.Split(ControlChars.Cr)
            If Piece.Trim <> "" Then QueueClientCommand("5," & Piece.Trim)
        Next
        Return ""
    End Function

    ''' <summary>The VMS link gets what the clients get.</summary>
    Private Function ProcessVMSCommand(ByVal Message As String, ByRef Command As String) As Boolean
        ' The message passes through unchanged, and the result is always True.
        Command = Message
        Return True
    End Function

    Private Sub tmrAutoRestart_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrAutoRestart.Tick
        ' GetDayName uses the current culture, so AutoRestartDay must be in that language. HHmm is
        ' 24-hour time, so 2:05 PM gives "1405".
        If bAutoRestart AndAlso MyCalendar.GetDayName(Now.DayOfWeek) = AutoRestartDay AndAlso Now.ToString("HHmm") = AutoRestartTime Then
            ' The timer is disabled first so later ticks in the same minute cannot trigger a
            ' second restart. Restart=True lets FormClosing skip the confirmation prompt.
            tmrAutoRestart.Enabled = False
            MLog.WriteLog(1, "<fMSvr2 : tmrAutoRestart> Scheduled restart.")
            Restart = True
            StopServer()
            Application.Restart()
        End If
    End Sub

#Region "Interface listener (18644)"
    ' One interface program at a time: the listener takes the link itself and listens again
    ' once it is done.
    Private Sub wskListener3_ConnectionRequest(ByVal sender As Object, ByVal e As AxMSWinsockLib.DMSWinsockControlEvents_ConnectionRequestEvent) Handles wskListener3.ConnectionRequest
        Try
            ' The listener accepts the request on its own socket and stops listening until
            ' SendComplete restarts it.
            wskListener3.Accept(e.requestID)
            ' This entry text must match exactly the text SendComplete removes.
            lstConnCli.Items.Add("<" & wskListener3.RemoteHostIP & ">  <Interface>")
        Catch ex As Exception
            MLog.WriteLog(2, "<fMSvr2 : wskListener3_ConnectionRequest> Error : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' CR-separated command lines from the interface program, fields split on "|". CA, CM and CU take
    ''' the card-command file's fields; CD|CardNo, CS|CardNo|UnitNo and FR|FlrStatus|UnitNo come only
    ''' this way. The text received is sent back once the lines are handled.
    ''' </summary>
    Private Sub wskListener3_DataArrival(ByVal sender As Object, ByVal e As AxMSWinsockLib.DMSWinsockControlEvents_DataArrivalEvent) Handles wskListener3.DataArrival
        Dim b() As Byte = Nothing
        Dim s As String

        Try
            wskListener3.GetData(b)
            ' Encoding.Default decodes with the system ANSI code page.
            s = System.Text.Encoding.Default.GetString(b)
            For Each Line As String In Split(s, ControlChars.Cr)
                If Line = "" Then Continue For
                Dim Arr() As String = Line.Split("|"c)
                ' Split always returns at least one element, so Arr(0) exists. The Length checks
                ' guard every higher index read in each branch.
                If Arr(0) = "CD" And Arr.Length >= 2 Then
                    MSvr2.PerformCardCommandProcessing("CD", Arr(1), "", "", "", "", "", "", "", "", "")
                ElseIf Arr(0) = "CU" And Arr.Length >= 3 Then
                    MSvr2.PerformCardCommandProcessing("CU", Arr(1), "", "", Arr(2), "", "", "", "", "", "")
                ElseIf Arr(0) = "CS" And Arr.Length >= 3 Then
                    MSvr2.PerformCardCommandProcessing("CS", Arr(1), "", "", "", "", "", "", "", "", Arr(2))
                ElseIf Arr(0) = "FR" And Arr.Length >= 3 Then
                    MSvr2.PerformDeviceInterfaceProcessing("FR", Arr(1), Arr(2))
                ElseIf Arr(0) = "CM" And Arr.Length >= 7 Then
                    MSvr2.PerformCardCommandProcessing("CM", Arr(1), Arr(2), "", Arr(3), Arr(4), Arr(5), Arr(6), "", "", "")
                ElseIf Arr(0) = "CA" And Arr.Length >= 10 Then
                    ' CA fields are reordered. Arr(3) becomes the ninth argument and Arr(8) the
                    ' tenth, while Arr(4) through Arr(7) fill the fourth to seventh places.
                    MSvr2.PerformCardCommandProcessing("CA", Arr(1), Arr(2), Arr(4), Arr(5), Arr(6), Arr(7), Arr(9), Arr(3), Arr(8), "")
                Else
                    MLog.WriteCardCommandLog(MSvrCfgParam.PathSaveCardCommand, 2, "<Process Command> Invalid Command : " & Line)
                End If
            Next
            ' The whole received text is echoed back, including any lines logged as invalid.
            wskListener3.SendData(s)
        Catch ex As Exception
            MLog.WriteLog(2, "<fMSvr2 : wskListener3 Data Arrival> Error : " & ex.Message)
        End Try
    End Sub

    Private Sub wskListener3_Error(ByVal sender As Object, ByVal e As AxMSWinsockLib.DMSWinsockControlEvents_ErrorEvent) Handles wskListener3.Error
        MLog.WriteLog(2, "<fMSvr2 : wskListener3 Error> Error : " & e.number.ToString & " : " & e.description)
        ' The error marks the auxiliary port red and stops the listener. Nothing here starts it
        ' again.
        pboxAuxPort.BackColor = Color.Red
        StopSckListener3()
    End Sub

    Private Sub wskListener3_SendComplete(ByVal sender As Object, ByVal e As System.EventArgs) Handles wskListener3.SendComplete
        Try
            lstConnCli.Items.Remove("<" & wskListener3.RemoteHostIP & ">  <Interface>")
            ' Each connection gets one exchange: after the echo is sent, the link is closed and
            ' listening resumes. DoEvents lets the close be processed before StartSckListener3
            ' reopens the port.
            wskListener3.Close()
            Application.DoEvents()
            StartSckListener3()
        Catch ex As Exception
            MLog.WriteLog(2, "<fMSvr2 : wskListener3_SendComplete> Error : " & ex.Message)
        End Try
    End Sub
#End Region

End Class
