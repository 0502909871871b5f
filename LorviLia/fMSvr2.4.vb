' Manages the form's communication links: TCP connections to terminal servers, eight serial bus
' ports, Winsock listener and client sockets, and the tray icon. InitTCP brings the mTCP array,
' indexed 1 to TotalTermSvr, in line with DeviceTerminalSvr by calling CreateTCP and DisposeTCP.
' CreateTCP sends each connection's received data to one of eight bus handlers, chosen by unit
' number. SetSvrConfigSettings copies MSvrCfgParam into the serial ports and BusCommSettings. The
' socket routines start and stop the fixed-port listeners and clients, return a Boolean result,
' and report failures through MLog and DisplayMsgStatus; routines that may be called off the UI
' thread re-post themselves with BeginInvoke.
Option Strict Off
Option Explicit On

Imports MTCPClient.TCP
Imports DeviceSerialDb.DeviceSerialDb
Imports System.Security.Permissions
Imports System.Runtime.InteropServices
Imports System.IO.Ports
Imports System.Threading

Imports Microsoft.Win32

Partial Public Class fMSvr2
    Inherits System.Windows.Forms.Form

#Region "Member declarations"
#End Region

#Region "Private Sub CreateTCP"
    ''' <summary>
    ''' Builds a TCP client for terminal server slot Index from DeviceTerminalSvr(Index), stores it
    ''' in mTCP(Index), attaches one bus handler, and starts it if the server answers a ping. If the
    ''' slot already holds a live object, the caller must call DisposeTCP first; otherwise the old
    ''' object's handler stays attached.
    ''' </summary>
    Private Sub CreateTCP(ByVal Index As Integer)
        ' Every terminal server is reached on the same port; only the host IP differs per slot.
        Const SERVICEPORT = "4001"
        Dim tTCP As New MTCPClient.TCP

        Try
            With tTCP
                .HostIP = DeviceTerminalSvr(Index).IP
                .HostPort = SERVICEPORT
                .Name = DeviceTerminalSvr(Index).TermSvrTag
                .UnitNo = DeviceTerminalSvr(Index).UnitNo
                ' The object is stored before the handlers are attached, so that AddHandler and
                ' the later Start and log lines all read it through mTCP(Index).
                mTCP(Index) = tTCP
                ' A new connection starts with a clean no-response count.
                mTCPNoRespondCount(Index) = 0
                ' Unit numbers are grouped into bands of 16, one band per bus. For example, UnitNo
                ' 40 falls past the 17 to 32 test and into 33 to 48, so it is wired to
                ' TCPBus3_DataReceived and marks bus 3 active. Bus 1 is always available.
                If .UnitNo <= 16 Then
                    AddHandler mTCP(Index).DataReceived, AddressOf TCPBus1_DataReceived
                    BusActivated(1) = True
                Else
                    ' Buses 2 to 8 are wired only when MValidKey is set. Otherwise, or when UnitNo
                    ' is above MMaxDevice, no handler is attached and no bus is marked active, but
                    ' the connection is still started below.
                    If MValidKey Then
                        If .UnitNo <= 32 Then
                            AddHandler mTCP(Index).DataReceived, AddressOf TCPBus2_DataReceived
                            BusActivated(2) = True
                        ElseIf .UnitNo <= 48 Then
                            AddHandler mTCP(Index).DataReceived, AddressOf TCPBus3_DataReceived
                            BusActivated(3) = True
                        ElseIf .UnitNo <= 64 Then
                            AddHandler mTCP(Index).DataReceived, AddressOf TCPBus4_DataReceived
                            BusActivated(4) = True
                        ElseIf .UnitNo <= 80 Then
                            AddHandler mTCP(Index).DataReceived, AddressOf TCPBus5_DataReceived
                            BusActivated(5) = True
                        ElseIf .UnitNo <= 96 Then
                            AddHandler mTCP(Index).DataReceived, AddressOf TCPBus6_DataReceived
                            BusActivated(6) = True
                        ElseIf .UnitNo <= 112 Then
                            AddHandler mTCP(Index).DataReceived, AddressOf TCPBus7_DataReceived
                            BusActivated(7) = True
                        ElseIf .UnitNo <= MMaxDevice Then
                            AddHandler mTCP(Index).DataReceived, AddressOf TCPBus8_DataReceived
                            BusActivated(8) = True
                        End If
                    End If
                End If
            End With

            If Not mProcActive Then
                mProcActive = True
            End If

            ' No connection is attempted when the slot has no host IP. A failed ping is logged and
            ' shown on the status line, and the object stays in mTCP so that InitTCP can retry it
            ' on a later pass.
            If mTCP(Index).HostIP IsNot Nothing Then
                If mTCP(Index).PingTerminalServer Then
                    mTCP(Index).Start()
                Else
                    MLog.WriteLog(2, "<fMSvr2 : InitTCP> Error : No respond from terminal server " & mTCP(Index).Name & " IP " & mTCP(Index).HostIP)
                    DisplayMsgStatus(0, "No respond from terminal server " & mTCP(Index).Name & " IP " & mTCP(Index).HostIP)
                End If
            End If

        Catch ex As Exception
            MLog.WriteLog(2, "<fMSvr2 : CreateTCP> Error : " & ex.Message & mTCP(Index).Name & " IP " & mTCP(Index).HostIP)
        End Try
    End Sub
