' Runs the main form's link to the server over a Winsock control and the queues that separate
' socket events from the threads doing the work. Incoming bytes are split into carriage-return
' framed transactions and put in MsgFromServer, which ProcessMessage drains into the transaction
' list. Outgoing commands go through QueueCommand into CmdToServer, and ProcessMessageQueue sends
' them one at a time with a CR appended. Each queue is locked with Monitor on the queue object
' itself by every method here that touches it. The connect, close and error handlers share
' bReconnectSvr, ReconnectCounter and the reconnect timer to drive the retry cycle.
Imports System.Threading
Imports BridaTo.clsMaisCrypt
Imports BridaTo.basFunctions
Imports BridaTo.MaisClient

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Declare Variables"
    ''' <summary>
    ''' Holds the trailing text after the last CR of earlier arrivals, so a transaction split across
    ''' two DataArrival events is rejoined before queueing.
    ''' </summary>
    Private sRecvBuffer As String = ""
#End Region

#Region "Process Event Selection"
    ''' <summary>
    ''' Marks the history drop-down entry at CurrentMapIndex with the current-selection image and
    ''' selects it. It then clears the image of every other entry that is not selected, so one entry
    ''' shows as current.
    ''' </summary>
    Private Sub ProcSelEvent()
        Try
            tsddbtn_History.DropDownItems(CurrentMapIndex).ImageScaling = ToolStripItemImageScaling.None
            tsddbtn_History.DropDownItems(CurrentMapIndex).Image = My.Resources.CurrentSelect
            tsddbtn_History.DropDownItems(CurrentMapIndex).Select()

            For i As Integer = 0 To tsddbtn_History.DropDownItems.Count - 1
                If tsddbtn_History.DropDownItems(i).Selected = False Then
                    tsddbtn_History.DropDownItems(i).Image = Nothing
                End If
            Next

        Catch ex As Exception
            LOG.WriteErrLog(ErrorLog, "frmMain - ProcSelEvent : " & ex.Message)
        Finally
        End Try
    End Sub
#End Region

#Region "Socket - Client"
    ''' <summary>
    ''' Acts only when the control reports sckClosing. It then starts the reconnect timer and sets
    ''' bReconnectSvr, so that wsckClient_Error logs later failures as reconnect errors rather than
    ''' restarting the retry count.
    ''' </summary>
    Private Sub wsckClient_CloseEvent(ByVal sender As Object, ByVal e As System.EventArgs) Handles wsckClient.CloseEvent
        Try
            If wsckClient.CtlState = MSWinsockLib.StateConstants.sckClosing Then
                MsgBox("Socket connection has been disconnected!", MsgBoxStyle.Exclamation, "")
                tsslMain_StatusMsg.Visible = True
                tsslMain_StatusMsg.Text = "Socket connection has been disconnected"
                tsslMain_NetworkStatus.Image = ImgLstMain_Network.Images(0)
                tmrMain_Reconnect.Enabled = True
                bReconnectSvr = True
                ' Key is reset to its fixed starting value whenever the server drops the
                ' connection.
                Key = "ITGSW01000000000000000000"
            End If
        Catch ex As Exception
            LOG.WriteErrLog(ErrorLog, "frmMain - wsckClient_CloseEvent : " & ex.Message)
        Finally
        End Try
    End Sub

    Private Sub wsckClient_ConnectEvent(ByVal sender As Object, ByVal e As System.EventArgs) Handles wsckClient.ConnectEvent
        Try
            tsslMain_NetworkStatus.Image = ImgLstMain_Network.Images(1)
            tsslMain_NetworkStatus.ToolTipText = "Connected to MAIS Server..."
            Dim pointLocation As Point = New Point(tsslMain_NetworkStatus.Owner.Location.X, tsslMain_NetworkStatus.Owner.Location.Y)
            pointLocation = stMain.PointToClient(pointLocation)
            ' The tooltip is shown at the status strip owner's location, converted to stMain
            ' client coordinates.
            ttMain.Show(tsslMain_NetworkStatus.ToolTipText, stMain, pointLocation)

            tsslMain_StatusMsg.Visible = False
            ' Resetting the counter and the receive buffer means a new session starts with no
            ' retry history and no leftover partial transaction from the old connection.
            ReconnectCounter = 0
            sRecvBuffer = ""
        Catch ex As Exception
            LOG.WriteErrLog(ErrorLog, "frmMain - wsckClient_ConnectEvent : " & ex.Message)
        Finally
        End Try
    End Sub

    Private Sub wsckClient_DataArrival(ByVal sender As Object, ByVal e As AxMSWinsockLib.DMSWinsockControlEvents_DataArrivalEvent) Handles wsckClient.DataArrival
        Dim bytes() As Byte
        Dim Msg As String
        Try
            Msg = Nothing
            bytes = Nothing

            ' GetData is only called when bytes are waiting; otherwise Msg stays Nothing and the
            ' buffer is left untouched.
            If e.bytesTotal > 0 Then
                wsckClient.GetData(bytes)
                Msg = System.Text.Encoding.Default.GetString(bytes)
            End If

            If Not Msg Is Nothing Then
                Msg = sRecvBuffer & Msg
                ' Everything up to and including the last CR is complete and is queued, and the
                ' rest is kept. For example, if the buffer holds "AB" and "C" & vbCr & "DE"
                ' arrives, Msg is "ABC" & vbCr & "DE" and the last CR is at index 3. "ABC" & vbCr
                ' is queued and "DE" stays buffered.
                Dim iLastCr As Integer = Msg.LastIndexOf(vbCr, StringComparison.Ordinal)
                If iLastCr < 0 Then
                    sRecvBuffer = Msg
                Else
                    sRecvBuffer = Msg.Substring(iLastCr + 1)
                    InsertIntoMsgQueue(Msg.Substring(0, iLastCr + 1))
                End If
            End If

        Catch ex As Exception
            LOG.WriteErrLog(ErrorLog, "frmMain - wsckClient_DataArrival : " & ex.Message)
        Finally
        End Try

        Application.DoEvents()
        System.Threading.Thread.Sleep(10)
    End Sub

    ''' <summary>
    ''' Has no declared return type, so it returns Object holding a Boolean. It returns False when
    ''' the network is unavailable, the ping fails, Connect throws, or the control ends in sckError.
    ''' </summary>
    Private Function ConnectToServer()
        'get config parm from LORVARENCliParam.xml file
        Dim sClientConfig As New LORVARENSecureClientConfig.LORVARENCliParam
        sClientConfig = mycc.LoadConfigParam(Application.StartupPath)

        wsckClient.RemoteHost = sClientConfig.VelraVikServerIP      'Set the Server IP Address
        ' The server address comes from the config file, but the port is fixed in code.
        wsckClient.RemotePort = 18444                                   'Set the Port Number

        Try
            If My.Computer.Network.IsAvailable Then
                If My.Computer.Network.Ping(sClientConfig.VelraVikServerIP) = False Then
                    LOG.WriteErrLog(ErrorLog, "frmMain - <Unable to PING Server> : Server IP -> " & sClientConfig.VelraVikServerIP)
                    MsgBox("Unable to PING Server " & sClientConfig.VelraVikServerIP)
                    Return False
                Else
                    Try
                        'connect to server
                        If wsckClient.CtlState <> MSWinsockLib.StateConstants.sckClosed Then
                            wsckClient.Close()                      'Close connection before reconnect
                        End If

                        wsckClient.Connect()                        'Connect to server

                        ' This busy-waits on the UI thread, pumping messages so the control's
                        ' events can fire, until the state leaves sckConnecting.
                        While wsckClient.CtlState = MSWinsockLib.StateConstants.sckConnecting
                            Application.DoEvents()
                        End While

                    Catch ex As Exception
                        LOG.WriteErrLog(ErrorLog, "frmMain - ConnectToServer : " & ex.Message)
                        MsgBox("<Connection Error> : " & ex.Message)
                        Return False
                    End Try
                End If
            Else
                LOG.WriteErrLog(ErrorLog, "frmMain - <Network Not Available>")
                MsgBox("Network Not Available", MsgBoxStyle.Exclamation, "")
                Return False
            End If

        Catch ex As Exception
            LOG.WriteErrLog(ErrorLog, "frmMain - <Error Establishing Connection to Server> : " & ex.Message)
            MsgBox("Error establishing connection to server : (" & ex.Message & ")")
            Return False
        Finally
        End Try

        If wsckClient.CtlState = MSWinsockLib.StateConstants.sckError Then
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Unlike ConnectToServer, this does not ping first or wait for the connection. The result
    ''' arrives through ConnectEvent or the Error handler.
    ''' </summary>
    Private Sub ReconnectToServer()
        Try
            'get config parm from LORVARENCliParam.xml file
            Dim sClientConfig As New LORVARENSecureClientConfig.LORVARENCliParam
            sClientConfig = mycc.LoadConfigParam(Application.StartupPath)

            If wsckClient.CtlState <> MSWinsockLib.StateConstants.sckClosed Then
                wsckClient.Close()                                      'Close connection before reconnect
                wsckClient.RemoteHost = sClientConfig.VelraVikServerIP      'Set the Server IP Address
                wsckClient.RemotePort = 18444                                   'Set the Port Number
            End If

            wsckClient.Connect()                                        'Connect to server

        Catch ex As Exception
            LOG.WriteErrLog(ErrorLog, "frmMain - <Reconnection Error> : " & ex.Message)
            MsgBox("<Reconnection Error> : " & ex.Message)
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' The appended CR is the same terminator that DataArrival splits on. The result is False when
    ''' not connected, and also when SendData throws, because the function value then keeps its
    ''' default of False.
    ''' </summary>
    Public Function SendDataToServer(ByVal sData As String) As Boolean
        Try
            If wsckClient.CtlState = MSWinsockLib.StateConstants.sckConnected Then
                wsckClient.SendData(sData & vbCr)
                SendDataToServer = True
            Else
                SendDataToServer = False
            End If
        Catch ex As Exception
            LOG.WriteErrLog(ErrorLog, "frmMain - SendDataToServer : " & ex.Message)
        Finally
        End Try
    End Function

    Private Sub wsckClient_Error(ByVal sender As Object, ByVal e As AxMSWinsockLib.DMSWinsockControlEvents_ErrorEvent) Handles wsckClient.Error
        Try
            ' Only the first error outside a reconnect cycle reloads the retry limits and decides
            ' between retrying and giving up. While bReconnectSvr is set, errors are just logged.
            If bReconnectSvr = False Then
                LOG.WriteErrLog(ErrorLog, "frmMain - <Socket Error> Error No : " & e.number.ToString & "  Error Message : " & e.description)
                tsslMain_NetworkStatus.ToolTipText = "Disconnected from MAIS Server..."
                Dim sClientConfig As New LORVARENSecureClientConfig.LORVARENCliParam
                sClientConfig = mycc.LoadConfigParam(Application.StartupPath)

                MaxReconnect = sClientConfig.MaxReconnect
                ReconnectDelay = sClientConfig.ReconnectDelay

                ' The test is for equality, so the give-up branch runs only when ReconnectCounter
                ' exactly reaches MaxReconnect, and it then resets the counter to 0.
                If ReconnectCounter <> MaxReconnect Then
                    ttMain.Hide(stMain)
                    Dim pointLocation As Point = New Point(stMain.Location.X, stMain.Location.Y)
                    pointLocation = stMain.PointToClient(pointLocation)
                    ttMain.Show(tsslMain_NetworkStatus.ToolTipText, stMain, pointLocation)
                    bReconnectSvr = True
                Else
                    tsslMain_StatusMsg.Text = "Maximum retry exceeded, fail to reconnect to MAIS Server. Please check your network connection."
                    ReconnectCounter = 0
                    ttMain.Hide(stMain)
                    Dim pointLocation As Point = New Point(stMain.Location.X, stMain.Location.Y)
                    pointLocation = stMain.PointToClient(pointLocation)
                    tsslMain_NetworkStatus.ToolTipText = "Click here to reconnect."
                    ttMain.Show(tsslMain_NetworkStatus.ToolTipText, stMain, pointLocation)
                End If
            Else
                LOG.WriteErrLog(ErrorLog, "frmMain - <Socket Reconnecting Error> Error No : " & e.number.ToString & "  Error Message : " & e.description)
            End If

            ' 10061 is the Winsock "connection refused" code. For it, the status icon is set to
            ' the same image used on disconnect.
            If e.number = 10061 Then
                tsslMain_NetworkStatus.Image = ImgLstMain_Network.Images(0)
            End If
        Catch ex As Exception
            LOG.WriteErrLog(ErrorLog, "frmMain - <wsckClient_Error> : " & ex.Message)
        Finally
        End Try
    End Sub


#End Region


#Region "Insert into msg queue"
    ''' <summary>
    ''' Splitting on CR yields an empty last element, because the buffered text ends in CR. Empty
    ''' pieces are skipped, so only non-empty transactions are enqueued, one lock per transaction.
    ''' </summary>
    Public Sub InsertIntoMsgQueue(ByVal Msg As String)
        Dim Transactions As String()
        Dim Transaction As String
        Transactions = Split(Msg, vbCr)

        For Each Transaction In Transactions 'Get Transaction by Transaction
            If Transaction = "" Then
                Continue For
            End If

            Monitor.Enter(MsgFromServer)
            Try
                MsgFromServer.Enqueue(Transaction)
                Application.DoEvents()
            Catch ex As Exception
                LOG.WriteErrLog(ErrorLog, "frmMain - InsertIntoMsgQueue : " & ex.Message)
            Finally
                Monitor.Exit(MsgFromServer)
            End Try
        Next
        System.Threading.Thread.Sleep(10)
    End Sub
#End Region

#Region "Update Transaction into Listview"
    Private Sub UpdateTransaction(ByVal Transaction As String)
        UpdateTransactionList(Transaction)
    End Sub

#End Region

#Region "Queue Command"
    ''' <summary>
    ''' Expects a 2-character command code followed by a 3-digit decimal unit number. The unit
    ''' number is replaced with 2-digit hex, except for XCC commands. For example, "AB012XYZ" has
    ''' sCmdId "AB0" and unit "012", which converts to "0C", giving "AB0CXYZ".
    ''' </summary>
    Public Sub QueueCommand(ByVal sCommand As String)
        Try
            Dim sCmdId As String, sUnitNo As String
            Try
                sCmdId = Mid(sCommand, 1, 3)

                'XCC is not required to convert unit no to hex
                If sCmdId <> "XCC" Then
                    sUnitNo = Mid(sCommand, 3, 3)
                    sUnitNo = ConvertUnitNoDecToHex(sUnitNo)
                    If sUnitNo.Length < 2 Then
                        ' If the conversion failed and returned "", padding turns it into "00".
                        sUnitNo = sUnitNo.PadLeft(2, "0")
                    End If
                    sCommand = Mid(sCommand, 1, 2) & sUnitNo & Mid(sCommand, 6)
                End If

                Monitor.Enter(CmdToServer)
                CmdToServer.Enqueue(sCommand)
                ' CountMsgInQ tracks pending commands for the status bar and is only changed while
                ' CmdToServer is locked.
                CountMsgInQ += 1
            Catch ex As Exception
                LOG.WriteErrLog(ErrorLog, "frmMain - QueueCommand : " & ex.Message)
            Finally
            End Try
        Finally
            Monitor.Exit(CmdToServer)
        End Try

        Application.DoEvents()
    End Sub
