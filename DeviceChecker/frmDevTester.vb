''' <summary>
''' Tests up to sixteen numbered devices over a serial port. Each checked unit box becomes a
''' "$NN1IF" command in a queue, and each result is shown in a status box and an info box on one of
''' two panels. Three threads share the flag fields. The Test button fills the queue and sets bSend,
''' and a background loop started at load sends one command at a time and waits for bDatRec or bTO.
''' The port's DataReceived handler assembles CR-ended frames and parses them, and the timeout timer
''' raises bTO. DevCount rises once per queued command and falls once per sent command through
''' ClaimPending, and the display routine ends the run when it reaches zero.
''' </summary>
Public Class frmDevTester


    Private Const MAXTO As Integer = 3
    Private Log As New clsLogs.clsLogs
    Private TempBufReply As String 'to hold incoming serial data
    Private iCounter As Integer = 0 'timeout counter
    Private bReply As Boolean = False 'indicate sender is waiting for any reply
    Private bSend As Boolean = False ' true if ready for sending new command
    Private bTO As Boolean = False 'indicate timeout occurred
    Private bDatRec As Boolean = False 'data received and acknowledged
    Private bCancel As Boolean = False 'indicate user cancel flag
    Private ProcessTh As Threading.Thread 'hold the reference to the sysprocess thread
    Private SysRunning As Boolean 'to signal when to quit system process
    Private Const DevStat_OK As String = "Successful..."
    Private Const DevStat_Failed As String = "Failed..."
    Private Const DevStat_TO As String = "Time Out..."
    Private Const DevStat_Error As String = "Error..."
    ''' <summary>
    ''' Command code placed after the two-digit unit in every request; a reply must carry the same
    ''' three characters at positions 4-6 to count as an answer.
    ''' </summary>
    Private Const CMD As String = "1IF"
    Private CmdToSendList As New Queue 'queue to hold device command string
    ''' <summary>
    ''' Set by SendCmd from the command text; the timeout branch of SysProcesses reports against
    ''' this unit because a timeout has no reply to read a unit from.
    ''' </summary>
    Private CurrentUnit As Integer 'to hold current unit no
    ''' <summary>
    ''' GetDeviceCommand raises this once per queued command and ClaimPending lowers it, so during a
    ''' run it holds the commands not yet answered or timed out.
    ''' </summary>
    Private DevCount As Integer = 0 'number of device tested.
    Private bPending As Boolean = False 'sent command still waiting for its reply or timeout
    Private ReadOnly CountLock As New Object 'guards bPending and DevCount

    ''' <summary>
    ''' Same signature as DisplayDeviceInformation so the method can post itself to the UI thread.
    ''' </summary>
    Private Delegate Sub DispDevInfo(ByVal iUnit As Integer, ByVal sStatus As String, ByVal sDevInfo As String)

    Private Sub frmDevTester_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        'stop the process thread
        SysRunning = False
        ' The background loop checks SysRunning once per pass, so it stops within about one 100 ms
        ' sleep after this.
        Application.DoEvents()
    End Sub

    Private Sub frmDevTester_Load(sender As Object, e As EventArgs) Handles Me.Load

        ' Selecting the first port inside this call raises cboBus_SelectedIndexChanged, which also
        ' clears messages and checks.
        RetrieveAvailableCOM()
        ClearMessages()
        ClearChecked()
        tsslblStatus.Text = "Ready..."
        cboBaud.SelectedIndex = 0
        ' SysRunning must be set before the thread starts, or the loop would exit on its first
        ' check.
        SysRunning = True
        ProcessTh = New Threading.Thread(AddressOf SysProcesses)
        ProcessTh.Start()

    End Sub

    Private Sub RetrieveAvailableCOM()

        Dim sComName As String
        cboBus.Items.Clear()
        For Each sComName In My.Computer.Ports.SerialPortNames
            cboBus.Items.Add(sComName)
        Next
        ' Sorting is by text, so for example "COM10" lands before "COM2".
        cboBus.Sorted = True
        ' Nothing is selected when no serial port exists.
        If cboBus.Items.Count > 0 Then cboBus.SelectedIndex = 0

    End Sub

    Private Sub ClearMessages()

        Dim obj As Object

        ' Only direct children of each panel are visited; the name pattern decides between
        ' "Ready..." and an empty box.
        For Each obj In pnlBus1.Controls
            If TypeOf obj Is TextBox Then
                If CType(obj, TextBox).Name Like "txtStatDev*" Then
                    CType(obj, TextBox).Text = "Ready..."
                Else
                    CType(obj, TextBox).Text = ""
                End If
            End If
        Next
        For Each obj In pnlBus2.Controls
            If TypeOf obj Is TextBox Then
                If CType(obj, TextBox).Name Like "txtStatDev*" Then
                    CType(obj, TextBox).Text = "Ready..."
                Else
                    CType(obj, TextBox).Text = ""
                End If
            End If
        Next

    End Sub

    Private Sub ClearChecked()
        Dim obj As Object
        ' Only checkboxes placed directly on the form are cleared, and chkAll keeps its state.
        For Each obj In Me.Controls
            If TypeOf obj Is CheckBox Then
                If CType(obj, CheckBox).Name <> "chkAll" Then
                    CType(obj, CheckBox).Checked = False
                End If
            End If
        Next
    End Sub

    Private Sub chkAll_CheckedChanged(sender As Object, e As EventArgs) Handles chkAll.CheckedChanged

        ' Detached so that setting each unit box below does not run chkDevUNo_CheckedChanged,
        ' which would clear chkAll partway through the loop and re-enter this handler.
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

        ' Unchecking chkAll leaves the unit boxes as they are.
        If chkAll.Checked Then
            Dim obj As Object
            For Each obj In Me.Controls
                If TypeOf obj Is CheckBox Then
                    If CType(obj, CheckBox).Name <> "chkAll" Then
                        CType(obj, CheckBox).Checked = True
                    End If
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

    Private Sub chkDevUNo_CheckedChanged(sender As Object, e As EventArgs) Handles chkDevUNo01.CheckedChanged, chkDevUNo02.CheckedChanged, chkDevUNo03.CheckedChanged, chkDevUNo04.CheckedChanged, chkDevUNo05.CheckedChanged, chkDevUNo06.CheckedChanged, chkDevUNo07.CheckedChanged, chkDevUNo08.CheckedChanged, chkDevUNo09.CheckedChanged, chkDevUNo10.CheckedChanged, chkDevUNo11.CheckedChanged, chkDevUNo12.CheckedChanged, chkDevUNo13.CheckedChanged, chkDevUNo14.CheckedChanged, chkDevUNo15.CheckedChanged, chkDevUNo16.CheckedChanged
        ' Any manual change to a unit box clears chkAll; that raises chkAll_CheckedChanged, which
        ' leaves the unit boxes alone when unchecked.
        If chkAll.Checked Then chkAll.Checked = False
    End Sub

    Private Sub cboBus_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboBus.SelectedIndexChanged
        ClearMessages()
        ClearChecked()
    End Sub

    Private Sub spCOM_DataReceived(sender As Object, e As IO.Ports.SerialDataReceivedEventArgs) Handles spCOM.DataReceived

        Dim TempRepliedData As String = ""
        Dim DevRepliedData As String = ""
        Dim cDat As Char = vbNullChar
        Dim iPos As Integer
        ' Carries over a frame left unfinished by the previous event.
        If TempBufReply <> "" Then TempRepliedData = TempBufReply
        cDat = Chr(spCOM.ReadChar())
        ' With nothing carried over, text that does not start with "$" is given one; for example,
        ' arriving "051IF..." is handled as "$051IF...".
        If cDat = "$" Then
            DevRepliedData = cDat
        ElseIf TempRepliedData = "" Then
            DevRepliedData = "$" & cDat
        Else
            DevRepliedData = cDat
        End If
        DevRepliedData = DevRepliedData & spCOM.ReadExisting
        ' The CR is never added to the frame text, so ProcessReply gets "$", unit, command, data
        ' and checksum only.
        For iPos = 0 To DevRepliedData.Length - 1
            If DevRepliedData(iPos) = ControlChars.Cr Then
                'ok, it is the last char, can now parse the data set and display result.
                bDatRec = True
                ' One decrement per sent command, by its first CR-terminated frame unless its timeout
                ' came first, whether or not the frame parses or passes the checksum.
                ' DisplayDeviceInformation ends the run when this reaches 0.
                ClaimPending()
                ProcessReply(TempRepliedData)
                TempRepliedData = ""
            ElseIf DevRepliedData(iPos) = "$"c Then
                ' A "$" starts a new frame and drops any unfinished text before it.
                TempRepliedData = "$"
            Else
                TempRepliedData = TempRepliedData & DevRepliedData(iPos)
            End If
            ' in case COM port go bad, it will be easy to terminate this process after
            ' unplugging the com port.
            Application.DoEvents()
        Next
        ' Whatever follows the last CR waits here for the next event.
        TempBufReply = TempRepliedData


    End Sub

    Private Sub spCOM_ErrorReceived(sender As Object, e As IO.Ports.SerialErrorReceivedEventArgs) Handles spCOM.ErrorReceived
        Dim sErrMsg As String
        ' The message starts with the selected port name, and the error type is appended below.
        sErrMsg = ("fmrDevTester - spCOM_DataReceived() : <" & cboBus.SelectedItem.ToString() & "> ")

        Try
            Select Case e.EventType
                Case IO.Ports.SerialError.Frame
                    sErrMsg += "Framing Error Detected"
                Case IO.Ports.SerialError.Overrun
                    sErrMsg += "Buffer Overrun Detected"
                Case IO.Ports.SerialError.RXOver
                    sErrMsg += "Input Buffer Overflow Detected"
                Case IO.Ports.SerialError.RXParity
                    sErrMsg += "Parity Error Detected"
                Case IO.Ports.SerialError.TXFull
                    sErrMsg += "Output Buffer Full Detected"
                Case Else
                    sErrMsg += "Unknown error"
            End Select
            MsgBox(sErrMsg)
            Log.WriteErrLog(0, sErrMsg)
        Catch ex As Exception
            MsgBox(sErrMsg)
            Log.WriteErrLog(0, ("fmrDevTester - spCOM_DataReceived() : " & ex.Message))
        End Try
    End Sub

    Private Function OpenCOMPort() As Boolean

        Dim BaudVal As Integer
        ' The result stays True unless setting the name or opening throws; with no port selected,
        ' SelectedItem is Nothing, ToString throws, and the result is False.
        OpenCOMPort = True
        ' The port is closed first so the baud rate and name can be set again.
        If spCOM.IsOpen Then
            spCOM.Close()
            Application.DoEvents()
        End If

        BaudVal = 0

        ' Maps the list index to a baud rate; any other index, including -1, falls back to 9600.
        Select Case cboBaud.SelectedIndex
            Case 0
                BaudVal = 9600
            Case 1
                BaudVal = 14400
            Case 2
                BaudVal = 19200
            Case 3
                BaudVal = 38400
            Case 4
                BaudVal = 57600
            Case 5
                BaudVal = 115200
            Case 6
                BaudVal = 128000
            Case Else
                BaudVal = 9600
        End Select

        spCOM.BaudRate = BaudVal
        spCOM.Encoding = System.Text.Encoding.ASCII
        Try
            spCOM.PortName = cboBus.SelectedItem.ToString
            spCOM.Open()
        Catch ex As Exception
            OpenCOMPort = False
        End Try

    End Function

    Private Function CloseCOMPort() As Boolean

        CloseCOMPort = True
        If spCOM.IsOpen Then
            Try
                spCOM.Close()
                ' Pumps messages until the port reports itself closed.
                Do Until Not spCOM.IsOpen

                    Application.DoEvents()
                Loop
            Catch ex As Exception
                CloseCOMPort = False
            End Try
        End If

    End Function

    Private Sub SendCmd(ByVal sCmd As String)

        Dim iCnt As Integer
        Try
            ' Set before anything can fail, so the Catch block's ClaimPending finds it set and
            ' lowers DevCount exactly once.
            bPending = True

            ' For "$051IF" plus CR, characters 2-3 are "05", giving unit 5.
            CurrentUnit = CInt(Mid(sCmd, 2, 2))
            DisplayDeviceInformation(CurrentUnit, "Testing...", "")
            ' This runs on the background thread, so UI work goes through Invoke, which waits for
            ' the UI thread.
            Me.Invoke(New MethodInvoker(Sub() tsslblStatus.Text = "Testing Device Unit : " & CurrentUnit))
            Application.DoEvents()
            If spCOM.IsOpen Then
                ' slow down to workaround the Alarm board bug
                For iCnt = 1 To sCmd.Length
                    spCOM.Write(Mid(sCmd, iCnt, 1))
                    Threading.Thread.Sleep(50)
                Next
                ' The timer starts only after the last character, so the timeout counts from the
                ' end of sending; a seven-character command with 50 ms pauses takes about 350 ms.
                Me.Invoke(New MethodInvoker(Sub() tmrTO.Enabled = True))
                bSend = False
                ' Moves SysProcesses from sending to waiting for a reply or timeout.
                bReply = True
                Application.DoEvents()
            Else
                ' Thrown into its own Catch so that a closed port follows the timeout path.
                Throw New InvalidOperationException("The port is not open")
            End If
        Catch ex As Exception
            Log.WriteErrLog(0, "frmDevTester - SendCmd() : " & ex.Message)
            ' A failed send counts as a timeout so the run still ends.
            ClaimPending()
            bSend = False
            bTO = True
            bReply = True
        End Try

    End Sub

    Private Sub SysProcesses()

        ' Polling loop that sleeps 100 ms per pass and handles at most one send per pass.
        Do While SysRunning

            If bSend Then
                ' Cancel is seen only between commands, while bSend is set, so the command in
                ' flight still gets its reply or timeout first.
                If bCancel Then
                    CmdToSendList.Clear()
                    TestDone()
                End If
                If CmdToSendList.Count > 0 Then SendCmd(CStr(CmdToSendList.Dequeue()))
                Application.DoEvents()
            End If

            ' waiting for response
            If bReply Then
                ' check timeout
                If Not bDatRec And bTO Then
                    ' The Not bDatRec test lets a reply that arrived as the timer fired take the
                    ' data branch instead.
                    DisplayDeviceInformation(CurrentUnit, DevStat_TO, "No response from device")
                    bReply = False
                    ' With commands left, the flags are re-armed for the next send; on the last
                    ' one they are left set for the completion check in DisplayDeviceInformation.
                    If CmdToSendList.Count > 0 Then
                        bSend = True
                        bDatRec = False
                        bTO = False
                    Else
                        bSend = False
                    End If
                    ' Restarts the timeout tick count for the next command.
                    iCounter = 0
                    Application.DoEvents()
                End If
                'everything is ok and data received
                If bDatRec Then
                    ' ProcessReply has already shown the result; this pass only moves on to the
                    ' next command or stops sending.
                    bReply = False
                    If CmdToSendList.Count > 0 Then
                        bSend = True
                        bDatRec = False
                        bTO = False
                    Else
                        bSend = False
                    End If
                    iCounter = 0
                    Application.DoEvents()
                End If
            End If

            Application.DoEvents()
            Threading.Thread.Sleep(100)
        Loop

    End Sub

    Private Sub ProcessReply(ByVal DevRepliedData As String)

        Dim RepCheckSum As String
        Dim CheckSum As String
        Dim DevData As String
        Dim DevMsg As String
        Dim CheckChar As Char
        Dim RepCmd As String
        Dim UnitNo As Integer

        ' Stops the timer so an answered command is not also timed out; ClaimPending has already
        ' run for it.
        If tmrTO.Enabled Then tmrTO.Enabled = False

        ' Reply layout, 1-based: "$", unit at 2-3, command at 4-6, 20 data chars at 7-26, two hex
        ' checksum chars at 27-28. A unit field that is not numeric gives unit 0.
        Integer.TryParse(Mid(DevRepliedData, 2, 2), UnitNo)
        RepCmd = Mid(DevRepliedData, 4, 3)
        DevData = Mid(DevRepliedData, 7, 20)
        RepCheckSum = Mid(DevRepliedData, 27, 2)
        ' The checksum covers only the 20 data characters, not the unit or command.
        CheckSum = GenerateCheckSum(DevData)
        ' For data "ABCDEFGHIJKLMNOPQRST" this gives "ABCDEFGHI  JKLMNO  PQRS", so the twentieth
        ' character is not shown.
        DevMsg = Mid(DevData, 1, 9) & "  " & Mid(DevData, 10, 6) & "  " & Mid(DevData, 16, 4)
        CheckChar = vbNullChar
        ' A reply to another command marks that unit as failed.
        If RepCmd <> CMD Then
            'failed, the reply should contain all the info
            DisplayDeviceInformation(UnitNo, DevStat_Failed, DevMsg)
        ElseIf RepCheckSum <> CheckSum Then
            ' The comparison is exact text, and GenerateCheckSum yields uppercase hex digits.
            DevMsg = "Checksum Error..."
            DisplayDeviceInformation(UnitNo, DevStat_Error, DevMsg)
        Else
            DisplayDeviceInformation(UnitNo, DevStat_OK, DevMsg)
        End If

    End Sub

    Private Sub DisplayDeviceInformation(ByVal WhichUnit As Integer, ByVal Status As String, ByVal DevInfo As String)

        Dim StatTxtBox As String
        Dim InfoTxtBox As String
        Dim objPnl1, objTextBox1 As Object
        Dim objPnl2, objTextBox2 As Object
        Try
            ' BeginInvoke returns without waiting, so the update and the completion check below
            ' run later on the UI thread.
            If Me.InvokeRequired Then
                Dim d As New DispDevInfo(AddressOf DisplayDeviceInformation)
                Me.BeginInvoke(d, New Object() {WhichUnit, Status, DevInfo})
            Else
                ' Boxes are found by Tag, not by Name; unit 3 gives "Stat03" and "Info03".
                StatTxtBox = "Stat" & String.Format("{0:00}", WhichUnit)
                InfoTxtBox = "Info" & String.Format("{0:00}", WhichUnit)
                ' Units 1-8 are on pnlBus1 and 9-16 on pnlBus2; any other number, such as 0 from
                ' an unreadable unit field, updates no box but still reaches the completion check.
                If WhichUnit >= 1 And WhichUnit <= 8 Then
                    For Each objPnl1 In pnlBus1.Controls
                        If TypeOf objPnl1 Is TextBox Then
                            If CType(objPnl1, TextBox).Tag = StatTxtBox Then
                                CType(objPnl1, TextBox).Text = Status
                                For Each objTextBox1 In pnlBus1.Controls
                                    If TypeOf objTextBox1 Is TextBox Then
                                        If CType(objTextBox1, TextBox).Tag = InfoTxtBox Then
                                            CType(objTextBox1, TextBox).Text = DevInfo
                                        End If
                                    End If
                                Next
                            End If
                        End If
                    Next
                ElseIf WhichUnit >= 9 And WhichUnit <= 16 Then
                    For Each objPnl2 In pnlBus2.Controls
                        If TypeOf objPnl2 Is TextBox Then
                            If CType(objPnl2, TextBox).Tag = StatTxtBox Then
                                CType(objPnl2, TextBox).Text = Status

                                For Each objTextBox2 In pnlBus2.Controls
                                    If TypeOf objTextBox2 Is TextBox Then
                                        If CType(objTextBox2, TextBox).Tag = InfoTxtBox Then
                                            CType(objTextBox2, TextBox).Text = DevInfo
                                        End If
                                    End If
                                Next
                            End If
                        End If
                    Next
                End If

                ' The "Testing..." call runs while DevCount is still at least 1, so only a final
                ' result can end the run; with three units the count goes 3, 2, 1, 0 and the third
                ' result ends it.
                If DevCount = 0 Then
                    If bDatRec Or bTO Then
                        TestDone()
                        DevCount = 0
                    End If
                    Application.DoEvents()
                End If

            End If

        Catch ex As Exception
            Log.WriteErrLog(0, ("Device Checker - displaydeviceinformation() : " & ex.Message))
        End Try
    End Sub

    Private Sub tmrTO_Tick(sender As Object, e As EventArgs) Handles tmrTO.Tick
        ' iCounter starts at 0 and is cleared by SysProcesses, so with nudTO at 3 the timeout
        ' fires on the fourth tick.
        If iCounter = nudTO.Value Then
            ' The command is claimed before bTO is raised, so DevCount is already lowered when
            ' SysProcesses shows the timeout.
            ClaimPending()
            bTO = True
            tmrTO.Enabled = False
        End If
        iCounter += 1
    End Sub

    Private Sub ClaimPending()
        SyncLock CountLock
            ' Only the first claim for a command counts, so a late frame after a timeout or a
            ' second frame does not lower DevCount again.
            If bPending Then
                bPending = False
                DevCount -= 1
            End If
        End SyncLock
    End Sub

    Private Sub btnTest_Click(sender As Object, e As EventArgs) Handles btnTest.Click

        ClearMessages()
        ' The port is opened before the queue is built; if no unit is checked, it is closed again
        ' below.
        If OpenCOMPort() = False Then
            MsgBox("Unable to open serial port for communication. Test aborted!", MsgBoxStyle.Exclamation, "")
            Exit Sub
        End If

        ' make up what is the test required first
        GetDeviceCommand()
        If CmdToSendList.Count > 0 Then
            tsslblStatus.Text = "Testing..."
            EnControls(False)
            ' Setting bSend hands the work to SysProcesses; the other flags are cleared from the
            ' previous run.
            bSend = True
            bReply = False
            bDatRec = False
            bTO = False
            Application.DoEvents()
        Else
            CloseCOMPort()
        End If
    End Sub

    Private Sub GetDeviceCommand()

        Dim obj As Object
        Dim ListChkBox As New ArrayList
        Dim i As Integer
        Dim TempNo As String
        Dim CmdStr As String
        ' get those number selected first
        For Each obj In Me.Controls
            If TypeOf obj Is CheckBox Then
                If CType(obj, CheckBox).Name Like "chkDevUNo*" Then
                    If CType(obj, CheckBox).Checked Then
                        ' need to arrange the select machine in proper order as scanning
                        ' simply through the text box will mix up the order.  Therefore
                        ' need to put into array and sort.
                        ListChkBox.Add(CType(obj, CheckBox).Tag)
                    End If
                End If
            End If
        Next

        If ListChkBox.Count = 0 Then
            MsgBox("No device is selected for testing", MsgBoxStyle.Exclamation, "")
            Exit Sub
        End If

        ' Sorting the Tags makes the units go out in the order of their Tags, not in the order of
        ' the form's controls.
        ListChkBox.Sort()
        For i = 0 To ListChkBox.Count - 1
            ' format command base on the machine select order
            TempNo = String.Format("{0:00}", CInt(ListChkBox(i)))
            ' A Tag of 5 gives "$051IF" followed by CR.
            CmdStr = "$" & TempNo & CMD & vbCr
            ' store into the command queue
            CmdToSendList.Enqueue(CmdStr)
            ' DevCount is added to, not reset, so a new run relies on the previous one having
            ' ended at 0.
            DevCount += 1
        Next

    End Sub

    Private Function GenerateCheckSum(ByVal Data As String) As String

        Dim CalCheckSum As Integer
        Dim CheckVal As String
        Dim Count As Integer
        CheckVal = ""
        CalCheckSum = 0
        ' Sums the character codes and keeps the sum modulo 256 as two hex digits; "AB" gives
        ' 65+66=131, which is "83", and a sum of 261 gives 5, which is padded to "05".
        For Count = 1 To Data.Length
            CalCheckSum = CalCheckSum + Asc(Mid(Data, Count, 1))
        Next
        CalCheckSum = CalCheckSum Mod 256
        CheckVal = Hex$(CalCheckSum)
        If CheckVal.Length = 1 Then CheckVal = "0" & CheckVal
        GenerateCheckSum = CheckVal

    End Function

    Private Sub TestDone()
        ' Called from DisplayDeviceInformation on the UI thread, or from SysProcesses when a run
        ' is cancelled.
        If Not CloseCOMPort() Then
            MsgBox("Serial port cannot be close", MsgBoxStyle.Exclamation, "")
        End If
        If bCancel Then
            MsgBox("Device testing is canceled by user", MsgBoxStyle.Exclamation, "")
            ' Commands cleared from the queue on cancel were never claimed, so the count is zeroed
            ' here for the next run.
            DevCount = 0
        End If
        EnControls(True)
        tsslblStatus.Text = "Ready..."
    End Sub

    Private Delegate Sub DelegateEnControls(ByVal bActive As Boolean)

    Private Sub EnControls(ByVal Active As Boolean)

        Dim obj As Object
        Try
            If Me.InvokeRequired Then
                Dim d As New DelegateEnControls(AddressOf EnControls)
                Me.BeginInvoke(d, New Object() {Active})
            Else
                ' bCancel is cleared both when a run starts and when it ends.
                bCancel = False
                ' Only checkboxes and text boxes placed directly on the form are toggled; the text
                ' boxes inside the panels are left as they are.
                For Each obj In Me.Controls
                    If TypeOf obj Is CheckBox Then
                        CType(obj, CheckBox).Enabled = Active
                    End If
                    If TypeOf obj Is TextBox Then
                        CType(obj, TextBox).Enabled = Active
                    End If
                Next

                cboBus.Enabled = Active
                btnTest.Enabled = Active
                nudTO.Enabled = Active
                btnClose.Enabled = Active
                ' Cancel is enabled exactly while the other controls are disabled, that is, during
                ' a run.
                btnCancel.Enabled = Not Active
                Application.DoEvents()
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        ' Only raises the flag; SysProcesses acts on it before the next send, and TestDone shows
        ' the cancel message.
        bCancel = True
        btnCancel.Enabled = False
        tsslblStatus.Text = "Canceling..."
        Application.DoEvents()

    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click

        ' Exit closes the open forms, which raises FormClosed and so stops the background loop.
        Application.Exit()

    End Sub
End Class