#End Region

#Region "Private Sub DisposeTCP(ByVal Index As Integer)"
    ''' <summary>
    ''' Shuts down and releases the connection in slot Index; mTCP(Index) must not be Nothing. All
    ''' eight bus handlers are removed because the slot does not record which one CreateTCP
    ''' attached; removing a handler that was never added has no effect.
    ''' </summary>
    Private Sub DisposeTCP(ByVal Index As Integer)
        mTCP(Index).Close()
        RemoveHandler mTCP(Index).DataReceived, AddressOf TCPBus1_DataReceived
        RemoveHandler mTCP(Index).DataReceived, AddressOf TCPBus2_DataReceived
        RemoveHandler mTCP(Index).DataReceived, AddressOf TCPBus3_DataReceived
        RemoveHandler mTCP(Index).DataReceived, AddressOf TCPBus4_DataReceived
        RemoveHandler mTCP(Index).DataReceived, AddressOf TCPBus5_DataReceived
        RemoveHandler mTCP(Index).DataReceived, AddressOf TCPBus6_DataReceived
        RemoveHandler mTCP(Index).DataReceived, AddressOf TCPBus7_DataReceived
        RemoveHandler mTCP(Index).DataReceived, AddressOf TCPBus8_DataReceived
        ' Clearing the slot lets InitTCP's Nothing test recreate it on the next pass.
        mTCP(Index) = Nothing
    End Sub
#End Region

#Region "Private Sub InitTCP"
    ''' <summary>
    ''' Brings mTCP in line with the current terminal server list and can be called repeatedly. It
    ''' creates missing slots, rebuilds slots whose tag has changed or whose link has dropped, and
    ''' starts created-but-unstarted links that answer a ping.
    ''' </summary>
    Private Sub InitTCP()
        If mTCP IsNot Nothing Then
            ' Slots above the new TotalTermSvr are closed and unhooked before ReDim shrinks the
            ' array. Otherwise they would drop out of the array while still open and still raising
            ' events. For example, going from 5 servers to 3 disposes slots 4 and 5.
            For X As Integer = TotalTermSvr + 1 To mTCP.GetUpperBound(0)
                If Not mTCP(X) Is Nothing Then
                    DisposeTCP(X)
                End If
            Next X
        End If
        ' ReDim Preserve keeps the existing connection objects and counters. When the array grows,
        ' the new slots start as Nothing and so go through CreateTCP below.
        ReDim Preserve mTCP(TotalTermSvr)
        ReDim Preserve mTCPNoRespondCount(TotalTermSvr)

        For X As Integer = 1 To TotalTermSvr
            Try
                If mTCP(X) Is Nothing Then
                    ' Either the slot is new, or DisposeTCP or StopTermSvrTCPPorts cleared it
                    ' earlier.
                    CreateTCP(X)
                Else
                    If mTCP(X).Name <> DeviceTerminalSvr(X).TermSvrTag Then
                        'Dispose and recreate the whole TCP connection object if Tag name in serial database is changed
                        DisposeTCP(X)
                        CreateTCP(X)
                    Else
                        If mTCP(X).Name = DeviceTerminalSvr(X).TermSvrTag Then
                            ' A matching tag alone is not enough. The server must answer a ping
                            ' before the link is started or rebuilt.
                            If mTCP(X).PingTerminalServer Then
                                ' The link object exists but has never been started, so it is
                                ' started in place.
                                If Not mTCP(X).IsTCPCreated Then
                                    mTCP(X).Start()
                                Else
                                    ' The link was started but has since dropped. It is rebuilt
                                    ' rather than restarted, which gives it fresh handlers and a
                                    ' reset no-response count.
                                    If Not mTCP(X).IsConnected Then
                                        DisposeTCP(X)
                                        CreateTCP(X)
                                    End If
                                End If
                            Else
                                MLog.WriteLog(2, "<fMSvr2 : InitTCP> Error : No respond from terminal server " & mTCP(X).Name & " IP " & mTCP(X).HostIP)
                                DisplayMsgStatus(0, "No respond from terminal server " & mTCP(X).Name & " IP " & mTCP(X).HostIP)
                            End If
                        End If
                    End If
                End If
            Catch ex As Exception
                MLog.WriteLog(2, "<fMSvr2 : InitTCP> Error : " & ex.Message)
                ' mTCP(X) may be Nothing here, for example if CreateTCP failed after DisposeTCP
                ' cleared the slot. Reading HostIP then throws, and the inner handler falls back
                ' to the generic message.
                Try
                    DisplayMsgStatus(0, "Failed to establish connection to terminal server IP " & mTCP(X).HostIP)
                Catch ex2 As Exception
                    DisplayMsgStatus(0, "Failed to establish connection to terminal server IP - Unknown IP")
                End Try
            End Try
        Next X
    End Sub
