Imports System.Net
Imports System.Net.Sockets
Imports LorviLia

' Jobs of the server (046) through its own code. The database tests use the SQL Server stand-in
' on 127.0.0.1 (stubs/start.sh) with VelraVik created by the setup program.
Public Class ServerTests

    ''' <summary>
    ''' Called first by every database test, so a dead database fails with the message below rather
    ''' than with a later, less clear assertion.
    ''' </summary>
    Private Shared Sub UseDb()
        MSvr2.DBSetPath("127.0.0.1")
        Assert.True(MSvr2.DBConnectionTest(), "SQL Server stand-in not reachable")
    End Sub

    ''' <summary>
    ''' Drains the command queue under a lock on the queue itself. It takes a snapshot with ToArray
    ''' and then clears, so each call returns only what was queued since the previous call. A call
    ''' whose result is ignored just empties the queue before the step being checked.
    ''' </summary>
    Private Shared Function QueuedCommands() As List(Of String)
        SyncLock MSvr2.CommandQ
            Dim L = MSvr2.CommandQ.ToArray().Select(Function(o) CStr(o)).ToList()
            MSvr2.CommandQ.Clear()
            Return L
        End SyncLock
    End Function

    <Fact>
    Public Sub TerminalServerLinkSendsAndRaisesReceivedFrames()
        Dim l As New TcpListener(IPAddress.Loopback, 0)
        l.Start()
        Dim t As New MTCPClient.TCP With {.HostIP = "127.0.0.1", .HostPort = CStr(CType(l.LocalEndpoint, IPEndPoint).Port), .Name = "TS", .UnitNo = 1}
        Dim got As Byte() = Nothing
        Dim ev As New Threading.ManualResetEvent(False)
        ' The handler may run on another thread, so it stores the bytes and signals ev, and the
        ' test thread waits on ev before reading got.
        AddHandler t.DataReceived, Sub(s, e, ip)
                                       got = e.DataReceived
                                       ev.Set()
                                   End Sub
        t.Start()
        Dim peer = l.AcceptTcpClient()
        Assert.True(t.IsTCPCreated And t.IsConnected)
        t.SendData("$011PT" & vbCr)
        Dim buf(15) As Byte
        Dim n = peer.GetStream().Read(buf, 0, buf.Length)
        Assert.Equal("$011PT" & vbCr, Text.Encoding.ASCII.GetString(buf, 0, n))
        ' Eight bytes with no trailing CR, so the event is shown to fire for a frame sent without
        ' one.
        peer.GetStream().Write(Text.Encoding.ASCII.GetBytes("$012PT01"), 0, 8)
        ' WaitOne returns False after five seconds with no event, which fails the test instead of
        ' hanging it.
        Assert.True(ev.WaitOne(5000))
        Assert.Equal("$012PT01", Text.Encoding.ASCII.GetString(got))
        t.Close()
        peer.Close()
        l.Stop()
    End Sub

    <Fact>
    Public Sub CardNumberFormatIsReadFromSystemInformation()
        UseDb()
        Dim rows As New ArrayList
        ' Each row comes back as the fields joined by "|", so the first field, trimmed, is the
        ' value GetCardNumberFormat must return.
        Assert.True(MSvr2.DBQuery("SELECT CardNumberDigit FROM SystemInformation", rows))
        Assert.Equal(Split(CStr(rows(0)), "|")(0).Trim, MSvr2.GetCardNumberFormat())
        ' Host and port are joined by a comma. With no server on port 1 the lookup fails and the
        ' result falls back to "-1".
        MSvr2.DBSetPath("127.0.0.1,1")          ' nothing listens there
        Assert.Equal("-1", MSvr2.GetCardNumberFormat())
    End Sub

    <Fact>
    Public Sub WithoutDongleTheKeyIsTheDemoKey()
        ' Each flag starts opposite to what the call is expected to set, so the assertions show
        ' the call wrote valid and demo rather than leaving their starting values.
        Dim valid As Boolean = True, demo As Boolean = False, visitor As Boolean = True
        Dim id As String = "", lic As String = "", modl As String = ""
        Dim k As New KeyLib
        k.RetrieveLicenseKey(valid, id, lic, modl, visitor, demo)
        Assert.False(valid)
        Assert.True(demo)
        Assert.Equal("ITGSW01", id)
        Assert.Equal("0", lic)
        Assert.Equal(New String("0"c, 16), modl)
        Assert.False(k.CheckDongle(0))
        Assert.False(k.CheckDongle(5))
    End Sub

    <Fact>
    Public Sub CarParkBayCountFollowsValidInAndOut()
        UseDb()
        Try
            ' Two bays with one car already in. Two valid-in events ("01") on unit 7 make 3, one
            ' over the total, so Exceeded becomes 1.
            Assert.True(MSvr2.DBCommand("INSERT INTO CP_Info (DevGrpTag, Total_CarPark, Reserved, CurrentIn, Exceeded) VALUES ('TGRP', '2', '0', '1', '0')"))
            Assert.True(MSvr2.DBCommand("INSERT INTO CP_Bay_Group (DevGrpTag, DevUnitNo) VALUES ('TGRP', '7')"))
            MSvr2.LoadCPBayInfo("")
            MSvr2.LoadCPBayGroup()
            Dim i = Array.FindIndex(MSvr2.CPBayInf, Function(x) x.DevGrpTag = "TGRP")
            MSvr2.ProcessCPBayCounter("7", "01")
            MSvr2.ProcessCPBayCounter("7", "01")
            Assert.Equal(3, MSvr2.CPBayInf(i).CurrentIn)
            Assert.Equal(1, MSvr2.CPBayInf(i).Exceeded)
            ' Unit 8 is not in TGRP's bay group, so this event leaves the count unchanged. The
            ' "02" event on unit 7 that follows then takes it back from 3 to 2.
            MSvr2.ProcessCPBayCounter("8", "01")    ' not in the group
            MSvr2.ProcessCPBayCounter("7", "02")
            Assert.Equal(2, MSvr2.CPBayInf(i).CurrentIn)
            Dim rows As New ArrayList
            ' Reads the stored row back: with CurrentIn at 2 against a total of 2, Exceeded is 0
            ' again. Spaces are stripped because the row string may carry padding.
            MSvr2.DBQuery("SELECT CurrentIn, Exceeded FROM CP_Info WHERE DevGrpTag = 'TGRP'", rows)
            Assert.Equal("2|0|", CStr(rows(0)).Replace(" ", ""))
        Finally
            MSvr2.DBCommand("DELETE FROM CP_Info WHERE DevGrpTag = 'TGRP'")
            MSvr2.DBCommand("DELETE FROM CP_Bay_Group WHERE DevGrpTag = 'TGRP'")
        End Try
    End Sub

    <Fact>
    Public Sub FireInputReleasesTheDoorsOfItsGroup()
        UseDb()
        Try
            MSvr2.DBCommand("INSERT INTO FireEvacGroup (FireEvacGroupTag, FireEvacGroupDesc) VALUES ('TFIRE', 'test')")
            MSvr2.DBCommand("INSERT INTO FireEvacGroupConfig_Input (FireEvacGroupTag, DevInput_UnitNo) VALUES ('TFIRE', '3')")
            MSvr2.DBCommand("INSERT INTO FireEvacGroupConfig_Output (FireEvacGroupTag, DevOutput_UnitNo) VALUES ('TFIRE', '4')")
            MSvr2.DBCommand("INSERT INTO FireEvacGroupConfig_Output (FireEvacGroupTag, DevOutput_UnitNo) VALUES ('TFIRE', '18')")
            MSvr2.LoadFireEvacDeviceGroup()
            ' The group holds input unit 3 and output units 4 and 18; only the input appears in
            ' TriggerDev.
            Dim g = Array.Find(MSvr2.FireEvacDeviceGroup, Function(x) x.FireEvacGroup = "TFIRE")
            Assert.Equal("3", String.Join(",", g.TriggerDev))
            QueuedCommands()
            ' Input 5 belongs to no fire group, so nothing may be queued.
            MSvr2.ProcessFireEvacEvent("5")
            Assert.Empty(QueuedCommands())
            MSvr2.ProcessFireEvacEvent("3")
            Dim q = QueuedCommands()
            ' There is one command per output unit. Unit 18 appears as "12", its two-digit
            ' hexadecimal form, and unit 4 as "04".
            Assert.Equal(2, q.Count)
            Assert.StartsWith("1,04CPR", q(0))
            Assert.StartsWith("1,12CPR", q(1))
        Finally
            MSvr2.DBCommand("DELETE FROM FireEvacGroup WHERE FireEvacGroupTag = 'TFIRE'")
            MSvr2.DBCommand("DELETE FROM FireEvacGroupConfig_Input WHERE FireEvacGroupTag = 'TFIRE'")
            MSvr2.DBCommand("DELETE FROM FireEvacGroupConfig_Output WHERE FireEvacGroupTag = 'TFIRE'")
        End Try
    End Sub

    <Fact>
    Public Sub ExpiredCardIsRemovedFromTheUnitsOnce()
        UseDb()
        Try
            ' A unit of its own to remove the card from (the card goes from every Reader).
            Assert.True(MSvr2.DBCommand("INSERT INTO Reader (ReaderTag, UnitNo, ControllerType, PINOffset, LockReleaseTime, ATZ_LockRelease, Enable_ATZLR, ATZ_PIN, AntiPassback, InhibitAccess, CardDatabase, CardPIN, DoorSensor, FloorPlan) " &
                                        "VALUES ('T46X', '09', '01', '0', '05', '00', '0', '00', '0', '0', '0', '0', '0', '')"))
            ' The card expired well before any test run, with expiry date 20200102.
            Assert.True(MSvr2.DBCommand("INSERT INTO Cards (CardNo, StaffNo, PIN, Start_Date, Expiry_Date, AccTag, LiftAccTag, CardType, TmpCardNo, SkipAPB, SendBit, ExpiryCheckBit, IMX_Mgmt, Blocked) VALUES ('990001', '', '', '20200101', '20200102', '', '', '', '', '0', 1, 0, '0', '0')"))
            ' The last check date lies in the past, so the first check counts as not yet done
            ' today.
            MSvr2.DBCommand("UPDATE SystemInformation SET CardExpDateCheck = '1', CardExpDateLastCheck = '20200101'")
            MSvr2.LoadAutoExpiryCardCheckingValues()
            QueuedCommands()
            ' The first pass queues the delete command for the card, recognised by its "CCD990001"
            ' ending.
            MSvr2.PerformCardExpiryCheck()      ' at the start: not yet checked today
            Dim q = QueuedCommands()
            Assert.Contains(q, Function(c) c.EndsWith("CCD990001"))
            ' The second pass must not queue the same removal again.
            MSvr2.ProcessExpiredCards()         ' the 00:00 tick: already removed
            Assert.DoesNotContain(QueuedCommands(), Function(c) c.EndsWith("CCD990001"))
        Finally
            MSvr2.DBCommand("DELETE FROM Cards WHERE CardNo = '990001'")
            MSvr2.DBCommand("DELETE FROM Reader WHERE ReaderTag = 'T46X'")
            MSvr2.DBCommand("UPDATE SystemInformation SET CardExpDateCheck = '0'")
        End Try
    End Sub

    <Fact>
    Public Sub EveryCardIsLoadedIntoTheCardRecords()
        UseDb()
        Try
            For Each c In {"990011", "990012"}
                ' Both cards expire far ahead, so neither is left out of the loaded list for being
                ' expired.
                Assert.True(MSvr2.DBCommand("INSERT INTO Cards (CardNo, StaffNo, PIN, Start_Date, Expiry_Date, AccTag, LiftAccTag, CardType, TmpCardNo, SkipAPB, SendBit, ExpiryCheckBit, IMX_Mgmt, Blocked) VALUES ('" & c & "', '', '', '20200101', '20991231', '', '', '', '', '0', 1, 0, '0', '0')"))
            Next
            MSvr2.PopulateCardList()
            Assert.Contains(MSvr2.CardRecords, Function(r) r.CardNo = "990011")
            Assert.Contains(MSvr2.CardRecords, Function(r) r.CardNo = "990012")
        Finally
            MSvr2.DBCommand("DELETE FROM Cards WHERE CardNo IN ('990011', '990012')")
        End Try
    End Sub

End Class
