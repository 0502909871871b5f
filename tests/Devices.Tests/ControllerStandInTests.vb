Imports System.Net.Sockets
Imports System.Text

' The controller stand-in answers the libraries' frames the way the server's reply parsing
' (MProcesses ProcessDeviceData) reads them: "$" + unit + the command code, which the model's
' library maps back to the server's code, then the reply data.
Public Class ControllerStandInTests
    Implements IDisposable

    Private Const Address As String = "127.0.0.87"
    Private ReadOnly Sim As New ControllerSim.Simulator()
    Private ReadOnly Link As TcpClient

    Public Sub New()
        Sim.Add(Address & "=1:01,2:02,3:03,4:04,5:0B")
        Sim.Start()
        Link = New TcpClient(Address, 4001)
        Link.ReceiveTimeout = 3000
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Link.Close()
        Sim.Stop()
    End Sub

    ''' <summary>Sends "$" + unit + frame as the server does and returns the reply without its CR.</summary>
    Private Function Send(ByVal Unit As Integer, ByVal Frame As String) As String
        Dim Out As Byte() = Encoding.ASCII.GetBytes("$" & Unit.ToString("00") & Frame)
        Link.GetStream().Write(Out, 0, Out.Length)
        Dim Reply As New StringBuilder
        Do
            Dim b As Integer = Link.GetStream().ReadByte()
            If b < 0 OrElse b = 13 Then Exit Do
            Reply.Append(ChrW(b))
        Loop
        Return Reply.ToString()
    End Function

    ''' <summary>Splits a reply as the server does: unit 2-3, code 4-6, data from 7.</summary>
    Private Shared Sub AssertReply(ByVal Reply As String, ByVal Unit As Integer, ByVal ServerCode As String, ByVal Mapped As String, ByVal Data As String)
        Assert.Equal(Unit.ToString("00"), Mid(Reply, 2, 2))
        Assert.Equal(ServerCode, Mapped)
        Assert.Equal(Data, Mid(Reply, 7))
    End Sub

    <Fact>
    Public Sub AcknowledgesCardAndClockCommandsOfEachModel()
        Dim d1 As New DAC100.DAC100Lib, d2 As New DAC200.DAC200Lib, c3 As New CPA300.CPA300Lib, l4 As New LAC500.LAC500Lib

        Dim r As String = Send(1, d1.AddCard("00A1B2", "1234", "01"))
        AssertReply(r, 1, "CCA", d1.GenerateWELBETRAProtocol(Mid(r, 4, 3)), "A")
        r = Send(1, d1.DeleteCard("00A1B2"))
        AssertReply(r, 1, "CCD", d1.GenerateWELBETRAProtocol(Mid(r, 4, 3)), "D")
        r = Send(1, d1.SetDateTime("3250101", "120000"))
        AssertReply(r, 1, "TDT", d1.GenerateWELBETRAProtocol(Mid(r, 4, 3)), "")

        r = Send(2, d2.AddCard("00A1B2", "1234", "01"))
        AssertReply(r, 2, "CCA", d2.GenerateWELBETRAProtocol(Mid(r, 4, 3)), "A")
        r = Send(2, d2.DeleteCard("00A1B2"))
        AssertReply(r, 2, "CCD", d2.GenerateWELBETRAProtocol(Mid(r, 4, 3)), "D")
        r = Send(2, d2.SetDateTime("3250101", "120000"))
        AssertReply(r, 2, "TDT", d2.GenerateWELBETRAProtocol(Mid(r, 4, 3)), "")

        r = Send(3, c3.AddCard("00A1B2", "2512"))
        AssertReply(r, 3, "CCA", c3.GenerateWELBETRAProtocol(Mid(r, 4, 3)), "A")
        r = Send(3, c3.DeleteCard("00A1B2"))
        AssertReply(r, 3, "CCD", c3.GenerateWELBETRAProtocol(Mid(r, 4, 3)), "D")
        r = Send(3, c3.SetDateTime("3250101", "120000"))
        AssertReply(r, 3, "TDT", c3.GenerateWELBETRAProtocol(Mid(r, 4, 3)), "")

        r = Send(4, l4.AddCardExpiry("00A1B2", "123401", "01", "03"))
        AssertReply(r, 4, "CAX", l4.GenerateWELBETRAProtocol(Mid(r, 4, 3)), "A")
        r = Send(4, l4.DeleteCard("00A1B2"))
        AssertReply(r, 4, "CCD", l4.GenerateWELBETRAProtocol(Mid(r, 4, 3)), "D")
        r = Send(4, l4.SetDateTime("3250101", "120000"))
        AssertReply(r, 4, "TDT", l4.GenerateWELBETRAProtocol(Mid(r, 4, 3)), "")

        r = Send(5, New IOB500Lib.IOB500Lib().GetDeviceInformation())
        AssertReply(r, 5, "SDI", New IOB500Lib.IOB500Lib().GenerateWELBETRAProtocol(Mid(r, 4, 3)), Mid(r, 7))
        Assert.Equal(22, Mid(r, 7).Length)
    End Sub

    <Fact>
    Public Sub SwipeComesBackOnTheNextPollUntilThePointerMoves()
        Dim d1 As New DAC100.DAC100Lib
        Send(1, d1.AddCard("00A1B2", "1234", "01"))
        Send(1, d1.SetDateTime("3250101", "120000"))
        Assert.Equal("$012PT01", Send(1, d1.PollTransaction()))

        Assert.StartsWith("unit 1 card 00A1B2 code 01", Sim.Inject("swipe " & Address & " 1 00A1B2"))

        Dim r As String = Send(1, d1.PollTransaction())
        ' Status 2, then seconds, yyMMdd, HHmm, card, code: the 24 characters with checksum the
        ' server verifies over the first 22.
        Dim gData As String = Mid(r, 7)
        Assert.Equal("2PT", Mid(r, 4, 3))
        Assert.Equal(24, gData.Length)
        Assert.Equal("250101", Mid(gData, 5, 6))
        Assert.Equal("1200", Mid(gData, 11, 4))
        Assert.Equal("00A1B2", Mid(gData, 15, 6))
        Assert.Equal("01", Mid(gData, 21, 2))
        Dim Sum As Integer = 0
        For Each c As Char In Mid(gData, 1, 22)
            Sum += AscW(c)
        Next
        Assert.Equal((Sum Mod 256).ToString("X2"), Mid(gData, 23, 2))

        Assert.Equal(r, Send(1, d1.PollTransaction()))
        Assert.Equal("$011MP", Send(1, d1.MovePointer()))
        Assert.Equal("$012PT01", Send(1, d1.PollTransaction()))
    End Sub
End Class