#End Region

#Region "Convert Unit No. from Decimal to Hex"
    ''' <summary>
    ''' Example: "12" gives "C", which is padded to "0C", and "255" gives "FF". On a non-numeric
    ''' input the error is logged and "" is returned.
    ''' </summary>
    Public Function ConvertUnitNoDecToHex(ByVal UnitNo As String) As String
        Dim sUnit As String = ""
        Try
            sUnit = CInt(UnitNo).ToString("x").ToUpper()
            sUnit = sUnit.PadLeft(2, "0")
        Catch ex As Exception
            LOG.WriteErrLog(ErrorLog, "<frmMain : ConvertUnitNoHexToDec> Error : " & ex.Message)
        End Try
        Return sUnit
    End Function

#End Region

#Region "Processing Message To Listview"
    ''' <summary>
    ''' Worker loop that runs while SysRunning. It checks the count without the lock and then
    ''' dequeues under the lock, handing one transaction per 10 ms pass to UpdateTransactionList.
    ''' </summary>
    Private Sub ProcessMessage()
        Dim Transaction As String
        Try
            Transaction = Nothing
            While SysRunning
                If MsgFromServer.Count > 0 Then
                    Monitor.Enter(MsgFromServer)
                    Try
                        Transaction = MsgFromServer.Dequeue
                        UpdateTransaction(Transaction)
                    Catch ex As Exception
                        LOG.WriteErrLog(ErrorLog, "frmMain - ProcessMessage : " & ex.Message)
                    Finally
                        Monitor.Exit(MsgFromServer)
                    End Try
                End If
                System.Threading.Thread.Sleep(10)
            End While
        Catch ex As Exception
            LOG.WriteErrLog(ErrorLog, "frmMain - ProcessMessage : " & ex.Message)
        Finally
        End Try
    End Sub


