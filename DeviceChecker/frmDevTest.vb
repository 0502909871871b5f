Public Class frmDevTest
    Dim MsgConnected As String = "Connected..."
    Dim MsgDisconnected As String = "Disconnected..."
    Public SvrIP As String
    ''' <summary>
    ''' The port is fixed. Only the address comes from the configuration file.
    ''' </summary>
    Const SvrPort As Integer = 18444

    Dim Log As New clsLogs.clsLogs
    Dim SConfig As New LORVARENSecureClientConfig
    Dim SParam As New LORVARENSecureClientConfig.LORVARENCliParam
    Dim AppPath As String


    Dim Cmd As String = "3,"
    Dim Protocol As String = "SDI"
    Dim QueueCmd As New Queue
    Dim SndCmd As Boolean = False
    Dim WaitReply As Boolean = False
    ' A unit that has not answered this many seconds after its command went out is shown failed.
    Const ReplyTimeout As Integer = 10
    Dim SentAt As Date

    Dim SvrConnected As Boolean

    Dim CurrentUnit As Integer
    Dim RecvBuffer As String = ""
    Private Function ConnectToServer() As Boolean
        Dim RC As Boolean = False
        SvrConnected = False

        Try
            wskConn.RemoteHost = SvrIP
            wskConn.RemotePort = SvrPort

            If My.Computer.Network.IsAvailable Then

                If My.Computer.Network.Ping(SvrIP) Then
                    Try

                        wskConn.Connect()
                        ' DoEvents keeps the form responsive while connecting. The loop ends on
                        ' any state other than sckConnecting.
                        While (wskConn.CtlState = MSWinsockLib.StateConstants.sckConnecting)
                            System.Windows.Forms.Application.DoEvents()
                        End While
                        ' Ending in the error or closed state is a failed connect, which Load reports.
                        If wskConn.CtlState <> MSWinsockLib.StateConstants.sckConnected Then Return RC
                        txtSvrStat.Text = "Connected..."
                        SvrConnected = True
                        RC = True

                    Catch ex As Exception
                        Log.WriteErrLog(0, "frmDevTestTool - ConnectToServer() : " & ex.Message)
                        MsgBox("Unable to connect to the server : " & ex.Message, MsgBoxStyle.Exclamation, "Device Test Tool")
                        Return RC
                    End Try
                Else
                    Log.WriteErrLog(0, "frmDevTestTool - ConnectToServer() : Unable to communicate with the server PC")
                    MsgBox("Unable to communicate with the server PC", MsgBoxStyle.Exclamation, "Device Test Tool")
                End If

            Else
                MsgBox("No network is found on local PC. Device testing tool cannot proceed", MsgBoxStyle.Critical, "Device Test Tool")
                Log.WriteErrLog(0, "Network connection is not found on local PC")
            End If

        Catch ex As Exception
            Log.WriteErrLog(0, "frmDevTestTool - ConnectToServer() : " & ex.Message)
            MsgBox("Unable to connect to the server : " & ex.Message, MsgBoxStyle.Exclamation, "Device Test Tool")
            Return RC
        End Try

        Return RC
    End Function

    Private Sub ClearMessages()
        Dim ctl As Object
        For Each ctl In pnlBus1.Controls
            If TypeOf ctl Is TextBox Then
                ' Status boxes go back to "Ready...", and every other text box in the panel,
                ' meaning the info boxes, is blanked.
                If CType(ctl, TextBox).Name Like "txtStatDev*" Then
                    CType(ctl, TextBox).Text = "Ready..."
                Else
                    CType(ctl, TextBox).Text = ""
                End If
            End If
        Next

        For Each ctl In pnlBus2.Controls
            If TypeOf ctl Is TextBox Then
                If CType(ctl, TextBox).Name Like "txtStatDev*" Then
                    CType(ctl, TextBox).Text = "Ready..."
                Else
                    CType(ctl, TextBox).Text = ""
                End If
            End If
        Next
    End Sub

    Private Sub ClearChecked()
        Dim ctl As Object
        For Each ctl In Me.Controls
            If TypeOf ctl Is CheckBox Then
                If CType(ctl, CheckBox).Name <> "chkAll" Then CType(ctl, CheckBox).Checked = False
            End If
        Next
    End Sub

    Private Sub chkAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAll.CheckedChanged
        ' The unit handlers are detached so that ticking each box does not run
        ' chkDevUNo_CheckedChanged, which would clear chkAll partway through the loop. Every
        ' handler removed here must be re-added below, or that box stops clearing chkAll.
        RemoveHandler chkDevUNo01.CheckedChanged, AddressOf chkDevUNo_CheckedChanged
        RemoveHandler chkDevUNo02.CheckedChanged, AddressOf chkDevUNo_CheckedChanged
        RemoveHandler chkDevUNo03.CheckedChanged, AddressOf chkDevUNo_CheckedChanged
        RemoveHandler chkDevUNo04.CheckedChanged, AddressOf chkDevUNo_CheckedChanged
        RemoveHandler chkDevUNo05.CheckedChanged, AddressOf chkDevUNo_CheckedChanged
        RemoveHandler chkDevUNo06.CheckedChanged, AddressOf chkDevUNo_CheckedChanged
        RemoveHandler chkDevUNo07.CheckedChanged, AddressOf chkDevUNo_CheckedChanged
        RemoveHandler chkDevUNo08.CheckedChanged, AddressOf chkDevUNo_CheckedChanged
        RemoveHandler chkDevUNo09.CheckedChanged, AddressOf chkDevUNo_CheckedChanged
        RemoveHandler chkDevUNo10.CheckedChanged, AddressOf chkDevUNo_CheckedChanged
        RemoveHandler chkDevUNo11.CheckedChanged, AddressOf chkDevUNo_CheckedChanged
        RemoveHandler chkDevUNo12.CheckedChanged, AddressOf chkDevUNo_CheckedChanged
        RemoveHandler chkDevUNo13.CheckedChanged, AddressOf chkDevUNo_CheckedChanged
        RemoveHandler chkDevUNo14.CheckedChanged, AddressOf chkDevUNo_CheckedChanged
        RemoveHandler chkDevUNo15.CheckedChanged, AddressOf chkDevUNo_CheckedChanged
        RemoveHandler chkDevUNo16.CheckedChanged, AddressOf chkDevUNo_CheckedChanged

        ' Unticking Test All does not untick the unit boxes; only ticking sets them.
        If chkAll.Checked Then
            Dim ctl As Object
            ' Only checkboxes placed directly on the form are found here. The unit boxes and
            ' chkAll are not inside the panels.
            For Each ctl In Me.Controls
                If TypeOf ctl Is CheckBox Then
                    If CType(ctl, CheckBox).Name <> "chkAll" Then CType(ctl, CheckBox).Checked = True
                End If
            Next
        End If

        AddHandler chkDevUNo01.CheckedChanged, AddressOf chkDevUNo_CheckedChanged
        AddHandler chkDevUNo02.CheckedChanged, AddressOf chkDevUNo_CheckedChanged
        AddHandler chkDevUNo03.CheckedChanged, AddressOf chkDevUNo_CheckedChanged
        AddHandler chkDevUNo04.CheckedChanged, AddressOf chkDevUNo_CheckedChanged
        AddHandler chkDevUNo05.CheckedChanged, AddressOf chkDevUNo_CheckedChanged
        AddHandler chkDevUNo06.CheckedChanged, AddressOf chkDevUNo_CheckedChanged
        AddHandler chkDevUNo07.CheckedChanged, AddressOf chkDevUNo_CheckedChanged
        AddHandler chkDevUNo08.CheckedChanged, AddressOf chkDevUNo_CheckedChanged
        AddHandler chkDevUNo09.CheckedChanged, AddressOf chkDevUNo_CheckedChanged
        AddHandler chkDevUNo10.CheckedChanged, AddressOf chkDevUNo_CheckedChanged
        AddHandler chkDevUNo11.CheckedChanged, AddressOf chkDevUNo_CheckedChanged
        AddHandler chkDevUNo12.CheckedChanged, AddressOf chkDevUNo_CheckedChanged
        AddHandler chkDevUNo13.CheckedChanged, AddressOf chkDevUNo_CheckedChanged
        AddHandler chkDevUNo14.CheckedChanged, AddressOf chkDevUNo_CheckedChanged
        AddHandler chkDevUNo15.CheckedChanged, AddressOf chkDevUNo_CheckedChanged
        AddHandler chkDevUNo16.CheckedChanged, AddressOf chkDevUNo_CheckedChanged
    End Sub

    Private Sub chkDevUNo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                Handles chkDevUNo16.CheckedChanged, chkDevUNo15.CheckedChanged, chkDevUNo14.CheckedChanged, _
                        chkDevUNo13.CheckedChanged, chkDevUNo12.CheckedChanged, chkDevUNo11.CheckedChanged, _
                        chkDevUNo10.CheckedChanged, chkDevUNo09.CheckedChanged, chkDevUNo08.CheckedChanged, _
                        chkDevUNo07.CheckedChanged, chkDevUNo06.CheckedChanged, chkDevUNo05.CheckedChanged, _
                        chkDevUNo04.CheckedChanged, chkDevUNo03.CheckedChanged, chkDevUNo02.CheckedChanged, _
                        chkDevUNo01.CheckedChanged
        ' Any change to a single unit box clears Test All.
        If chkAll.Checked Then chkAll.Checked = False
    End Sub

    Private Sub cboBus_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboBus.SelectedIndexChanged
        ClearChecked()
        ClearMessages()
    End Sub

    Private Sub frmDevTest_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Control the initial size of form
        Me.Height = 440

        AppPath = Application.ExecutablePath

        'Default the bus to BUS 1
        cboBus.SelectedIndex = 0

        'Verify if can connect to server

        If Not ConnectToServer() Then
            MsgBox("Unable to connect to the MAIS server, please make sure that the MAIS server is running and the settings is correct.", MsgBoxStyle.Exclamation, "Device Test Tool")
            ' ConnectToServer (or wskConn_Error) has already shown its own message. Only the test
            ' controls are disabled, so the settings and btnReconnect stay usable.
            SetControls(False)
            Exit Sub
        End If

    End Sub

    Private Sub btnReconnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReconnect.Click
        ' The control is left in the error or closed state by a failed or dropped link.
        wskConn.Close()
        ConnectToServer()
    End Sub

    Private Sub btnSvrSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSvrSettings.Click
        Try
            ' This writes the address to the file in the same folder the constructor reads from.
            ' SvrIP is not changed here, so the new address is used the next time the form is
            ' constructed.
            If Not SConfig.SaveServerIP(Application.StartupPath, txtSvrSettings.Text) Then

            End If
        Catch ex As Exception

        End Try
    End Sub

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Try
            ' The configuration file is created with defaults if it is missing and then read. If
            ' creating or loading fails, SvrIP stays Nothing.
            If Not My.Computer.FileSystem.FileExists(Application.StartupPath & "\ClientConfig.xml") Then
                If Not SConfig.CreateConfigFile(Application.StartupPath) Then
                    Log.WriteErrLog(0, "<Application Initialization> : Unable to create configuration file")
                Else
                    SParam = SConfig.LoadConfigParam(Application.StartupPath)
                    SvrIP = SParam.VelraVikServerIP
                End If
            Else
                SParam = SConfig.LoadConfigParam(Application.StartupPath)
                SvrIP = SParam.VelraVikServerIP
            End If

        Catch ex As Exception
            Log.WriteErrLog(1, "<Application Initialization> : Unable to load from configuration file. Error Message : " & ex.Message)
        End Try
    End Sub

    Private Sub lnlSettings_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnlSettings.LinkClicked
        ' The link text doubles as the expanded or collapsed state. A height of 490 reveals the
        ' server IP row, and 440 hides it.
        If lnlSettings.Text = "Settings >>" Then
            Me.Height = 490
            lnlSettings.Text = "Settings <<"
        Else
            Me.Height = 440
            lnlSettings.Text = "Settings >>"
        End If
    End Sub

    Private Sub btnTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTest.Click
        Dim AryDevNo As New ArrayList
        Dim ctl As Object

        'Find out which device is selected for testing
        For Each ctl In Me.Controls
            If TypeOf ctl Is CheckBox Then
                ' Each unit box's Tag holds its unit number as text, "1" to "16".
                If CType(ctl, CheckBox).Name Like "chkDevUNo*" Then
                    If CType(ctl, CheckBox).Checked Then AryDevNo.Add(CType(ctl, CheckBox).Tag)
                End If
            End If
        Next

        If AryDevNo.Count = 0 Then
            MsgBox("No device is selected for testing", MsgBoxStyle.Exclamation, "")
            Exit Sub
        End If

        Dim count As Integer
        Dim SendCmd As String
        Dim DevNo As String
        For count = 0 To AryDevNo.Count - 1
            ' The server takes the logical unit (16 a bus) as two hex digits at fixed positions 3
            ' to 4, where SendToServer reads it back. A tag of "1" on BUS 1 gives "01" and the
            ' command "3,01SDI"; a tag of "10" on BUS 2 gives 26, "1A" and "3,1ASDI".
            DevNo = String.Format("{0:X2}", CInt(AryDevNo(count)) + 16 * cboBus.SelectedIndex)
            SendCmd = Cmd & DevNo & Protocol
            QueueCmd.Enqueue(SendCmd)
        Next

        ' New commands are appended to anything still left in QueueCmd from earlier clicks.
        If QueueCmd.Count > 0 Then QueryDeviceInfo()
    End Sub

    Private Sub QueryDeviceInfo()
        While QueueCmd.Count > 0 Or SndCmd
            If Not SndCmd Then
                While Not WaitReply And QueueCmd.Count > 0
                    ' Both flags are set before sending. The failure paths in SendToServer clear
                    ' them again, so after an exception or an unsent command the next queued
                    ' command can go out.
                    SndCmd = True
                    WaitReply = True
                    SentAt = Now
                    SendToServer(QueueCmd.Dequeue)
                End While
            ElseIf Now > SentAt.AddSeconds(ReplyTimeout) Then
                ' No reply came (the server drops a command for a unit it does not poll, or the
                ' link closed), so the unit is shown failed and the next one goes out.
                DisplayResultMessage(CurrentUnit, False, "")
                SndCmd = False
                WaitReply = False
            End If
            ' The reply comes in through wskConn_DataArrival on this thread, which clears the
            ' flags so that the next queued unit goes out.
            System.Windows.Forms.Application.DoEvents()
        End While
    End Sub

    Private Sub SendToServer(ByVal Data As String)
        Try
            ' When the socket is not connected, the command is dequeued but not sent, and the flags
            ' are cleared as on a failed send.
            If wskConn.CtlState = MSWinsockLib.StateConstants.sckConnected Then
                ' Commands are built as "3," plus a two-digit hex unit plus "SDI", for example
                ' "3,1ASDI". Characters 3 to 4 are therefore the unit, and CurrentUnit becomes 10.
                CurrentUnit = GetDevUnitNo(CInt("&H" & Mid(Data, 3, 2)))
                wskConn.SendData(Data & vbCr)
            Else
                SndCmd = False
                WaitReply = False
            End If
        Catch ex As Exception
            Log.WriteErrLog(0, "frmDevTestTool - SendToServer() : " & ex.Message)
            SndCmd = False
            WaitReply = False
        End Try
    End Sub


    Private Sub wskConn_CloseEvent(ByVal sender As Object, ByVal e As System.EventArgs) Handles wskConn.CloseEvent
        ' This reacts only when the server side closed the link. The controls stay disabled until
        ' a new connect event.
        If wskConn.CtlState = MSWinsockLib.StateConstants.sckClosing Then
            MsgBox("Connection to the server has been disconnected", MsgBoxStyle.Exclamation, "Device Test Tool")
            Me.txtSvrStat.Text = MsgDisconnected
            Me.btnReconnect.Enabled = True

            SetControls(False)

            Exit Sub
        End If
    End Sub

    Private Sub wskConn_ConnectEvent(ByVal sender As Object, ByVal e As System.EventArgs) Handles wskConn.ConnectEvent
        Me.txtSvrStat.Text = MsgConnected
        RecvBuffer = ""
        Me.btnReconnect.Enabled = False
        SetControls(True)
    End Sub

    Private Sub wskConn_DataArrival(ByVal sender As Object, ByVal e As AxMSWinsockLib.DMSWinsockControlEvents_DataArrivalEvent) Handles wskConn.DataArrival
        Dim ByteData() As Byte = Nothing
        Dim StrBuffer As String = Nothing

        Try
            If e.bytesTotal > 0 Then
                Me.wskConn.GetData(ByteData)
                ' Encoding.Default is the local ANSI code page, so multi-byte text depends on the
                ' PC's settings.
                ' Text after the last CR is kept in RecvBuffer and joined to the next read, so a
                ' reply that arrives in two pieces is handled once, whole.
                StrBuffer = RecvBuffer & System.Text.Encoding.Default.GetString(ByteData)
                Dim Cut As Integer = StrBuffer.LastIndexOf(vbCr) + 1
                RecvBuffer = StrBuffer.Substring(Cut)
                StrBuffer = StrBuffer.Substring(0, Cut)
            End If

            If Not StrBuffer Is Nothing Then
                ' The binary compare is case-sensitive. Replies that do not contain the same "SDI"
                ' text sent in Protocol are ignored without being displayed.
                If InStr(StrBuffer, "SDI", CompareMethod.Binary) > 0 Then
                    ProcessData(StrBuffer)
                    SndCmd = False
                    WaitReply = False
                End If
            End If

        Catch ex As Exception
            Log.WriteErrLog(0, "frmDevTestTool - wskConn_DataArrival() : " & ex.Message)
        End Try

        'This is to ensure the application is not causing lock up
        System.Windows.Forms.Application.DoEvents()
    End Sub

    Private Sub wskConn_Error(ByVal sender As Object, ByVal e As AxMSWinsockLib.DMSWinsockControlEvents_ErrorEvent) Handles wskConn.Error
        MsgBox(CStr(e.number) & " : " & e.description)
        Me.txtSvrStat.Text = MsgDisconnected
        Me.btnReconnect.Enabled = True

        SetControls(False)

        Exit Sub
    End Sub

    Private Sub SetControls(ByVal ActiveControl As Boolean)
        Dim ctl As Object
        For Each ctl In Me.Controls
            If TypeOf ctl Is CheckBox Then
                CType(ctl, CheckBox).Enabled = ActiveControl
            End If
        Next
        pnlBus1.Enabled = ActiveControl
        pnlBus2.Enabled = ActiveControl
        cboBus.Enabled = ActiveControl
        btnTest.Enabled = ActiveControl
    End Sub

    Private Sub ProcessData(ByVal Data As String)
        ' Only replies of exactly 27 characters count as success. The first two characters are the
        ' hex logical unit, 3 to 4 the model, 5 to 7 "SDI", and 8 to 27 the 20-character device information. Any
        ' other length marks the last sent unit (CurrentUnit) as failed. The server's reply carries
        ' "," & the unit's terminal-server address & CR after those 27 characters.
        If InStr(Data, ",") > 0 Then Data = Data.Substring(0, InStr(Data, ",") - 1)
        If Data.Length = 27 Then
            Dim msg As String
            ' The two-character prefix is converted from hex to Integer. A prefix that is not hex
            ' throws, and wskConn_DataArrival catches and logs the error.
            Dim DevNum As Integer = GetDevUnitNo(CInt("&H" & Mid(Data, 1, 2)))

            msg = Mid(Data, 8, 20)
            ' The 20 characters are split into 9, 6 and 4 characters joined by two spaces each,
            ' giving 23 characters. Character 20 of the block is dropped.
            msg = Mid(msg, 1, 9) & "  " & Mid(msg, 10, 6) & "  " & Mid(msg, 16, 4)
            DisplayResultMessage(DevNum, True, msg)
        Else            'Reading cannot be obtained
            DisplayResultMessage(CurrentUnit, False, "")
        End If
    End Sub

    Private Function GetDevUnitNo(ByVal LogicalUnitNo As Integer) As Integer
        ' Logical numbers repeat every 16. For example 17 becomes 1, 35 becomes 3, and 32 becomes
        ' 16. A result of 0 matches no panel, so nothing is displayed.
        If LogicalUnitNo <> 0 And (LogicalUnitNo = 16 Or LogicalUnitNo = 32 Or LogicalUnitNo = 48 Or LogicalUnitNo = 64) Then
            Return 16
        Else
            Return LogicalUnitNo Mod 16
        End If
    End Function

    Private Sub DisplayResultMessage(ByVal WhichUnit As Integer, ByVal DevOK As Boolean, ByVal DevInfo As String)
        ' These names must match the designer tags "Stat01" to "Stat16" and "Info01" to "Info16".
        ' Units 1 to 8 sit in pnlBus1 and units 9 to 16 in pnlBus2.
        Dim StatName As String = "Stat" & String.Format("{0:00}", WhichUnit)
        Dim InfoName As String = "Info" & String.Format("{0:00}", WhichUnit)
        Dim ctl As Object

        If WhichUnit >= 1 And WhichUnit <= 8 Then
            For Each ctl In pnlBus1.Controls
                If TypeOf ctl Is TextBox Then
                    If CType(ctl, TextBox).Tag = StatName Then
                        If DevOK Then
                            CType(ctl, TextBox).Text = "Successful..."
                            Dim ctl1 As Object
                            For Each ctl1 In pnlBus1.Controls
                                If TypeOf ctl1 Is TextBox Then
                                    If CType(ctl1, TextBox).Tag = InfoName Then
                                        CType(ctl1, TextBox).Text = DevInfo
                                    End If
                                End If
                            Next
                        Else
                            CType(ctl, TextBox).Text = "Failed..."
                        End If
                    End If
                End If
            Next
        ElseIf WhichUnit >= 9 And WhichUnit <= 16 Then
            For Each ctl In pnlBus2.Controls
                If TypeOf ctl Is TextBox Then
                    If CType(ctl, TextBox).Tag = StatName Then
                        If DevOK Then
                            CType(ctl, TextBox).Text = "Successful..."
                            Dim ctl1 As Object
                            For Each ctl1 In pnlBus2.Controls
                                If TypeOf ctl1 Is TextBox Then
                                    If CType(ctl1, TextBox).Tag = InfoName Then
                                        CType(ctl1, TextBox).Text = DevInfo
                                    End If
                                End If
                            Next
                        Else
                            CType(ctl, TextBox).Text = "Failed..."
                        End If
                    End If
                End If
            Next
        End If
    End Sub
End Class
