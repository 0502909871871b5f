Imports System.Data.SqlClient
Imports System.Reflection
Imports System.Windows.Forms
Imports MAIS_Startup

' The startup manager's jobs, run through the Startup form's own handlers. Each test begins
' behind the wait for the MSSQL$SQLEXPRESS service: CheckConnectToDB and LoadConfig, as
' CheckSerMSSQL calls them once the service runs.
' Needs the SQL Server stand-in (stubs/start.sh) with VelraVik created by the database setup.
' Application.StartupPath is the test host's folder here: the files the program keeps beside
' itself (StartUp.xml, MServerConfig.xml, Logs) go there and are removed again afterwards.
Public Class StartupJobTests
    Implements IDisposable
    ''' <summary>
    ''' The test's own connection for seeding and counting rows, kept apart from the form's.
    ''' </summary>
    Private Const ConnStr As String = "Server=127.0.0.1;Database=VelraVik;User ID=LORVARENSol08;Password=<SERVICE_LOGIN_PASSWORD>"
    Private ReadOnly AppDir As String = Application.StartupPath
    ''' <summary>
    ''' SaveCfg makes this the backup path, so dumps land in temp and are deleted with it in
    ''' Dispose.
    ''' </summary>
    Private ReadOnly BackupDir As String = Path.Combine(Path.GetTempPath(), "startup-tests-backup")
    ''' <summary>
    ''' Reads and writes the settings file in AppDir; the tests read it back through
    ''' LoadConfigParam.
    ''' </summary>
    Private ReadOnly Cfg As New StartupConfig.LORVARENStartUpConfig

    ''' <summary>
    ''' Paths that were absent before the test; Dispose removes only these, so anything already
    ''' beside the host stays.
    ''' </summary>
    Private ReadOnly Created As New List(Of String)

    Public Sub New()
        Directory.CreateDirectory(BackupDir)
        For Each n In {"StartUp.xml", "MServerConfig.xml", "Logs", "MAIS 2 Server.exe", "MAIS 2 Server"}
            If Not File.Exists(Path.Combine(AppDir, n)) AndAlso Not Directory.Exists(Path.Combine(AppDir, n)) Then Created.Add(Path.Combine(AppDir, n))
        Next
        ' Writes the settings file, then SaveCfg stores scheduled backup off, time 1500 and the
        ' last backup as the first of this month.
        Cfg.CreateConfigFile(AppDir)
        SaveCfg(False, "1500", DateTime.Now.ToString("yyyyMM01"))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(BackupDir, True)
        For Each n In Created
            ' Directories are removed recursively; files, and the symbolic link the watchdog test
            ' makes, are deleted singly.
            If Directory.Exists(n) Then Directory.Delete(n, True) Else If File.Exists(n) OrElse IsLink(n) Then File.Delete(n)
        Next
    End Sub

    Private Shared Function IsLink(ByVal n As String) As Boolean
        ' A symbolic link carries the ReparsePoint attribute.
        Return New FileInfo(n).Attributes.HasFlag(FileAttributes.ReparsePoint)
    End Function

    Private Sub SaveCfg(ByVal EnableBackup As Boolean, ByVal BackupTime As String, ByVal LastBackup As String)
        ' Only the first three values vary; the interval 1 and the restart time 0400 are what the
        ' refused-restart test expects to find unchanged.
        Cfg.SaveConfigParams(AppDir, EnableBackup, BackupTime, 1, "Month", LastBackup, BackupDir, False, "1500", 1, DateTime.Now.ToString("yyyyMM01"),
                             False, False, 10, False, "Monday", "0400")
    End Sub

    ' The form as the program has it once the database service is up.
    Private Function OpenStartup() As Global.MAIS_Startup.Startup
        ' The form is built but not shown; its handlers are called directly.
        Dim f As New Global.MAIS_Startup.Startup
        ' Both run in the order CheckSerMSSQL uses, and a failed connection stops the test here.
        Assert.True(CallPrivate(f, "CheckConnectToDB"))
        CallPrivate(f, "LoadConfig")
        Return f
    End Function

    ' Runs a handler of the form; message boxes it opens are answered with Answer.
    Private Function CallPrivate(ByVal f As Form, ByVal Name As String, ParamArray Args() As Object) As Object
        Return CallAnswering(f, Name, DialogResult.Yes, Args)
    End Function

    Private Function CallAnswering(ByVal f As Form, ByVal Name As String, ByVal Answer As DialogResult, ByVal Args() As Object) As Object
        ' A Windows Forms timer ticks only while this thread pumps messages, which a modal message
        ' box does, so each tick closes the boxes the handler opens.
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               For Each o As Form In Application.OpenForms.Cast(Of Form).ToList()
                                   ' Setting DialogResult on a modal form closes it with that
                                   ' result.
                                   If o.GetType().Name.Contains("MessageBox") Then o.DialogResult = Answer
                               Next
                           End Sub
        t.Start()
        Try
            ' NonPublic reaches the form's private handlers; an exception thrown inside comes out
            ' wrapped in TargetInvocationException.
            Return f.GetType().GetMethod(Name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).Invoke(f, Args)
        Finally
            ' Stopped and disposed so it cannot answer the boxes of a later call.
            t.Stop()
            t.Dispose()
        End Try
    End Function

    Private Shared Sub Exec(ByVal Sql As String, ParamArray Vals() As Object)
        Using c As New SqlConnection(ConnStr), cmd As New SqlCommand(Sql, c)
            For i = 0 To Vals.Length - 1
                ' Values bind to @p0, @p1 and onward in the order given.
                cmd.Parameters.AddWithValue("@p" & i, Vals(i))
            Next
            c.Open()
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    Private Shared Function Count(ByVal Sql As String, ParamArray Vals() As Object) As Integer
        Using c As New SqlConnection(ConnStr), cmd As New SqlCommand(Sql, c)
            For i = 0 To Vals.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, Vals(i))
            Next
            c.Open()
            Return CInt(cmd.ExecuteScalar())
        End Using
    End Function

    Private Function NewestBackup(ByVal SubFolder As String) As FileInfo
        Dim d As New DirectoryInfo(Path.Combine(BackupDir, SubFolder))
        If Not d.Exists Then Return Nothing
        ' Nothing when the folder or any matching dump is missing; otherwise the most recently
        ' written dump.
        Return d.GetFiles("MAISv2.0_*.bak").OrderByDescending(Function(x) x.LastWriteTimeUtc).FirstOrDefault()
    End Function

    <Fact>
    Public Sub ManualBackupWritesDumpAndAuditRow()
        ' A DevTag unique to this run, so finding it in the dump proves the dump is new.
        Dim mark As String = "T25M" & (DateTime.Now.Ticks Mod 100000000)
        Dim f = OpenStartup()
        ' Counted before and after, because audit rows from earlier runs stay in the table.
        Dim before = Count("SELECT COUNT(*) FROM AuditTrail WHERE Description LIKE 'Manually - Success to backup%' AND FormName = 'MAIS Startup'")
        Exec("INSERT INTO TransRecord (TransDate, TransTime, DevType, DevTag, TransCode, TransData) VALUES (@p0, '0000', '01', @p1, '01', '1')", "20191201", mark)
        CallPrivate(f, "btnBackup_Click", f, EventArgs.Empty)
        Dim bak = NewestBackup("BackupMAIS_DB")
        Assert.NotNull(bak)
        ' The dump is text that holds the rows' values.
        Assert.Contains(mark, File.ReadAllText(bak.FullName))
        Assert.Equal(before + 1, Count("SELECT COUNT(*) FROM AuditTrail WHERE Description LIKE 'Manually - Success to backup%' AND FormName = 'MAIS Startup'"))
        ' A backup folder that cannot be made (a file stands in its path) is a failed backup.
        Dim failed = Count("SELECT COUNT(*) FROM AuditTrail WHERE Description LIKE 'Failed to backup MAIS database%' AND FormName = 'MAIS Startup'")
        ' A file named file blocks the folder below from being made.
        File.WriteAllText(Path.Combine(BackupDir, "file"), "")
        Find(Of TextBox)(f, "txtBackupPath").Text = Path.Combine(BackupDir, "file", "sub")
        CallPrivate(f, "btnBackup_Click", f, EventArgs.Empty)
        Assert.Equal(failed + 1, Count("SELECT COUNT(*) FROM AuditTrail WHERE Description LIKE 'Failed to backup MAIS database%' AND FormName = 'MAIS Startup'"))
        f.Dispose()
    End Sub

    <Fact>
    Public Sub PurgeBacksUpThenDeletesOnlyTheMonthBefore()
        Dim staff As String = "T25P" & (DateTime.Now.Ticks Mod 100000000)
        ' One date before the March cut-off and one after it, in each of the three tables.
        For Each d In {"20200215", "20200310"}
            Exec("INSERT INTO TransRecord (TransDate, TransTime, DevType, DevTag, TransCode, TransData) VALUES (@p0, '0800', '01', @p1, '01', '1')", d, staff)
            Exec("INSERT INTO TimeAttd_Daily (StaffNo, SDate, SDay, WorkIN, WorkOUT, WorkHours, WorkOT, WorkShort, Remarks) VALUES (@p0, @p1, 'Monday', '0800', '1700', 8, 0, 0, '')", staff, d)
            ' Mid(d, 5, 2) takes the month, giving 02 and 03.
            Exec("INSERT INTO TimeAttd_Month (StaffNo, AttdMonth, AttdYear, OffDay) VALUES (@p0, @p1, '2020', 0)", staff, Mid(d, 5, 2))
        Next
        Dim f = OpenStartup()
        ' Purge up to March 2020: the cut-off is the day before 1 March.
        CType(f.Controls.Find("nudPMonth", True)(0), NumericUpDown).Value = 3
        CType(f.Controls.Find("nudPYear", True)(0), NumericUpDown).Value = 2020
        CallPrivate(f, "btnPurge_Click", f, EventArgs.Empty)
        Dim bak = NewestBackup("PurgeMAIS_DB")
        Assert.NotNull(bak)
        ' The dump was taken before the delete, so it still holds February's rows.
        Assert.Contains(staff & "','01','1'", File.ReadAllText(bak.FullName).Replace("', '", "','"))
        ' February's rows are gone and March's stay, in all three tables.
        Assert.Equal(0, Count("SELECT COUNT(*) FROM TransRecord WHERE DevTag = @p0 AND TransDate = '20200215'", staff))
        Assert.Equal(1, Count("SELECT COUNT(*) FROM TransRecord WHERE DevTag = @p0 AND TransDate = '20200310'", staff))
        Assert.Equal(0, Count("SELECT COUNT(*) FROM TimeAttd_Daily WHERE StaffNo = @p0 AND SDate = '20200215'", staff))
        Assert.Equal(1, Count("SELECT COUNT(*) FROM TimeAttd_Daily WHERE StaffNo = @p0 AND SDate = '20200310'", staff))
        Assert.Equal(0, Count("SELECT COUNT(*) FROM TimeAttd_Month WHERE StaffNo = @p0 AND AttdMonth = '02'", staff))
        Assert.Equal(1, Count("SELECT COUNT(*) FROM TimeAttd_Month WHERE StaffNo = @p0 AND AttdMonth = '03'", staff))
        f.Dispose()
    End Sub

    <Fact>
    Public Sub ScheduledBackupFiresWhenDue()
        ' Last backup one month ago at the current minute: the backup is due on this tick.
        SaveCfg(True, DateTime.Now.ToString("HHmm"), DateTime.Now.AddMonths(-1).ToString("yyyyMMdd"))
        Dim f = OpenStartup()
        ' Going one second back leaves room for a write time that was rounded down.
        Dim started = DateTime.UtcNow.AddSeconds(-1)
        CallPrivate(f, "TmrBackup_Tick", f, EventArgs.Empty)
        Dim bak = NewestBackup("BackupMAIS_DB")
        Assert.NotNull(bak)
        ' Only a dump written since this tick began counts, not one left by an earlier test.
        Assert.True(bak.LastWriteTimeUtc >= started)
        ' The run records the first of the current month as the last backup, not today.
        Assert.Equal(DateTime.Now.ToString("yyyyMM01"), Cfg.LoadConfigParam(AppDir).LORVARENSolutionLastBackup)
        f.Dispose()
    End Sub

    <Fact>
    Public Sub WatchdogStartsServerWhenNotRunning()
        ' The server program beside the manager: a copy of this program stands as the file to
        ' start. Mono finds "MAIS 2 Server" (no extension) only through a link of that name.
        Dim exe = Path.Combine(AppDir, "MAIS 2 Server.exe")
        ' A copy of the startup assembly serves as the server file; the test only starts it and
        ' kills it.
        File.Copy(GetType(Global.MAIS_Startup.Startup).Assembly.Location, exe, True)
        Dim link = Path.Combine(AppDir, "MAIS 2 Server")
        ' The link names its target relative to its own folder; it is made once and removed in
        ' Dispose only if the test created it.
        If Not File.Exists(link) Then Process.Start("ln", "-s ""MAIS 2 Server.exe"" """ & link & """").WaitForExit()
        Dim f = OpenStartup()
        ' Started from its own folder, as the README runs it.
        Dim cwd = Directory.GetCurrentDirectory()
        ' The working directory is restored in Finally even when the assert fails.
        Directory.SetCurrentDirectory(AppDir)
        Try
            Dim log = Path.Combine(AppDir, "Logs", "Summary_Backup_" & DateTime.Now.ToString("yyyyMMdd") & ".log")
            ' The day's log may hold lines from earlier runs, so the test counts only the new one.
            Dim before = If(File.Exists(log), File.ReadAllLines(log).Count(Function(l) l.EndsWith("MAIS Server had been started")), 0)
            CallPrivate(f, "TmrIsServerRunning_Tick", f, EventArgs.Empty)
            ' The summary line is written only after Process.Start has started the program.
            Assert.Equal(before + 1, File.ReadAllLines(log).Count(Function(l) l.EndsWith("MAIS Server had been started")))
        Finally
            ' Kills every process started from the server file, so none outlives the test.
            For Each pid In ServerPids()
                Process.GetProcessById(pid).Kill()
            Next
            Directory.SetCurrentDirectory(cwd)
            f.Dispose()
        End Try
    End Sub

    ' Mono names every managed process "mono-sgen"; the server is found by its command line.
    Private Shared Function ServerPids() As List(Of Integer)
        Dim l As New List(Of Integer)
        ' Each numeric folder under /proc is a process whose cmdline holds its command line;
        ' reading it can fail if the process has just exited, so errors are skipped.
        For Each d In Directory.GetDirectories("/proc")
            Dim pid As Integer
            If Integer.TryParse(Path.GetFileName(d), pid) Then
                Try
                    If File.ReadAllText(d & "/cmdline").Contains("MAIS 2 Server") Then l.Add(pid)
                Catch
                End Try
            End If
        Next
        Return l
    End Function

    <Fact>
    Public Sub SettingsSavedToStartUpXmlAndReloaded()
        Dim f = OpenStartup()
        Find(Of ComboBox)(f, "cboFreq_Backup").SelectedItem = "Year"
        Find(Of NumericUpDown)(f, "nudRunAfter_Backup").Value = 3
        ' 10:30 today; only the time is saved.
        Find(Of DateTimePicker)(f, "dtpTime_Backup").Value = Date.Today.AddHours(10).AddMinutes(30)
        Find(Of CheckBox)(f, "ChkIsServerRunning").Checked = True
        Find(Of NumericUpDown)(f, "nudCheckServerInterval").Value = 15
        Find(Of ComboBox)(f, "cboDay_Restart").SelectedItem = "Friday"
        Find(Of DateTimePicker)(f, "dtpTime_Restart").Value = Date.Today.AddHours(5).AddMinutes(30)
        CallPrivate(f, "btnOK_Click", f, EventArgs.Empty)
        f.Dispose()

        Dim p = Cfg.LoadConfigParam(AppDir)
        Assert.Equal("Year", p.LORVARENSolutionBackupFrequency)
        ' The pickers' times are saved as HHmm, so 10:30 becomes 1030 and 05:30 becomes 0530.
        Assert.Equal("1030", p.LORVARENSolutionBackupTime)
        Assert.Equal("0530", p.LORVARENSolutionAutoRestartTime)
        ' A second form loads the saved file afresh.
        Dim g = OpenStartup()
        Assert.Equal("Year", Find(Of ComboBox)(g, "cboFreq_Backup").SelectedItem)
        ' The label follows the frequency loaded into the combo.
        Assert.Equal("Year", Find(Of Label)(g, "lblFreqType").Text)
        Assert.Equal(3D, Find(Of NumericUpDown)(g, "nudRunAfter_Backup").Value)
        Assert.True(Find(Of CheckBox)(g, "ChkIsServerRunning").Checked)
        Assert.Equal(15D, Find(Of NumericUpDown)(g, "nudCheckServerInterval").Value)
        Assert.Equal("Friday", Find(Of ComboBox)(g, "cboDay_Restart").SelectedItem)
        Assert.Equal("05:30", Find(Of DateTimePicker)(g, "dtpTime_Restart").Value.ToString("HH:mm"))
        g.Dispose()
    End Sub

    <Fact>
    Public Sub RefusedRestartTimeKeepsSavedTimeAndSavesNothing()
        Dim f = OpenStartup()
        ' 02:00 is refused: the picker goes back to the saved 04:00 and the interval 7 is not
        ' saved, so the file still holds 1.
        Find(Of DateTimePicker)(f, "dtpTime_Restart").Value = Date.Today.AddHours(2)
        Find(Of NumericUpDown)(f, "nudRunAfter_Backup").Value = 7
        CallPrivate(f, "btnOK_Click", f, EventArgs.Empty)
        Assert.Equal("04:00", Find(Of DateTimePicker)(f, "dtpTime_Restart").Value.ToString("HH:mm"))
        Assert.Equal(1, Cfg.LoadConfigParam(AppDir).LORVARENSolutionBackupInterval)
        f.Dispose()
    End Sub

    Private Shared Function Find(Of T As Control)(ByVal f As Form, ByVal Name As String) As T
        ' Searches all nested controls; index 0 throws if the name is absent.
        Return CType(f.Controls.Find(Name, True)(0), T)
    End Function
End Class