#End Region

#Region "Processing Message Queue"
    ''' <summary>
    ''' Worker loop that sends the head command every 150 ms. Peek is used instead of Dequeue so
    ''' that a failed send leaves the command in place to retry on the next pass. It is removed only
    ''' after SendDataToServer returns True.
    ''' </summary>
    Public Sub ProcessMessageQueue()
        Dim sCmd As String
        Try
            sCmd = Nothing
            While SysRunning
                If CmdToServer.Count > 0 Then
                    Monitor.Enter(CmdToServer)
                    Try
                        sCmd = CmdToServer.Peek
                        If SendDataToServer(sCmd) Then
                            ' The timer is stopped through BeginInvoke so that the call runs on
                            ' the form's UI thread and not on this worker thread.
                            BeginInvoke(New MethodInvoker(AddressOf tmrMsgBox.Stop))
                            frmMsgBox.Close()
                            CmdToServer.Dequeue()
                            If CountMsgInQ > 0 Then CountMsgInQ -= 1
                        Else
                            If CountMsgInQ > 0 Then
                                ' When the send fails and frmMsgBox.MsgFlag is False, all pending
                                ' commands are dropped and the count is zeroed. Otherwise the
                                ' timer stays running unless StopDisplay is set.
                                If frmMsgBox.MsgFlag = False Then
                                    CountMsgInQ = 0
                                    CmdToServer.Clear()
                                    frmMsgBox.MsgBoxFlag = True
                                    BeginInvoke(New MethodInvoker(AddressOf tmrMsgBox.Stop))
                                End If

                                If frmMsgBox.StopDisplay = True Then
                                    BeginInvoke(New MethodInvoker(AddressOf tmrMsgBox.Stop))
                                Else
                                    BeginInvoke(New MethodInvoker(AddressOf tmrMsgBox.Start))
                                End If
                            End If
                        End If
                    Catch ex As Exception
                        LOG.WriteErrLog(ErrorLog, "frmMain - ProcessMessageQueue : " & ex.Message)
                    Finally
                        ' The queue count label is refreshed in Finally, so it reflects each pass
                        ' whether the send succeeded, failed or threw.
                        If (CountMsgInQ > 0) Then
                            tsslMain_CountMsgInQ.Visible = True
                            tsslMain_CountMsgInQ.Text = "Count the rest command in queue: " & CountMsgInQ
                        Else
                            tsslMain_CountMsgInQ.Visible = False
                        End If
                        Monitor.Exit(CmdToServer)
                    End Try
                End If
                System.Threading.Thread.Sleep(150)
            End While
        Catch ex As Exception
            LOG.WriteErrLog(ErrorLog, "frmMain - ProcessMessageQueue : " & ex.Message)
        Finally
        End Try
    End Sub

#End Region

#Region "Last Activity"
    ''' <summary>
    ''' Polls every 500 ms while auto logout is enabled. For example, with AutoLogoutTime 15 the
    ''' limit is 900 idle seconds. Once it is passed, the event is recorded in the audit trail,
    ''' Logout_ShutDown runs with "L", and the loop ends.
    ''' </summary>
    Private Sub MonitorLastInputActivity()
        Dim objLastInputTime As GetLastInputTime

        Try
            While SysRunning
                If bAutoLogout Then
                    objLastInputTime = New GetLastInputTime
                    If objLastInputTime.GetIdleSeconds > AutoLogoutTime * 60 Then
                        AuditTrail("Auto logout after " & AutoLogoutTime & " minutes", "Main Form", "Auto Logout")
                        objLastInputTime.Close()
                        Logout_ShutDown("L"c)
                        Exit While
                    End If
                    objLastInputTime.Close()
                End If
                System.Threading.Thread.Sleep(500)
            End While
        Catch ex As Exception
            LOG.WriteErrLog(ErrorLog, "frmMain - MonitorLastInputActivity : " & ex.Message)
        Finally
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Reads fixed positions of the transaction string: the code at 8–9, two-digit year at 10–11,
    ''' month at 12–13, day at 14–15, and time at 16–21. The date is rebuilt as day/month/ followed
    ''' by the first two digits of the current year and the two-digit year.
    ''' </summary>
    Private Sub ProcessTransaction(ByVal Transaction As String, ByVal sDevUnitNo As String, ByVal sDevModel As String, ByRef sDate As String, ByRef sTime As String, ByRef sTrans As String, ByRef sDevice As String)
        Try
            sDate = Mid(Transaction, 14, 2) & "/" & Mid(Transaction, 12, 2) & "/" & Mid(Date.Now.Year, 1, 2) & Mid(Transaction, 10, 2)
            sTime = Mid(Transaction, 16, 2) & ":" & Mid(Transaction, 18, 2) & ":" & Mid(Transaction, 20, 2)

            sTrans = Mid(Transaction, 8, 2)
            sDevice = GetDeviceName(sDevUnitNo, sDevModel)

        Catch ex As Exception
            LOG.WriteErrLog(ErrorLog, "frmMain - ProcessTransaction() : " & ex.Message & " - " & Transaction)
        End Try
    End Sub

End Class
