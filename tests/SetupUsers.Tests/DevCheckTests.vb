Imports System.Net
Imports System.Net.Sockets
Imports System.Text

' 022 device checker (frmDevTest, through the Winsock stand-in): two units of the controller stand-in
' (127.0.0.122:4001) tested through a small loopback stand-in of the server's client port
' (127.0.0.1:18444). As the server, it reads NN of each "3,NNSDI" as the hex logical unit (16 a bus),
' passes it on to that unit of the bus as "$UU1IF" and answers in the server's SDI reply format (hex
' logical unit, model, "SDI", the unit's 20 information characters, ",", address, CR).
Public Class DevCheckTests
    Private Const TsAddress As String = "127.0.0.122"

    Private Shared Sub ServerPort(l As TcpListener)
        Try
            Using c = l.AcceptTcpClient(), dev As New TcpClient(TsAddress, ControllerSim.TerminalServer.Port)
                Dim s = c.GetStream(), d = dev.GetStream()
                Dim line As New StringBuilder
                Dim b(0) As Byte
                Do While s.Read(b, 0, 1) = 1
                    If b(0) <> 13 Then line.Append(ChrW(b(0))) : Continue Do
                    Dim unit = Convert.ToInt32(line.ToString().Substring(2, 2), 16)
                    line.Clear()
                    Dim q = Encoding.ASCII.GetBytes("$" & ((unit - 1) Mod 16 + 1).ToString("00") & "1IF" & vbCr)
                    d.Write(q, 0, q.Length)
                    Dim r As New StringBuilder
                    Do While d.Read(b, 0, 1) = 1 AndAlso b(0) <> 13
                        r.Append(ChrW(b(0)))
                    Loop
                    Dim a = Encoding.ASCII.GetBytes(unit.ToString("X2") & "01SDI" & r.ToString().Substring(6, 20) & "," & TsAddress & vbCr)
                    s.Write(a, 0, a.Length)
                Loop
            End Using
        Catch ex As Exception
        End Try
    End Sub

    Private Shared Function Box(f As Form, panel As String, tag As String) As TextBox
        Return Kit.Ctl(Of Panel)(f, panel).Controls.OfType(Of TextBox)().Single(Function(t) CStr(t.Tag) = tag)
    End Function

    Private Shared Function WaitFor(cond As Func(Of Boolean)) As Boolean
        Dim until = DateTime.Now.AddSeconds(15)
        Do Until cond() OrElse DateTime.Now > until
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
        Return cond()
    End Function

    ' Unit 10 is asked as the server's hex logical unit 0A, not as 10 (unit 16).
    <Fact>
    Public Sub ThreeUnitsAreTestedAndTheirAnswersShown()
        Dim sim As New ControllerSim.Simulator()
        sim.Add(TsAddress & "=1:01,2:01,10:01")
        sim.Start()
        Dim l As New TcpListener(IPAddress.Loopback, 18444)
        l.Start()
        Dim th As New Threading.Thread(Sub() ServerPort(l)) With {.IsBackground = True}
        th.Start()
        Dim f As New DeviceChecker.frmDevTest With {.SvrIP = "127.0.0.1"}
        Try
            Using mb As New MsgBoxAnswerer()
                f.Show()
                Assert.True(WaitFor(Function() Kit.Ctl(Of TextBox)(f, "txtSvrStat").Text = "Connected..."), String.Join("; ", mb.Texts))
            End Using
            Kit.Ctl(Of CheckBox)(f, "chkDevUNo01").Checked = True
            Kit.Ctl(Of CheckBox)(f, "chkDevUNo02").Checked = True
            Kit.Ctl(Of CheckBox)(f, "chkDevUNo10").Checked = True
            Kit.Ctl(Of Button)(f, "btnTest").PerformClick()
            Dim shown = Function() String.Join(" ; ", Kit.Ctl(Of Panel)(f, "pnlBus1").Controls.OfType(Of TextBox)().Select(Function(t) CStr(t.Tag) & "=" & t.Text))
            Assert.True(WaitFor(Function() Box(f, "pnlBus1", "Stat01").Text = "Successful..." AndAlso Box(f, "pnlBus1", "Stat02").Text = "Successful..."), shown())
            Assert.Equal("DAC100200  010124  0001", Box(f, "pnlBus1", "Info01").Text)
            Assert.Equal("DAC100200  010124  0002", Box(f, "pnlBus1", "Info02").Text)
            Assert.Equal("Ready...", Box(f, "pnlBus1", "Stat03").Text)
            Assert.True(WaitFor(Function() Box(f, "pnlBus2", "Stat10").Text <> "Ready..."))
            Assert.Equal("Successful...", Box(f, "pnlBus2", "Stat10").Text)
            Assert.Equal("DAC100200  010124  0010", Box(f, "pnlBus2", "Info10").Text)
        Finally
            f.Dispose()
            l.Stop()
            sim.Stop()
        End Try
    End Sub

    <Fact>
    Public Sub AUnitLeftUnansweredWhenTheServerClosesIsShownFailed()
        ' The server side reads the first command and closes the link without answering.
        Dim l As New TcpListener(IPAddress.Loopback, 18444)
        l.Start()
        Dim th As New Threading.Thread(Sub()
                                           Try
                                               Using c = l.AcceptTcpClient()
                                                   Dim b(0) As Byte
                                                   Do While c.GetStream().Read(b, 0, 1) = 1 AndAlso b(0) <> 13
                                                   Loop
                                               End Using
                                           Catch ex As Exception
                                           End Try
                                       End Sub) With {.IsBackground = True}
        th.Start()
        Dim f As New DeviceChecker.frmDevTest With {.SvrIP = "127.0.0.1"}
        Try
            Using mb As New MsgBoxAnswerer()
                f.Show()
                Assert.True(WaitFor(Function() Kit.Ctl(Of TextBox)(f, "txtSvrStat").Text = "Connected..."), String.Join("; ", mb.Texts))
                Kit.Ctl(Of CheckBox)(f, "chkDevUNo01").Checked = True
                Kit.Ctl(Of CheckBox)(f, "chkDevUNo02").Checked = True
                Kit.Ctl(Of Button)(f, "btnTest").PerformClick()
                Assert.Contains("Connection to the server has been disconnected", mb.Texts)
            End Using
            ' The boxes are taken from the highest unit down, so unit 2 went out and unit 1 did not.
            Assert.Equal("Failed...", Box(f, "pnlBus1", "Stat02").Text)
            Assert.Equal("Ready...", Box(f, "pnlBus1", "Stat01").Text)
        Finally
            f.Dispose()
            l.Stop()
        End Try
    End Sub

    <Fact>
    Public Sub AfterARefusedConnectTheSettingsStayUsableAndReconnectConnects()
        ' Nothing listens on the server's client port yet, so the connect ends in the error state.
        Dim f As New DeviceChecker.frmDevTest With {.SvrIP = "127.0.0.1"}
        Dim l As New TcpListener(IPAddress.Loopback, 18444)
        Try
            Using mb As New MsgBoxAnswerer()
                f.Show()
                Assert.Contains(mb.Texts, Function(t) t.StartsWith("Unable to connect to the MAIS server"))
            End Using
            Assert.Equal("Disconnected...", Kit.Ctl(Of TextBox)(f, "txtSvrStat").Text)
            Assert.True(Kit.Ctl(Of Button)(f, "btnSvrSettings").Enabled)
            Assert.False(Kit.Ctl(Of Button)(f, "btnTest").Enabled)
            ' The server is started, and the user clicks the connect button.
            l.Start()
            Kit.Ctl(Of Button)(f, "btnReconnect").PerformClick()
            Assert.True(WaitFor(Function() Kit.Ctl(Of TextBox)(f, "txtSvrStat").Text = "Connected..."))
            Assert.True(Kit.Ctl(Of Button)(f, "btnTest").Enabled)
        Finally
            f.Dispose()
            l.Stop()
        End Try
    End Sub
End Class
