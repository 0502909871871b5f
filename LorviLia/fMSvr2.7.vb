' Runs the server side of the socket links. A first listener hands incoming connections to four
' client sockets on fixed local ports. A second listener gives one auxiliary VMS link its own
' socket, used as slot 5. Reads from slots 1–4 are cut at carriage returns into commands tagged
' with the slot number and passed to QueueClientCommand, while VMS reads go through ProcessVMSData
' and the reply goes back to slot 5. The handlers share mClientID, lstConnCli and the
' MClientConnected count, adding on accept and removing on close or error. Two loops run while
' mProcActive is True: one drains ClientDataBuffer to every connected client, the other drains
' RcvDataQ and routes each comma-separated record to device or auto-scan processing.
Option Strict Off
Option Explicit On

Imports System.Threading

Partial Public Class fMSvr2
    Inherits System.Windows.Forms.Form

    ''Client Socket
    ' Text after the last CR of each client's latest read, kept until the rest arrives.
    Private mClientRcvBuf(4) As String


    ''Data Processing

    Private Sub wskListener1_ConnectionRequest(ByVal sender As Object, ByVal e As AxMSWinsockLib.DMSWinsockControlEvents_ConnectionRequestEvent) Handles wskListener1.ConnectionRequest
        ' MClientConnected also counts the VMS link added on listener 2. If the count allows a
        ' connection but none of the four slots takes it, the request is refused as when full.
        Dim accepted As Boolean = False
        ' With the count at 4 or less the slots are searched; above 4 the request goes straight to
        ' the refusal below.
        If MClientConnected <= 4 Then
            ' Slots are tried in order 1 to 4, and the first closed one that accepts takes the
            ' request; accepted keeps later slots from trying the same request ID.
            If wskClient1.CtlState = MSWinsockLib.StateConstants.sckClosed Then
                Try
                    ' Each slot binds its own fixed local port, 18401 to 18404 by slot number,
                    ' before taking the request.
                    wskClient1.LocalPort = 18401
                    wskClient1.Accept(e.requestID)
                    ' The ID is the remote address in angle brackets, read from the listener that
                    ' raised the request. It is the text later removed from lstConnCli on close or
                    ' error, so two clients from one address give equal entries.
                    mClientID(1) = "<" & wskListener1.RemoteHostIP & ">"
                    lstConnCli.Items.Add(mClientID(1))
                    MClientConnected += 1
                    ' Clearing the buffer keeps a fragment left by the slot's previous client from
                    ' being joined to this client's first command.
                    mClientRcvBuf(1) = ""
                    accepted = True
                Catch ex As Exception
                    MLog.WriteLog(2, "<fMSvr2 : wsckListener1_ConnectionRequest> Error : wskClient1 -->" & ex.Message)
                    ' The failure is logged and the next closed slot is tried. The count and list
                    ' are not updated for the failed accept.
                End Try
            End If
            If Not accepted AndAlso wskClient2.CtlState = MSWinsockLib.StateConstants.sckClosed Then
                Try
                    wskClient2.LocalPort = 18402
                    wskClient2.Accept(e.requestID)
                    mClientID(2) = "<" & wskListener1.RemoteHostIP & ">"
                    lstConnCli.Items.Add(mClientID(2))
                    MClientConnected += 1
                    mClientRcvBuf(2) = ""
                    accepted = True
                Catch ex As Exception
                    MLog.WriteLog(2, "<fMSvr2 : wsckListener1_ConnectionRequest> Error : wskClient2 -->" & ex.Message)
                End Try
            End If
            If Not accepted AndAlso wskClient3.CtlState = MSWinsockLib.StateConstants.sckClosed Then
                Try
                    wskClient3.LocalPort = 18403
                    wskClient3.Accept(e.requestID)
                    mClientID(3) = "<" & wskListener1.RemoteHostIP & ">"
                    lstConnCli.Items.Add(mClientID(3))
                    MClientConnected += 1
                    mClientRcvBuf(3) = ""
                    accepted = True
                Catch ex As Exception
                    MLog.WriteLog(2, "<fMSvr2 : wsckListener1_ConnectionRequest> Error : wskClient3 -->" & ex.Message)
                End Try
            End If
            If Not accepted AndAlso wskClient4.CtlState = MSWinsockLib.StateConstants.sckClosed Then
                Try
                    wskClient4.LocalPort = 18404
                    wskClient4.Accept(e.requestID)
                    mClientID(4) = "<" & wskListener1.RemoteHostIP & ">"
                    lstConnCli.Items.Add(mClientID(4))
                    MClientConnected += 1
                    mClientRcvBuf(4) = ""
                    accepted = True
                Catch ex As Exception
                    MLog.WriteLog(2, "<fMSvr2 : wsckListener1_ConnectionRequest> Error : wskClient4 -->" & ex.Message)
                End Try
            End If
        End If
        If Not accepted Then
            ' When no slot takes it, the listener accepts the request itself to deliver the refusal text.
            ' wskListener1_SendComplete then closes it and listens again.
            Try
                wskListener1.Accept(e.requestID)
                wskListener1.SendData(MMsgClientMax)
            Catch ex As Exception
                ' A request that cannot be taken at all is logged, and the listener listens again.
                MLog.WriteLog(2, "<fMSvr2 : wsckListener1_ConnectionRequest> Error : wskListener1 -->" & ex.Message)
                ' Close comes before Listen so the listener can return to listening even when the
                ' failed Accept left it in another state.
                wskListener1.Close()
                wskListener1.Listen()
            End Try
        End If
    End Sub

    Private Sub wskListener1_Error(ByVal sender As Object, ByVal e As AxMSWinsockLib.DMSWinsockControlEvents_ErrorEvent) Handles wskListener1.Error
        ' MsgBox is modal, so the log line and StopMAISComm run only after the operator dismisses
        ' the box.
        MsgBox("Socket listener error. Communication Manager will stopped listening for client connections", MsgBoxStyle.Exclamation, "MAIS 2 Server")
        MLog.WriteLog(2, "<fMSvr2 : wskListener1_Error> Error : " & e.description)
        StopMAISComm()
    End Sub

    Private Sub wskListener1_SendComplete(ByVal sender As Object, ByVal e As System.EventArgs) Handles wskListener1.SendComplete
        'this  event is raised after server sent data to the client

        Dim x As Integer

        Try
            ' Reached after the refusal text is sent: the listener drops that connection and goes
            ' back to listening for new requests.
            wskListener1.Close()
            If wskListener1.CtlState = MSWinsockLib.StateConstants.sckClosed Then
                wskListener1.Listen()
            Else
                ' Closing may not finish at once, so the state is polled while DoEvents lets
                ' queued events run, for at most MainDisplayResetInterval passes; with an interval
                ' of 50 that is up to 50 passes. Listen is called after the loop whether or not
                ' the state reached closed, and a failure is logged.
                x = 0
                While Not wskListener1.CtlState = MSWinsockLib.StateConstants.sckClosed
                    If x = MainDisplayResetInterval Then
                        Exit While
                    Else
                        x += 1
                        Application.DoEvents()
                    End If
                End While

                wskListener1.Listen()
            End If
        Catch ex As Exception
            MLog.WriteLog(2, "<fMSvr2 : wskListener1_SendComplete> Error : " & ex.Message)
        End Try
    End Sub

    Private Sub wskClient1_CloseEvent(ByVal sender As Object, ByVal e As System.EventArgs) Handles wskClient1.CloseEvent
        Dim x As Integer

        Try
            ' The peer closed the link; the local socket is closed too so the slot reads as closed
            ' and wskListener1_ConnectionRequest can reuse it.
            wskClient1.Close()
            If Not wskClient1.CtlState = MSWinsockLib.StateConstants.sckClosed Then
                ' Bounded wait as in wskListener1_SendComplete: at most MainDisplayResetInterval
                ' DoEvents passes, then the cleanup goes on regardless.
                x = 0
                While Not wskClient1.CtlState = MSWinsockLib.StateConstants.sckClosed
                    If x = MainDisplayResetInterval Then
                        Exit While
                    Else
                        x += 1
                        Application.DoEvents()
                    End If
                End While
            End If
            ' Removes the first list entry equal to this slot's ID, and the count is not taken
            ' below zero. mClientRcvBuf(1) is left as is; the next accept on this slot clears it.
            lstConnCli.Items.Remove(mClientID(1))
            If MClientConnected > 0 Then MClientConnected -= 1
        Catch ex As Exception
            MLog.WriteLog(2, "<fMSvr2 : wskClient1 Close Event> Error : " & ex.Message)
        End Try
    End Sub

    Private Sub wskClient1_DataArrival(ByVal sender As Object, ByVal e As AxMSWinsockLib.DMSWinsockControlEvents_DataArrivalEvent) Handles wskClient1.DataArrival
        Dim b() As Byte = Nothing
        Dim s As String = ""

        Try
            ' A zero-byte arrival is ignored.
            If e.bytesTotal > 0 Then
                wskClient1.GetData(b)
                ' Encoding.Default decodes with the system's ANSI code page; the fragment held
                ' from the last read goes in front.
                s = mClientRcvBuf(1) & System.Text.Encoding.Default.GetString(b)
                ' Commands are CR-separated. "A" & CR & "B" & CR splits into "A", "B", "" and
                ' queues "1,A" and "1,B". Text after the last CR is kept in mClientRcvBuf and
                ' joined to the next read.
                Dim sparr() As String = Split(s, ControlChars.Cr)
                ' When the read holds no CR, the whole text becomes the held fragment and nothing
                ' is queued; reads "AB" then "C" & CR give one command, queued as "1,ABC".
                mClientRcvBuf(1) = sparr(sparr.Length - 1)
                ' Blanking the last piece stops the loop from queuing the fragment that was just
                ' saved.
                sparr(sparr.Length - 1) = ""
                For Each cmd As String In sparr
                    ' Empty pieces from back-to-back CRs are dropped rather than queued as empty
                    ' commands.
                    If cmd = "" Then Continue For
                    ' The slot number and a comma lead each command, so the queued record carries
                    ' which slot sent it.
                    QueueClientCommand("1," & cmd)
                Next
            End If
        Catch ex As Exception
            MLog.WriteLog(2, "<fMSvr2 : wskClient1 Data Arrival> Error : " & ex.Message)
        End Try
    End Sub

    Private Sub wskClient2_CloseEvent(ByVal sender As Object, ByVal e As System.EventArgs) Handles wskClient2.CloseEvent
        Dim x As Integer

        Try
            wskClient2.Close()
            If Not wskClient2.CtlState = MSWinsockLib.StateConstants.sckClosed Then
                x = 0
                While Not wskClient2.CtlState = MSWinsockLib.StateConstants.sckClosed
                    If x = MainDisplayResetInterval Then
                        Exit While
                    Else
                        x += 1
                        Application.DoEvents()
                    End If
                End While
            End If

            lstConnCli.Items.Remove(mClientID(2))
            If MClientConnected > 0 Then MClientConnected -= 1
        Catch ex As Exception
            MLog.WriteLog(2, "<fMSvr2 : wskClient2 Close Event> Error : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same framing as wskClient1_DataArrival, with its own buffer at index 2 and records tagged
    ''' "2,".
    ''' </summary>
    Private Sub wskClient2_DataArrival(ByVal sender As Object, ByVal e As AxMSWinsockLib.DMSWinsockControlEvents_DataArrivalEvent) Handles wskClient2.DataArrival
        Dim b() As Byte = Nothing
        Dim s As String = ""

        Try
            If e.bytesTotal > 0 Then
                wskClient2.GetData(b)
                s = mClientRcvBuf(2) & System.Text.Encoding.Default.GetString(b)
                Dim sparr() As String = Split(s, ControlChars.Cr)
                mClientRcvBuf(2) = sparr(sparr.Length - 1)
                sparr(sparr.Length - 1) = ""
                For Each cmd As String In sparr
                    If cmd = "" Then Continue For
                    QueueClientCommand("2," & cmd)
                Next
            End If
        Catch ex As Exception
            MLog.WriteLog(2, "<fMSvr2 : wskClient2 Data Arrival> Error : " & ex.Message)
        End Try
    End Sub

    Private Sub wskClient3_CloseEvent(ByVal sender As Object, ByVal e As System.EventArgs) Handles wskClient3.CloseEvent
        Dim x As Integer

        Try
            wskClient3.Close()
            If Not wskClient3.CtlState = MSWinsockLib.StateConstants.sckClosed Then
                x = 0
                While Not wskClient3.CtlState = MSWinsockLib.StateConstants.sckClosed
                    If x = MainDisplayResetInterval Then
                        Exit While
                    Else
                        x += 1
                        Application.DoEvents()
                    End If
                End While
            End If
            lstConnCli.Items.Remove(mClientID(3))
            If MClientConnected > 0 Then MClientConnected -= 1
        Catch ex As Exception
            MLog.WriteLog(2, "<fMSvr2 : wskClient3 Close Event> Error : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same framing as slot 1, using buffer index 3 and the "3," tag.
    ''' </summary>
    Private Sub wskClient3_DataArrival(ByVal sender As Object, ByVal e As AxMSWinsockLib.DMSWinsockControlEvents_DataArrivalEvent) Handles wskClient3.DataArrival
        Dim b() As Byte = Nothing
        Dim s As String = ""

        Try
            If e.bytesTotal > 0 Then
                wskClient3.GetData(b)
                s = mClientRcvBuf(3) & System.Text.Encoding.Default.GetString(b)
                Dim sparr() As String = Split(s, ControlChars.Cr)
                mClientRcvBuf(3) = sparr(sparr.Length - 1)
                sparr(sparr.Length - 1) = ""
                For Each cmd As String In sparr
                    If cmd = "" Then Continue For
                    QueueClientCommand("3," & cmd)
                Next
            End If
        Catch ex As Exception
            MLog.WriteLog(2, "<fMSvr2 : wskClient3 Data Arrival> Error : " & ex.Message)
        End Try
    End Sub

    Private Sub wskClient4_CloseEvent(ByVal sender As Object, ByVal e As System.EventArgs) Handles wskClient4.CloseEvent
        Dim x As Integer

        Try
            wskClient4.Close()
            If Not wskClient4.CtlState = MSWinsockLib.StateConstants.sckClosed Then
                x = 0
                While Not wskClient4.CtlState = MSWinsockLib.StateConstants.sckClosed
                    If x = MainDisplayResetInterval Then
                        Exit While
                    Else
                        x += 1
                        Application.DoEvents()
                    End If
                End While
            End If

            lstConnCli.Items.Remove(mClientID(4))
            If MClientConnected > 0 Then MClientConnected -= 1
        Catch ex As Exception
            MLog.WriteLog(2, "<fMSvr2 : wskClient4 Close Event> Error : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same framing as slot 1, using buffer index 4 and the "4," tag.
    ''' </summary>
    Private Sub wskClient4_DataArrival(ByVal sender As Object, ByVal e As AxMSWinsockLib.DMSWinsockControlEvents_DataArrivalEvent) Handles wskClient4.DataArrival
        Dim b() As Byte = Nothing
        Dim s As String = ""

        Try
            If e.bytesTotal > 0 Then
                wskClient4.GetData(b)
                s = mClientRcvBuf(4) & System.Text.Encoding.Default.GetString(b)
                Dim sparr() As String = Split(s, ControlChars.Cr)
                mClientRcvBuf(4) = sparr(sparr.Length - 1)
                sparr(sparr.Length - 1) = ""
                For Each cmd As String In sparr
                    If cmd = "" Then Continue For
                    QueueClientCommand("4," & cmd)
                Next
            End If
        Catch ex As Exception
            MLog.WriteLog(2, "<fMSvr2 : wskClient4 Data Arrival> Error : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Handles errors from all five client sockets. The raising control is matched by Name to pick
    ''' its list ID and log label, and wskClientA is logged as wskClient5 with mClientID(5).
    ''' </summary>
    Private Sub ClientSocketError(ByVal sender As Object, ByVal e As AxMSWinsockLib.DMSWinsockControlEvents_ErrorEvent) Handles wskClient1.Error, wskClient2.Error, wskClient3.Error, wskClient4.Error, wskClientA.Error
        Dim s As AxMSWinsockLib.AxWinsock
        Dim cid As String
        Dim errmsg As String
        Try
            s = CType(sender, AxMSWinsockLib.AxWinsock)
            cid = ""
            errmsg = "<fMSvr2 : ClientSocketError> Error : "
            If s.Name = wskClient1.Name Then
                errmsg &= "wskClient1 --> " & e.number & ":" & e.description
                cid = mClientID(1)
            ElseIf s.Name = wskClient2.Name Then
                errmsg &= "wskClient2 --> " & e.number & ":" & e.description
                cid = mClientID(2)
            ElseIf s.Name = wskClient3.Name Then
                errmsg &= "wskClient3 --> " & e.number & ":" & e.description
                cid = mClientID(3)
            ElseIf s.Name = wskClient4.Name Then
                errmsg &= "wskClient4 --> " & e.number & ":" & e.description
                cid = mClientID(4)
            ElseIf s.Name = wskClientA.Name Then
                errmsg &= "wskClient5 --> " & e.number & ":" & e.description
                cid = mClientID(5)
            End If
            ' The socket is closed first, then the log, list and count are updated as in the close
            ' events; the count is decremented whichever control raised the error, but not below
            ' zero.
            s.Close()
            MLog.WriteLog(2, errmsg)
            lstConnCli.Items.Remove(cid)
            If MClientConnected > 0 Then MClientConnected -= 1
        Catch ex As Exception
            MLog.WriteLog(2, "<fMSvr2 : Client Socket Error> Error : " & ex.Message)
        End Try
    End Sub

    Private Sub wskListener2_ConnectionRequest(ByVal sender As Object, ByVal e As AxMSWinsockLib.DMSWinsockControlEvents_ConnectionRequestEvent) Handles wskListener2.ConnectionRequest
        Try
            ' Only one auxiliary link is taken. A second request while wskClientA is open is
            ' accepted on the listener just to send "Port is being used.", after which
            ' wskListener2_SendComplete closes it and listens again.
            If wskClientA.CtlState = MSWinsockLib.StateConstants.sckClosed Then
                Try
                    wskClientA.LocalPort = 18501
                    ' If Accept fails, the request is only logged, and no ID, count or indicator
                    ' is changed.
                    wskClientA.Accept(e.requestID)
                Catch ex As Exception
                    MLog.WriteLog(2, "<Client Connection Request Other> : Client connection error : " & ex.Message)
                    Exit Sub
                End Try
                ' Each link accepted here is tagged VMS; wskClientA_DataArrival checks this tag
                ' before answering.
                OtherConnectClient = "VMS"
                ' The indicator turns DeepSkyBlue while the link is up; wskClientA_CloseEvent sets
                ' it back to Lime.
                pboxAuxPort.BackColor = System.Drawing.Color.DeepSkyBlue
                ' The ID adds the tag after the address, so it differs in text from the slot 1–4
                ' IDs in the list.
                mClientID(5) = "<" & wskListener2.RemoteHostIP & ">  <" & OtherConnectClient & ">"
                lstConnCli.Items.Add(mClientID(5))
                MClientConnected += 1
            Else
                wskListener2.Accept(e.requestID)
                wskListener2.SendData("Port is being used.")
            End If
        Catch ex As Exception
            MLog.WriteLog(2, "<fMSvr2 : wskListener2_ConnectionRequest> Error : " & ex.Message)
        End Try
    End Sub

    Private Sub wskListener2_Error(ByVal sender As Object, ByVal e As AxMSWinsockLib.DMSWinsockControlEvents_ErrorEvent) Handles wskListener2.Error
        Dim ClientID As String
        Dim s As String

        ' Only the VMS list entry and the listener are handled here. The modal message box holds
        ' StopMAISComm until it is dismissed.
        ClientID = mClientID(5)
        s = "<fMSvr2 : wskListener2 Error> Error : " & e.number.ToString & " : " & e.description
        MLog.WriteLog(2, s)
        lstConnCli.Items.Remove(ClientID)
        wskListener2.Close()
        MsgBox("Socket listener 2 error. Communication Manager will be terminated", MsgBoxStyle.Exclamation, "MAIS Communication Manager")
        StopMAISComm()
    End Sub

    Private Sub wskClientA_DataArrival(ByVal sender As Object, ByVal e As AxMSWinsockLib.DMSWinsockControlEvents_DataArrivalEvent) Handles wskClientA.DataArrival
        Dim bytesdata() As Byte = Nothing
        Dim s As String = ""

        Try
            If e.bytesTotal > 0 Then
                wskClientA.GetData(bytesdata)
                ' Unlike slots 1–4, no fragment is kept: each read is decoded whole and passed to
                ' ProcessVMSData in one piece.
                s = System.Text.Encoding.Default.GetString(bytesdata)

                If OtherConnectClient = "VMS" Then ' do not accept image request from system other than VMS for now 
                    ' The result of ProcessVMSData goes back to slot 5 alone; SendMessageToClients
                    ' adds a trailing CR if it lacks one.
                    SendMessageToClients(ProcessVMSData(s), 5)
                End If
            End If
        Catch ex As Exception
            MLog.WriteLog(2, "<fMSvr2 : wskClientA_DataArrival> Error : " & ex.Message)
        End Try
    End Sub

    Private Sub wskListener2_SendComplete(ByVal sender As Object, ByVal e As System.EventArgs) Handles wskListener2.SendComplete
        Dim x As Integer
        Try
            ' DoEvents gives the close a chance to complete before the state check.
            wskListener2.Close()
            Application.DoEvents()
            If wskListener2.CtlState = MSWinsockLib.StateConstants.sckClosed Then
                wskListener2.Listen()
            Else
                ' Here the wait is a fixed 101 DoEvents passes with no state check, after which
                ' Listen is tried; a failure is logged.
                For x = 0 To 100
                    Application.DoEvents()
                Next
                wskListener2.Listen()
            End If
        Catch ex As Exception
            MLog.WriteLog(2, "fMSvr2 - wsListener2_SendComplete() : " & ex.Message)
        End Try
    End Sub

    Private Sub wskClientA_CloseEvent(ByVal sender As Object, ByVal e As System.EventArgs) Handles wskClientA.CloseEvent
        Dim x As Integer

        Try
            wskClientA.Close()
            If Not wskClientA.CtlState = MSWinsockLib.StateConstants.sckClosed Then
                x = 0
                While Not wskClientA.CtlState = MSWinsockLib.StateConstants.sckClosed
                    If x = MainDisplayResetInterval Then
                        Exit While
                    Else
                        x += 1
                        Application.DoEvents()
                    End If
                End While
            End If
            ' Lime marks the auxiliary port as free again.
            pboxAuxPort.BackColor = System.Drawing.Color.Lime
            lstConnCli.Items.Remove(mClientID(5))
            If MClientConnected > 0 Then MClientConnected -= 1
            ' The listener is reopened only when its state is closed; if it is still listening it
            ' is left alone.
            If wskListener2.CtlState = MSWinsockLib.StateConstants.sckClosed Then wskListener2.Listen()
        Catch ex As Exception
            MLog.WriteLog(2, "<fMSvr2 : wskClientA Close Event> Error : " & ex.Message)
        End Try
    End Sub

    Private Sub SendMessageToClients(ByVal Message As String, ByVal WhichClient As Integer)
        Dim command As String
        Try
            ' A CR is appended unless the text already ends with one, matching the CR framing
            ' clients use. An empty Message throws here, which is caught and logged, so nothing is
            ' sent.
            If Message(Message.Length - 1) <> ControlChars.Cr Then Message &= ControlChars.Cr
            Select Case WhichClient
                ' 0 broadcasts: each connected slot 1–4 gets the text unchanged, and a slot not in
                ' the connected state is skipped without error.
                Case 0
                    If wskClient1.CtlState = MSWinsockLib.StateConstants.sckConnected Then wskClient1.SendData(Message)
                    If wskClient2.CtlState = MSWinsockLib.StateConstants.sckConnected Then wskClient2.SendData(Message)
                    If wskClient3.CtlState = MSWinsockLib.StateConstants.sckConnected Then wskClient3.SendData(Message)
                    If wskClient4.CtlState = MSWinsockLib.StateConstants.sckConnected Then wskClient4.SendData(Message)
                    If wskClientA.CtlState = MSWinsockLib.StateConstants.sckConnected Then
                        command = ""
                        ' The VMS link gets the command produced through ProcessVMSCommand, and
                        ' only when that call returns True; otherwise nothing goes to slot 5.
                        If ProcessVMSCommand(Message, command) = True Then
                            wskClientA.SendData(command)
                        End If
                    End If
                ' Values 1 to 5 send to that slot alone; any other value sends nothing.
                Case 1
                    If wskClient1.CtlState = MSWinsockLib.StateConstants.sckConnected Then wskClient1.SendData(Message)
                Case 2
                    If wskClient2.CtlState = MSWinsockLib.StateConstants.sckConnected Then wskClient2.SendData(Message)
                Case 3
                    If wskClient3.CtlState = MSWinsockLib.StateConstants.sckConnected Then wskClient3.SendData(Message)
                Case 4
                    If wskClient4.CtlState = MSWinsockLib.StateConstants.sckConnected Then wskClient4.SendData(Message)
                Case 5
                    If wskClientA.CtlState = MSWinsockLib.StateConstants.sckConnected Then wskClientA.SendData(Message)
            End Select
        Catch ex As Exception
            MLog.WriteLog(2, "<fMSvr2 : SendMessageToClients> Error : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Runs while mProcActive is True, taking one message per pass from ClientDataBuffer and
    ''' broadcasting it with WhichClient 0.
    ''' </summary>
    Private Sub ProcessBroadcastClient()
        Dim Message As String
        While mProcActive = True
            Try
                ' The lock is held during the send too, so producers adding to ClientDataBuffer
                ' wait until the send returns. Finally releases it even when dequeuing or sending
                ' throws.
                Monitor.Enter(ClientDataBuffer)
                If ClientDataBuffer.Count > 0 Then
                    Message = CStr(ClientDataBuffer.Dequeue())
                    SendMessageToClients(Message, 0)
                End If
            Catch ex As Exception
                MLog.WriteLog(2, "<fMSvr2 : ProcessBroadcastClient> Error : " & ex.Message)
            Finally
                Monitor.Exit(ClientDataBuffer)
            End Try
            ' Sleeping outside the lock lets producers in and puts at least 5 ms between messages,
            ' so a queue of 100 takes 500 ms or longer to drain.
            Thread.Sleep(5)
        End While
    End Sub

    ''' <summary>
    ''' Producer side of RcvDataQ; it takes the same lock that ProcessReceivedData holds while
    ''' working on a record, so an enqueue waits for the current record to finish.
    ''' </summary>
    Private Sub QueueReceivedData(ByVal Data As String)
        Try
            Monitor.Enter(RcvDataQ)
            RcvDataQ.Enqueue(Data)
        Finally
            Monitor.Exit(RcvDataQ)
        End Try
    End Sub

    ''' <summary>
    ''' Consumes RcvDataQ one record per pass while mProcActive is True, holding the lock through
    ''' processing and sleeping at least 5 ms between passes.
    ''' </summary>
    Private Sub ProcessReceivedData()
        Dim Data As String
        Dim msgarr() As String
        Dim dataString As String
        While mProcActive = True
            Try
                Monitor.Enter(RcvDataQ)
                If RcvDataQ.Count > 0 Then
                    Data = CStr(RcvDataQ.Dequeue())
                    ' Field 0 picks the device number and field 1 is the data; a third field is
                    ' passed on as dataString only when there are exactly three fields. Any other
                    ' count leaves dataString empty, and a record with no comma fails at msgarr(1)
                    ' and is logged.
                    msgarr = Data.Split(",")
                    dataString = ""
                    If msgarr.Length = 3 Then dataString = msgarr(2)
                    ' Both tests are evaluated because And does not short-circuit. With
                    ' AutoScanMode on, "3,1IFxyz,abc" goes to ProcessAutoScanData("1IFxyz", "3",
                    ' "abc"); with it off, it goes to ProcessDeviceData with device 3.
                    If InStr(msgarr(1), "1IF") > 0 And AutoScanMode = True Then
                        ProcessAutoScanData(msgarr(1), msgarr(0), dataString)
                    Else
                        ' With Option Strict Off the text in field 0 is converted for comparison
                        ' with the numeric cases, so "3" matches Case 3. Numbers outside 1 to 8
                        ' fall through with no processing, and non-numeric text throws and is
                        ' logged.
                        Select Case msgarr(0)
                            Case 1
                                ProcessDeviceData(Data, 1, dataString)
                            Case 2
                                ProcessDeviceData(Data, 2, dataString)
                            Case 3
                                ProcessDeviceData(Data, 3, dataString)
                            Case 4
                                ProcessDeviceData(Data, 4, dataString)
                            Case 5
                                ProcessDeviceData(Data, 5, dataString)
                            Case 6
                                ProcessDeviceData(Data, 6, dataString)
                            Case 7
                                ProcessDeviceData(Data, 7, dataString)
                            Case 8
                                ProcessDeviceData(Data, 8, dataString)
                        End Select
                    End If
                End If
            Catch ex As Exception
                MLog.WriteLog(2, "<fMSvr2 : ProcessDeviceData> Error : " & ex.Message)
            Finally
                Monitor.Exit(RcvDataQ)
            End Try
            Thread.Sleep(5)
        End While
    End Sub

End Class
