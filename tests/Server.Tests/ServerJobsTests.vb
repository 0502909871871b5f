Imports System.Reflection
Imports System.Windows.Forms
Imports LorviLia

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' Jobs of the server window (fMSvr2) and its dialogs, run through their own timers, threads and
' buttons. The window reads MServerConfig.xml beside the test host; the tests keep a copy of any
' file there and put it back.
Public Class ServerJobsTests

    ''' <summary>
    ''' Every test that builds a server window or a settings dialog reads this file. The tests share
    ''' it and the static MSvr2 state, which is why parallel test runs are turned off for the whole
    ''' assembly.
    ''' </summary>
    Private Shared ReadOnly CfgFile As String = Path.Combine(Application.StartupPath, "MServerConfig.xml")

    ''' <summary>
    ''' Runs the message loop of the calling thread until the condition holds or the deadline
    ''' passes, sleeping 20 ms between rounds, so timers, marshalled calls and socket events for
    ''' windows on this thread get handled. A condition that is always False makes it a timed wait
    ''' that still pumps: Pump(Function() False, 2) keeps the loop running for about two seconds. It
    ''' returns quietly on timeout, so each caller asserts the outcome afterwards.
    ''' </summary>
    Private Shared Sub Pump(ByVal Until As Func(Of Boolean), ByVal Seconds As Integer)
        Dim T = Now.AddSeconds(Seconds)
        While Not Until() And Now < T
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
    End Sub

    ' A config file that does not start the first-run dialog, pointing at the SQL stand-in.
    Private Shared Function PrepareConfig() As String
        ' Keeps the current text, or Nothing when there is no file, so RestoreConfig can choose
        ' between writing the text back and deleting the file the test created.
        Dim Saved As String = If(File.Exists(CfgFile), File.ReadAllText(CfgFile), Nothing)
        Dim C As New ServerConfig
        ' A new file is created only when none exists; an existing file is then changed in place
        ' by the two save calls.
        If Not File.Exists(CfgFile) Then C.CreateConfigFile(Application.StartupPath)
        C.SaveInitial(Application.StartupPath, False)
        C.SaveDatabasePath(Application.StartupPath, "127.0.0.1")
        Return Saved
    End Function

    Private Shared Sub RestoreConfig(ByVal Saved As String)
        ' Nothing means the file did not exist before PrepareConfig, so the one created for the
        ' test is removed.
        If Saved Is Nothing Then File.Delete(CfgFile) Else File.WriteAllText(CfgFile, Saved)
    End Sub

    ''' <summary>
    ''' Runs a query, asserting that it succeeds, and returns the first column of the first row.
    ''' DBQuery fills Rows with one string per row whose columns are joined by "|", so a row
    ''' beginning "20301231|" gives "20301231". An empty result gives Nothing, so an assert can tell
    ''' a missing row from an empty value.
    ''' </summary>
    Private Shared Function Field(ByVal Query As String) As String
        Dim Rows As New ArrayList
        Assert.True(MSvr2.DBQuery(Query, Rows))
        Return If(Rows.Count = 0, Nothing, Split(CStr(Rows(0)), "|")(0).Trim)
    End Function

    ''' <summary>
    ''' Deletes every row the card-command test inserts, keyed by the 4600xx cards, the T46 readers,
    ''' the T46ACC group and staff T46S1. It runs before the inserts, so rows left by an earlier
    ''' failed run cannot clash, and again in Finally. DBCommand results are ignored because the
    ''' rows may not exist.
    ''' </summary>
    Private Shared Sub Cleanup()
        MSvr2.DBCommand("DELETE FROM Cards WHERE CardNo IN ('460001', '460002', '460003', '460004', '460005')")
        MSvr2.DBCommand("DELETE FROM CP_Card WHERE CardNo IN ('460001', '460002', '460003', '460004', '460005')")
        MSvr2.DBCommand("DELETE FROM Reader WHERE ReaderTag IN ('T46D1', 'T46P1')")
        MSvr2.DBCommand("DELETE FROM Accessibility WHERE AccTag = 'T46ACC'")
        MSvr2.DBCommand("DELETE FROM Personnel WHERE StaffNo = 'T46S1'")
    End Sub

    ''' <summary>
    ''' Drives the card-command job end to end. The timer picks up a command file, applies each line
    ''' to Cards, queues commands for the controllers and deletes the file. The settings dialog's
    ''' button then processes two files, one after the other.
    ''' </summary>
    <Fact>
    Public Sub CardCommandFileIsWrittenToCardsQueuedAndDeleted()
        Dim Saved = PrepareConfig()
        Dim Dir = Path.Combine(Path.GetTempPath(), "t46cc" & Process.GetCurrentProcess().Id)
        Directory.CreateDirectory(Dir)
        Dim f As fMSvr2 = Nothing
        Try
            f = New fMSvr2
            ' Reading Handle creates the window handle without showing the form, so the calls the
            ' timer and threads marshal to it have a target.
            Dim h = f.Handle
            MSvr2.DBSetPath("127.0.0.1")
            Assert.True(MSvr2.DBConnectionTest(), "SQL Server stand-in not reachable")
            Cleanup()
            ' The staff record, access group T46ACC and two readers give the cards something to
            ' reference. The group holds door T46D1 on unit 05, controller type 01, and door T46P1
            ' on unit 06, controller type 03.
            MSvr2.DBCommand("INSERT INTO Personnel (StaffNo, Name, DeptTag, PostTag, WorkSchd_Set) VALUES ('T46S1', 'T46 staff', '', '', '01')")
            MSvr2.DBCommand("INSERT INTO Accessibility (AccTag, DoorTag, SetNo, Description) VALUES ('T46ACC', 'T46D1', '01', 'T46')")
            MSvr2.DBCommand("INSERT INTO Reader (ReaderTag, UnitNo, ControllerType, PINOffset, LockReleaseTime, ATZ_LockRelease, Enable_ATZLR, ATZ_PIN, AntiPassback, InhibitAccess, CardDatabase, CardPIN, DoorSensor, FloorPlan) " &
                            "VALUES ('T46D1', '05', '01', '0', '05', '00', '0', '00', '0', '0', '0', '0', '0', '')")
            MSvr2.DBCommand("INSERT INTO Accessibility (AccTag, DoorTag, SetNo, Description) VALUES ('T46ACC', 'T46P1', '01', 'T46')")
            MSvr2.DBCommand("INSERT INTO Reader (ReaderTag, UnitNo, ControllerType, PINOffset, LockReleaseTime, ATZ_LockRelease, Enable_ATZLR, ATZ_PIN, AntiPassback, InhibitAccess, CardDatabase, CardPIN, DoorSensor, FloorPlan) " &
                            "VALUES ('T46P1', '06', '03', '0', '05', '00', '0', '00', '0', '0', '0', '0', '0', '')")
            Assert.True(MSvr2.DBCommand("INSERT INTO Cards VALUES ('460001', 'T46S1', '0001', '20240101', '20291231', 'T46ACC', '', 'USR', '', '1', 1, 0, '0', '0')"))
            Assert.True(MSvr2.DBCommand("INSERT INTO Cards VALUES ('460002', 'T46S1', '0002', '20240101', '20291231', 'T46ACC', '', 'USR', '', '0', 1, 0, '0', '0')"))
            ' Units 5 and 6 are made active so the job sends them commands. Unit 5 gets the unit
            ' number "05", and its queued commands are found below by that prefix.
            MSvr2.DeviceController(5).DoorActive = True
            MSvr2.DeviceController(5).DoorModel = "01"
            MSvr2.DeviceController(5).DoorUnitNo = "05"
            MSvr2.DeviceController(6).DoorActive = True      ' a car park unit: the CU keeps the card's stored skip-APB
            MSvr2.DeviceController(6).DoorModel = "03"

            ' The commands are written only after two seconds of ticks, so the test checks that a
            ' file seen empty at earlier ticks is still read once it fills.
            File.WriteAllText(Path.Combine(Dir, "cards.txt"), "")     ' still empty at the first ticks
            MSvr2.MSvrCfgParam.EnableCardCommand = True
            MSvr2.MSvrCfgParam.PathSaveCardCommand = Dir
            MSvr2.MSvrCfgParam.CardCommandFilename = "cards.txt"
            MSvr2.MSvrCfgParam.IntCardCommand = 1
            SyncLock MSvr2.CommandQ
                ' Cleared under its lock, since other threads use the same lock, so only commands
                ' this test produces remain to be checked.
                MSvr2.CommandQ.Clear()
            End SyncLock
            ' The test sets mProcActive itself and starts the private timer method by reflection
            ' with True, rather than starting the server from the window.
            MSvr2.mProcActive = True
            GetType(fMSvr2).GetMethod("ActiveCardCommandTimer", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {True})
            Pump(Function() False, 2)
            ' The six lines cover each command form: CU with and without a new expiry date, CM
            ' changing card 460002, and CA adding cards with a four-digit PIN, an empty PIN and a
            ' six-digit PIN.
            File.WriteAllLines(Path.Combine(Dir, "cards.txt"), {
                "CU|460001|20301231",
                "CU|460002",
                "CM|460002|T46S1|20301130|T46ACC||1",
                "CA|460003|T46S1|4321|20250101|20301031|T46ACC||USR|0",
                "CA|460004|T46S1||20250101|20301031|T46ACC||USR|0",
                "CA|460005|T46S1|123456|20250101|20301031|T46ACC||USR|0"})

            ' Waits up to 20 seconds for the job to delete the file, then pumps one more second so
            ' writes and queue additions made around the delete land before the asserts.
            Pump(Function() Not File.Exists(Path.Combine(Dir, "cards.txt")), 20)
            Pump(Function() False, 1)
            Assert.False(File.Exists(Path.Combine(Dir, "cards.txt")))
            Assert.Equal("20301231", Field("SELECT Expiry_Date FROM Cards WHERE CardNo = '460001'"))
            Assert.Equal("1", Field("SELECT SkipAPB FROM Cards WHERE CardNo = '460002'"))
            Assert.Equal("4321", Field("SELECT PIN FROM Cards WHERE CardNo = '460003'"))
            Assert.Equal("20250101", Field("SELECT Start_Date FROM Cards WHERE CardNo = '460003'"))
            Assert.Equal("0004", Field("SELECT PIN FROM Cards WHERE CardNo = '460004'"))     ' no PIN: the card's last four digits
            Assert.Equal("3456", Field("SELECT PIN FROM Cards WHERE CardNo = '460005'"))     ' a longer PIN keeps its last four
            Dim q As List(Of String)
            SyncLock MSvr2.CommandQ
                ' Copies the queue to strings and clears it under one lock, so the checks below
                ' cannot race with threads still adding.
                q = MSvr2.CommandQ.ToArray().Select(Function(o) CStr(o)).ToList()
                MSvr2.CommandQ.Clear()
            End SyncLock
            ' Each of the first three cards must appear in some command containing "05CCA".
            For Each Card In {"460001", "460002", "460003"}
                Assert.Contains(q, Function(c) c.Contains("05CCA") And c.Contains(Card))
            Next
            ' For card 460004 the command holds the card number followed directly by the derived
            ' PIN: 460004 then 0004.
            Assert.Contains(q, Function(c) c.Contains("05CCA4600040004"))
            ' A command containing CAE and 460001 must also be queued. The same text is looked for
            ' again after the dialog runs, once the queue has been emptied.
            Assert.Contains(q, Function(c) c.Contains("CAE46000103"))
            Assert.Equal("1", Field("SELECT SkipAPB FROM CP_Card WHERE CardNo = '460001'"))

            ' The settings dialog's button runs the same job: a file sent while the one before is
            ' processed waits for it, and each file is deleted once its own lines are done.
            Using New MsgBoxAnswerer(DialogResult.Yes)
                ' MsgBoxAnswerer answers Yes to the dialog's message boxes, so the button's work
                ' is not held up by a modal box.
                Dim d As New fMSvrSettings
                d.Show()
                File.WriteAllLines(Path.Combine(Dir, "a.txt"), {"CM|460001", "CU|460001|20311231"})
                File.WriteAllLines(Path.Combine(Dir, "b.txt"), {"CU|460002|20311130"})
                For Each Name In {"a.txt", "b.txt"}
                    ' The private method takes its path from the text box, so the box is set
                    ' before each call. Both files are handed over before the first is done, so
                    ' b.txt has to wait for a.txt.
                    d.txtEnCardCmd.Text = Path.Combine(Dir, Name)
                    GetType(fMSvrSettings).GetMethod("ProcessUpdateCardCommand", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(d, Nothing)
                Next
                ' Waits until both files are gone. The asserts then show that a.txt's CU on 460001
                ' took effect after its CM, and that b.txt's expiry date was applied.
                Pump(Function() Not File.Exists(Path.Combine(Dir, "a.txt")) And Not File.Exists(Path.Combine(Dir, "b.txt")), 20)
                d.Close()
            End Using
            Assert.False(File.Exists(Path.Combine(Dir, "a.txt")))
            Assert.Equal("20311231", Field("SELECT Expiry_Date FROM Cards WHERE CardNo = '460001'"))
            Assert.Equal("20311130", Field("SELECT Expiry_Date FROM Cards WHERE CardNo = '460002'"))
            SyncLock MSvr2.CommandQ
                ' The queue was emptied before this part, so this command can only come from
                ' processing a.txt.
                Assert.Contains(MSvr2.CommandQ.ToArray(), Function(c) CStr(c).Contains("CAE46000103"))
            End SyncLock
        Finally
            ' MSvr2 fields outlive the test, so the job flag, the process flag and the active
            ' units are reset for the tests that follow.
            MSvr2.mProcActive = False
            MSvr2.MSvrCfgParam.EnableCardCommand = False
            MSvr2.DeviceController(5).DoorActive = False
            MSvr2.DeviceController(6).DoorActive = False
            Cleanup()
            If f IsNot Nothing Then f.Dispose()
            ' Deleted recursively, which also removes any command file left behind if the job did
            ' not finish.
            Directory.Delete(Dir, True)
            RestoreConfig(Saved)
        End Try
    End Sub

    ''' <summary>
    ''' Edits three settings, saves, then checks the file through a fresh ServerConfig and through a
    ''' second dialog that loads it.
    ''' </summary>
    <Fact>
    Public Sub SettingsDialogSavesAndReloadsTheConfigFile()
        Dim Saved = PrepareConfig()
        Try
            Using mb As New MsgBoxAnswerer(DialogResult.Yes)
                Dim d As New fMSvrSettings
                d.Show()
                Application.DoEvents()
                d.txtBus1_SndTime.Text = "73"
                d.cboDBLoc.Text = "127.0.0.7"
                ' The timeout is typed in steps: first cleared, then "2", "20" and "200". None of
                ' these steps may raise a message box; the only boxes allowed are the save
                ' prompts.
                For Each Typed In {"", "2", "20", "200", "2000"}     ' the old read timeout cleared, the new one typed
                    d.txtBus1_ReadTO.Text = Typed
                Next
                d.btnSave.PerformClick()
                ' After the Yes answer, saving may either close or hide the dialog, so either one
                ' ends the wait.
                Pump(Function() d.IsDisposed Or Not d.Visible, 5)
                Assert.Contains(mb.Texts, Function(t) t.StartsWith("Save changes"))
                Assert.All(mb.Texts, Sub(t) Assert.StartsWith("Save", t))        ' no warning while typing
            End Using
            Dim P As New ServerConfig.SvrParam
            ' A new ServerConfig reads from disk, so the values cannot come from the dialog's
            ' memory.
            Assert.True(New ServerConfig().LoadConfigSettings(Application.StartupPath, P))
            Assert.Equal("127.0.0.7", P.DatabasePath)
            Assert.Equal(73, CInt(P.Bus1SendTime))
            Assert.Equal(2000, CInt(P.Bus1ReadTimeout))
            Dim d2 As New fMSvrSettings
            d2.Show()
            Application.DoEvents()
            Assert.Equal("73", d2.txtBus1_SndTime.Text)
            Assert.Equal("127.0.0.7", d2.cboDBLoc.Text)
            d2.Close()
        Finally
            RestoreConfig(Saved)
        End Try
    End Sub

    <Fact>
    Public Sub SettingsDialogTestLogsInAsTheServerDoes()
        Dim Saved = PrepareConfig()
        Try
            Using mb As New MsgBoxAnswerer()
                Dim d As New fMSvrSettings
                d.Show()
                Application.DoEvents()
                Assert.False(d.pnlDBSearching.Visible)
                For Each Host In {"127.0.0.1", "127.0.0.53"}   ' the SQL stand-in, then nothing listening
                    d.cboDBLoc.Text = Host
                    d.btnTestDB.PerformClick()
                Next
                d.Close()
                ' Exactly two boxes means one per click, and none when the dialog closes.
                Assert.Equal(2, mb.Texts.Count)
                Assert.StartsWith("Database connection is successful", mb.Texts(0))
                Assert.StartsWith("Database connection cannot be established", mb.Texts(1))
            End Using
        Finally
            RestoreConfig(Saved)
        End Try
    End Sub

    ''' <summary>
    ''' The viewer gets 301 lines from another thread and must keep only the newest 300. The first
    ''' line is dropped and PT301 ends up last, at index 299.
    ''' </summary>
    <Fact>
    Public Sub TraceViewerShowsTheLast300Frames()
        Dim v As New fTranViewer
        Try
            v.Show()
            Dim t As New Threading.Thread(Sub()
                                              For i As Integer = 1 To 301
                                                  v.DisplayTrans("<BUS 1 Sending TCP> : $011PT" & i)
                                              Next
                                          End Sub)
            t.Start()
            ' Join only shows that every DisplayTrans call has returned. The list may still be
            ' updated through queued messages, so Pump waits for both the count and the last item.
            t.Join()
            Pump(Function() v.lstDbgMsg.Items.Count >= 300 AndAlso CStr(v.lstDbgMsg.Items(v.lstDbgMsg.Items.Count - 1)).EndsWith("PT301"), 10)
            Assert.Equal(300, v.lstDbgMsg.Items.Count)
            Assert.EndsWith("PT301", CStr(v.lstDbgMsg.Items(299)))
        Finally
            v.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub TraceViewerTakesLinesWhileTheServerPolls()
        ' A scroll of the viewer's list waits for its own X event (NoExpose). The server polls three doors of the
        ' controller stand-in, so its bus threads and the viewer's own thread run beside the window's thread; one
        ' that reads the X connection can take that event, and the window's thread then waits for good.
        Dim sim As New ControllerSim.Simulator()
        ' The address matches the terminal server row the window's thread inserts, and units 1 to
        ' 3 match readers T63D01 to T63D03.
        sim.Add("127.0.0.63=1:01,2:01,3:01")
        sim.Start()
        Dim Saved As String = Nothing, added As Integer, listed As Boolean, swiped As String = Nothing
        ' All window work runs on a separate background thread. If that thread blocks, the test
        ' thread still times out, reports the line reached through added, and cleans up.
        Dim ui As New Threading.Thread(Sub()
                                           Dim f = ServerFeaturesTests.NewServerWindow(Saved)
                                           MSvr2.DBCommand("INSERT INTO TerminalServer (TermSvrTag, IPAddr, Description) VALUES ('T63TS', '127.0.0.63', '')")
                                           For Each Unit In {"01", "02", "03"}
                                               ServerTerminalServerTests.AddReader("T63D" & Unit, Unit, "T63TS")
                                           Next
                                           f.Show()        ' its Shown starts the server
                                           Pump(Function() f.txtCommStat.Text = "Active", 20)
                                           ' fTrView is a private field, so it is read by
                                           ' reflection to get the viewer the window itself owns.
                                           Dim v = CType(GetType(fMSvr2).GetField("fTrView", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f), fTranViewer)
                                           v.Show(f)
                                           ' added is shared with the test thread, so after a hang
                                           ' its value shows how far the flood got. DoEvents after
                                           ' each line lets the list update while the bus threads
                                           ' poll.
                                           For added = 1 To 1000
                                               v.DisplayTrans("<T63> line " & added)
                                               Application.DoEvents()
                                           Next
                                           listed = v.lstDbgMsg.Items.Contains("<T63> line 1000")
                                           ' After the flood, a swipe on unit 2 must still be
                                           ' recorded against T63D02, which shows that polling
                                           ' kept working.
                                           sim.Inject("swipe 127.0.0.63 2 463001")
                                           Pump(Function() Field("SELECT COUNT(*) FROM TransRecord WHERE TransData = '463001'") = "1", 20)
                                           swiped = Field("SELECT DevTag FROM TransRecord WHERE TransData = '463001'")
                                           f.btnStop.PerformClick()
                                           ServerFeaturesTests.CloseServerWindow(f, Saved)
                                       End Sub) With {.IsBackground = True}
        Dim ended As Boolean
        Try
            ' Windows Forms needs a single-threaded apartment on the thread that owns the window.
            ui.SetApartmentState(Threading.ApartmentState.STA)
            ui.Start()
            ' Join returns False when the window's thread has not finished within 90 seconds.
            ended = ui.Join(TimeSpan.FromSeconds(90))
            Assert.True(ended, "the window's thread stopped at line " & added & " of 1000")
            Assert.True(listed)
            Assert.Equal("T63D02", swiped)
        Finally
            ' When the thread did not end, its btnStop click never ran, so mProcActive is cleared
            ' here instead.
            If Not ended Then MSvr2.mProcActive = False
            sim.Stop()
            MSvr2.DBCommand("DELETE FROM TransRecord WHERE TransData = '463001'")
            MSvr2.DBCommand("DELETE FROM Reader WHERE ReaderTag IN ('T63D01', 'T63D02', 'T63D03')")
            MSvr2.DBCommand("DELETE FROM TerminalServer WHERE TermSvrTag = 'T63TS'")
            MSvr2.InitDevices()
        End Try
    End Sub

    <Fact>
    Public Sub InterfaceProgramDeletesACardOnPort18644()
        ' The interface program's CD line takes the card out of Cards and off both doors of the controller
        ' stand-in, after a line with too few fields; the server sends the text back, drops the link and
        ' listens again.
        Dim sim As New ControllerSim.Simulator()
        ' Both units start out holding card 467001, so its removal from each can be watched.
        Dim Units = sim.Add("127.0.0.67=1:01,2:01").Units
        For Each u In Units.Values
            u.Cards("467001") = "467001"
        Next
        sim.Start()
        Dim Saved As String = Nothing
        Dim f As fMSvr2 = Nothing
        Try
            f = ServerFeaturesTests.NewServerWindow(Saved)
            MSvr2.DBCommand("INSERT INTO TerminalServer (TermSvrTag, IPAddr, Description) VALUES ('T67TS', '127.0.0.67', '')")
            ServerTerminalServerTests.AddReader("T67D01", "01", "T67TS")
            ServerTerminalServerTests.AddReader("T67D02", "02", "T67TS")
            Assert.True(MSvr2.DBCommand("INSERT INTO Cards VALUES ('467001', '', '7001', '20240101', '20291231', '', '', 'USR', '', '0', 1, 0, '0', '0')"))
            f.Show()        ' its Shown starts the server
            Pump(Function() f.txtCommStat.Text = "Active", 20)

            Dim Reply(99) As Byte, Got As Integer
            Using c As New Net.Sockets.TcpClient("127.0.0.1", 18644)
                ' The first line, "CD", has too few fields; the second deletes the card. Both go
                ' in one write, each ended by a carriage return.
                Dim Line = Text.Encoding.ASCII.GetBytes("CD" & vbCr & "CD|467001" & vbCr)
                c.GetStream().Write(Line, 0, Line.Length)
                Pump(Function() c.Available > 0, 20)
                ' One read of up to 100 bytes once data is waiting; the assert expects both lines
                ' echoed back in that read.
                If c.Available > 0 Then Got = c.GetStream().Read(Reply, 0, 100)
            End Using
            Assert.Equal("CD" & vbCr & "CD|467001" & vbCr, Text.Encoding.ASCII.GetString(Reply, 0, Got))
            Assert.Equal("0", Field("SELECT COUNT(*) FROM Cards WHERE CardNo = '467001'"))
            ' The Cards row is gone at once, but the units are updated later, so this waits up to
            ' 30 seconds.
            Pump(Function() Units.Values.All(Function(u) Not u.Cards.ContainsKey("467001")), 30)
            Assert.All(Units.Values, Sub(u) Assert.DoesNotContain("467001", u.Cards.Keys))
            ' The interface entry leaves the list when the server drops the link. The new
            ' connection that follows must succeed, showing the port is listening again.
            Pump(Function() Not f.lstConnCli.Items.Contains("<127.0.0.1>  <Interface>"), 10)
            Assert.DoesNotContain("<127.0.0.1>  <Interface>", f.lstConnCli.Items.Cast(Of String))
            Using c2 As New Net.Sockets.TcpClient("127.0.0.1", 18644)
                Assert.True(c2.Connected)
            End Using
        Finally
            If f IsNot Nothing Then f.btnStop.PerformClick()
            sim.Stop()
            MSvr2.DBCommand("DELETE FROM Cards WHERE CardNo = '467001'")
            MSvr2.DBCommand("DELETE FROM Reader WHERE ReaderTag IN ('T67D01', 'T67D02')")
            MSvr2.DBCommand("DELETE FROM TerminalServer WHERE TermSvrTag = 'T67TS'")
            MSvr2.InitDevices()
            ServerFeaturesTests.CloseServerWindow(f, Saved)
        End Try
    End Sub

    <Fact>
    Public Sub ClientLineInTwoReadsIsQueuedWholeAndAFifthClientIsToldTheServerIsFull()
        ' A client's line reaches port 18444 in two pieces and is queued once, whole. With four
        ' clients connected, a fifth gets the server-full text.
        Dim Saved As String = Nothing
        Dim f As fMSvr2 = Nothing
        Dim Clients As New List(Of Net.Sockets.TcpClient)
        Try
            f = ServerFeaturesTests.NewServerWindow(Saved)
            ' Unit 5 is active while the test runs; the client line below addresses 05.
            MSvr2.DeviceController(5).DoorActive = True
            SyncLock MSvr2.CommandQ
                MSvr2.CommandQ.Clear()
            End SyncLock
            ' The client listener is started directly through its private method.
            GetType(fMSvr2).GetMethod("StartSckListener", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, Nothing)
            For n As Integer = 1 To 4
                Clients.Add(New Net.Sockets.TcpClient("127.0.0.1", 18444))
                ' Waits after each connect until the list shows that many clients, so the fifth
                ' connects only after four are registered.
                Pump(Function() f.lstConnCli.Items.Count = Clients.Count, 10)
            Next
            ' The two parts are sent a second apart so they arrive in separate reads. The queue
            ' must then hold the single entry "3,05CPR", without the carriage return.
            For Each Part In {"3,05CP", "R" & vbCr}
                Clients(0).GetStream().Write(Text.Encoding.ASCII.GetBytes(Part), 0, Part.Length)
                Pump(Function() False, 1)
            Next
            SyncLock MSvr2.CommandQ
                Assert.Equal({"3,05CPR"}, MSvr2.CommandQ.ToArray().Select(Function(o) CStr(o)))
                MSvr2.CommandQ.Clear()
            End SyncLock
            Dim Fifth As New Net.Sockets.TcpClient("127.0.0.1", 18444)
            Clients.Add(Fifth)
            Pump(Function() Fifth.Available > 0, 10)
            Dim Reply(199) As Byte
            ' Reads only when data is waiting; otherwise Got stays 0 and the assert fails on an
            ' empty string instead of blocking.
            Dim Got = If(Fifth.Available > 0, Fifth.GetStream().Read(Reply, 0, 200), 0)
            Assert.StartsWith("The maximum number of client connection", Text.Encoding.ASCII.GetString(Reply, 0, Got))
        Finally
            MSvr2.DeviceController(5).DoorActive = False
            Clients.ForEach(Sub(c) c.Close())
            ServerFeaturesTests.CloseServerWindow(f, Saved)
        End Try
    End Sub

End Class