#End Region

#Region "Private Sub StopTermSvrTCPPorts()"
    ''' <summary>
    ''' Disposes every non-empty connection slot from 1 to TotalTermSvr; the loop counter is offset
    ''' by one to match that range. The slots are left as Nothing, so a later InitTCP will recreate
    ''' them.
    ''' </summary>
    Private Sub StopTermSvrTCPPorts()
        For X As Integer = 0 To TotalTermSvr - 1
            If Not mTCP(X + 1) Is Nothing Then
                DisposeTCP(X + 1)
            End If
        Next X
    End Sub
#End Region

#Region "Private Sub SetSvrConfigSettings"
    ''' <summary>
    ''' Copies the serial settings and send and poll timing for buses 1 to 8 from MSvrCfgParam. One
    ''' Try wraps everything, so an exception on one bus skips the remaining buses and the
    ''' LogCorruptData_WhichBus assignment.
    ''' </summary>
    Private Sub SetSvrConfigSettings()
        Try
            ' Port settings are applied only while the port is closed, because SerialPort rejects
            ' a PortName change on an open port. An open bus keeps its current settings until it
            ' is closed and this method runs again.
            If Not sPortBus1.IsOpen Then
                sPortBus1.BaudRate = MSvrCfgParam.Bus1Baud
                ' An empty configured name leaves the port's existing PortName in place.
                If Not MSvrCfgParam.Bus1Port = "" Then
                    sPortBus1.PortName = MSvrCfgParam.Bus1Port
                End If
                sPortBus1.ReadTimeout = MSvrCfgParam.Bus1ReadTimeout
            End If

            'Binary term server communication related
            BusCommSettings(1).SendWaitTime = MSvrCfgParam.Bus1SendTime
            ' Timing values are set whether or not the port is open, so they take effect on a
            ' running bus.
            BusCommSettings(1).PollTimeOut = MSvrCfgParam.Bus1PollTimeout

            If Not sPortBus2.IsOpen Then
                sPortBus2.BaudRate = MSvrCfgParam.Bus2Baud
                If Not MSvrCfgParam.Bus2Port = "" Then
                    sPortBus2.PortName = MSvrCfgParam.Bus2Port
                End If
                sPortBus2.ReadTimeout = MSvrCfgParam.Bus2ReadTimeout
            End If

            BusCommSettings(2).SendWaitTime = MSvrCfgParam.Bus2SendTime
            BusCommSettings(2).PollTimeOut = MSvrCfgParam.Bus2PollTimeout

            If Not sPortBus3.IsOpen Then
                sPortBus3.BaudRate = MSvrCfgParam.Bus3Baud
                If Not MSvrCfgParam.Bus3Port = "" Then
                    sPortBus3.PortName = MSvrCfgParam.Bus3Port
                End If
                sPortBus3.ReadTimeout = MSvrCfgParam.Bus3ReadTimeout
            End If

            BusCommSettings(3).SendWaitTime = MSvrCfgParam.Bus3SendTime
            BusCommSettings(3).PollTimeOut = MSvrCfgParam.Bus3PollTimeout

            If Not sPortBus4.IsOpen Then
                sPortBus4.BaudRate = MSvrCfgParam.Bus4Baud
                If Not MSvrCfgParam.Bus4Port = "" Then
                    sPortBus4.PortName = MSvrCfgParam.Bus4Port
                End If
                sPortBus4.ReadTimeout = MSvrCfgParam.Bus4ReadTimeout
            End If

            BusCommSettings(4).SendWaitTime = MSvrCfgParam.Bus4SendTime
            BusCommSettings(4).PollTimeOut = MSvrCfgParam.Bus4PollTimeout

            If Not sPortBus5.IsOpen Then
                sPortBus5.BaudRate = MSvrCfgParam.Bus5Baud
                If Not MSvrCfgParam.Bus5Port = "" Then
                    sPortBus5.PortName = MSvrCfgParam.Bus5Port
                End If
                sPortBus5.ReadTimeout = MSvrCfgParam.Bus5ReadTimeout
            End If

            BusCommSettings(5).SendWaitTime = MSvrCfgParam.Bus5SendTime
            BusCommSettings(5).PollTimeOut = MSvrCfgParam.Bus5PollTimeout

            If Not sPortBus6.IsOpen Then
                sPortBus6.BaudRate = MSvrCfgParam.Bus6Baud
                If Not MSvrCfgParam.Bus6Port = "" Then
                    sPortBus6.PortName = MSvrCfgParam.Bus6Port
                End If
                sPortBus6.ReadTimeout = MSvrCfgParam.Bus6ReadTimeout
            End If

            BusCommSettings(6).SendWaitTime = MSvrCfgParam.Bus6SendTime
            BusCommSettings(6).PollTimeOut = MSvrCfgParam.Bus6PollTimeout

            If Not sPortBus7.IsOpen Then
                sPortBus7.BaudRate = MSvrCfgParam.Bus7Baud
                If Not MSvrCfgParam.Bus7Port = "" Then
                    sPortBus7.PortName = MSvrCfgParam.Bus7Port
                End If
                sPortBus7.ReadTimeout = MSvrCfgParam.Bus7ReadTimeout
            End If

            BusCommSettings(7).SendWaitTime = MSvrCfgParam.Bus7SendTime
            BusCommSettings(7).PollTimeOut = MSvrCfgParam.Bus7PollTimeout

            If Not sPortBus8.IsOpen Then
                sPortBus8.BaudRate = MSvrCfgParam.Bus8Baud
                If Not MSvrCfgParam.Bus8Port = "" Then
                    sPortBus8.PortName = MSvrCfgParam.Bus8Port
                End If
                sPortBus8.ReadTimeout = MSvrCfgParam.Bus8ReadTimeout
            End If

            BusCommSettings(8).SendWaitTime = MSvrCfgParam.Bus8SendTime
            BusCommSettings(8).PollTimeOut = MSvrCfgParam.Bus8PollTimeout

            LogCorruptData_WhichBus = MSvrCfgParam.LogCorruptData_WhichBus

        Catch ex As Exception
            MLog.WriteLog(2, "<fMSvr2 : SetSvrConfigSettings> Error : " & ex.Message)
        End Try

    End Sub
