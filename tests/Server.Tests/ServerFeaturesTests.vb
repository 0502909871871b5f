Imports System.Reflection
Imports System.Windows.Forms
Imports LorviLia

' Further jobs of the server (046): the transaction file while the database is down, the
' attendance export, auto date, skip-APB cards, card format and the device interface. Rows carry
' the tags T46F*/card numbers 4613xx; logical units 13-15 are this class's own.
Public Class ServerFeaturesTests

    ''' <summary>
    ''' Looks up a non-public static method of MProcesses, found through MSvr2's assembly. If the
    ''' method is renamed, GetMethod yields Nothing and Swipe fails on Invoke.
    ''' </summary>
    Private Shared ReadOnly ProcTrans As MethodInfo =
        GetType(MSvr2).Assembly.GetType("LorviLia.MProcesses").GetMethod("ProcessTransactionData", BindingFlags.NonPublic Or BindingFlags.Static)

    ' A poll transaction as ProcessDeviceData hands it on: unit, model, -, second, yyMMdd, HHmm, card, code.
    Private Shared Sub Swipe(ByVal Card As String, ByVal Code As String)
        ' The fixed arguments are unit 13, model 01, second 07, date 261214 and time 1045. They
        ' reappear as "20261214,1045,…,07" in data.csv and as "20261214,104507" in the attendance
        ' file.
        ProcTrans.Invoke(Nothing, New Object() {"13", "01", "00", "07", "261214", "1045", Card, Code})
    End Sub

    Private Shared Sub UseDb()
        MSvr2.DBSetPath("127.0.0.1")
        ' Every test that touches the database starts here, so an unreachable server fails with
        ' this message before anything else.
        Assert.True(MSvr2.DBConnectionTest(), "SQL Server stand-in not reachable")
    End Sub

    ''' <summary>
    ''' Returns the trimmed first "|"-separated field of the first row, or Nothing when there are no
    ''' rows; for example, a COUNT(*) query gives "2". A failing query fails the assertion.
    ''' </summary>
    Private Shared Function Field(ByVal Query As String) As String
        Dim Rows As New ArrayList
        Assert.True(MSvr2.DBQuery(Query, Rows))
        Return If(Rows.Count = 0, Nothing, Split(CStr(Rows(0)), "|")(0).Trim)
    End Function

    ''' <summary>
    ''' Copying and clearing happen under the same lock on CommandQ, so a command queued by another
    ''' thread cannot slip between ToArray and Clear. Tests call this once to discard older
    ''' commands, then again to read only the new ones.
    ''' </summary>
    Private Shared Function TakeQueue() As List(Of String)
        SyncLock MSvr2.CommandQ
            Dim L = MSvr2.CommandQ.ToArray().Select(Function(o) CStr(o)).ToList()
            MSvr2.CommandQ.Clear()
            Return L
        End SyncLock
    End Function

    ''' <summary>
    ''' Pumps messages every 50 ms until the condition holds or Seconds pass. It does not fail on
    ''' timeout; the assertions that follow do.
    ''' </summary>
    Private Shared Sub Pump(ByVal Until As Func(Of Boolean), ByVal Seconds As Integer)
        Dim T = Now.AddSeconds(Seconds)
        While Not Until() And Now < T
            Application.DoEvents()
            Threading.Thread.Sleep(50)
        End While
    End Sub

    ''' <summary>
    ''' Unit 13 gets "13" as its unit number and "T46F13" as its tag while active. Calling it with
    ''' Nothing and False in the Finally blocks clears the slot again.
    ''' </summary>
    Private Shared Sub SetUnit(ByVal n As Integer, ByVal Model As String, ByVal Active As Boolean)
        MSvr2.DeviceController(n).DoorActive = Active
        MSvr2.DeviceController(n).DoorModel = Model
        MSvr2.DeviceController(n).DoorUnitNo = n.ToString("00")
        MSvr2.DeviceController(n).DoorTag = If(Active, "T46F" & n, Nothing)
    End Sub

    Private Shared Sub DeleteTrans(ByVal ParamArray Cards() As String)
        ' For example, "461301" and "461302" become ('461301', '461302'), and both tables are
        ' cleared of those card numbers.
        Dim L = "('" & String.Join("', '", Cards) & "')"
        MSvr2.DBCommand("DELETE FROM TransRecord WHERE TransData IN " & L)
        MSvr2.DBCommand("DELETE FROM Cards_Unregistered WHERE CardNo IN " & L)
    End Sub

    ' The server window as the tests of ServerJobsTests make it (config beside the test host).
    Friend Shared Function NewServerWindow(ByRef SavedCfg As String) As fMSvr2
        ' The config file sits beside the test host. Its earlier content is handed back through
        ' SavedCfg (Nothing when there was none), so CloseServerWindow can put it back or delete
        ' it.
        Dim CfgFile = Path.Combine(Application.StartupPath, "MServerConfig.xml")
        SavedCfg = If(File.Exists(CfgFile), File.ReadAllText(CfgFile), Nothing)
        Dim C As New ServerConfig
        If Not File.Exists(CfgFile) Then C.CreateConfigFile(Application.StartupPath)
        C.SaveInitial(Application.StartupPath, False)
        C.SaveDatabasePath(Application.StartupPath, "127.0.0.1")
        Dim f As New fMSvr2
        ' Reading Handle creates the window without showing it.
        Dim h = f.Handle
        UseDb()
        Return f
    End Function

    Friend Shared Sub CloseServerWindow(ByVal f As fMSvr2, ByVal SavedCfg As String)
        If f IsNot Nothing Then f.Dispose()
        Dim CfgFile = Path.Combine(Application.StartupPath, "MServerConfig.xml")
        ' Restores the config state found by NewServerWindow: the file is deleted if none existed
        ' before, otherwise rewritten with its old text.
        If SavedCfg Is Nothing Then File.Delete(CfgFile) Else File.WriteAllText(CfgFile, SavedCfg)
    End Sub

    <Fact>
    Public Sub TransactionsGoToDataCsvWhileTheDatabaseIsDownAndAreReplayedAfter()
        Dim DataDir = Path.Combine(Application.StartupPath, "Data")
        Dim Csv = Path.Combine(DataDir, "data.csv")
        Dim OldDir = Path.Combine(DataDir, "Old")
        ' The files already in Old, the Data folder's existence and data.csv's old text are all
        ' recorded, so the Finally block can undo only what this test adds.
        Dim OldBefore = If(Directory.Exists(OldDir), Directory.GetFiles(OldDir), New String() {})
        Dim HadDataDir = Directory.Exists(DataDir)
        Dim SavedCsv As String = If(File.Exists(Csv), File.ReadAllText(Csv), Nothing)
        ' data.csv still holds a record of an earlier outage when the database goes down again.
        Dim Stored = "20261213,0900,01,T46F13,01,461306,0,Unknown,05"
        UseDb()
        SetUnit(13, "01", True)
        Try
            Directory.CreateDirectory(DataDir)
            File.WriteAllText(Csv, Stored & vbCrLf)
            MSvr2.bGlobalAPB = False
            ' The part after the comma is a port in SQL Server's host,port form.
            MSvr2.DBSetPath("127.0.0.1,1")             ' nothing listens there
            Swipe("461301", "01")
            Swipe("461302", "02")
            Dim Lines As String()
            ' The file is opened with FileShare.ReadWrite, so it can be read even while the server
            ' still has it open.
            Using s As New FileStream(Csv, FileMode.Open, FileAccess.Read, FileShare.ReadWrite), r As New StreamReader(s)
                Lines = r.ReadToEnd().Split({vbCrLf}, StringSplitOptions.RemoveEmptyEntries)
            End Using
            ' Worked example: Swipe("461301", "01") at unit 13 gives the date 261214 widened to
            ' 20261214, the time 1045, the tag T46F13 from SetUnit, then the code 01 and the card,
            ' and the second 07 at the end.
            Assert.Equal({Stored, "20261214,1045,01,T46F13,01,461301,0,Unknown,07", "20261214,1045,01,T46F13,02,461302,0,Unknown,07"}, Lines)

            MSvr2.DBSetPath("127.0.0.1")                ' back: the next swipe replays the file
            Swipe("461303", "01")
            ' The replay may still be running when Swipe returns, so Pump waits up to 15 s for the
            ' file to disappear and both replayed rows to arrive.
            Pump(Function() Not File.Exists(Csv) AndAlso Field("SELECT COUNT(*) FROM TransRecord WHERE TransData IN ('461301', '461302')") = "2", 15)
            Assert.False(File.Exists(Csv))
            Assert.Equal("2", Field("SELECT COUNT(*) FROM TransRecord WHERE TransData IN ('461301', '461302') AND DevTag = 'T46F13' AND TransTSecond = '07'"))
            Assert.Equal("1", Field("SELECT COUNT(*) FROM TransRecord WHERE TransData = '461303'"))
            ' The replayed file ends up in Old as exactly one new file.
            Assert.Equal(OldBefore.Length + 1, Directory.GetFiles(OldDir).Length)
        Finally
            MSvr2.DBSetPath("127.0.0.1")
            ' Waits for a restore still in progress before the test rows are deleted.
            Pump(Function() Not MProcesses.bPerformRestoreTransFromFile, 5)
            DeleteTrans("461301", "461302", "461303", "461306")
            If Directory.Exists(OldDir) Then
                For Each f In Directory.GetFiles(OldDir).Except(OldBefore)
                    File.Delete(f)
                Next
            End If
            If SavedCsv IsNot Nothing Then File.WriteAllText(Csv, SavedCsv)
            If Not HadDataDir AndAlso Directory.Exists(DataDir) Then Directory.Delete(DataDir, True)
            SetUnit(13, Nothing, False)
        End Try
    End Sub

    <Fact>
    Public Sub RepliesWithAnUnreadableUnitAreCountedAsCorruptedData()
        ' Three such replies are counted; the fourth goes to the clients as "XX" of the polled unit.
        MSvr2.CurrentSendingDevice(1) = 13
        MSvr2.CorruptedDataReceived(1, 13) = 0
        SyncLock MSvr2.ClientDataBuffer
            MSvr2.ClientDataBuffer.Clear()
        End SyncLock
        Try
            For k As Integer = 1 To 4
                ' The same reply is fed four times.
                MProcesses.ProcessDeviceData("1,$AB2PT0000000000000000000000", 1, "")
            Next
            SyncLock MSvr2.ClientDataBuffer
                ' Only the first nine characters are compared, and exactly one client message must
                ' have been produced.
                Assert.Equal({"0D00DRXXX"}, MSvr2.ClientDataBuffer.ToArray().Select(Function(o) Left(CStr(o), 9)))
                MSvr2.ClientDataBuffer.Clear()
            End SyncLock
        Finally
            MProcesses.SendingCommand(1) = False
            MProcesses.ReplyFromDevice(1) = False
            MProcesses.MovePntCmd(1, 13) = False
        End Try
    End Sub

    <Fact>
    Public Sub LiftCardOfFourteenCharactersIsSentWhileTheFirmwareVersionIsUnknown()
        ' As for 16 characters, the card goes out as the expiry-capable add with a 6-character facility.
        Dim m = GetType(MSvr2).Assembly.GetType("LorviLia.MProcesses").GetMethod("GetDeviceCommand", BindingFlags.NonPublic Or BindingFlags.Static)
        SetUnit(15, "04", True)
        Try
            ' An empty version string is the unknown-firmware case this test is named for.
            MSvr2.LACDeviceVersion(1, 15) = ""
            ' Only the start of the command is compared, so anything after that prefix is not
            ' checked.
            Assert.StartsWith("$151AX461315" & "261201" & "0102", CStr(m.Invoke(Nothing, {1, "0FCCA461315" & "2612" & "0102"})))
        Finally
            SetUnit(15, Nothing, False)
        End Try
    End Sub

    <Fact>
    Public Sub AttendanceSwipesAreExportedToTheDayFile()
        ' The process id keeps the folder distinct between concurrent runs.
        Dim Dir = Path.Combine(Path.GetTempPath(), "t46attd" & Process.GetCurrentProcess().Id)
        UseDb()
        SetUnit(13, "01", True)
        Try
            MSvr2.bGlobalAPB = False
            MSvr2.MSvrCfgParam.ExportAttdTransaction = True
            MSvr2.MSvrCfgParam.PathSaveExportAttdTransFile = Dir
            Swipe("461304", "01")
            Swipe("461305", "03")       ' not an attendance code
            ' The file name uses today's date, not the swipe's own date. The line inside uses the
            ' swipe's date and time with the second appended, giving "20261214,104507".
            Dim DayFile = Path.Combine(Dir, Today.ToString("yyyyMMdd") & "_AttdTrans.csv")
            Assert.Equal({"20261214,104507,461304,13,01"}, File.ReadAllLines(DayFile))
            ' Both swipes are still recorded in TransRecord; only the export skips code 03.
            Assert.Equal("2", Field("SELECT COUNT(*) FROM TransRecord WHERE TransData IN ('461304', '461305')"))
        Finally
            MSvr2.MSvrCfgParam.ExportAttdTransaction = False
            DeleteTrans("461304", "461305")
            If Directory.Exists(Dir) Then Directory.Delete(Dir, True)
            SetUnit(13, Nothing, False)
        End Try
    End Sub

    <Fact>
    Public Sub AutoDateIsReloadedByXCCRDTAndSentOnceDurationHasPassed()
        Dim Saved As String = Nothing, f As fMSvr2 = Nothing
        Dim Rows As New ArrayList
        Try
            f = NewServerWindow(Saved)
            ' The current settings are read first, so the Finally block can write them back.
            Assert.True(MSvr2.DBQuery("SELECT AutoUpdateEnable, Duration, LastUpdate FROM UpdateDateTime", Rows))
            ' A last update five days ago with a duration of 3 makes the auto date due.
            Assert.True(MSvr2.DBCommand("UPDATE UpdateDateTime SET AutoUpdateEnable = '1', Duration = '3', LastUpdate = '" & Today.AddDays(-5).ToString("yyyyMMdd") & "'"))
            SetUnit(14, "01", True)
            ' The timer is switched off first, so finding it enabled afterwards shows that XCCRDT
            ' turned it on.
            f.tmrUpdateDateTime.Enabled = False
            f.QueueClientCommand("1,XCCRDT")
            Assert.True(f.tmrUpdateDateTime.Enabled)
            TakeQueue()
            MSvr2.PerformAutoUpdateDate()
            Assert.Contains(TakeQueue(), Function(c) c.StartsWith("1,0ETDT"))
            ' LastUpdate moves to today, which is why the second call below is not due.
            Assert.Equal(Today.ToString("yyyyMMdd"), Field("SELECT LastUpdate FROM UpdateDateTime"))
            MSvr2.PerformAutoUpdateDate()           ' the next midnight tick: not yet due
            Assert.DoesNotContain(TakeQueue(), Function(c) c.StartsWith("1,0ETDT"))
        Finally
            ' Restores the saved settings only when they were read, so a failure before the read
            ' leaves the table untouched.
            If Rows.Count > 0 Then
                Dim v = Split(CStr(Rows(0)), "|")
                MSvr2.DBCommand("UPDATE UpdateDateTime SET AutoUpdateEnable = '" & v(0).Trim & "', Duration = '" & v(1).Trim & "', LastUpdate = '" & v(2).Trim & "'")
            End If
            SetUnit(14, Nothing, False)
            CloseServerWindow(f, Saved)
        End Try
    End Sub

    <Fact>
    Public Sub XCCRGPReloadsGlobalAPBAndSetsSkipAPBCardsOnItsDoors()
        Dim Saved As String = Nothing, f As fMSvr2 = Nothing
        Dim OldGAPB As String = Nothing
        Try
            f = NewServerWindow(Saved)
            ' The old GlobalAPB value is kept so the Finally block can restore it.
            OldGAPB = Field("SELECT GlobalAPB FROM SystemInformation")
            Assert.True(MSvr2.DBCommand("INSERT INTO AntiPassback (AntiPassbackTag, Door01, Door02, Door03, Door04, Door05, Door06, Door07, Door08, InType01, InType02, OutType01, OutType02) " &
                                        "VALUES ('T46FAPB', '13', '14', '', '', '', '', '', '', '01', '01', '02', '02')"))
            ' The VALUES list is positional, so it depends on the column order of Cards.
            Assert.True(MSvr2.DBCommand("INSERT INTO Cards VALUES ('461311', '', '', '20240101', '20301231', '', '', '', '', '1', 1, 0, '0', '0')"))
            MSvr2.DBCommand("UPDATE SystemInformation SET GlobalAPB = '1'")
            ' The card format is fixed so the expected command text below does not depend on the
            ' stored setting.
            MSvr2.CardFormat = "0"
            TakeQueue()
            f.QueueClientCommand("1,XCCRGP")
            Assert.True(MSvr2.bGlobalAPB)
            Dim q = TakeQueue().Where(Function(c) c.Contains("CAE461311")).ToList()
            ' Exactly these two commands, in this order, mention the card; other queued commands
            ' are filtered out.
            Assert.Equal({"1,0DCAE46131103" & MSvr2.SystemUser, "1,0ECAE46131103" & MSvr2.SystemUser}, q)
            ' A swipe of the skip card at door 13 changes nothing on door 14.
            MSvr2.ProcessGlobalAPB("461311", "13", "01", "01")
            Assert.Empty(TakeQueue())
        Finally
            MSvr2.bGlobalAPB = False
            ' Clearing the list keeps this test's group out of later global APB checks.
            MSvr2.GlobalAPBList = Nothing
            MSvr2.DBCommand("DELETE FROM AntiPassback WHERE AntiPassbackTag = 'T46FAPB'")
            MSvr2.DBCommand("DELETE FROM Cards WHERE CardNo = '461311'")
            If OldGAPB IsNot Nothing Then MSvr2.DBCommand("UPDATE SystemInformation SET GlobalAPB = '" & OldGAPB & "'")
            CloseServerWindow(f, Saved)
        End Try
    End Sub

    <Fact>
    Public Sub XCCRCFSendsTheCardFormatToCarParkAndLiftUnits()
        Dim Saved As String = Nothing, f As fMSvr2 = Nothing
        Try
            f = NewServerWindow(Saved)
            SetUnit(13, "01", True)
            SetUnit(14, "03", True)
            SetUnit(15, "04", True)
            Dim Fmt = MSvr2.GetCardNumberFormat()
            TakeQueue()
            f.QueueClientCommand("1,XCCRCF")
            Assert.Equal(Fmt, MSvr2.CardFormat)
            ' The expected data depends on the format read from the database; either value must
            ' appear for both the 0E and the 0F command.
            Dim Data = If(Fmt = "1", "26012401", "26091601")
            Dim q = TakeQueue()
            Assert.Contains("1,0ECFT" & Data, q)
            Assert.Contains("1,0FCFT" & Data, q)
            ' Unit 13 (model 01) is active, yet no 0D command may be queued.
            Assert.DoesNotContain(q, Function(c) c.StartsWith("1,0D"))
        Finally
            SetUnit(13, Nothing, False)
            SetUnit(14, Nothing, False)
            SetUnit(15, Nothing, False)
            CloseServerWindow(f, Saved)
        End Try
    End Sub

    <Fact>
    Public Sub VisitorLinkDataIsQueuedAsClientCommandsWithoutAReply()
        Dim Saved As String = Nothing, f As fMSvr2 = Nothing
        Try
            f = NewServerWindow(Saved)
            SetUnit(13, "01", True)
            TakeQueue()
            ' ProcessVMSData is a private instance method, so it is called through reflection on
            ' this window.
            Dim m = GetType(fMSvr2).GetMethod("ProcessVMSData", BindingFlags.NonPublic Or BindingFlags.Instance)
            ' Two commands arrive separated by vbCr, and the empty return value shows that no
            ' reply goes back.
            Dim Reply = CStr(m.Invoke(f, {"3,0DCPR" & MSvr2.SystemUser & vbCr & "3,0ECPR" & vbCr}))
            Assert.Equal("", Reply)
            Assert.Equal({"3,0DCPR" & MSvr2.SystemUser}, TakeQueue())   ' unit 14 is not active
        Finally
            SetUnit(13, Nothing, False)
            CloseServerWindow(f, Saved)
        End Try
    End Sub

    <Fact>
    Public Sub FloorReleaseIsSavedAndSentToTheLiftUnit()
        UseDb()
        Dim m = GetType(MSvr2).GetMethod("PerformDeviceInterfaceProcessing", BindingFlags.NonPublic Or BindingFlags.Static)
        Try
            Assert.True(MSvr2.DBCommand("INSERT INTO Reader (ReaderTag, UnitNo, ControllerType, PINOffset, LockReleaseTime, ATZ_LockRelease, Enable_ATZLR, ATZ_PIN, AntiPassback, InhibitAccess, CardDatabase, CardPIN, DoorSensor, FloorPlan) " &
                                        "VALUES ('T46FLIFT', '15', '04', '0', '05', '00', '0', '00', '0', '0', '0', '0', '0', '')"))
            TakeQueue()
            m.Invoke(Nothing, {"FR", "0110", "15"})
            Assert.Equal("1001", Field("SELECT Floor01 FROM FloorRelease WHERE ReaderTag = 'T46FLIFT'"))
            ' The saved value "1001" is padded to 64 characters with zeros, that is 1001 followed
            ' by 60 zeros, before the system user is appended.
            Assert.Equal({"1,0FSUI" & "1001".PadRight(64, "0"c) & MSvr2.SystemUser}, TakeQueue())
            m.Invoke(Nothing, {"FR", "1", "15"})        ' the second time the row is updated
            Assert.Equal("0", Field("SELECT Floor01 FROM FloorRelease WHERE ReaderTag = 'T46FLIFT'"))
            ' The count of 1 shows that the second call updated the existing row instead of adding
            ' one.
            Assert.Equal("1", Field("SELECT COUNT(*) FROM FloorRelease WHERE ReaderTag = 'T46FLIFT'"))
            TakeQueue()
            m.Invoke(Nothing, {"FR", "0110", "16"})     ' no reader has unit 16: nothing is saved or sent
            ' A reader tag of '' is checked because the unit lookup finds no reader for unit 16.
            Assert.Equal("0", Field("SELECT COUNT(*) FROM FloorRelease WHERE ReaderTag = ''"))
            Assert.Empty(TakeQueue())
        Finally
            MSvr2.DBCommand("DELETE FROM FloorRelease WHERE ReaderTag IN ('T46FLIFT', '')")
            MSvr2.DBCommand("DELETE FROM Reader WHERE ReaderTag = 'T46FLIFT'")
            TakeQueue()
        End Try
    End Sub

    <Fact>
    Public Sub MinimisedWindowIsRestoredByDoubleClickOnItsTrayIcon()
        Dim Saved As String = Nothing
        Dim f As fMSvr2 = Nothing
        Try
            f = NewServerWindow(Saved)
            Assert.True(f.noiMAIS.Visible)
            Assert.NotNull(f.noiMAIS.Icon)
            f.WindowState = FormWindowState.Minimized
            Application.DoEvents()
            ' Minimising the window removes it from the taskbar, leaving the tray icon as the way
            ' back.
            Assert.False(f.ShowInTaskbar)
            ' The tray window's double-click, as Mono raises it from the X events on the icon.
            Dim Tray = GetType(NotifyIcon).GetField("window", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f.noiMAIS)
            ' OnDoubleClick is protected on Control, so it is invoked through reflection on the
            ' tray window object.
            GetType(Control).GetMethod("OnDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Tray, {EventArgs.Empty})
            Assert.Equal(FormWindowState.Normal, f.WindowState)
        Finally
            CloseServerWindow(f, Saved)
        End Try
    End Sub

End Class
