Imports AxMSWinsockLib
Imports MSWinsockLib

''' <summary>
''' The Winsock stand-in used as the server (046 fMSvr2: listener, accepted client slot, refusal when
''' full) and the client (044 frmMain wsckClient: Connect, CR-terminated records) use it.
''' </summary>
Public Class AxWinsockTests

    ''' <summary>A form holding the sockets as the programs' forms do, with their handlers.</summary>
    Private Class Host
        Inherits Form
        Friend WithEvents wskListener1 As New AxWinsock With {.Name = "wskListener1"}
        Friend WithEvents wskClient1 As New AxWinsock With {.Name = "wskClient1"}
        Friend WithEvents wsckClient As New AxWinsock With {.Name = "wsckClient"}
        Public ServerText As String = "", ClientText As String = ""
        Public Full As Boolean, ServerClosed As Boolean, SentRefusal As Boolean
        Public UiThread As Integer = Thread.CurrentThread.ManagedThreadId, OffThread As Integer

        Sub New()
            For Each c As AxWinsock In {wskListener1, wskClient1, wsckClient}
                CType(c, ComponentModel.ISupportInitialize).BeginInit()
                c.OcxState = Nothing
                Controls.Add(c)
                CType(c, ComponentModel.ISupportInitialize).EndInit()
            Next
        End Sub

        Private Sub OnUi()
            If Thread.CurrentThread.ManagedThreadId <> UiThread Then OffThread += 1
        End Sub

        Private Sub wskListener1_ConnectionRequest(sender As Object, e As DMSWinsockControlEvents_ConnectionRequestEvent) Handles wskListener1.ConnectionRequest
            OnUi()
            If Not Full AndAlso wskClient1.CtlState = StateConstants.sckClosed Then
                wskClient1.LocalPort = 18401
                wskClient1.Accept(e.requestID)
            Else
                wskListener1.Accept(e.requestID)
                wskListener1.SendData("Maximum clients reached" & vbCr)
            End If
        End Sub

        Private Sub wskListener1_SendComplete(sender As Object, e As EventArgs) Handles wskListener1.SendComplete
            OnUi()
            SentRefusal = True
            wskListener1.Close()
            wskListener1.Listen()
        End Sub

        Private Sub wskClient1_DataArrival(sender As Object, e As DMSWinsockControlEvents_DataArrivalEvent) Handles wskClient1.DataArrival
            OnUi()
            Dim b() As Byte = Nothing
            If e.bytesTotal > 0 Then
                wskClient1.GetData(b)
                ServerText &= System.Text.Encoding.Default.GetString(b)
            End If
        End Sub

        Private Sub wskClient1_CloseEvent(sender As Object, e As EventArgs) Handles wskClient1.CloseEvent
            OnUi()
            ServerClosed = wskClient1.CtlState = StateConstants.sckClosing
            wskClient1.Close()
        End Sub

        Private Sub wsckClient_DataArrival(sender As Object, e As DMSWinsockControlEvents_DataArrivalEvent) Handles wsckClient.DataArrival
            OnUi()
            Dim bytes() As Byte = Nothing
            If e.bytesTotal > 0 Then
                wsckClient.GetData(bytes)
                ClientText &= System.Text.Encoding.Default.GetString(bytes)
            End If
        End Sub

        Public Function Pump(done As Func(Of Boolean)) As Boolean
            Dim until = Date.Now.AddSeconds(10)
            While Not done() AndAlso Date.Now < until
                Application.DoEvents()
                Thread.Sleep(5)
            End While
            Return done()
        End Function

        Public Sub ConnectClient(port As Integer)
            wsckClient.RemoteHost = "127.0.0.1"
            wsckClient.RemotePort = port
            wsckClient.Connect()
            While wsckClient.CtlState = StateConstants.sckConnecting
                Application.DoEvents()
            End While
        End Sub
    End Class

    Private Shared Function FreePort() As Integer
        Dim l As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        l.Start()
        FreePort = CType(l.LocalEndpoint, Net.IPEndPoint).Port
        l.Stop()
    End Function

    <Fact>
    Public Sub ListenAcceptSendReceiveClose_TextArrivesWholeOnTheUiThread()
        Dim port = FreePort()
        Using f As New Host
            f.Show()
            f.wskListener1.LocalPort = port
            f.wskListener1.Listen()
            f.ConnectClient(port)
            Assert.Equal(StateConstants.sckConnected, f.wsckClient.CtlState)
            Assert.True(f.Pump(Function() f.wskClient1.CtlState = StateConstants.sckConnected))
            Assert.Equal("127.0.0.1", f.wskListener1.RemoteHostIP)

            f.wsckClient.SendData("3,07SDI" & vbCr)
            f.wsckClient.SendData("XCC01" & vbCr)
            Assert.True(f.Pump(Function() f.ServerText.Length >= 14))
            Assert.Equal("3,07SDI" & vbCr & "XCC01" & vbCr, f.ServerText)

            Dim reply = "07 SDI DAC100 V1.2 OK" & vbCr
            f.wskClient1.SendData(reply)
            Assert.True(f.Pump(Function() f.ClientText.Length >= reply.Length))
            Assert.Equal(reply, f.ClientText)

            f.wsckClient.Close()
            Assert.Equal(StateConstants.sckClosed, f.wsckClient.CtlState)
            Assert.True(f.Pump(Function() f.ServerClosed))
            Assert.Equal(StateConstants.sckClosed, f.wskClient1.CtlState)
            Assert.Equal(0, f.OffThread)
            f.wskListener1.Close()
        End Using
    End Sub

    <Fact>
    Public Sub ListenerWhenFull_AcceptsItselfSendsRefusalAndListensAgain()
        Dim port = FreePort()
        Using f As New Host With {.Full = True}
            f.Show()
            f.wskListener1.LocalPort = port
            f.wskListener1.Listen()
            f.ConnectClient(port)
            Assert.True(f.Pump(Function() f.ClientText <> "" AndAlso f.SentRefusal))
            Assert.Equal("Maximum clients reached" & vbCr, f.ClientText)
            Assert.Equal(StateConstants.sckListening, f.wskListener1.CtlState)
            f.wskListener1.Close()
        End Using
    End Sub

    <Fact>
    Public Sub ConnectToClosedPort_RaisesErrorConnectionRefused()
        Dim sock As New AxWinsock
        Dim number As Short, description As String = Nothing
        Dim raised As New ManualResetEventSlim()
        AddHandler sock.Error, Sub(sender As Object, e As DMSWinsockControlEvents_ErrorEvent)
                                   number = e.number
                                   description = e.description
                                   raised.Set()
                               End Sub
        sock.RemoteHost = "127.0.0.1"
        sock.RemotePort = FreePort()
        sock.Connect()
        Assert.True(raised.Wait(10000))
        Assert.Equal(10061S, number)
        Assert.False(String.IsNullOrEmpty(description))
        Assert.Equal(StateConstants.sckError, sock.CtlState)
        sock.Close()
        Assert.Equal(StateConstants.sckClosed, sock.CtlState)
    End Sub
End Class
