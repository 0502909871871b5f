Imports System.Net.Sockets
Imports System.Net.NetworkInformation

''' <summary>
''' The link to one terminal server (TCP port 4001) that carries the controller frames of a bus.
''' Each block of bytes read from the socket is raised as one DataReceived event.
''' </summary>
Public Module MTCPClient

    Public Class TCPDataReceived
        Inherits EventArgs
        Public DataReceived As Byte()
        Public Sub New(ByVal Data As Byte())
            DataReceived = Data
        End Sub
    End Class

    Public Class TCP
        Public HostIP As String
        Public HostPort As String
        Public Name As String
        Public UnitNo As Integer

        Public Event DataReceived(ByVal Sender As Object, ByVal e As TCPDataReceived, ByVal IPAddress As String)

        Private mClient As TcpClient
        Private mStream As NetworkStream
        Private mReader As Threading.Thread
        Private mCreated As Boolean

        ''' <summary>True once Start has made the socket, whether or not it is still up.</summary>
        Public ReadOnly Property IsTCPCreated() As Boolean
            Get
                Return mCreated
            End Get
        End Property

        Public ReadOnly Property IsConnected() As Boolean
            Get
                Return mClient IsNot Nothing AndAlso mClient.Client IsNot Nothing AndAlso mClient.Connected
            End Get
        End Property

        Public Sub Start()
            mCreated = True
            mClient = New TcpClient()
            mClient.Connect(HostIP, CInt(HostPort))
            mStream = mClient.GetStream()
            mReader = New Threading.Thread(AddressOf ReadLoop)
            mReader.IsBackground = True
            mReader.Start()
        End Sub

        Private Sub ReadLoop()
            Dim buf(1023) As Byte
            Dim n As Integer
            Try
                Do
                    n = mStream.Read(buf, 0, buf.Length)
                    If n <= 0 Then Exit Do
                    Dim data(n - 1) As Byte
                    Array.Copy(buf, data, n)
                    RaiseEvent DataReceived(Me, New TCPDataReceived(data), HostIP)
                Loop
            Catch ex As Exception
            End Try
            ' The far end closed or the socket failed: IsConnected now reads False, so the
            ' ping timer rebuilds the link.
            If mClient IsNot Nothing Then mClient.Close()
        End Sub

        Public Sub SendData(ByVal Data As String)
            Dim b(Data.Length - 1) As Byte
            For i As Integer = 0 To Data.Length - 1
                b(i) = CByte(AscW(Data.Chars(i)) And &HFF)
            Next
            mStream.Write(b, 0, b.Length)
        End Sub

        Public Sub Close()
            If mClient IsNot Nothing Then mClient.Close()
            mClient = Nothing
            mCreated = False
        End Sub

        Public Function PingTerminalServer() As Boolean
            Try
                Using p As New Ping
                    Return p.Send(HostIP, 1000).Status = IPStatus.Success
                End Using
            Catch ex As Exception
                Return False
            End Try
        End Function
    End Class

End Module
