Imports System.Net.Sockets

' 003 comm tools: Form1's own controls over TCP (Winsock stand-in) to the controller stand-in on
' 127.0.0.83:4001, unit 1. The stand-in answers a frame with data only when its checksum is right.
Public Class CommToolsTests

    Private Const Address As String = "127.0.0.83"

    <Fact>
    Public Sub SendsFrameWithCalculatedChecksumOverTcpAndShowsReply()
        ' The simulator needs unit 1 on the address before Start, and it is stopped in Finally so
        ' that a failed assertion still frees the port for the next test.
        Dim sim As New ControllerSim.Simulator()
        sim.Add(Address & "=1:01")
        sim.Start()
        Dim f As New Comm_Tools.Form1
        Try
            f.Show()
            Ctl(Of ComboBox)(f, "cboCommType").SelectedIndex = 1
            Ctl(Of TextBox)(f, "txtTCPAddr").Text = Address
            Ctl(Of TextBox)(f, "txtTCPPort").Text = "4001"
            ' The address and port boxes are filled before Connect is clicked, so the click uses
            ' them.
            Ctl(Of Button)(f, "btnConnect").PerformClick()

            Ctl(Of NumericUpDown)(f, "nudUnitNo").Value = 1
            Ctl(Of CheckBox)(f, "chkShowRaw").Checked = True
            Ctl(Of TextBox)(f, "txtProtocolCmd").Text = "1AC"
            Ctl(Of TextBox)(f, "txtMsgSnd").Text = "00A1B2123401"
            Ctl(Of TextBox)(f, "txtDatCS").Text = "00A1B2123401"
            ' Button1 fills the checksum box from txtDatCS before the send, so the outgoing frame
            ' carries the checksum that the simulator accepts.
            Ctl(Of Button)(f, "Button1").PerformClick()
            Ctl(Of Button)(f, "btnSndData").PerformClick()

            Dim lsv = Ctl(Of ListView)(f, "lsvMsg")
            ' The reply comes back over the socket, so WaitFor keeps pumping messages for up to
            ' five seconds until a "Receive" row appears.
            Assert.True(WaitFor(Function() lsv.Items.Cast(Of ListViewItem)().Any(Function(i) i.Text.StartsWith("Receive"))), "no reply shown")
            Dim cs As String = ControllerSim.TerminalServer.Checksum("00A1B2123401")
            ' The sent row is "$", unit "01", command "1AC", the data, the checksum and a carriage
            ' return, and with raw display on the reply row shows "$011ACA".
            Assert.Equal({"Send: $011AC00A1B2123401" & cs & vbCr, "Receive : $011ACA"}, lsv.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text))
            ' The simulator must also have recorded card "00A1B2" on unit 1, which shows that the
            ' data reached it.
            Assert.True(sim.Servers(Address).Units(1).Cards.ContainsKey("00A1B2"))
        Finally
            f.Close()
            f.Dispose()
            sim.Stop()
        End Try
    End Sub

    <Fact>
    Public Sub ChecksumIsComputedFromDataToCalculate()
        Using f As New Comm_Tools.Form1
            f.Show()
            Ctl(Of TextBox)(f, "txtMsgSnd").Text = "XYZ"
            Ctl(Of TextBox)(f, "txtDatCS").Text = " AB "
            ' This test never connects, so Button1 is enabled directly before the click.
            Ctl(Of Button)(f, "Button1").Enabled = True
            Ctl(Of Button)(f, "Button1").PerformClick()
            ' "AB" = 65 + 66 = 131 = 0x83.
            Assert.Equal("83", Ctl(Of TextBox)(f, "txtCheckSum").Text)
        End Using
    End Sub
End Class
