' Runs as a tray-resident form that schedules SQL Server backups, purges of old transaction and
' attendance records, computer restarts and restarts of the server executable. Startup_Load starts
' a background thread that waits for the SQL Express service and checks the database connection.
' That thread then marshals LoadConfig onto the UI thread, which reads StartUp.xml into myStartUp
' and arms the four WinForms timers. Each backup or purge tick reloads the configuration, compares
' the stored last date plus its interval with the current date and time, runs BACKUP DATABASE, and
' writes the new last date back through SaveConfigParams. The bBackingUP and bPurging flags keep
' the backup and purge ticks from overlapping. DBPath is set by CheckConnectToDB and read by every
' method that opens the database.
Imports StartupConfig
Imports ServerConfig
Imports System.Globalization

Partial Public Class Startup
#Region "Global variables and class"
    ''' <summary>
    ''' Log names passed to WriteSummaryLog as its first argument: ExLog receives exception text,
    ''' MsgLog mostly receives failed operations and Msg mostly receives completed ones.
    ''' </summary>
    Private ExLog As String = "ExLog_Backup"
    Private MsgLog As String = "ErrLog_Backup"
    Private Msg As String = "Summary_Backup"
    ''' <summary>
    ''' Server name from the last connection that CheckConnectToDB verified; every method that opens
    ''' clsDB.clsDatabase copies it into DBServer, so it stays empty until that check succeeds.
    ''' </summary>
    Private DBPath As String
    ''' <summary>
    ''' Windows logon name of the process owner, written into each AuditTrail row.
    ''' </summary>
    Private User As String = Environment.UserName
    ''' <summary>
    ''' Full path of the most recent .bak target built by BackupDatabase, including the subfolder
    ''' and the timestamped file name.
    ''' </summary>
    Private BackupPath As String
    Private CurrentMode As String
    Private CurrentFreqType As String
    Private CurrentDate As String
    Private CurrentTime As String
    ''' <summary>
    ''' Reads and writes StartUp.xml and the summary logs; myStartUp below holds the parameters from
    ''' its most recent LoadConfigParam call, which the timer handlers read.
    ''' </summary>
    Private StartUpCfg As New LORVARENStartUpConfig
    Private myStartUp As New LORVARENStartUpConfig.LORVARENCliParam
    ''' <summary>
    ''' Created in Startup_Load to run CheckSerMSSQL, so waiting for the SQL service does not block
    ''' the form from showing.
    ''' </summary>
    Private CheckSQLThread As Threading.Thread

    '// For auto restarting the computer in scheduling mode
    Private bAutoRestart As Boolean
    ''' <summary>
    ''' Restart day and HHmm time, copied from myStartUp on every tmrAutoRestart tick.
    ''' </summary>
    Private AutoRestartDay As String
    Private AutoRestartTime As String
    ''' <summary>
    ''' Warning dialog shown modally before a scheduled restart; one instance is created with the
    ''' form and reused, which lets tmrAutoRestart_Tick test its Visible property.
    ''' </summary>
    Private fRestWarn As New fRestartWarning
    Private CancelCounter As Integer
    Private bSystemShutDown As Boolean

    '// Convert time to system time format
    Private UsDateFormat As DateTimeFormatInfo = New CultureInfo("en-US", False).DateTimeFormat
    '// A backup operation is in progress when the timer is ticking
    Private bBackingUP As Boolean = False
    ''' <summary>
    ''' Set by TmrPurge_Tick while CheckPurgeDateTime runs; TmrBackup_Tick skips its work while it
    ''' is True, just as TmrPurge_Tick skips while bBackingUP is True.
    ''' </summary>
    Private bPurging As Boolean = False
    '// Server configuration - required for server's database connection
    Private MSvrCfg As New ServerConfig
    ''' <summary>
    ''' Filled by LoadMServerConfig; its DatabasePath is the server name that CheckConnectToDB
    ''' tries.
    ''' </summary>
    Private MSvrCfgParam As New ServerConfig.SvrParam
#End Region

#Region "Delegate subroutine to handle invokerequired value property"
    ''' <summary>
    ''' Delegate types for the methods that re-post themselves to the UI thread with BeginInvoke
    ''' when called from another thread such as CheckSQLThread; each signature matches its method.
    ''' </summary>
    Private Delegate Sub DelegateLoadConfig()
    Private Delegate Sub DelSetFormControl(ByVal Active As Boolean)
    Private Delegate Sub DelegateEnableTimerBackup(ByVal Active As Boolean)
    Private Delegate Sub DelegateEnableTimerPurge(ByVal Active As Boolean)
    Private Delegate Sub DelegateSetPurgeFrequency(ByVal Value As Integer)
    Private Delegate Sub DelegateEnableTimerRestart(ByVal Active As Boolean)
    Private Delegate Sub DelCheckIsServerRunning(ByVal Active As Boolean)
#End Region

#Region "Form event handler"
    '// ------------------------------------------------------
    '// DESCRIPTION: Occurred when the form is closed
    '//      INPUT :
    '//      OUTPUT:
    '// ------------------------------------------------------
    Private Sub Startup_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Releases the tray icon's image once the form has closed, then records the close in the
        ' summary log.
        NotifyBackup.Icon.Dispose()
        StartUpCfg.WriteSummaryLog(Msg, "MAIS Startup had been closed")
    End Sub
    '// ------------------------------------------------------
    '// DESCRIPTION: Occurred when the form is about to close
    '//      INPUT :
    '//      OUTPUT:
    '// ------------------------------------------------------
    Private Sub Startup_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Hiding the tray icon before the form goes away keeps a stale icon from staying in the
        ' notification area.
        NotifyBackup.Visible = False
    End Sub
    '// ------------------------------------------------------
    '// DESCRIPTION: Occurred when the form started at the first time
    '//      INPUT :
    '//      OUTPUT:
    '// ------------------------------------------------------
    Private Sub Startup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The tab stays disabled until CheckSerMSSQL confirms the database; the SQL check runs on
        ' its own thread so Load returns and the form can appear while the service is still
        ' starting.
        Try
            SetFormControl(False)
            CheckSQLThread = New System.Threading.Thread(AddressOf CheckSerMSSQL)
            CheckSQLThread.Start()
            NotifyBackup.ContextMenuStrip = cmsAutoBackup
        Catch ex As Exception

        End Try
    End Sub
#End Region

