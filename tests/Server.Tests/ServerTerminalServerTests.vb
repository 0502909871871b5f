Imports System.Reflection
Imports System.Windows.Forms
Imports LorviLia

' The server's device-list load (046) with several readers on one terminal server. Rows carry
' the tags T31*; logical units 1-3 are this class's own.
Public Class ServerTerminalServerTests

    ''' <summary>
    ''' Inserts one Reader row with every other column fixed. Unit is written as given, so callers
    ''' pass two-digit strings such as "02", and TermSvr must match a TerminalServer tag to tie the
    ''' reader to it. A failed insert fails the test at once.
    ''' </summary>
    Friend Shared Sub AddReader(ByVal Tag As String, ByVal Unit As String, ByVal TermSvr As String)
        Assert.True(MSvr2.DBCommand("INSERT INTO Reader (ReaderTag, UnitNo, ControllerType, CommType, TermSvrTag, PINOffset, LockReleaseTime, ATZ_LockRelease, Enable_ATZLR, ATZ_PIN, AntiPassback, InhibitAccess, CardDatabase, CardPIN, DoorSensor, FloorPlan) " &
                                    "VALUES ('" & Tag & "', '" & Unit & "', '01', '2', '" & TermSvr & "', '0', '05', '00', '0', '00', '0', '0', '0', '0', '0', '')"))
    End Sub

    <Fact>
    Public Sub EveryTerminalServerGetsOneSlotWhenOneServesTwoReaders()
        ' Declared outside Try so the Finally block can still close the window when setup throws
        ' before f is set.
        Dim Saved As String = Nothing
        Dim f As fMSvr2 = Nothing
        Try
            f = ServerFeaturesTests.NewServerWindow(Saved)
            Assert.True(MSvr2.DBCommand("INSERT INTO TerminalServer (TermSvrTag, IPAddr, Description) VALUES ('T31A', '127.0.0.32', '')"))
            Assert.True(MSvr2.DBCommand("INSERT INTO TerminalServer (TermSvrTag, IPAddr, Description) VALUES ('T31B', '127.0.0.20', '')"))
            ' The join lists T31A's two readers first, so the slots overflow unless T31A takes one.
            AddReader("T31D1", "02", "T31A")
            ' Units 02 and 03 share T31A and unit 01 alone uses T31B, so three readers map onto
            ' two terminal servers.
            AddReader("T31D2", "03", "T31A")
            AddReader("T31D3", "01", "T31B")

            ' As the server's start and its reload (XCCRRL) load the devices.
            GetType(fMSvr2).GetMethod("InitVariables", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, Nothing)
            MSvr2.InitDevices()
            MSvr2.PopulateDeviceList()
            MSvr2.PopulateTerminalServer()

            ' The count is two, not three: T31A is counted once although two readers name it.
            Assert.Equal(2, MSvr2.TotalTermSvr)
            ' Element 0 is skipped, so slots are read from index 1 on. The tag=IP strings are
            ' sorted so the check does not depend on the order in which the join returns rows.
            Dim Slots = MSvr2.DeviceTerminalSvr.Skip(1).Select(Function(t) t.TermSvrTag & "=" & t.IP).OrderBy(Function(s) s).ToArray()
            Assert.Equal({"T31A=127.0.0.32", "T31B=127.0.0.20"}, Slots)
        Finally
            ' The rows go before InitDevices runs again, so the reset leaves the shared device
            ' state without this test's readers.
            MSvr2.DBCommand("DELETE FROM Reader WHERE ReaderTag IN ('T31D1', 'T31D2', 'T31D3')")
            MSvr2.DBCommand("DELETE FROM TerminalServer WHERE TermSvrTag IN ('T31A', 'T31B')")
            MSvr2.InitDevices()
            ServerFeaturesTests.CloseServerWindow(f, Saved)
        End Try
    End Sub

    <Fact>
    Public Sub BroadcastReachesAUnitBehindAnEmptyTerminalServerSlot()
        ' Slot 1 is empty (a terminal server not yet created); unit 3's server is in slot 2.
        Dim l As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        l.Start()
        ' Port 0 on the listener gets a free port from the system, and it is read back from
        ' LocalEndpoint so the client connects to that same port.
        Dim t As New MTCPClient.TCP With {.HostIP = "127.0.0.1", .HostPort = CStr(CType(l.LocalEndpoint, Net.IPEndPoint).Port), .Name = "T31C", .UnitNo = 3}
        Dim Saved As String = Nothing
        Dim f As fMSvr2 = Nothing
        Try
            f = ServerFeaturesTests.NewServerWindow(Saved)
            t.Start()
            Dim peer = l.AcceptTcpClient()
            ' The private mTCP array is replaced by reflection: indices 0 and 1 hold Nothing and
            ' the live connection sits at index 2, so the broadcast must pass over the empty
            ' entries.
            GetType(fMSvr2).GetField("mTCP", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(f, New MTCPClient.TCP() {Nothing, Nothing, t})
            ' Gives unit 3 the same tag as the connection's Name. It is cleared in Finally, like
            ' mProcActive, because both are shared MSvr2 state.
            MSvr2.DeviceController(3).TermSvrTag = "T31C"
            MSvr2.mProcActive = True
            GetType(fMSvr2).GetMethod("BroadcastCommandTCP", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {"$031GA" & vbCr, "03", 1})
            Dim buf(15) As Byte
            ' A five-second read timeout makes a broadcast that never arrives fail with an
            ' exception instead of blocking the test.
            peer.GetStream().ReadTimeout = 5000
            Dim n = peer.GetStream().Read(buf, 0, buf.Length)
            Assert.Equal("$031GA" & vbCr, Text.Encoding.ASCII.GetString(buf, 0, n))
            peer.Close()
        Finally
            MSvr2.mProcActive = False
            MSvr2.DeviceController(3).TermSvrTag = Nothing
            t.Close()
            l.Stop()
            ServerFeaturesTests.CloseServerWindow(f, Saved)
        End Try
    End Sub

End Class