#End Region

#Region "Private Sub SetNotifyIconType()"
    ''' <summary>
    ''' Sets the tray icon to image 0 or 1 of imlMAIS, and can be called from any thread. Any other
    ''' WhichType value leaves the icon unchanged.
    ''' </summary>
    Private Sub SetNotifyIconType(ByVal WhichType As Integer)
        Try
            ' Off the UI thread, the call is re-posted with BeginInvoke and returns at once,
            ' without waiting for the icon to change.
            If Me.InvokeRequired Then
                Dim InvokeSetIcon As New DelegateSetNotifyIcon(AddressOf SetNotifyIconType)
                Me.BeginInvoke(InvokeSetIcon, New Object() {WhichType})
            Else
                Select Case WhichType
                    Case 0
                        SetTrayIconFromImage(0)
                    Case 1
                        SetTrayIconFromImage(1)
                End Select
            End If
        Catch ex As Exception
            MLog.WriteLog(2, "<fMSvr2 : SetNotifyIconType> Error : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Releases a native icon handle, such as one created by Bitmap.GetHicon.
    ''' </summary>
    <DllImport("user32.dll")> _
    Private Shared Function DestroyIcon(ByVal hIcon As IntPtr) As Boolean
    End Function

    ''' <summary>
    ''' Converts an image-list entry into the tray icon without leaking the native icon handle that
    ''' GetHicon creates.
    ''' </summary>
    Private Sub SetTrayIconFromImage(ByVal ImageIndex As Integer)
        Dim hIcon As IntPtr
        ' A Bitmap copy supplies GetHicon. The copy is disposed once the handle exists, because
        ' the handle is independent of the bitmap.
        Using bmp As New Bitmap(imlMAIS.Images(ImageIndex))
            hIcon = bmp.GetHicon()
        End Using
        Dim oldIcon As Icon = noiMAIS.Icon
        Try
            ' Icon.FromHandle does not take ownership of hIcon. The clone is a separate Icon owned
            ' by the tray, which lets the Finally block destroy hIcon right away.
            noiMAIS.Icon = CType(Icon.FromHandle(hIcon).Clone(), Icon)
        Finally
            ' DestroyIcon is a Windows call; elsewhere (Mono) user32 has no such entry point.
            If Environment.OSVersion.Platform = PlatformID.Win32NT Then DestroyIcon(hIcon)
        End Try
        ' The previous icon is disposed only after the new one is assigned, so the tray never
        ' shows a disposed icon.
        If oldIcon IsNot Nothing Then oldIcon.Dispose()
    End Sub
#End Region

#Region "Private Sub SetServerControls(ByVal Enable As Boolean)"
    ''' <summary>
    ''' Start is enabled exactly when Pause and Stop are disabled, and the reverse.
    ''' </summary>
    Private Sub SetServerControls(ByVal Enable As Boolean)
        btnStart.Enabled = Enable
        btnPause.Enabled = Not Enable
        btnStop.Enabled = Not Enable
    End Sub
#End Region

#Region "Private Function StartSckListener() As Boolean"
    ''' <summary>
    ''' Makes wskListener1 listen on port 18444 and returns True on success or if it is already
    ''' listening. Returns False only after an exception, which is shown in a message box, on the
    ''' status line and in the log.
    ''' </summary>
    Private Function StartSckListener() As Boolean
        StartSckListener = True

        Try
            If wskListener1.CtlState <> MSWinsockLib.StateConstants.sckListening Then
                ' A socket in any state other than closed is closed first, and DoEvents lets the
                ' control process the close before Listen is called.
                If wskListener1.CtlState <> MSWinsockLib.StateConstants.sckClosed Then
                    'If receive state <> 0 which is closed state then perform state reset
                    wskListener1.Close()
                    System.Windows.Forms.Application.DoEvents()
                End If
                wskListener1.LocalPort = 18444
                wskListener1.Listen()
            End If
        Catch ex As Exception
            MsgBox("Unable to start socket for listening to client" & vbCrLf & "Error : " & ex.Message, vbExclamation + vbOKOnly, "MAIS Communication Manager")
            DisplayMsgStatus(0, "<Unable to start socket for listening to client>")
            System.Windows.Forms.Application.DoEvents()
            MLog.WriteLog(2, "<Start Socket Listener> : Error starting socket : " & ex.Message)
            StartSckListener = False
        End Try
    End Function
#End Region

#Region "Private Function StopSckListener() As Boolean"
    ''' <summary>
    ''' Closes wskListener1 only if it is listening and leaves other states alone. Returns False
    ''' only when Close throws.
    ''' </summary>
    Private Function StopSckListener() As Boolean
        StopSckListener = True

        Try
            If wskListener1.CtlState = MSWinsockLib.StateConstants.sckListening Then
                wskListener1.Close()
                System.Windows.Forms.Application.DoEvents()
            End If
        Catch ex As Exception
            MsgBox("Error stopping socket for listening" & vbCrLf & "Error : " & ex.Message, vbExclamation + vbOKOnly, "MAIS Communication Manager")
            DisplayMsgStatus(0, "<Unable to stop socket for listening to client>")
            MLog.WriteLog(2, "<Stop Socket Listener> : Error stopping socket : " & ex.Message)
            StopSckListener = False
        End Try
    End Function
#End Region

#Region "Private Function StopSckClient() As Boolean"
    ''' <summary>
    ''' Closes the four client sockets and clears the connected-client count, ID array and list box.
    ''' When called off the UI thread, it re-posts itself with BeginInvoke and returns True at once,
    ''' so the result then does not reflect the outcome.
    ''' </summary>
    Private Function StopSckClient() As Boolean
        StopSckClient = True

        Try
            If Me.InvokeRequired Then
                Dim InvokeStopSckClient As New DelegateStopSckClient(AddressOf StopSckClient)
                Me.BeginInvoke(InvokeStopSckClient)
                Exit Function
            End If

            If wskClient1.CtlState <> MSWinsockLib.StateConstants.sckClosed Then
                wskClient1.Close()
            End If
            If wskClient2.CtlState <> MSWinsockLib.StateConstants.sckClosed Then
                wskClient2.Close()
            End If
            If wskClient3.CtlState <> MSWinsockLib.StateConstants.sckClosed Then
                wskClient3.Close()
            End If
            If wskClient4.CtlState <> MSWinsockLib.StateConstants.sckClosed Then
                wskClient4.Close()
            End If

            MClientConnected = 0
            ' ReDim without Preserve throws away all stored client IDs and leaves an empty array
            ' with indexes 0 to 5.
            ReDim mClientID(5)

            lstConnCli.Items.Clear()
            ' The short sleep and DoEvents let the control and the list box process the closes
            ' before the caller goes on.
            System.Threading.Thread.Sleep(10)
            system.windows.forms.Application.DoEvents()

        Catch ex As Exception
            MLog.WriteLog(2, "<Stop Client Socket> : Error Message : " & ex.Message)
            StopSckClient = False
        End Try
    End Function
#End Region

#Region "Private Function StartSckListener2() As Boolean"
    ''' <summary>
    ''' Unlike StartSckListener, this closes wskListener2 even when it is already listening, so
    ''' calling it while active restarts the listener on port 18544. Returns False only after an
    ''' exception.
    ''' </summary>
    Private Function StartSckListener2() As Boolean
        StartSckListener2 = True

        Try
            If wskListener2.CtlState <> MSWinsockLib.StateConstants.sckClosed Then
                wskListener2.Close()
                System.Windows.Forms.Application.DoEvents()
            End If
            wskListener2.LocalPort = 18544
            wskListener2.Listen()
        Catch ex As Exception
            MsgBox("Unable to start socket 2 for listening to client" & vbCrLf & "Error : " & ex.Message, vbExclamation + vbOKOnly, "MAIS Communication Manager")
            DisplayMsgStatus(0, "<Unable to start socket 2 for listening to client>")
            System.Windows.Forms.Application.DoEvents()
            MLog.WriteLog(2, "<Start Socket Listener 2> : Error starting socket : " & ex.Message)
            StartSckListener2 = False
        End Try
    End Function
#End Region

#Region "Private Function StartSckListener3() As Boolean"
    ''' <summary>
    ''' Same restart pattern as StartSckListener2, for wskListener3 on port 18644.
    ''' </summary>
    Private Function StartSckListener3() As Boolean
        StartSckListener3 = True

        Try
            If wskListener3.CtlState <> MSWinsockLib.StateConstants.sckClosed Then
                wskListener3.Close()
                System.Windows.Forms.Application.DoEvents()
            End If
            wskListener3.LocalPort = 18644
            wskListener3.Listen()
        Catch ex As Exception
            MsgBox("Unable to start socket 3 for listening to client" & vbCrLf & "Error : " & ex.Message, vbExclamation + vbOKOnly, "MAIS Communication Manager")
            DisplayMsgStatus(0, "<Unable to start socket 3 for listening to client>")
            System.Windows.Forms.Application.DoEvents()
            MLog.WriteLog(2, "<Start Socket Listener 3> : Error starting socket : " & ex.Message)
            StartSckListener3 = False
        End Try
    End Function
#End Region


#Region "Private Function StopSckListener3() As Boolean"
    ''' <summary>
    ''' Closes wskListener3 only when it is listening. Returns False only when Close throws.
    ''' </summary>
    Private Function StopSckListener3() As Boolean
        StopSckListener3 = True

        Try
            If wskListener3.CtlState = MSWinsockLib.StateConstants.sckListening Then
                wskListener3.Close()
                System.Windows.Forms.Application.DoEvents()
            End If
        Catch ex As Exception
            MsgBox("Error stopping socket 3 for listening" & vbCrLf & "Error : " & ex.Message, vbExclamation + vbOKOnly, "MAIS Communication Manager")
            DisplayMsgStatus(0, "<Unable to stop socket 3 for listening to client>")
            MLog.WriteLog(2, "<Stop Socket Listener 3> : Error stopping socket : " & ex.Message)
            StopSckListener3 = False
        End Try
    End Function
#End Region

#Region "Private Function StopSckListener2() As Boolean"
    ''' <summary>
    ''' Closes wskListener2 only when it is listening, and only then turns the pboxAuxPort indicator
    ''' black. Returns False only when Close throws.
    ''' </summary>
    Private Function StopSckListener2() As Boolean
        StopSckListener2 = True

        Try
            If wskListener2.CtlState = MSWinsockLib.StateConstants.sckListening Then
                wskListener2.Close()
                System.Windows.Forms.Application.DoEvents()
                pboxAuxPort.BackColor = Color.Black
            End If
        Catch ex As Exception
            MsgBox("Error stopping socket 2 for listening" & vbCrLf & "Error : " & ex.Message, vbExclamation + vbOKOnly, "MAIS Communication Manager")
            DisplayMsgStatus(0, "<Unable to stop socket 2 for listening to client>")
            MLog.WriteLog(2, "<Stop Socket Listener 2> : Error stopping socket : " & ex.Message)
            StopSckListener2 = False
        End Try
    End Function
#End Region

#Region "Private Function StopSckClient2() As Boolean"
    ''' <summary>
    ''' Closes wskClientA if it is not already closed. There is no InvokeRequired check, so the
    ''' close runs on the calling thread. Returns False only when Close throws.
    ''' </summary>
    Private Function StopSckClient2() As Boolean
        StopSckClient2 = True

        Try
            If wskClientA.CtlState <> MSWinsockLib.StateConstants.sckClosed Then
                wskClientA.Close()
            End If

        Catch ex As Exception
            MLog.WriteLog(2, "<Stop Client Socket 2> : Error Message : " & ex.Message)
            StopSckClient2 = False
        End Try
    End Function
#End Region

End Class