#Region "Form configuration subroutine"
    ''' <summary>
    ''' Posts itself to the UI thread with BeginInvoke when called from another thread, so
    ''' CheckSerMSSQL can enable tabRunMode from its background thread; BeginInvoke returns without
    ''' waiting for the change.
    ''' </summary>
    Private Sub SetFormControl(ByVal Active As Boolean)
        If Me.InvokeRequired = True Then
            Dim d As New DelSetFormControl(AddressOf SetFormControl)
            Me.BeginInvoke(d, New Object() {Active})
        Else
            Me.tabRunMode.Enabled = Active
        End If
    End Sub
    '// ------------------------------------------------------
    '// DESCRIPTION: Delegate the isserverrunning control's value
    '//      INPUT : Active - boolean - Value of the control's
    '//      OUTPUT:
    '// ------------------------------------------------------
    Private Sub CheckIsServerRunning(ByVal Active As Boolean)
        ' Uses the same marshaling pattern as SetFormControl; Enabled is always set, and Start is
        ' called only when activating.
        If Me.InvokeRequired = True Then
            Dim d As New DelCheckIsServerRunning(AddressOf CheckIsServerRunning)
            Me.BeginInvoke(d, New Object() {Active})
        Else
            TmrIsServerRunning.Enabled = Active
            If Active = True Then
                TmrIsServerRunning.Start()
            End If
        End If
    End Sub
#End Region

#Region "SQL Database connection subroutine"
    '// ----------------------------------------------------
    '// DESCRIPTION: Check the connection to SQL database
    '//      INPUT :
    '//      OUTPUT:
    '// ----------------------------------------------------
    Private Function CheckConnectToDB() As Boolean
        ' Loads the server configuration, tests DatabasePath and, on success, stores it in DBPath.
        ' On failure the user may Retry, which calls this function again and so rereads
        ' MServerConfig.xml, picking up any edit made in the meantime. It is called from
        ' CheckSerMSSQL on the background thread, so the message box is raised from that thread.
        Dim DBConnect As New clsDB.clsDatabase
        Try
            '// Load server configuration
            LoadMServerConfig()
            DBConnect.DBServer = MSvrCfgParam.DatabasePath
            If Not DBConnect.CheckDBConnection Then
                If MsgBox("Database connection failed! Try to re-connect to database.", MsgBoxStyle.Exclamation + MsgBoxStyle.RetryCancel, "MAIS Startup Configuration") = MsgBoxResult.Retry Then
                    ' Each retry is a nested call with its own DBConnect, which is closed in that
                    ' call's own Finally.
                    Return CheckConnectToDB()
                End If
                ' Cancel returns False, after which CheckSerMSSQL asks the user to reconfigure the
                ' database path.
                Return False
            Else
                '// Save the connected database to local variable
                DBPath = DBConnect.DBServer
                Return True
            End If
        Catch ex As Exception
            ' An exception returns False after logging; no retry is offered in that case.
            StartUpCfg.WriteSummaryLog(ExLog, "Startup - CheckConnectToDB(): " & ex.Message)
            Return False
        Finally
            ' The Finally closes the connection on every path, including the early return after a
            ' retry.
            DBConnect.Close()
        End Try
    End Function
    '// ----------------------------------------------------
    '// DESCRIPTION: Load server configuraiton before connecting to SQL database
    '//      INPUT :
    '// ----------------------------------------------------
    Private Sub LoadMServerConfig()
        ' Creates MServerConfig.xml in the application folder when it is missing, then reads it
        ' into MSvrCfgParam. Failures are only logged, so CheckConnectToDB then tries whatever
        ' DatabasePath MSvrCfgParam already holds.
        Try
            '// If config file isn't exists
            If Not My.Computer.FileSystem.FileExists(Application.StartupPath & "\MServerConfig.xml") Then
                '// Create server configuration file
                If Not MSvrCfg.CreateConfigFile(Application.StartupPath) Then
                    '// Unable to create config. file
                    StartUpCfg.WriteSummaryLog(MsgLog, "Unable to create configuration for database.")
                Else
                    '// Read server configuration file
                    If Not MSvrCfg.LoadConfigSettings(Application.StartupPath, MSvrCfgParam) Then
                        '// Unable to retrieve config. file
                        StartUpCfg.WriteSummaryLog(MsgLog, "Unable to retrieve configuration for database.")
                    End If
                End If
            Else
                '// Read server configuration file
                If Not MSvrCfg.LoadConfigSettings(Application.StartupPath, MSvrCfgParam) Then
                    '// Unable to retrieve config. file
                    StartUpCfg.WriteSummaryLog(MsgLog, "Unable to retrieve configuration for database.")
                End If
            End If
        Catch ex As Exception
            StartUpCfg.WriteSummaryLog(MsgLog, "Startup - LoadMServerConfig(): " & ex.Message)
        End Try
    End Sub
    '// ------------------------------------------------------
    '// DESCRIPTION: Audit the action into AuditTrail table
    '//      INPUT : Message  - String - Information for the action
    '//      OUTPUT:
    '// ------------------------------------------------------
    Private Sub AuditTrail(ByVal Message As String)
        ' Inserts one AuditTrail row on DBPath. Failures and exceptions go only to the summary
        ' logs, so callers never learn whether the audit row was written.
        Dim SQLDBConnect As New clsDB.clsDatabase
        SQLDBConnect.DBServer = DBPath
        Dim SQLString As String
        ' Fixed-width text: yyyyMMdd for the date and HHmm, on the 24-hour clock, for the time.
        Dim DateNow As String = DateTime.Now.ToString("yyyyMMdd")
        Dim TimeNow As String = DateTime.Now.ToString("HHmm")
        ' Values follow the AuditTrail column order: date as yyyyMMdd, time as HHmm, user,
        ' message, workstation, form name and action. Single quotes are doubled so a quote inside the user or message stays inside
        ' the SQL literal; the workstation, form name and action are passed as parameters.
        SQLString = "INSERT INTO AuditTrail VALUES ('" & DateNow & "', '" & TimeNow & "', '" & Replace(User, "'", "''") & "', '" & Replace(Message, "'", "''") & "', @Workstation, @FormName, @Action)"
        Try
            ' ExecuteSQLQuery receives an empty ArrayList plus the three parameters for
            ' @Workstation, @FormName and @Action; an empty string is sent as the action.
            If Not SQLDBConnect.ExecuteSQLQuery(SQLString, New ArrayList, New System.Data.SqlClient.SqlParameter("@Workstation", My.Computer.Name), _
                    New System.Data.SqlClient.SqlParameter("@FormName", "MAIS Startup"), New System.Data.SqlClient.SqlParameter("@Action", "")) Then
                StartUpCfg.WriteSummaryLog(MsgLog, "Startup - AuditTrail(): Unable to insert audit record into database")
                Return
            Else
                Exit Sub
            End If
        Catch ex As Exception
            StartUpCfg.WriteSummaryLog(ExLog, "Startup - AuditTrail(): " & ex.Message)
        Finally
            SQLDBConnect.Close()
        End Try
    End Sub
#End Region

#Region "LORVAREN Backup subroutine"
    '// ------------------------------------------------------
    '// DESCRIPTION: Check whether the MAIS Server is running or not
    '//      INPUT : 
    '//      OUTPUT:
    '// ------------------------------------------------------
    Private Function IsServerRunning() As Boolean
        ' Process names are matched without the .exe extension, so a running 'MAIS 2 Server' or
        ' 'MAIS Server' process counts. If GetProcessesByName throws, the error is logged and the
        ' function ends without a Return, which yields the Boolean default False.
        Try
            Dim process As Process() = System.Diagnostics.Process.GetProcessesByName("MAIS 2 Server")
            Dim process2 As Process() = System.Diagnostics.Process.GetProcessesByName("MAIS Server")
            ' Or evaluates both arrays; either array being non-empty is enough.
            If process.Length > 0 Or process2.Length > 0 Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            StartUpCfg.WriteSummaryLog(ExLog, "Startup - IsServereRunning(): " & ex.Message)
        End Try
    End Function
    '// ------------------------------------------------------
    '// DESCRIPTION: Create the registry key for executing this program at windows startup
    '//      INPUT :
    '//      OUTPUT:
    '// ------------------------------------------------------
    Private Sub CreateStartupReg()
        ' Writes the HKCU Run value only when the executable is present and the value does not
        ' already hold this exact path, so a moved installation gets its path rewritten.
        Try
            If CheckStartUp() Then
                If CheckExistedReg() = False Then
                    ' CreateSubKey opens the Run key for writing and creates it if absent;
                    ' SetValue overwrites any existing 'MAIS Startup' value.
                    Dim SetReg As Microsoft.Win32.RegistryKey = My.Computer.Registry.CurrentUser.CreateSubKey("Software\Microsoft\Windows\CurrentVersion\Run")
                    SetReg.SetValue("MAIS Startup", Application.StartupPath & "\MAIS Startup.exe")
                End If
            End If
        Catch ex As Exception
            StartUpCfg.WriteSummaryLog(ExLog, "Startup - CreateStartupReg(): " & ex.Message)
        End Try
    End Sub
    '// ------------------------------------------------------
    '// DESCRIPTION: Delete the registry key for executing this program at windows startup
    '//      INPUT :
    '//      OUTPUT:
    '// ------------------------------------------------------
    Private Sub DeleteStartupReg()
        ' Removes the 'MAIS Startup' value from the HKCU Run key. DeleteValue with one argument
        ' throws when the value is absent, and the Catch logs that to ExLog, so disabling start-up
        ' when no value exists still writes a log line.
        Try
            Dim RegPath As String = "SOFTWARE\Microsoft\Windows\CurrentVersion\Run"
            Dim kCurrentUser As Microsoft.Win32.RegistryKey = My.Computer.Registry.CurrentUser.OpenSubKey(RegPath, True)
            If kCurrentUser IsNot Nothing Then
                kCurrentUser.DeleteValue("MAIS Startup")
            End If
        Catch ex As Exception
            StartUpCfg.WriteSummaryLog(ExLog, "Startup - DeleteStartupReg(): " & ex.Message)
        End Try
    End Sub
    '// ------------------------------------------------------
    '// DESCRIPTION: Check whether the registry key existed or not
    '//      INPUT : 
    '//      OUTPUT: 
    '// ------------------------------------------------------
    Private Function CheckExistedReg() As Boolean
        ' Returns True only when the Run value exists and equals the path of this executable in
        ' the current start-up folder.
        Dim FileValue As Boolean = False
        Try
            ' GetValue returns the supplied default, Nothing, when the value is missing; VB string
            ' comparison treats Nothing as an empty string, so the comparison below fails and
            ' False is returned.
            Dim CurrentValue As String = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Microsoft\Windows\CurrentVersion\Run", "MAIS Startup", Nothing)
            If CurrentValue = Application.StartupPath & "\MAIS Startup.exe" Then FileValue = True
            Return FileValue
        Catch ex As Exception
            StartUpCfg.WriteSummaryLog(ExLog, "Startup - CheckExistReg(): " & ex.Message)
            Return False
        Finally
            My.Computer.Registry.CurrentUser.Close()
        End Try
    End Function
    '// ------------------------------------------------------
    '// DESCRIPTION: Check the current db file is exists or not
    '//      INPUT : 
    '//      OUTPUT:
    '// ------------------------------------------------------
    Private Function CheckStartUp() As Boolean
        ' Returns False only when the executable file is missing; an exception while checking is
        ' logged and the function falls through to True.
        Try
            If Not My.Computer.FileSystem.FileExists(Application.StartupPath & "\MAIS Startup.exe") Then
                StartUpCfg.WriteSummaryLog(MsgLog, "Cannot find the <MAIS Startup> file.")
                Return False
            End If
        Catch ex As Exception
            StartUpCfg.WriteSummaryLog(ExLog, "Startup - CheckStartUp(): " & ex.Message)
        End Try
        Return True
    End Function
    '// ------------------------------------------------------
    '// DESCRIPTION: Check the current sql db is running or not
    '//      INPUT : 
    '//      OUTPUT:
    '// ------------------------------------------------------
    Private Sub CheckSerMSSQL()
        ' Runs on CheckSQLThread. It polls the SQL Express service every half second until the
        ' service reports Running, waits two more seconds and then tests the connection; only
        ' after that does it enable the tab and load the configuration. If the service cannot be
        ' queried, the exception is logged and the configuration is not loaded from here.
        Dim MSSQL As New System.ServiceProcess.ServiceController("MSSQL$SQLEXPRESS")
        Try
            '// Db is stopped
            While Not MSSQL.Status = ServiceProcess.ServiceControllerStatus.Running
                ' Refresh is required because ServiceController caches Status; without it the loop
                ' would keep reading the first value it saw.
                MSSQL.Refresh()
                Threading.Thread.Sleep(500)
                Application.DoEvents()
            End While
            Threading.Thread.Sleep(2000)
            If MSSQL.Status = ServiceProcess.ServiceControllerStatus.Running Then
                ' SetFormControl and LoadConfig both marshal with BeginInvoke, so they run on the
                ' UI thread in the order they were posted: the tab is enabled first, then the
                ' controls are filled.
                If CheckConnectToDB() Then
                    SetFormControl(True)
                    LoadConfig()
                Else
                    ' Without a connection tabRunMode stays disabled and LoadConfig is not called
                    ' from here, so no timer is armed by this path.
                    MsgBox("MAIS Startup : Please reconfigure database path settings.", MsgBoxStyle.Exclamation, "MAIS Startup")
                End If
            End If
        Catch ex As Exception
            StartUpCfg.WriteSummaryLog(ExLog, "Startup - CheckSerMSSQL(): " & ex.Message)
        End Try
    End Sub
    '// ------------------------------------------------------
    '// DESCRIPTION: Check whether the current folder is exists or not
    '//      INPUT : SelectedPath - String - Directory path
    '//      OUTPUT:
    '// ------------------------------------------------------
    Private Function CheckFolderExists(ByVal SelectedPath As String)
        ' Returns True when the directory exists; an invalid path shows the error in a message box
        ' and returns False. The return type is Object because no As clause is given.
        Try
            Dim diBackupFolder As New IO.DirectoryInfo(SelectedPath)
            If diBackupFolder.Exists Then Return True
        Catch ex As Exception
            MsgBox("CheckFolderExists : Error > " & ex.Message)
        End Try
        Return False
    End Function
    '// ------------------------------------------------------
    '// DESCRIPTION: Start the MAIS server executable
    '//      INPUT : 
    '//      OUTPUT:
    '// ------------------------------------------------------
    Private Sub StartServer()
        ' Prefers 'MAIS 2 Server.exe' over 'MAIS Server.exe' in the application folder. FileName
        ' is given without the extension and is launched with the application folder as working
        ' directory; when neither file exists nothing is started and ExLog records it.
        Try
            Dim filename As String = Nothing
            If My.Computer.FileSystem.FileExists(Application.StartupPath & "\MAIS 2 Server.exe") Then
                filename = "MAIS 2 Server"
            Else
                If My.Computer.FileSystem.FileExists(Application.StartupPath & "\MAIS Server.exe") Then
                    filename = "MAIS Server"
                End If
            End If
            ' True only when one of the two executable names was chosen above.
            If Not filename = Nothing Then
                Dim MServer As New Process
                MServer.StartInfo.WorkingDirectory = Application.StartupPath
                MServer.StartInfo.FileName = filename
                MServer.Start()
                StartUpCfg.WriteSummaryLog(Msg, "MAIS Server had been started")
            Else
                StartUpCfg.WriteSummaryLog(ExLog, "Could not locate server executable file")
            End If
        Catch ex As Exception
            StartUpCfg.WriteSummaryLog(ExLog, "Startup - StartServer(): " & ex.Message)
        End Try
    End Sub
    '// ------------------------------------------------------
    '// DESCRIPTION: Backup the current database
    '//      INPUT : 
    '//      OUTPUT:
    '// ------------------------------------------------------
    Private Function BackupDatabase(ByVal ProcessMode As String) As Boolean
        ' Has SQL Server write a full backup of the database to a timestamped .bak file under the
        ' configured backup folder. ProcessMode chooses the subfolder: BackupMAIS_DB for scheduled
        ' or manual backups, PurgeMAIS_DB for the copy taken before a purge. Returns True only
        ' when ExecuteSQLCommand succeeds; an exception is logged and the function returns its
        ' default False.
        Dim SQLDBConnect As New clsDB.clsDatabase
        SQLDBConnect.DBServer = DBPath
        Dim AutoBackupString As String
        Dim AutoBackupPath As String = Nothing
        Dim SQLString As String = Nothing
        Try
            If ProcessMode = "Backup" Then
                AutoBackupPath = "BackupMAIS_DB"
                ' The subfolder is created by this process, but the BACKUP statement is run by the
                ' SQL Server service, which writes to the path as that server sees it.
                If Not System.IO.Directory.Exists(txtBackupPath.Text & "\" & AutoBackupPath) Then
                    System.IO.Directory.CreateDirectory(txtBackupPath.Text & "\" & AutoBackupPath)
                End If
                ' Example: a backup started at 14:05 produces MAISv2.0_ followed by the date, then
                ' -1405.bak, so two runs in the same minute share one file name.
                SQLString = "MAISv2.0_" & DateTime.Now.ToString("yyyyMMdd") & "-" & DateTime.Now.ToString("HHmm") & ".bak"
            ElseIf ProcessMode = "Purge" Then
                AutoBackupPath = "PurgeMAIS_DB"
                If Not System.IO.Directory.Exists(txtBackupPath.Text & "\" & AutoBackupPath) Then
                    System.IO.Directory.CreateDirectory(txtBackupPath.Text & "\" & AutoBackupPath)
                End If
                SQLString = "MAISv2.0_" & DateTime.Now.ToString("yyyyMMdd") & "-" & DateTime.Now.ToString("HHmm") & ".bak"
            End If
            BackupPath = txtBackupPath.Text & "\" & AutoBackupPath & "\" & SQLString
            ' Single quotes in the path are doubled so they stay inside the N'...' literal. NOINIT
            ' appends to an existing file instead of overwriting it, and SKIP skips the expiration
            ' and name checks, so a repeated file name adds a second backup set to the same file.
            AutoBackupString = "BACKUP DATABASE VelraVik TO DISK = N'" & Replace(BackupPath, "'", "''") & "' WITH NOFORMAT, NOINIT, SKIP"
            If Not SQLDBConnect.ExecuteSQLCommand(AutoBackupString) Then
                StartUpCfg.WriteSummaryLog(MsgLog, "Startup - BackupDatabase: Unable to backup database")
                Return False
            Else
                Return True
            End If
        Catch ex As Exception
            StartUpCfg.WriteSummaryLog(ExLog, "Startup - BackupDatabase: " & ex.Message)
        Finally
            SQLDBConnect.Close()
        End Try
    End Function
#End Region

#Region "Form action subroutine"
    '// ------------------------------------------------------
    '// DESCRIPTION: Load configuration parameter for LORVAREN backup
    '//      INPUT : 
    '//      OUTPUT:
    '// ------------------------------------------------------
    Private Sub LoadConfig()
        ' Applies StartUp.xml to the form. It creates the file when missing, loads it into
        ' myStartUp, sets each timer's interval and enabled state, fills the controls and brings
        ' the HKCU Run value in line with the saved flag. Called from another thread, it re-posts
        ' itself with BeginInvoke and returns at once, so the caller cannot rely on the controls
        ' being filled yet.
        If Me.InvokeRequired = True Then
            Dim d As New DelegateLoadConfig(AddressOf LoadConfig)
            Me.BeginInvoke(d)
        Else
            '// Convert time to system time format
            Dim UsDateFormat As DateTimeFormatInfo = New CultureInfo("en-US", False).DateTimeFormat
            '// Check the configurtation file
            Dim ConfigFileExist As Boolean = My.Computer.FileSystem.FileExists(Application.StartupPath & "\StartUp.xml")
            Try
                If Not ConfigFileExist Then
                    ' If the file cannot be created nothing else is loaded, and the timers keep
                    ' whatever state they already had.
                    If Not StartUpCfg.CreateConfigFile(Application.StartupPath) Then
                        StartUpCfg.WriteSummaryLog(MsgLog, "Startup - GetConfig(): Unable to create application's configuration file!")
                        Exit Sub
                    End If
                End If

                '// Load the startup configuration
                myStartUp = StartUpCfg.LoadConfigParam(Application.StartupPath)

                ' The number stored as the backup interval, in months or years, is also converted
                ' as minutes for the tick period: a value of 1 gives 60000 ms, so
                ' CheckBackupDateTime runs every minute and decides for itself whether a backup is
                ' due.
                TmrBackup.Interval = ConvertMilliSec(myStartUp.LORVARENSolutionBackupInterval)
                TmrBackup.Enabled = myStartUp.LORVARENSolutionEnableBackup
                chkEnableBackup.Checked = myStartUp.LORVARENSolutionEnableBackup
                cboFreq_Backup.SelectedItem = myStartUp.LORVARENSolutionBackupFrequency
                nudRunAfter_Backup.Value = myStartUp.LORVARENSolutionBackupInterval

                If myStartUp.LORVARENSolutionEnableBackup Then
                    TmrBackup.Start()
                End If
                Dim BackupTime As String
                Dim TransBackupTime As String
                Dim LastBackup As String
                BackupTime = myStartUp.LORVARENSolutionBackupTime
                ' Stored times are HHmm text; '0930', for example, becomes '09:30' and is parsed
                ' with the en-US format into the picker.
                TransBackupTime = Mid(BackupTime, 1, 2) & ":" & Mid(BackupTime, 3, 2)
                LastBackup = myStartUp.LORVARENSolutionLastBackup
                dtpTime_Backup.Value = Convert.ToDateTime(TransBackupTime, UsDateFormat)
                ' Dates are stored as yyyyMMdd; characters 7-8, 5-6 and 1-4 are rearranged to show
                ' dd-MM-yyyy, the format SaveStartUpConfig parses back.
                lblLastBackup.Text = Mid(LastBackup, 7, 2) & "-" & Mid(LastBackup, 5, 2) & "-" & Mid(LastBackup, 1, 4)
                txtBackupPath.Text = myStartUp.LORVARENSolutionBackupPath

                ChkIsServerRunning.Checked = myStartUp.LORVARENSolutionEnableAutoCheckServer
                nudCheckServerInterval.Value = myStartUp.LORVARENSolutionAutoCheckServerInterval
                ' Server check interval in minutes: 5 gives 300000 ms between process checks.
                TmrIsServerRunning.Interval = ConvertMilliSec(myStartUp.LORVARENSolutionAutoCheckServerInterval)
                TmrIsServerRunning.Enabled = myStartUp.LORVARENSolutionEnableAutoCheckServer
                If myStartUp.LORVARENSolutionEnableAutoCheckServer Then
                    TmrIsServerRunning.Start()
                End If
                TmrPurge.Enabled = myStartUp.LORVARENSolutionEnablePurge
                chkPurge.Checked = myStartUp.LORVARENSolutionEnablePurge
                nudPurgeAfter.Value = myStartUp.LORVARENSolutionPurgeInterval
                ' The purge interval counts months in CheckPurgeDateTime, but here it is converted
                ' as minutes for the tick period, so a value of 3 polls every 180000 ms.
                TmrPurge.Interval = ConvertMilliSec(myStartUp.LORVARENSolutionPurgeInterval)
                If myStartUp.LORVARENSolutionEnablePurge Then
                    TmrPurge.Start()
                End If
                Dim PurgeTime As String
                Dim TransPurgeTime As String
                Dim LastPurge As String
                PurgeTime = myStartUp.LORVARENSolutionPurgeTime
                TransPurgeTime = Mid(PurgeTime, 1, 2) & ":" & Mid(PurgeTime, 3, 2)
                '// Convert string to time format
                dtpTime_Purge.Value = Convert.ToDateTime(TransPurgeTime, UsDateFormat)
                LastPurge = myStartUp.LORVARENSolutionLastPurge
                lblLastPurge.Text = Mid(LastPurge, 7, 2) & "-" & Mid(LastPurge, 5, 2) & "-" & Mid(LastPurge, 1, 4)

                tmrAutoRestart.Enabled = myStartUp.LORVARENSolutionEnableAutoRestart
                chkAutoRestartComputer.Checked = myStartUp.LORVARENSolutionEnableAutoRestart
                cboDay_Restart.SelectedItem = myStartUp.LORVARENSolutionAutoRestartDay
                Dim RestartTime, Auto_RestartTime As String
                RestartTime = myStartUp.LORVARENSolutionAutoRestartTime
                Auto_RestartTime = Mid(RestartTime, 1, 2) & ":" & Mid(RestartTime, 3, 2)
                dtpTime_Restart.Value = Convert.ToDateTime(Auto_RestartTime, UsDateFormat)

                If myStartUp.LORVARENSolutionEnableAutoRestart Then
                    tmrAutoRestart.Start()
                End If

                chkStartup.Checked = myStartUp.LORVARENSolutionEnableStartup
                ' The Run value follows the saved flag on every load: it is created when the flag
                ' is set and the value is missing or stale, and deleted otherwise.
                If myStartUp.LORVARENSolutionEnableStartup Then
                    '// Create an startup registry key
                    If Not CheckExistedReg() Then
                        CreateStartupReg()
                    End If
                Else
                    '// Delete an existing startup registry key
                    DeleteStartupReg()
                End If
            Catch ex As Exception
                StartUpCfg.WriteSummaryLog(ExLog, "Startup - LoadConfig(): " & ex.Message)
            End Try
        End If

    End Sub
    '// ------------------------------------------------------
    '// DESCRIPTION: Save configuration parameter for LORVAREN backup
    '//      INPUT : 
    '//      OUTPUT:
    '// ------------------------------------------------------
    Private Sub SaveStartUpConfig()
        '// Convert time to system time format
        Dim UsDateFormat As DateTimeFormatInfo = New CultureInfo("en-US", False).DateTimeFormat
        ' Reads every setting back from the controls, converts each to the text form StartUp.xml
        ' uses and writes them all in one SaveConfigParams call; the audit row and the summary
        ' entry are written only when the save succeeds.
        Dim AutoBackupTime As String = String.Empty
        Dim AutoBackupInterval As String = String.Empty
        Dim AutoBackupFreq As String = String.Empty
        Dim AutoBackupLast As String = String.Empty
        Dim AutoBackupPath As String = ""
        Dim AutoPurgeTime As String = String.Empty
        Dim AutoPurgeInterval As String = String.Empty
        Dim AutoPurgeLast As String = String.Empty
        Dim AutoCheckSvrInterval As String = String.Empty
        Dim AutoRS_Day As String = String.Empty
        Dim AutoRS_CurrTime As String = String.Empty

        Try
            ' Pickers are saved as 24-hour HHmm, so 2:30 PM becomes '1430'.
            AutoBackupTime = dtpTime_Backup.Value.ToString("HHmm")
            ' NumericUpDown values are Decimal and are converted implicitly to text.
            AutoBackupInterval = nudRunAfter_Backup.Value
            ' An empty selection makes ToString throw, and the Catch then skips the entire save.
            AutoBackupFreq = cboFreq_Backup.SelectedItem.ToString

            ' Reverses the dd-MM-yyyy label: characters 7-10 give the year, 4-5 the month and 1-2
            ' the day, producing yyyyMMdd. The last dates round-trip through the labels, so the
            ' labels must hold the format LoadConfig writes.
            AutoBackupLast = Trim(Mid(lblLastBackup.Text, 7, 4)) + Trim(Mid(lblLastBackup.Text, 4, 2)) + Trim(Mid(lblLastBackup.Text, 1, 2))
            AutoBackupPath = txtBackupPath.Text.Trim

            AutoPurgeTime = dtpTime_Purge.Value.ToString("HHmm")
            AutoPurgeInterval = nudPurgeAfter.Value
            AutoPurgeLast = Trim(Mid(lblLastPurge.Text, 7, 4)) + Trim(Mid(lblLastPurge.Text, 4, 2)) + Trim(Mid(lblLastPurge.Text, 1, 2))
            AutoCheckSvrInterval = nudCheckServerInterval.Value
            AutoRS_Day = cboDay_Restart.SelectedItem.ToString()
            AutoRS_CurrTime = dtpTime_Restart.Value.ToString("HHmm")

            '// Update configuration parameter file 
            If Not StartUpCfg.SaveConfigParams(Application.StartupPath, chkEnableBackup.Checked, AutoBackupTime, AutoBackupInterval, AutoBackupFreq, AutoBackupLast, AutoBackupPath, _
                                               chkPurge.Checked, AutoPurgeTime, AutoPurgeInterval, AutoPurgeLast, chkStartup.Checked, ChkIsServerRunning.Checked, AutoCheckSvrInterval, _
                                               chkAutoRestartComputer.Checked, AutoRS_Day, AutoRS_CurrTime) Then
                StartUpCfg.WriteSummaryLog(MsgLog, "Startup - SaveStartUpConfig(): Unable to save settings!")
            Else
                ' The audit row follows a successful file save; a failed save leaves only the
                ' MsgLog line.
                AuditTrail("Startup configuration had been updated on " & DateTime.Now.ToString)
                StartUpCfg.WriteSummaryLog(Msg, "Startup Configuration had been updated.")

            End If
        Catch ex As Exception
            StartUpCfg.WriteSummaryLog(ExLog, "Startup - SaveStartUpConfig(): " & ex.Message)
        End Try
    End Sub
    '// ------------------------------------------------------
    '// DESCRIPTION: Check which mode is checked (switch versus schedule)
    '//      INPUT : 
    '//      OUTPUT:       
    '// ------------------------------------------------------
    Private Function fStartupMode() As Boolean
        ' True only when automatic backup is enabled; the other schedules are not considered.
        If chkEnableBackup.Checked Then 'Check any process is enabled or not
            Return True
        Else
            Return False
        End If
    End Function
    '// ------------------------------------------------------
    '// DESCRIPTION: Check auto backup mode
    '//      INPUT :
    '//      OUTPUT:
    '// ------------------------------------------------------
    Private Function fRunMode() As String
        'Check auto backup running mode
        Return "Schedule"
    End Function
#End Region

#Region "Check auto backup database subroutine"
    '// ------------------------------------------------------
    '// DESCRIPTION: Check auto backup database time expired
    '//      INPUT : 
    '//      OUTPUT:
    '// ------------------------------------------------------
    Private Sub CheckBackupDateTime()
        ' Decides whether a scheduled backup is due and runs it. The configuration is reloaded
        ' from StartUp.xml on every tick, so the file, not the form, drives the schedule. The next
        ' date is the stored last backup plus the interval in months or years; the backup is due
        ' when that date has passed, or when it is today and the stored HHmm time has been
        ' reached.
        Dim NextDate As DateTime
        Dim BackupTime As String
        Dim LastBackup As String
        Dim strNewLastBackup As String
        Dim myLastBackupDate As DateTime

        Try
            '// Load the configuration parameter
            myStartUp = StartUpCfg.LoadConfigParam(Application.StartupPath)

            '// Get the start time and last backup date from configuration file
            BackupTime = myStartUp.LORVARENSolutionBackupTime
            '// Convert time to system time format
            Dim UsDateFormat As DateTimeFormatInfo = New CultureInfo("en-US", False).DateTimeFormat
            LastBackup = myStartUp.LORVARENSolutionLastBackup
            ' Rearranges yyyyMMdd into MM/dd/yyyy so the en-US parse reads the month first.
            LastBackup = Mid(LastBackup, 5, 2) & "/" & Mid(LastBackup, 7, 2) & "/" & Mid(LastBackup, 1, 4)
            Select Case myStartUp.LORVARENSolutionBackupFrequency
                Case "Month"
                    myLastBackupDate = Convert.ToDateTime(LastBackup, UsDateFormat)
                    NextDate = myLastBackupDate.AddMonths(myStartUp.LORVARENSolutionBackupInterval)
                Case "Year"
                    myLastBackupDate = Convert.ToDateTime(LastBackup, UsDateFormat)
                    NextDate = myLastBackupDate.AddYears(myStartUp.LORVARENSolutionBackupInterval)
            End Select

            ' yyyyMMdd and HHmm strings sort in the same order as the dates and times they encode,
            ' so plain string comparison is used. Example: with the next date equal to today and
            ' BackupTime '0200', the test is False at 01:59 and True from 02:00.
            If NextDate.ToString("yyyyMMdd") < DateTime.Now.ToString("yyyyMMdd") Or (NextDate.ToString("yyyyMMdd") = DateTime.Now.ToString("yyyyMMdd") And BackupTime <= DateTime.Now.ToString("HHmm")) Then
                '// Stop backup timer when it start backup the database
                TmrBackup.Enabled = False
                If BackupDatabase("Backup") Then

                    ' The new last backup is the first day of the current month, not today, so
                    ' with a monthly interval of 1 the next backup falls on the first of the next
                    ' month at BackupTime, whatever day this one ran.
                    strNewLastBackup = DateTime.Now.ToString("yyyyMM01")

                    ' Every value comes from myStartUp except strNewLastBackup and three taken
                    ' from the form: the frequency text, the trimmed backup path and the start-up
                    ' check box.
                    If Not StartUpCfg.SaveConfigParams(Application.StartupPath, myStartUp.LORVARENSolutionEnableBackup, BackupTime, myStartUp.LORVARENSolutionBackupInterval, cboFreq_Backup.Text, strNewLastBackup, _
                                                       txtBackupPath.Text.Trim, myStartUp.LORVARENSolutionEnablePurge, myStartUp.LORVARENSolutionPurgeTime, _
                                                       myStartUp.LORVARENSolutionPurgeInterval, myStartUp.LORVARENSolutionLastPurge, chkStartup.Checked, myStartUp.LORVARENSolutionEnableAutoCheckServer, _
                                                       myStartUp.LORVARENSolutionAutoCheckServerInterval, myStartUp.LORVARENSolutionEnableAutoRestart, myStartUp.LORVARENSolutionAutoRestartDay, myStartUp.LORVARENSolutionAutoRestartTime) Then
                        StartUpCfg.WriteSummaryLog(MsgLog, "Unable to save last backup date!")
                        ' Returning here skips the line that re-enables TmrBackup, so scheduled
                        ' backups stay off until LoadConfig or EnableTimerBackup enables the timer
                        ' again.
                        Exit Sub
                    Else
                        ' Reloading refreshes myStartUp so tmrAutoRestart_Tick and later checks
                        ' see the new last backup date.
                        myStartUp = StartUpCfg.LoadConfigParam(Application.StartupPath)
                        AuditTrail("Success to backup MAIS database on " & DateTime.Now.ToString)
                        StartUpCfg.WriteSummaryLog(Msg, "Backup MAIS database successful")
                    End If
                Else
                    ' A failed backup is audited, and the timer is still re-enabled below, so
                    ' later ticks try again for as long as the due condition holds.
                    AuditTrail("Failed to backup MAIS database on " & DateTime.Now.ToString)
                    StartUpCfg.WriteSummaryLog(MsgLog, "Startup -CheckBackupDateTime(): Failed to backup MAIS database")
                End If
            ElseIf NextDate.ToString("yyyyMMdd") <= DateTime.Now.ToString("yyyyMMdd") Then
                Exit Sub
            End If
            ' Re-enables the timer after a backup attempt, whether it succeeded or not, and keeps
            ' it on when the next date lies in the future.
            TmrBackup.Enabled = True
            System.Windows.Forms.Application.DoEvents()
        Catch ex As Exception
            StartUpCfg.WriteSummaryLog(ExLog, "Startup -CheckBackupDateTime(): " & ex.Message)
        End Try
    End Sub
#End Region

#Region "Process frequecy backup selection changing"

    '// ------------------------------------------------------
    '// DESCRIPTION: Show the selected frequency type beside the backup interval
    '//      INPUT : 
    '//      OUTPUT:
    '// ------------------------------------------------------
    Private Sub cbbFreqType_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboFreq_Backup.SelectedIndexChanged
        ' The label follows the combo index: 0 shows Month and 1 shows Year, the two frequency
        ' strings CheckBackupDateTime recognises; any other index leaves the label unchanged.
        If cboFreq_Backup.SelectedIndex = 0 Then
            lblFreqType.Text = "Month"
        ElseIf cboFreq_Backup.SelectedIndex = 1 Then
            lblFreqType.Text = "Year"
        End If
    End Sub

#End Region

#Region "Process action in form"
    '// ------------------------------------------------------
    '// DESCRIPTION: Save a configuration parameter for auto backup on every time clicking ok button
    '//      INPUT : 
    '//      OUTPUT:
    '// ------------------------------------------------------
    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Saves the form and then re-applies it: SaveStartUpConfig writes StartUp.xml, LoadConfig
        ' re-arms the timers from the file, and ChangeVisibilityMainForm(True) refills the
        ' controls and the next-date labels. The order matters because both later steps read the
        ' file rather than the controls.
        Try
            '// Save the current setting
            If MsgBox("Are you sure want to save the current setting?", MsgBoxStyle.YesNo + MsgBoxStyle.Information) = MsgBoxResult.No Then Exit Sub

            '// Check the restart of computer time is allowed
            If IsProcessTimeFormat(dtpTime_Restart.Value.ToString("HHmm")) = False Then
                ' IsProcessTimeFormat rejects 0000 through 0300 inclusive; the picker is then
                ' reset to the last saved restart time and nothing is saved.
                MsgBox("The restart computer timer cannot between 12:00AM and 03:00AM", MsgBoxStyle.Exclamation, "MAIS Startup Configuration")
                Dim SavedRestartTime As String = myStartUp.LORVARENSolutionAutoRestartTime
                dtpTime_Restart.Text = Mid(SavedRestartTime, 1, 2) & ":" & Mid(SavedRestartTime, 3, 2)
                Exit Sub
            End If
            '// Save the status into configuration parameter
            SaveStartUpConfig()
            '// Claim the setting from main form to a local variable
            LoadConfig()
            '// Show the form with the saved settings
            ChangeVisibilityMainForm(True)
            ' CreateStartupReg writes the value only when it is missing or points elsewhere. The
            ' Else branch deletes it directly with throwOnMissingValue set to True, so a missing
            ' value raises an exception that the Catch logs.
            If chkStartup.Checked Then
                '//Create startup key registry
                Call CreateStartupReg()
            Else
                '//Delete startup key registry
                Dim kCurrentUser As Microsoft.Win32.RegistryKey = My.Computer.Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Run", True)
                kCurrentUser.DeleteValue("MAIS Startup", True)
                kCurrentUser.Close()
            End If
        Catch ex As Exception
            StartUpCfg.WriteSummaryLog(ExLog, "Startup - btnOK_Click(): " & ex.Message)
        End Try
    End Sub
    '// ------------------------------------------------------
    '// DESCRIPTION: Browse a folder of a backup database 
    '//      INPUT : 
    '//      OUTPUT:
    '// ------------------------------------------------------
    Private Sub BtnOpenFol_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnOpenFol.Click
        ' When the text box already names an existing folder, the dialog is shown with the text
        ' box as its owner; otherwise the chosen folder is created. The dialog's SelectedPath is
        ' not preset from the text box here.
        Try
            If My.Computer.FileSystem.DirectoryExists(txtBackupPath.Text.Trim) Then
                If fbdFolderLocation.ShowDialog(txtBackupPath) = Windows.Forms.DialogResult.OK Then
                    txtBackupPath.Text = fbdFolderLocation.SelectedPath
                End If
            Else
                If fbdFolderLocation.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    txtBackupPath.Text = fbdFolderLocation.SelectedPath
                    ' CreateDirectory does nothing when the folder already exists.
                    System.IO.Directory.CreateDirectory(txtBackupPath.Text)
                Else
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            StartUpCfg.WriteSummaryLog(ExLog, "Startup -BtnOpenFol_Click(): " & ex.Message)
        End Try
    End Sub
    '// ------------------------------------------------------
    '// DESCRIPTION: Create the tooltip text on hover the button
    '//      INPUT : 
    '//      OUTPUT:
    '// ------------------------------------------------------
    Private Sub BtnOpenFol_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnOpenFol.MouseHover
        ToolTip.Show("Open the current backup folder", BtnOpenFol)
        Me.ToolTip.IsBalloon = True
    End Sub
    '// ------------------------------------------------------
    '// DESCRIPTION: Hide the tooltip text when the mouse pointer is leaved 
    '//      INPUT : 
    '//      OUTPUT:
    '// ------------------------------------------------------
    Private Sub BtnOpenFol_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnOpenFol.MouseLeave
        ToolTip.Hide(BtnOpenFol)
    End Sub
    '// ------------------------------------------------------
    '// DESCRIPTION: Timer tick use to check the backup date and time is equal to now and necessary to backup the database
    '//      INPUT : 
    '//      OUTPUT:
    '// ------------------------------------------------------
    Private Sub TmrBackup_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TmrBackup.Tick
        '// If purge is not in progress
        If Not bPurging Then
            ' Both timers run on the UI thread; the flags let a tick that arrives while the other
            ' job is running (through DoEvents or a modal message box) skip its check, so a backup
            ' and a purge never run at once.
            bBackingUP = True
            '// Call check function
            CheckBackupDateTime()
            '// Claim that the backup is end
            bBackingUP = False
        End If

    End Sub
    ''' <summary>
    ''' Runs after the form is first shown: the tray icon appears and the window hides, so from then
    ''' on the program lives in the notification area.
    ''' </summary>
    Private Sub Startup_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        NotifyBackup.Visible = True
        ChangeVisibilityMainForm(False)
    End Sub
    '// ------------------------------------------------------
    '// DESCRIPTION: Vanish the form and claim a original value for all controls
    '//      INPUT : 
    '//      OUTPUT:
    '// ------------------------------------------------------
    Private Sub btnCanc_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCanc.Click
        ' Discards unsaved edits by re-applying StartUp.xml to the timers and controls before
        ' hiding the form.
        LoadConfig()
        ChangeVisibilityMainForm(False)
    End Sub
    '// ------------------------------------------------------
    '// DESCRIPTION: Show form on double click the systray icon
    '//      INPUT : 
    '//      OUTPUT:
    '// ------------------------------------------------------
    Private Sub NotifyStartUp_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles NotifyBackup.MouseDoubleClick
        ' Switching TopMost on and then off brings an already visible window to the front without
        ' leaving it always on top.
        If Not Me.Visible Then ChangeVisibilityMainForm(True)
        Me.TopMost = True
        Me.TopMost = False
    End Sub
    '// ------------------------------------------------------
    '// DESCRIPTION: Show form on selecting show from the context menustrip
    '//      INPUT : 
    '//      OUTPUT:
    '// ------------------------------------------------------
    Private Sub tsmiShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiBackupConfig.Click, tsmiShow.Click
        ' Handles both the configuration and the show menu items, using the same bring-to-front
        ' step as the double-click.
        If Not Me.Visible Then ChangeVisibilityMainForm(True)
        Me.TopMost = True
        Me.TopMost = False
    End Sub
    '// ------------------------------------------------------
    '// DESCRIPTION: Close MAIS startup on selecting close from context menu strip
    '//      INPUT : 
    '//      OUTPUT:
    '// ------------------------------------------------------
    Private Sub tsmiClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiClose.Click
        ' Me.Close raises FormClosing and FormClosed, which hide and release the tray icon.
        If MsgBox("Are you sure want to close the auto backup MAIS database?", MsgBoxStyle.YesNo + MsgBoxStyle.Information, "MAIS Startup Configuration") = MsgBoxResult.Yes Then
            Me.Close()
        End If
    End Sub
    '// ------------------------------------------------------
    '// DESCRIPTION: Validate key stroke only integer on Backup frequency textbox
    '//      INPUT : 
    '//      OUTPUT:
    '// ------------------------------------------------------
    Private Sub nudRunAfter_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles nudRunAfter_Backup.KeyPress
        ' IsNumeric accepts a single digit. Control keys such as Backspace fall through with
        ' Handled left False, and any other key is swallowed.
        If IsNumeric(e.KeyChar) Then
            e.Handled = False
        ElseIf Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub
    '// ------------------------------------------------------
    '// DESCRIPTION: Manually backup the current database
    '//      INPUT : 
    '//      OUTPUT:
    '// ------------------------------------------------------
    Private Sub btnBackup_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBackup.Click
        '// Call backup function to create the name of database copy and default path
        If BackupDatabase("Backup") Then
            ' A manual backup goes to the BackupMAIS_DB folder but does not update the stored last
            ' backup date, so the schedule is unaffected; on success the form is hidden.
            AuditTrail("Manually - Success to backup MAIS database on " & DateTime.Now.ToString)
            StartUpCfg.WriteSummaryLog(Msg, "Manually - Backup MAIS database successful")
            MsgBox("Backup database successful", MsgBoxStyle.Information, "")
            Me.Visible = False
        Else
            AuditTrail("Failed to backup MAIS database on " & DateTime.Now.ToString)
            MsgBox("Backup database failed", MsgBoxStyle.Information, "")
            Exit Sub
        End If
    End Sub
#End Region

#Region "Process purging database"
    '// ------------------------------------------------------
    '// DESCRIPTION: Purge the transaction record available before the certain time
    '//      INPUT :  strPurgeDate - String - Expired date
    '//      OUTPUT:
    '// ------------------------------------------------------
    Private Function PurgeTransRec(ByVal strPurgeDate As String) As Boolean
        ' Deletes TransRecord rows whose TransDate is less than or equal to the given yyyyMMdd
        ' text, and on success writes its own audit row and summary entry. Single quotes are
        ' doubled before the text goes into the literal; an exception is logged and the function
        ' returns its default False.
        Dim SQLDBConnect As New clsDB.clsDatabase
        SQLDBConnect.DBServer = DBPath
        Dim strSQL As String = "DELETE FROM TransRecord WHERE TransDate <= " & "'" & Replace(strPurgeDate, "'", "''") & "'"
        Try
            If Not SQLDBConnect.ExecuteSQLCommand(strSQL) Then
                StartUpCfg.WriteSummaryLog(MsgLog, "Startup - PurgeTransRec(): Unable to purge the transaction records from the database.")
                Return False
            Else
                AuditTrail("Transaction records had been purged on " & DateTime.Now.ToString)
                StartUpCfg.WriteSummaryLog(Msg, "Transaction records had been purged ")
                Return True
            End If
        Catch ex As Exception
            StartUpCfg.WriteSummaryLog(ExLog, "Startup - PurgeTransRec(): " & ex.Message)
        Finally
            SQLDBConnect.Close()
        End Try
    End Function
    '// ------------------------------------------------------
    '// DESCRIPTION: Purge daily attendance record available before the certain time
    '//      INPUT :  strPurgeDate - String - Expired date
    '//      OUTPUT:
    '// ------------------------------------------------------
    Private Function PurgeTA_Daily(ByVal strPurgeDate As String) As Boolean
        ' Same pattern as PurgeTransRec, applied to TimeAttd_Daily through its SDate column.
        Dim SQLDBConnect As New clsDB.clsDatabase
        SQLDBConnect.DBServer = DBPath
        Dim strSQL As String = "DELETE FROM TimeAttd_Daily WHERE SDate <= " & "'" & Replace(strPurgeDate, "'", "''") & "'"
        Try
            If Not SQLDBConnect.ExecuteSQLCommand(strSQL) Then
                StartUpCfg.WriteSummaryLog(MsgLog, "Startup - PurgeTA_Daily(): Unable to purge the daily time attendance from the datebase.")
                Return False
            Else
                AuditTrail("Daily time attendance had been purged on " & DateTime.Now.ToString)
                StartUpCfg.WriteSummaryLog(Msg, "Daily time attendance had been purged.")
                Return True
            End If
        Catch ex As Exception
            StartUpCfg.WriteSummaryLog(ExLog, "Startup - PurgeTA_Daily(): " & ex.Message)
        Finally
            SQLDBConnect.Close()
        End Try
    End Function
    '// ------------------------------------------------------
    '// DESCRIPTION: Purge month attendance record available before the certain time
    '//      INPUT :  strPurgeDate - String - Expired date
    '//      OUTPUT:
    '// ------------------------------------------------------
    Private Function PurgeTA_Monthly(ByVal strPurgeDate As String) As Boolean
        ' Monthly rows are keyed by year and month, so the yyyyMMdd cutoff is split into
        ' characters 1-4 and 5-6. A row is deleted when its year is earlier, or when the year
        ' matches and its month is at or before the cutoff month; a February cutoff removes that
        ' year's January and February rows and every row of earlier years.
        Dim SQLDBConnect As New clsDB.clsDatabase
        SQLDBConnect.DBServer = DBPath
        Dim PurgeMonth As String = Replace(Mid(strPurgeDate, 5, 2), "'", "''")
        Dim PurgeYear As String = Replace(Mid(strPurgeDate, 1, 4), "'", "''")

        Dim strSQL As String
        Try
            strSQL = "DELETE FROM TimeAttd_Month WHERE (AttdYear < '" & PurgeYear & "' OR (AttdYear = '" & PurgeYear & "' AND AttdMonth <= '" & PurgeMonth & "'))"
            If Not SQLDBConnect.ExecuteSQLCommand(strSQL) Then
                StartUpCfg.WriteSummaryLog(ExLog, "Startup - PurgeTA_Monthly(): Unable to purge the monthly time attendance from the database.")
                Return False
            Else
                AuditTrail("Monthly time attendance had been purged on " & DateTime.Now.ToString)
                StartUpCfg.WriteSummaryLog(Msg, "Monthly time attendance had been purged.")
                Return True
            End If
        Catch ex As Exception
            StartUpCfg.WriteSummaryLog(ExLog, "Startup - PurgeTA_Monthly(): " & ex.Message)
        Finally
            SQLDBConnect.Close()
        End Try
    End Function
    '// ------------------------------------------------------
    '// DESCRIPTION: Purge the expired records from all transaction tables
    '//      INPUT : strPurgeDate - String - Expired date
    '//      OUTPUT:
    '// ------------------------------------------------------
    Private Function PurgeTransaction(ByVal strPurgeDate As String) As String
        ' Runs all three purges even when an earlier one fails and collects the failures into one
        ' message; it returns Nothing only when all three succeed.
        Dim ErrorLog As String = Nothing
        If Not PurgeTransRec(strPurgeDate) Then ErrorLog = "Unable to purge the <Transaction Record>"
        If Not PurgeTA_Daily(strPurgeDate) Then ErrorLog &= "<Daily Time Attendance>"
        If Not PurgeTA_Monthly(strPurgeDate) Then ErrorLog &= "<Monthly Time Attendance>"
        '// All tables purged successfully
        If ErrorLog = Nothing Then
            Return Nothing
        Else
            ErrorLog &= " from the database."
            Return ErrorLog
        End If
    End Function
    '// ------------------------------------------------------
    '// DESCRIPTION: Purge the expired data in tables
    '//      INPUT : PurgeDate - Date - Start date for the records that intended to purge
    '//      OUTPUT:
    '// ------------------------------------------------------
    Private Sub PurgeTrans(ByVal PurgeDate As Date)
        ' The cutoff is the day before PurgeDate, so records dated on PurgeDate itself are kept. A
        ' PurgeDate on the first of a month purges everything up to the last day of the previous
        ' month, and the monthly table up to that previous month.
        Try
            ' The outcome is only audited and logged; callers are not told whether the purge
            ' succeeded.
            If PurgeTransaction(PurgeDate.AddDays(-1).ToString("yyyyMMdd")) = Nothing Then
                AuditTrail("Successfully purged database on " & DateTime.Now.ToString)
                StartUpCfg.WriteSummaryLog(Msg, "Success to purge the data from database.")
            Else
                AuditTrail("Failed to purge database on " & DateTime.Now.ToString)
                StartUpCfg.WriteSummaryLog(Msg, "Startup - CheckPurgeDateTime(): Failed to purge database.")
            End If
        Catch ex As Exception
            StartUpCfg.WriteSummaryLog(ExLog, "Startup - PurgeTrans(): " & ex.Message)
        End Try
    End Sub
    '// ------------------------------------------------------
    '// DESCRIPTION: Check auto purging database time expired
    '//      INPUT : 
    '//      OUTPUT:
    '// ------------------------------------------------------
    Private Sub CheckPurgeDateTime()
        ' Decides whether a scheduled purge is due and runs it. Unlike the backup check, the purge
        ' interval always counts months. When the purge is due, the database is first backed up to
        ' PurgeMAIS_DB; only if that succeeds are records before NextPurgeDate removed and the
        ' last purge date moved to the first of the current month.
        Dim NextPurgeDate As DateTime
        Dim PurgeTime As String
        Dim LastPurge As String
        Dim strNewLastPurge As String
        Try
            '// Load the configuration parameter for current purge expired date and freq
            myStartUp = StartUpCfg.LoadConfigParam(Application.StartupPath)
            PurgeTime = myStartUp.LORVARENSolutionPurgeTime
            LastPurge = myStartUp.LORVARENSolutionLastPurge
            LastPurge = Mid(LastPurge, 5, 2) & "/" & Mid(LastPurge, 7, 2) & "/" & Mid(LastPurge, 1, 4)
            ' The stored yyyyMMdd is rearranged to MM/dd/yyyy and parsed with the form-level en-US
            ' format; an interval of 3 puts the next purge three months after the stored last
            ' purge.
            NextPurgeDate = Convert.ToDateTime(LastPurge, UsDateFormat).AddMonths(myStartUp.LORVARENSolutionPurgeInterval)
            If NextPurgeDate.ToString("yyyyMMdd") < DateTime.Now.ToString("yyyyMMdd") Or (NextPurgeDate.ToString("yyyyMMdd") = DateTime.Now.ToString("yyyyMMdd") And PurgeTime <= DateTime.Now.ToString("HHmm")) Then
                '// Stop purge timer when it start purging the database
                TmrPurge.Enabled = False
                '// Call backup function before purge the database
                If BackupDatabase("Purge") Then
                    ' The cutoff comes from the schedule, not from today: records dated before
                    ' NextPurgeDate are purged.
                    PurgeTrans(NextPurgeDate)
                    ' The last purge date is saved even if PurgeTrans reported a failure, because
                    ' PurgeTrans only logs its outcome.
                    strNewLastPurge = DateTime.Now.ToString("yyyyMM01")
                    If Not StartUpCfg.SaveConfigParams(Application.StartupPath, myStartUp.LORVARENSolutionEnableBackup, myStartUp.LORVARENSolutionBackupTime, myStartUp.LORVARENSolutionBackupInterval, cboFreq_Backup.Text, _
                                                       myStartUp.LORVARENSolutionLastBackup, txtBackupPath.Text.Trim, myStartUp.LORVARENSolutionEnablePurge, myStartUp.LORVARENSolutionPurgeTime, _
                                                       myStartUp.LORVARENSolutionPurgeInterval, strNewLastPurge, chkStartup.Checked, myStartUp.LORVARENSolutionEnableAutoCheckServer, _
                                                       myStartUp.LORVARENSolutionAutoCheckServerInterval, myStartUp.LORVARENSolutionEnableAutoRestart, myStartUp.LORVARENSolutionAutoRestartDay, myStartUp.LORVARENSolutionAutoRestartTime) Then
                        '// If the Last Purge data is not saved to config file
                        StartUpCfg.WriteSummaryLog(MsgLog, "Startup - CheckPurgeDateTime(): Unable to save the settings.")
                        Exit Sub
                    Else
                        ' Reloading refreshes myStartUp so later checks and the form see the new
                        ' last purge date.
                        myStartUp = StartUpCfg.LoadConfigParam(Application.StartupPath)
                        AuditTrail("Successed to backup the purging database on " & DateTime.Now.ToString)
                        StartUpCfg.WriteSummaryLog(Msg, "Backup the purging database successful.")
                    End If
                Else
                    ' If the backup taken before the purge fails, nothing is purged and the last
                    ' purge date is unchanged, so the purge stays due on later ticks.
                    AuditTrail("Failed to backup the purging database on " & DateTime.Now.ToString)
                    StartUpCfg.WriteSummaryLog(MsgLog, "Startup - CheckPurgeDateTime(): Failed to backup the purging database.")
                End If
            ElseIf NextPurgeDate.ToString("yyyMMdd") <= DateTime.Now.ToString("yyyyMMdd") Then
                Exit Sub
            End If
            '// Continue the purging timer
            TmrPurge.Enabled = True
            System.Windows.Forms.Application.DoEvents()
        Catch ex As Exception
            StartUpCfg.WriteSummaryLog(ExLog, "Startup - CheckPurgeDateTime(): " & ex.Message)
        End Try
    End Sub
    '// ------------------------------------------------------
    '// DESCRIPTION: Enable auto purge checkbox is checked
    '//      INPUT : 
    '//      OUTPUT:
    '// ------------------------------------------------------
    Private Sub chkPurge_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkPurge.CheckedChanged
        ' The panel follows the check box, so purge settings can be edited only while purging is
        ' enabled.
        pnlPurge.Enabled = chkPurge.Checked
    End Sub
    '// ------------------------------------------------------
    '// DESCRIPTION: Timer tick use to check the purge data and time is equal to now for necessary purge function
    '//      INPUT : 
    '//      OUTPUT:
    '// ------------------------------------------------------
    Private Sub TmrPurge_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TmrPurge.Tick
        ' Mirror of TmrBackup_Tick: the purge check is skipped while a backup is in progress.
        If Not bBackingUP Then
            bPurging = True
            CheckPurgeDateTime()
            bPurging = False
        End If
    End Sub
    '// ------------------------------------------------------
    '// DESCRIPTION: Enable automated backup checkbox is checked
    '//      INPUT : 
    '//      OUTPUT:
    '// ------------------------------------------------------
    Private Sub chkEnableBackup_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkEnableBackup.CheckedChanged
        pnlSchedule.Enabled = chkEnableBackup.Checked
    End Sub
    '// ------------------------------------------------------
    '// DESCRIPTION: Check whether the MAIS Server is running or not in the period of time
    '//      INPUT : 
    '//      OUTPUT:
    '// ------------------------------------------------------
    Private Sub TmrIsServerRunning_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TmrIsServerRunning.Tick
        ' When neither server process is found, one is started and then the UI thread sleeps 10
        ' seconds; no event or tick of any timer on the form is handled during that pause.
        If Not IsServerRunning() Then
            StartServer()
            Threading.Thread.Sleep(10000)
        End If
    End Sub
    '// ------------------------------------------------------
    '// DESCRIPTION: Enable auto restart computer time if checkbox is checked
    '//      INPUT : 
    '//      OUTPUT:
    '// ------------------------------------------------------
    Private Sub chkAutoRestartComputer_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAutoRestartComputer.CheckedChanged
        pnl_AutoRestartPC.Enabled = chkAutoRestartComputer.Checked
    End Sub
    '// ------------------------------------------------------
    '// DESCRIPTION: Timer tick use to check the restart pc date and time is equal to now
    '//      INPUT :
    '//      OUTPUT:
    '// ------------------------------------------------------
    Private Sub tmrAutoRestart_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrAutoRestart.Tick
        ' Restarts the computer when the current en-US day name and HHmm time match the stored
        ' restart day and time, after the user confirms in fRestWarn. It reads myStartUp without
        ' reloading it, so new settings take effect only after LoadConfig or
        ' ChangeVisibilityMainForm reloads the file. The match is exact to the minute, so a tick
        ' must land inside that minute.
        Try
            '// Load the current time for auto reset
            Dim UsDateFormat As DateTimeFormatInfo = New CultureInfo("en-US", False).DateTimeFormat
            Dim CurrentDay As String  '// Current day
            Dim SysTime As String  '// Current time

            AutoRestartTime = myStartUp.LORVARENSolutionAutoRestartTime
            AutoRestartDay = myStartUp.LORVARENSolutionAutoRestartDay
            ' Formatting with the en-US format gives English day names such as 'Monday', which
            ' must match the text stored for the restart day.
            CurrentDay = Now.ToString("dddd", UsDateFormat)
            SysTime = Now.ToString("HHmm")

            If myStartUp.LORVARENSolutionEnableAutoRestart Then
                If CurrentDay = AutoRestartDay Then
                    If SysTime = AutoRestartTime Then
                        ' ShowDialog pumps messages, so later ticks can arrive while the warning
                        ' is open; the Visible check stops them from opening it a second time.
                        If Not fRestWarn.Visible Then
                            bAutoRestart = False
                            If fRestWarn.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                                StartUpCfg.WriteSummaryLog(ExLog, "Startup -Restart computer automatically by MAIS Server")
                                bSystemShutDown = True
                                ' shutdown /r restarts the computer, /f forces running programs to
                                ' close, and /t 00 removes the delay.
                                Process.Start("ShutDown", "/r /f /t 00")
                                Me.Close()
                            Else
                                StartUpCfg.WriteSummaryLog(ExLog, "Restart computer automatically was aborted by user")
                                bAutoRestart = False
                            End If
                        End If
                    End If
                End If
            Else
                If myStartUp.LORVARENSolutionEnableAutoRestart Then
                    '// Restart counter for next 2 hours
                    CancelCounter = CancelCounter + 1
                    If CancelCounter >= 720 Then
                        CancelCounter = 0
                        bAutoRestart = True
                    End If
                End If
            End If
        Catch ex As Exception
            StartUpCfg.WriteSummaryLog(ExLog, "<Startup - tmrAutoRestart_Tick> Error : " & ex.Message)
        End Try

    End Sub
    '// ------------------------------------------------------
    '// DESCRIPTION: Select the automated restart day and time
    '//      INPUT : 
    '//      OUTPUT:
    '// ------------------------------------------------------
    Private Function AutoRestartPCSchedule() As String
        ' Joins the trimmed day name and the HHmm time with a bar, giving for example
        ' 'Monday|0630'.
        Return cboDay_Restart.SelectedItem.ToString.Trim & "|" & dtpTime_Restart.Value.ToString("HHmm")
    End Function
    '// ------------------------------------------------------
    '// DESCRIPTION: Check the restart computer time cannot between 12AM and 03AM
    '//      INPUT : dateFormat - String - Selected time
    '//      OUTPUT:
    '// ------------------------------------------------------
    Private Function IsProcessTimeFormat(ByVal DateFormat As String) As Boolean
        ' Zero-padded four-digit times compare as strings in numeric order, so '0000' through
        ' '0300' inclusive return False: '0300' is rejected and '0301' is accepted.
        Select Case DateFormat
            Case "0000" To "0300"
                Return False
            Case Else
                Return True
        End Select
    End Function
    '// ------------------------------------------------------
    '// DESCRIPTION: Enable auto check server time if checkbox is checked
    '//      INPUT : 
    '//      OUTPUT:
    '// ------------------------------------------------------
    Private Sub ChkIsServerRunning_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkIsServerRunning.CheckedChanged
        ' The interval panel follows the check box, as the other schedule panels do.
        pnl_AutoCheckSvrTime.Enabled = ChkIsServerRunning.Checked
    End Sub
    '// ------------------------------------------------------
    '// DESCRIPTION: Auto check server is running in certain time
    '//      INPUT : 
    '//      OUTPUT:
    '// ------------------------------------------------------
    Private Function AutoCheckSvrTime() As String
        ' Converts the picker's minutes to milliseconds, returned as text: 5 gives '300000'.
        Dim secTime As String = nudCheckServerInterval.Value
        secTime = CDbl(secTime) * 60 * 1000
        Return secTime
    End Function
    '// ------------------------------------------------------
    '// DESCRIPTION: Auto restart server is running in a certain time
    '//      INPUT :  MilliSecond - String - Interval time
    '//      OUTPUT:
    '// ------------------------------------------------------
    Private Function RestartSvrTime(ByVal MilliSecond As String)
        ' Inverse of the minutes conversion: '120000' gives '2'. Returns Object because no As
        ' clause is given.
        Dim Minutes As String = CDbl(MilliSecond) / 60 / 1000
        Return Minutes
    End Function
    '// ------------------------------------------------------
    '// DESCRIPTION: Convert the minutes to milisecond
    '//      INPUT : IntervalMin - String
    '//      OUTPUT:
    '// ------------------------------------------------------
    Function ConvertMilliSec(ByVal IntervalMin As String)
        ' Takes and returns text; callers assign the result to a timer Interval and VB converts it
        ' implicitly. Example: '15' becomes '900000'.
        Dim MilSecond As String = CDbl(IntervalMin) * 60 * 1000
        Return MilSecond
    End Function

    ''' <summary>
    ''' Manual purge. It builds MM/01/yyyy from the month and year pickers (month 3 gives '03/01/'
    ''' followed by the year) and parses it with the en-US format. It then backs up to PurgeMAIS_DB
    ''' and only after that purges records dated before that first day. The stored last purge date
    ''' is not changed.
    ''' </summary>
    Private Sub btnPurge_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPurge.Click
        '// Purge all the records, contained in the table which the date is the same or before the setting time
        Dim PurgeDate As DateTime
        Dim strDateFormat As String
        strDateFormat = String.Format("{0:00}", nudPMonth.Value) & "/01/" & nudPYear.Value
        PurgeDate = Convert.ToDateTime(strDateFormat, UsDateFormat)

        ' Purging is skipped entirely when the backup fails.
        If BackupDatabase("Purge") Then
            AuditTrail("Successfully backed up database before purging it on " & DateTime.Now.ToString)
            StartUpCfg.WriteSummaryLog(Msg, "Backup the purging database successful.")
            PurgeTrans(PurgeDate)
        Else
            AuditTrail("Failed to backup the database on " & DateTime.Now.ToString & ". Purging is aborted")
            StartUpCfg.WriteSummaryLog(MsgLog, "Startup - CheckPurgeDateTime(): Failed to backup the purging database.")
        End If

    End Sub

    ''' <summary>
    ''' Same marshaling pattern as SetFormControl, as are the three helpers below: each re-posts
    ''' itself with BeginInvoke when called from another thread, and otherwise sets the timer or
    ''' control directly.
    ''' </summary>
    Private Sub EnableTimerBackup(ByVal Active As Boolean)
        If Me.InvokeRequired = True Then
            Dim d As New DelegateEnableTimerBackup(AddressOf EnableTimerBackup)
            Me.BeginInvoke(d, New Object() {Active})
        Else
            TmrBackup.Enabled = Active
            If Active = True Then
                TmrBackup.Start()
            End If
        End If
    End Sub

    Private Sub EnableTimerPurge(ByVal Active As Boolean)
        If Me.InvokeRequired = True Then
            Dim d As New DelegateEnableTimerPurge(AddressOf EnableTimerPurge)
            Me.BeginInvoke(d, New Object() {Active})
        Else
            TmrPurge.Enabled = Active
            If Active = True Then
                TmrPurge.Start()
            End If
        End If
    End Sub

    Private Sub SetPurgeFrequency(ByVal Value As Integer)
        If Me.InvokeRequired = True Then
            Dim d As New DelegateSetPurgeFrequency(AddressOf SetPurgeFrequency)
            Me.BeginInvoke(d, New Object() {Value})
        Else
            ' A NumericUpDown throws when Value lies outside its Minimum and Maximum.
            nudPurgeAfter.Value = Value
        End If
    End Sub

    Private Sub EnableTimerRestart(ByVal Active As Boolean)
        If Me.InvokeRequired = True Then
            Dim d As New DelegateEnableTimerRestart(AddressOf EnableTimerRestart)
            Me.BeginInvoke(d, New Object() {Active})
        Else
            tmrAutoRestart.Enabled = Active
            If Active = True Then
                tmrAutoRestart.Start()
            End If
        End If
    End Sub

