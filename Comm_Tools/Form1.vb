''' <summary>
''' Lets the user talk to a numbered unit over either a serial port or a TCP socket, sending text
''' commands framed as "$", a two-digit unit number, a command body and a carriage return. Connect
''' and Disconnect pick the serial or TCP routine from the selected communication type, record the
''' link in ConnectedMode, and switch the send controls on or off. Incoming text from either link is
''' split at carriage returns, with any unfinished tail kept in Reply or ReplyTCP until the next
''' arrival, and each complete line is logged through WriteMsg. Each completed line also sets bSend,
''' which lets the background AutoPollTrans loop send its next command, alternating a 1PT poll and a
''' 1MP move-pointer command.
''' </summary>
Public Class Form1

    ''' <summary>
    ''' Set to 1 by a serial connect and 2 by a TCP connect; every send routine picks its link from
    ''' this value, and while it is still 0 no Select Case branch matches, so nothing is sent.
    ''' </summary>
    Dim ConnectedMode As Integer
    ''' <summary>
    ''' Text after the last carriage return of the previous serial read; it is put in front of the
    ''' next read so a line split across DataReceived events is rebuilt.
    ''' </summary>
    Dim Reply As String
    ''' <summary>
    ''' The TCP counterpart of Reply, carrying an unfinished line between DataArrival events.
    ''' </summary>
    Dim ReplyTCP As String
    ''' <summary>
    ''' Worker that runs AutoPollTrans; it is started only from chkAutoPoll_CheckedChanged, which
    ''' makes a fresh thread each time polling is switched on.
    ''' </summary>
    Dim ThrdPoll As New System.Threading.Thread(AddressOf AutoPollTrans)
    ''' <summary>
    ''' Loop condition of AutoPollTrans; clearing it ends the loop at its next check.
    ''' </summary>
    Dim AutoPoll As Boolean
    ''' <summary>
    ''' Handshake between threads: the receive handlers set it when a line completes, switching
    ''' auto-poll on sets it, and AutoPollTrans clears it as it sends, so one command goes out per
    ''' completed reply.
    ''' </summary>
    Dim bSend As Boolean
    ''' <summary>
    ''' Set on every completed received line and cleared by AutoPollTrans before each send.
    ''' </summary>
    Dim RcvRep As Boolean

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        InitControls()
    End Sub

    Private Sub InitControls()
        ' Index 0 of each list is serial and 9600 baud in the cases handled below.
        cboCommType.SelectedIndex = 0
        cboCommBaud.SelectedIndex = 0
        LoadCOMPorts()
    End Sub

    Private Sub LoadCOMPorts()

        Dim Port As String
        cboSPort.Items.Clear()
        ' Names are listed as the system reports them; the later text sort puts COM10 before COM2.
        For Each Port In My.Computer.Ports.SerialPortNames
            cboSPort.Items.Add(Port)
        Next

        cboSPort.Sorted = True
        ' With no serial ports the list is empty and no port is selected.
        If cboSPort.Items.Count > 0 Then
            cboSPort.SelectedIndex = 0
        End If
    End Sub

    Private Sub cboCommType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCommType.SelectedIndexChanged
        ' Only indices 0 and 1 are handled; cboSPort is also raised or lowered in z-order so it is
        ' drawn above overlapping controls only in serial mode.
        Select Case cboCommType.SelectedIndex
            Case 0 'Serial
                lblAddr.Text = "Serial Port"

                cboSPort.Visible = True
                lblTCPPort.Visible = False
                txtTCPPort.Visible = False

                cboCommBaud.Visible = True
                cboSPort.Visible = True
                cboSPort.BringToFront()
                lblBaud.Visible = True

            Case 1 'TCP
                lblAddr.Text = "TCP/IP Address"

                cboSPort.Visible = False
                lblTCPPort.Visible = True
                txtTCPPort.Visible = True

                cboCommBaud.Visible = False
                cboSPort.Visible = False
                cboSPort.SendToBack()
                lblBaud.Visible = False
        End Select
    End Sub

    Private Sub btnConnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConnect.Click
        ' The caption records whether a connect or a disconnect is next; it and the settings lock
        ' change before the attempt, whatever its outcome.
        If btnConnect.Text = "Connect" Then
            btnConnect.Text = "Disconnect"
            gbxSettings.Enabled = False
            Connect()
        Else
            btnConnect.Text = "Connect"
            gbxSettings.Enabled = True
            Disconnect()
        End If

    End Sub

    Private Sub Connect()
        ' Index 0 means serial and any other index takes the TCP route; the mode is recorded after
        ' the attempt returns.
        If cboCommType.SelectedIndex = 0 Then
            ConnectSerial(cboSPort.Text)
            ConnectedMode = 1
        Else
            ConnectTCP(txtTCPAddr.Text, txtTCPPort.Text)
            ConnectedMode = 2
        End If
    End Sub

    Private Sub Disconnect()

        ' Chooses the link to close from the combo's current selection, not from ConnectedMode.
        If cboCommType.SelectedIndex = 0 Then
            DisconnectSerial()
        Else
            DisconnectTCP()
        End If

    End Sub

    'Serial Function
    Private Sub ConnectSerial(ByVal WhichCOM As String)

        Try

            ' Port settings are applied before Open; baud indexes 0, 1 and 2 give 9600, 19200 and
            ' 38400, and any other index leaves the port's current rate.
            SerPort.PortName = Trim(WhichCOM)
            If cboCommBaud.SelectedIndex = 0 Then
                SerPort.BaudRate = 9600
            ElseIf cboCommBaud.SelectedIndex = 1 Then
                SerPort.BaudRate = 19200
            ElseIf cboCommBaud.SelectedIndex = 2 Then
                SerPort.BaudRate = 38400
            End If

            ' Open is skipped when the port is already open; any exception, such as an unknown
            ' port name, is shown in a message box and the send controls are not enabled.
            If SerPort.IsOpen = False Then
                SerPort.Open()
            End If
            btnSndData.Enabled = True
            Button1.Enabled = True
            Button2.Enabled = True
            Button3.Enabled = True
            Button4.Enabled = True
            btnSendDirect.Enabled = True
            txtDatCS.Enabled = True
            nudUnitNo.Enabled = True
            txtMsgSnd.Enabled = True

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub DisconnectSerial()
        SerPort.Close()
        ' DoEvents and a short sleep give the close time to take effect; the send buttons are
        ' disabled only if the port then reports closed.
        Windows.Forms.Application.DoEvents()
        System.Threading.Thread.Sleep(10)

        If SerPort.IsOpen = False Then
            btnSndData.Enabled = False
            Button1.Enabled = False
            Button2.Enabled = False
            Button3.Enabled = False
            Button4.Enabled = False
            btnSendDirect.Enabled = False
            txtDatCS.Enabled = True
            nudUnitNo.Enabled = True
            txtMsgSnd.Enabled = True
        End If
    End Sub

    Private Sub btnSndData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSndData.Click
        Dim SendCmd As String
        Dim Msg As String = ""
        Dim I As Integer
        ' Example: unit 3, command "ABC", message "12" and checksum "5F" give "$03ABC125F" plus a
        ' carriage return; "{0:00}" pads to two digits but lets larger numbers such as 123 through
        ' whole.
        SendCmd = "$" + String.Format("{0:00}", nudUnitNo.Value) + txtProtocolCmd.Text.Trim + txtMsgSnd.Text.Trim + txtCheckSum.Text.Trim + Chr(13)
        Select Case ConnectedMode
            Case 1 'Serial
                If SerPort.IsOpen = True Then
                    Msg = "Send: "
                    ' Mid is 1-based; each character is written alone with a 50 ms pause, so a
                    ' ten-character command blocks the UI thread for about half a second.
                    For I = 1 To SendCmd.Length
                        SerPort.Write(Mid(SendCmd, I, 1))
                        Msg = Msg + Mid(SendCmd, I, 1)
                        System.Threading.Thread.Sleep(50)
                    Next
                    lsvMsg.Items.Add(Msg)
                End If
            Case 2  'TCP
                ' TCP sends the whole string in one call, and only while the Winsock control
                ' reports connected; otherwise nothing is sent or logged.
                If CliSock.CtlState = MSWinsockLib.StateConstants.sckConnected Then
                    CliSock.SendData(SendCmd)
                    lsvMsg.Items.Add("Send: " + SendCmd)
                End If
        End Select
    End Sub

    ''' <summary>
    ''' DataReceived is raised on a worker thread, which is why all logging here goes through
    ''' WriteMsg.
    ''' </summary>
    Private Sub SerPort_DataReceived(ByVal sender As System.Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) Handles SerPort.DataReceived
        Dim Data As String = ""
        Dim Msg As String = ""
        Dim I As Integer


        If Reply <> "" Then
            Data = Reply
        End If
        Data = Data + SerPort.ReadExisting()
        System.Threading.Thread.Sleep(30)
        ' Example: leftover "$01AB" plus new "CD" CR "EF" logs one line for "$01ABCD" (shown as
        ' "D" when raw is off) and leaves "EF" in Reply; each carriage return also releases the
        ' next auto-poll send.
        For I = 0 To Data.Length - 1
            If Data(I) = Chr(13) Then
                If chkShowRaw.Checked = True Then
                    WriteMsg("Receive : " + Msg)
                Else
                    ' A line containing 1MP anywhere is taken as the move-pointer acknowledgement
                    ' and shown as a fixed message instead of its text.
                    If InStr(Msg, "1MP") > 0 Then
                        WriteMsg("Receive : ACK Move Pointer")
                    Else
                        ' Drops the first six characters of the line. A line of six or fewer
                        ' characters shows as empty.
                        WriteMsg("Receive : " + Mid(Msg, 7))
                    End If
                End If
                bSend = True
                RcvRep = True
                Msg = ""
            Else
                Msg = Msg + Data(I)
            End If
        Next
        ' A trailing fragment without a carriage return is kept for the next event; when the data
        ' ends exactly on a carriage return, Reply is emptied.
        If Msg <> "" Then
            Reply = Msg
            Windows.Forms.Application.DoEvents()
        Else
            Reply = ""
        End If
    End Sub

    ''' <summary>
    ''' Called from the UI thread, the serial event thread and the polling thread; off the UI thread
    ''' it re-invokes itself through updatetxt and waits until the UI thread has added the line. At
    ''' 100 items the whole list is cleared before adding, rather than dropping the oldest line.
    ''' </summary>
    Private Sub WriteMsg(ByVal msg As String) '//delegate sub

        If InvokeRequired = True Then
            Dim x As New updatetxt(AddressOf WriteMsg)
            Invoke(x, New Object() {msg})
        Else
            If lsvMsg.Items.Count >= 100 Then
                lsvMsg.Items.Clear()
            End If
            lsvMsg.Items.Add(msg)
        End If
    End Sub

    Private Sub lsvMsg_MouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lsvMsg.MouseDoubleClick
        ' Only a left-button double-click clears the log.
        If e.Button = Windows.Forms.MouseButtons.Left Then
            lsvMsg.Items.Clear()
        End If
    End Sub

    ''' <summary>
    ''' Sums the character codes, keeps the low byte and returns it as two uppercase hex digits.
    ''' Example: "AB" gives 65 + 66 = 131, hex "83"; a sum of 10 gives "A", padded to "0A"; an empty
    ''' string gives "00".
    ''' </summary>
    Private Function GenerateCheckSum(ByVal Data As String) As String
        Dim I As Integer
        Dim CheckSumValue As Integer
        Dim CheckSum As String = ""

        CheckSumValue = 0
        For I = 1 To Data.Length
            CheckSumValue = CheckSumValue + Asc(Mid(Data, I, 1))
        Next
        ' Mod 256 keeps the value in 0 to 255, so Hex returns one or two digits and the padding
        ' below makes it always two.
        CheckSumValue = CheckSumValue Mod 256
        CheckSum = Hex(CheckSumValue)
        If CheckSum.Length = 1 Then
            CheckSum = "0" + CheckSum
        End If
        Return CheckSum

    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim Data As String
        Dim CheckSum As String


        ' The checksum covers the trimmed "data to calculate" text (txtDatCS). The result goes into
        ' txtCheckSum, which btnSndData appends after the data.
        Data = Trim(txtDatCS.Text)
        CheckSum = GenerateCheckSum(Data)

        txtCheckSum.Text = CheckSum.Trim

    End Sub

    ''' <summary>
    ''' Sends the fixed 1PT command to the selected unit, with the same framing AutoPollTrans uses
    ''' for its poll step.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim SendCmd As String
        Dim Msg As String = ""
        Dim I As Integer
        '$1PT\r
        SendCmd = "$" + String.Format("{0:00}", nudUnitNo.Value) + "1PT" + Chr(13)

        Select Case ConnectedMode
            Case 1 'Serial
                If SerPort.IsOpen = True Then
                    Msg = "Send: "
                    For I = 1 To SendCmd.Length
                        SerPort.Write(Mid(SendCmd, I, 1))
                        Msg = Msg + Mid(SendCmd, I, 1)
                        System.Threading.Thread.Sleep(50)
                    Next
                    lsvMsg.Items.Add(Msg)
                End If
            Case 2  'TCP
                If CliSock.CtlState = MSWinsockLib.StateConstants.sckConnected Then
                    CliSock.SendData(SendCmd)
                    lsvMsg.Items.Add("Send:" + SendCmd)
                End If
        End Select

    End Sub

    ''' <summary>
    ''' Sends 1MP, the move-pointer command whose reply the receive handlers show as ACK Move
    ''' Pointer when raw display is off.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim SendCmd As String
        Dim Msg As String = ""
        Dim I As Integer
        '$1MP\r
        SendCmd = "$" + String.Format("{0:00}", nudUnitNo.Value) + "1MP" + Chr(13)

        Select Case ConnectedMode
            Case 1 'Serial
                If SerPort.IsOpen = True Then
                    Msg = "Send: "
                    For I = 1 To SendCmd.Length
                        SerPort.Write(Mid(SendCmd, I, 1))
                        Msg = Msg + Mid(SendCmd, I, 1)
                        System.Threading.Thread.Sleep(50)
                    Next
                    lsvMsg.Items.Add(Msg)
                End If
            Case 2  'TCP
                If CliSock.CtlState = MSWinsockLib.StateConstants.sckConnected Then
                    CliSock.SendData(SendCmd)
                    lsvMsg.Items.Add("Send: " + SendCmd)
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Sends the 1IF command; its reply is logged like any other line.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim SendCmd As String
        Dim Msg As String = ""
        Dim I As Integer
        SendCmd = "$" + String.Format("{0:00}", nudUnitNo.Value) + "1IF" + Chr(13)
        Select Case ConnectedMode
            Case 1 'Serial
                If SerPort.IsOpen = True Then
                    Msg = "Send: "
                    For I = 1 To SendCmd.Length
                        SerPort.Write(Mid(SendCmd, I, 1))
                        Msg = Msg + Mid(SendCmd, I, 1)
                        System.Threading.Thread.Sleep(50)
                    Next
                    lsvMsg.Items.Add(Msg)
                End If
            Case 2 'TCP
                If CliSock.CtlState = MSWinsockLib.StateConstants.sckConnected Then

                    Msg = "Send: "
                    CliSock.SendData(SendCmd)
                    lsvMsg.Items.Add(Msg + SendCmd)
                End If
        End Select
    End Sub

    ''' <summary>
    ''' ListView.Clear removes columns as well as items, unlike the Items.Clear used in the mouse
    ''' double-click handler.
    ''' </summary>
    Private Sub lsvMsg_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lsvMsg.DoubleClick
        lsvMsg.Clear()
    End Sub

    'Below are TCP Function
    Private Sub ConnectTCP(ByVal IPAddr As String, ByVal Port As String)
        Dim I As Integer = 0

        Try
            CliSock.RemoteHost = IPAddr
            CliSock.RemotePort = Port
            CliSock.Connect()
            ' Winsock's Connect returns before the link is up, so this loop pumps events with
            ' DoEvents until the control reports connected.
            Do While CliSock.CtlState <> MSWinsockLib.StateConstants.sckConnected
                If I = 1000 Then
                    MsgBox("Connect fail")
                    Exit Sub
                End If
                I = I + 1
                Windows.Forms.Application.DoEvents()
                System.Threading.Thread.Sleep(10)
            Loop

            btnSndData.Enabled = True
            Button1.Enabled = True
            Button2.Enabled = True
            Button3.Enabled = True
            Button4.Enabled = True
            btnSendDirect.Enabled = True
            txtDatCS.Enabled = True
            nudUnitNo.Enabled = True
            txtMsgSnd.Enabled = True

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub DisconnectTCP()
        ' As in DisconnectSerial, the send buttons are disabled only if the control reports closed
        ' after the short wait.
        CliSock.Close()
        Windows.Forms.Application.DoEvents()
        System.Threading.Thread.Sleep(10)
        If CliSock.CtlState = MSWinsockLib.StateConstants.sckClosed Then
            btnSndData.Enabled = False
            Button1.Enabled = False
            Button2.Enabled = False
            Button3.Enabled = False
            Button4.Enabled = False
            btnSendDirect.Enabled = False
            txtDatCS.Enabled = True
            nudUnitNo.Enabled = True
            txtMsgSnd.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Same line splitting as SerPort_DataReceived, applied to bytes decoded as ASCII with ReplyTCP
    ''' as the carry-over, plus a 200 ms pause after each completed line.
    ''' </summary>
    Private Sub CliSock_DataArrival(ByVal sender As Object, ByVal e As AxMSWinsockLib.DMSWinsockControlEvents_DataArrivalEvent) Handles CliSock.DataArrival
        Dim Data As Byte() = Nothing        'This byte array will contain what is .GetData returns
        Dim StrData As String = ""          'This string will contain what is turning Data into a string
        Dim Msg As String = ""
        Dim StrMsg As String = ""
        Dim I As Integer


        ' With no bytes pending the handler does nothing and ReplyTCP keeps its text.
        If e.bytesTotal > 0 Then                'Is there any thing to receive?
            If ReplyTCP <> "" Then
                Msg = ReplyTCP
            End If

            CliSock.GetData(Data)               'Get the data from the winsock control
            ' ASCII decoding turns any byte above 127 into a question mark.
            StrData = System.Text.ASCIIEncoding.ASCII.GetString(Data)   'Turn the byte array into text
            Msg = Msg + StrData
            For I = 0 To Msg.Length - 1
                If Msg(I) = Chr(13) Then
                    If chkShowRaw.Checked = True Then
                        WriteMsg("Receive : " + StrMsg)
                    Else
                        If InStr(StrMsg, "1MP") > 0 Then
                            WriteMsg("Receive : ACK Move Pointer")
                        Else
                            WriteMsg("Receive : " + Mid(StrMsg, 7))
                        End If
                    End If
                    System.Threading.Thread.Sleep(200)
                    bSend = True
                    RcvRep = True
                    StrMsg = ""
                Else
                    StrMsg = StrMsg + Msg(I)
                End If
            Next
            If StrMsg <> "" Then
                ReplyTCP = StrMsg
                Windows.Forms.Application.DoEvents()
            Else
                ReplyTCP = ""
            End If
        End If
    End Sub

    ''' <summary>
    ''' Switching on disables the manual send buttons and sets bSend, so the first poll goes out at
    ''' once without waiting for a reply; switching off clears AutoPoll, which ends the loop at its
    ''' next check.
    ''' </summary>
    Private Sub chkAutoPoll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAutoPoll.CheckedChanged
        Button2.Enabled = Not chkAutoPoll.Checked
        Button3.Enabled = Not chkAutoPoll.Checked
        Button4.Enabled = Not chkAutoPoll.Checked
        btnSndData.Enabled = Not chkAutoPoll.Checked

        AutoPoll = chkAutoPoll.Checked
        bSend = chkAutoPoll.Checked
        If AutoPoll = True Then
            ' Only the serial carry-over is reset here; ReplyTCP keeps any fragment it holds.
            Reply = ""
            ' A Thread object can be started only once, so a new one is made every time polling is
            ' switched on; IsBackground lets the process exit while the loop is still running.
            If ThrdPoll.ThreadState = Threading.ThreadState.Unstarted Then
                ThrdPoll = New System.Threading.Thread(AddressOf AutoPollTrans)
                ThrdPoll.IsBackground = True
                ThrdPoll.Start()
            Else
                ThrdPoll.Abort()
                ThrdPoll = New System.Threading.Thread(AddressOf AutoPollTrans)
                ThrdPoll.IsBackground = True
                ThrdPoll.Start()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs on the background thread and sends one command per set of bSend, alternating 1PT
    ''' (WhichType 1) and 1MP (WhichType 2), starting with 1PT. Example with unit 5: "$051PT", wait
    ''' for a reply line, "$051MP", wait, "$051PT" again.
    ''' </summary>
    Private Sub AutoPollTrans()
        Dim Cmd As String
        Dim WhichType As Integer
        Dim bPollSent As Boolean
        Try

            Cmd = ""
            bPollSent = False
            WhichType = 1

            Do While AutoPoll = True

                If bSend = True Then
                    ' bSend is cleared before the send, so a reply that arrives during the send
                    ' sets it again and is not missed.
                    bSend = False
                    RcvRep = False
                    Windows.Forms.Application.DoEvents()
                    If bPollSent = True Then
                        '$1MP\r
                        Cmd = "$" + String.Format("{0:00}", nudUnitNo.Value) + "1MP" + Chr(13)
                        bPollSent = False
                        WhichType = 2
                    Else
                        '$1PT\r
                        Cmd = "$" + String.Format("{0:00}", nudUnitNo.Value) + "1PT" + Chr(13)
                        bPollSent = True
                        WhichType = 1
                    End If

                    Select Case ConnectedMode
                        Case 1 'Serial
                            SendSerCmd(Cmd, WhichType)

                        Case 2 'TCP
                            SendTcpCmd(Cmd, WhichType)
                    End Select

                End If
            Loop

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Writes one character at a time with 30 ms gaps, then logs a label chosen by WhichType
    ''' instead of the command text.
    ''' </summary>
    Private Sub SendSerCmd(ByVal Cmd As String, ByVal WhichType As Integer)
        Dim SendCmd As String
        Dim I As Integer
        SendCmd = ""

        If SerPort.IsOpen = True Then
            SendCmd = "Send: "
            For I = 1 To Cmd.Length
                SerPort.Write(Mid(Cmd, I, 1))
                System.Threading.Thread.Sleep(30)
            Next
            If WhichType = 1 Then
                SendCmd = "Send Poll Command"
            Else
                SendCmd = "Send Move Pointer Command"
            End If
            WriteMsg(SendCmd)
        End If

    End Sub

    ''' <summary>
    ''' Sends the whole command at once while connected and logs the command text itself.
    ''' </summary>
    Private Sub SendTcpCmd(ByVal Cmd As String, ByVal WhichType As Integer)
        Dim SendCmd As String
        SendCmd = ""
        If CliSock.CtlState = MSWinsockLib.StateConstants.sckConnected Then
            CliSock.SendData(Cmd)
            If WhichType = 1 Then
                SendCmd = "Send Poll Command"
            Else
                SendCmd = "Send Move Pointer Command"
            End If
            WriteMsg("Send:" + Cmd)
        End If
    End Sub

    ''' <summary>
    ''' Its signature matches WriteMsg so WriteMsg can hand itself to Invoke.
    ''' </summary>
    Private Delegate Sub updatetxt(ByVal msg As String)


    ''' <summary>
    ''' Sends txtMsgSnd exactly as typed: no "$", unit number, checksum or carriage return is added
    ''' and the text is not trimmed.
    ''' </summary>
    Private Sub btnSendDirect_Click(sender As System.Object, e As System.EventArgs) Handles btnSendDirect.Click
        Dim SendCmd As String
        Dim Msg As String = ""
        Dim I As Integer
        SendCmd = txtMsgSnd.Text

        Select Case ConnectedMode
            Case 1 'Serial
                If SerPort.IsOpen = True Then
                    Msg = "Send: "
                    For I = 1 To SendCmd.Length
                        SerPort.Write(Mid(SendCmd, I, 1))
                        Msg = Msg + Mid(SendCmd, I, 1)
                        System.Threading.Thread.Sleep(50)
                    Next
                    lsvMsg.Items.Add(Msg)
                End If
            Case 2  'TCP
                If CliSock.CtlState = MSWinsockLib.StateConstants.sckConnected Then

                    CliSock.SendData(SendCmd)
                    lsvMsg.Items.Add("Send: " + SendCmd)
                End If
        End Select
    End Sub
End Class