#End Region

#Region "Transaction purging subroutine"
    ' ------------------------------------------------------
    '// DESCRIPTION: Change the form visibility to minimum or show
    '//      INPUT : bVisible - Boolean - Whether the form will be visible or not
    '//      OUTPUT:
    '// ------------------------------------------------------
    Private Sub ChangeVisibilityMainForm(ByVal bVisible As Boolean)
        ' Showing the form always reloads StartUp.xml into myStartUp and refills every control,
        ' including the next backup and purge dates, which are computed the same way as in the
        ' timer checks. Hiding only sets Visible.
        If bVisible Then
            Me.Visible = True
            Try
                myStartUp = StartUpCfg.LoadConfigParam(Application.StartupPath)
                '// Convert the last backup/purge date to datetime format
                Dim LastBackupTime As String = Date.Today & " " & Mid(myStartUp.LORVARENSolutionBackupTime, 1, 2) & ":" & Mid(myStartUp.LORVARENSolutionBackupTime, 3, 2)
                Dim LastBackup As String = myStartUp.LORVARENSolutionLastBackup
                Dim CurrentLastBackup As String = myStartUp.LORVARENSolutionLastBackup
                LastBackup = Mid(LastBackup, 5, 2) & "/" & Mid(LastBackup, 7, 2) & "/" & Mid(LastBackup, 1, 4)
                Dim dtBackupDate As DateTime
                Dim NextBackupDate As DateTime
                Select Case myStartUp.LORVARENSolutionBackupFrequency
                    Case "Month"
                        dtBackupDate = Convert.ToDateTime(LastBackup, UsDateFormat)
                        NextBackupDate = dtBackupDate.AddMonths(myStartUp.LORVARENSolutionBackupInterval)
                    Case "Year"
                        dtBackupDate = Convert.ToDateTime(LastBackup, UsDateFormat)
                        NextBackupDate = dtBackupDate.AddYears(myStartUp.LORVARENSolutionBackupInterval)
                End Select
                lblLastBackup.Text = Mid(CurrentLastBackup, 7, 2) & "-" & Mid(CurrentLastBackup, 5, 2) & "-" & Mid(CurrentLastBackup, 1, 4)
                ' The labels use dd-MM-yyyy, the format SaveStartUpConfig parses back.
                lblNextBackup.Text = NextBackupDate.ToString("dd-MM-yyyy")
                txtBackupPath.Text = myStartUp.LORVARENSolutionBackupPath
                cboFreq_Backup.SelectedItem = myStartUp.LORVARENSolutionBackupFrequency
                nudRunAfter_Backup.Value = myStartUp.LORVARENSolutionBackupInterval
                dtpTime_Backup.Value = LastBackupTime
                chkEnableBackup.Checked = myStartUp.LORVARENSolutionEnableBackup
                pnlSchedule.Enabled = myStartUp.LORVARENSolutionEnableBackup
                '//==================================================
                Dim LastPurge As String = myStartUp.LORVARENSolutionLastPurge
                Dim PurgeTime As String = Date.Today & " " & Mid(myStartUp.LORVARENSolutionPurgeTime, 1, 2) & ":" & Mid(myStartUp.LORVARENSolutionPurgeTime, 3, 2)
                ' CurrentLastPurge holds the MM/dd/yyyy form for parsing, while LastPurge keeps
                ' yyyyMMdd for the label.
                Dim CurrentLastPurge As String = Mid(LastPurge, 5, 2) & "/" & Mid(LastPurge, 7, 2) & "/" & Mid(LastPurge, 1, 4)
                Dim dtPurgeDate As DateTime = Convert.ToDateTime(CurrentLastPurge, UsDateFormat)
                ' The purge interval counts months, as it does in CheckPurgeDateTime.
                Dim NextPurgeDate As DateTime = dtPurgeDate.AddMonths(myStartUp.LORVARENSolutionPurgeInterval)
                chkPurge.Checked = myStartUp.LORVARENSolutionEnablePurge
                pnlPurge.Enabled = myStartUp.LORVARENSolutionEnablePurge
                lblLastPurge.Text = Mid(LastPurge, 7, 2) & "-" & Mid(LastPurge, 5, 2) & "-" & Mid(LastPurge, 1, 4)
                lblNextPurge.Text = NextPurgeDate.ToString("dd-MM-yyyy")
                nudPurgeAfter.Value = myStartUp.LORVARENSolutionPurgeInterval
                ' Same text-to-DateTime conversion as dtpTime_Backup above.
                dtpTime_Purge.Value = PurgeTime
                '//==================================================
                chkStartup.Checked = myStartUp.LORVARENSolutionEnableStartup

                ChkIsServerRunning.Checked = myStartUp.LORVARENSolutionEnableAutoCheckServer
                nudCheckServerInterval.Value = myStartUp.LORVARENSolutionAutoCheckServerInterval

                chkAutoRestartComputer.Checked = myStartUp.LORVARENSolutionEnableAutoRestart
                pnl_AutoRestartPC.Enabled = myStartUp.LORVARENSolutionEnableAutoRestart
                pnl_AutoCheckSvrTime.Enabled = myStartUp.LORVARENSolutionEnableAutoCheckServer

                Dim RestartDay As String
                Dim RestartTime As String
                Dim Auto_RestartTime As String

                RestartDay = myStartUp.LORVARENSolutionAutoRestartDay
                ' The stored day is trimmed before being matched against the combo box items.
                cboDay_Restart.SelectedItem = Trim(RestartDay.ToString)
                RestartTime = myStartUp.LORVARENSolutionAutoRestartTime
                Auto_RestartTime = Mid(RestartTime, 1, 2) & ":" & Mid(RestartTime, 3, 2)
                dtpTime_Restart.Value = Convert.ToDateTime(Auto_RestartTime, UsDateFormat)
                ' The manual purge pickers are reset each time the form opens, to January of the
                ' current year.
                nudPMonth.Value = 1
                nudPYear.Value = DateTime.Now.Year
            Catch ex As Exception
                StartUpCfg.WriteSummaryLog(ExLog, "Startup - tabRunMode_SelectedIndexChanged(): " & ex.Message)
            End Try
        Else
            Me.Visible = False
        End If
    End Sub

#End Region

End Class
