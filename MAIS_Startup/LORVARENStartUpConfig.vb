Imports System.IO
Imports System.Xml.Serialization

Namespace Global.StartupConfig
    ''' <summary>
    ''' The startup manager's settings in StartUp.xml beside the program, written and read with
    ''' XmlSerializer (the same pattern as the client's ClientConfig.xml class).
    ''' </summary>
    Public Class LORVARENStartUpConfig
        ''' <summary>
        ''' The leading backslash means the folder passed as LORVARENFilePath is joined directly to
        ''' this name, so callers give the folder without a trailing separator: "C:\App" becomes
        ''' "C:\App\StartUp.xml".
        ''' </summary>
        Const FileName As String = "\StartUp.xml"
        ''' <summary>
        ''' Each method reports failure through this error log and a return value (False or
        ''' Nothing), never by letting an exception reach the caller.
        ''' </summary>
        Private LogWriter As clsLogs.clsLogs

        Public Sub New()
            LogWriter = New clsLogs.clsLogs()
        End Sub

        ''' <summary>Create the configuration file with default values.</summary>
        Public Function CreateConfigFile(ByVal LORVARENFilePath As String) As Boolean
            ' A new record is built and written whole, so calling this over an existing
            ' StartUp.xml replaces every saved setting with these defaults instead of merging.
            Dim LORVARENParam As New LORVARENCliParam
            ' Defaults follow the form's design-time values.
            LORVARENParam.LORVARENSolutionEnableBackup = False
            ' Times are kept as four-digit HHmm strings, so "1500" stands for 15:00 and "0400"
            ' below for 04:00.
            LORVARENParam.LORVARENSolutionBackupTime = "1500"
            LORVARENParam.LORVARENSolutionBackupInterval = 1
            LORVARENParam.LORVARENSolutionBackupFrequency = "Month"
            ' The format keeps the current year and month but fixes the day at 01, so a file
            ' created on any day of a month records the first of that month.
            LORVARENParam.LORVARENSolutionLastBackup = DateTime.Now.ToString("yyyyMM01")
            LORVARENParam.LORVARENSolutionBackupPath = "C:\MAIS Database Backup\"
            LORVARENParam.LORVARENSolutionEnablePurge = False
            LORVARENParam.LORVARENSolutionPurgeTime = "1500"
            LORVARENParam.LORVARENSolutionPurgeInterval = 1
            LORVARENParam.LORVARENSolutionLastPurge = DateTime.Now.ToString("yyyyMM01")
            LORVARENParam.LORVARENSolutionEnableStartup = False
            LORVARENParam.LORVARENSolutionEnableAutoCheckServer = False
            LORVARENParam.LORVARENSolutionAutoCheckServerInterval = 10
            LORVARENParam.LORVARENSolutionEnableAutoRestart = False
            LORVARENParam.LORVARENSolutionAutoRestartDay = "Monday"
            LORVARENParam.LORVARENSolutionAutoRestartTime = "0400"
            ' The caller's name is passed on so that a failure is logged under "CreateConfigFile".
            Return WriteParam(LORVARENFilePath, LORVARENParam, "CreateConfigFile")
        End Function

        ''' <summary>Load the configuration; Nothing when the file is missing or unreadable.</summary>
        Public Function LoadConfigParam(ByVal LORVARENFilePath As String) As LORVARENCliParam
            ' XmlSerializer needs LORVARENCliParam to keep a public parameterless constructor and
            ' public read/write properties, which the nested class below provides.
            Dim LORVARENXmlSerializer As New XmlSerializer(GetType(LORVARENCliParam))
            Dim LORVARENFilestream As FileStream = Nothing
            Try
                ' FileMode.Open throws when StartUp.xml is missing, and the Catch turns that into
                ' Nothing plus an error log line, so a caller can test for Nothing and then call
                ' CreateConfigFile.
                LORVARENFilestream = New FileStream(LORVARENFilePath & FileName, FileMode.Open)
                ' An element missing from the XML leaves that property at the new object's
                ' default: False, 0 or Nothing.
                Dim LORVARENParam As LORVARENCliParam = CType(LORVARENXmlSerializer.Deserialize(LORVARENFilestream), LORVARENCliParam)
                ' With no Using block, the stream is closed here on success and in the Catch on
                ' failure, whenever it was opened.
                LORVARENFilestream.Close()
                Return LORVARENParam
            Catch ex As Exception
                If LORVARENFilestream IsNot Nothing Then LORVARENFilestream.Close()
                LogWriter.WriteErrLog(0, "<Startup Configuration Class : LoadConfigParam>" & ex.Message)
                Return Nothing
            End Try
        End Function

        ''' <summary>Save all configuration parameters (the whole file is rewritten).</summary>
        Public Function SaveConfigParams(ByVal LORVARENFilePath As String, ByVal EnableBackup As Boolean, ByVal BackupTime As String, ByVal BackupInterval As Integer, _
                                         ByVal BackupFreq As String, ByVal LastBackup As String, ByVal BackupPath As String, ByVal EnablePurge As Boolean, _
                                         ByVal PurgeTime As String, ByVal PurgeInterval As Integer, ByVal LastPurge As String, ByVal EnableStartup As Boolean, _
                                         ByVal EnableAutoCheckServer As Boolean, ByVal AutoCheckSvrInterval As Integer, ByVal EnableAutoRestart As Boolean, _
                                         ByVal RestartDay As String, ByVal RestartTime As String) As Boolean
            ' There is no partial update: every setting must be passed in, because the file is
            ' rewritten from this one object and anything not set here is saved as its default.
            Dim LORVARENParam As New LORVARENCliParam
            LORVARENParam.LORVARENSolutionEnableBackup = EnableBackup
            LORVARENParam.LORVARENSolutionBackupTime = BackupTime
            LORVARENParam.LORVARENSolutionBackupInterval = BackupInterval
            LORVARENParam.LORVARENSolutionBackupFrequency = BackupFreq
            LORVARENParam.LORVARENSolutionLastBackup = LastBackup
            LORVARENParam.LORVARENSolutionBackupPath = BackupPath
            LORVARENParam.LORVARENSolutionEnablePurge = EnablePurge
            LORVARENParam.LORVARENSolutionPurgeTime = PurgeTime
            LORVARENParam.LORVARENSolutionPurgeInterval = PurgeInterval
            LORVARENParam.LORVARENSolutionLastPurge = LastPurge
            LORVARENParam.LORVARENSolutionEnableStartup = EnableStartup
            LORVARENParam.LORVARENSolutionEnableAutoCheckServer = EnableAutoCheckServer
            LORVARENParam.LORVARENSolutionAutoCheckServerInterval = AutoCheckSvrInterval
            LORVARENParam.LORVARENSolutionEnableAutoRestart = EnableAutoRestart
            LORVARENParam.LORVARENSolutionAutoRestartDay = RestartDay
            LORVARENParam.LORVARENSolutionAutoRestartTime = RestartTime
            Return WriteParam(LORVARENFilePath, LORVARENParam, "SaveConfigParams")
        End Function

        ''' <summary>
        ''' Shared by CreateConfigFile and SaveConfigParams; it returns True only once the whole
        ''' object has been serialized and the stream closed.
        ''' </summary>
        Private Function WriteParam(ByVal LORVARENFilePath As String, ByVal LORVARENParam As LORVARENCliParam, ByVal Caller As String) As Boolean
            Dim LORVARENXmlSerializer As New XmlSerializer(GetType(LORVARENCliParam))
            Dim LORVARENFilestream As FileStream = Nothing
            Try
                ' FileMode.Create truncates an existing file, so the old content is replaced
                ' outright and no tail of a longer earlier file remains.
                LORVARENFilestream = New FileStream(LORVARENFilePath & FileName, FileMode.Create)
                LORVARENXmlSerializer.Serialize(LORVARENFilestream, LORVARENParam)
                LORVARENFilestream.Close()
                Return True
            Catch ex As Exception
                If LORVARENFilestream IsNot Nothing Then LORVARENFilestream.Close()
                ' Caller puts the public method's name in the log line, e.g. "<Startup
                ' Configuration Class : SaveConfigParams>" followed by the exception message.
                LogWriter.WriteErrLog(0, "<Startup Configuration Class : " & Caller & ">" & ex.Message)
                Return False
            End Try
        End Function

        ''' <summary>
        ''' Append one time-stamped line to Logs\(LogName)_yyyyMMdd.log beside the program
        ''' (LogName is ExLog_Backup, ErrLog_Backup or Summary_Backup).
        ''' </summary>
        Public Sub WriteSummaryLog(ByVal LogName As String, ByVal Message As String)
            Try
                ' The log folder sits under the executable's directory, unlike StartUp.xml, whose
                ' folder the caller passes in.
                Dim LogFolder As String = System.Windows.Forms.Application.StartupPath & "\Logs"
                ' The folder is created the first time a line is written.
                If Not Directory.Exists(LogFolder) Then Directory.CreateDirectory(LogFolder)
                ' The file name carries today's yyyyMMdd, so each day starts a new file, while the
                ' line stamp is day-first (dd-MM-yyyy HH:mm:ss); AppendAllText creates the file if
                ' it does not exist.
                File.AppendAllText(LogFolder & "\" & LogName & "_" & DateTime.Now.ToString("yyyyMMdd") & ".log", _
                                   DateTime.Now.ToString("dd-MM-yyyy HH:mm:ss") & " : " & Message & Environment.NewLine)
            Catch ex As Exception
                ' A failure to write the summary is sent to the error log, so the calling backup
                ' or purge code never sees an exception.
                LogWriter.WriteErrLog(0, "<Startup Configuration Class : WriteSummaryLog>" & ex.Message)
            End Try
        End Sub

        ''' <summary>The settings kept in StartUp.xml (times "HHmm", dates yyyyMMdd).</summary>
        Public Class LORVARENCliParam
            ''' <summary>
            ''' XmlSerializer names each XML element after its property, so renaming a property
            ''' makes an existing StartUp.xml load that value as its default.
            ''' </summary>
            Public Property LORVARENSolutionEnableBackup As Boolean
            Public Property LORVARENSolutionBackupTime As String
            Public Property LORVARENSolutionBackupInterval As Integer
            Public Property LORVARENSolutionBackupFrequency As String
            Public Property LORVARENSolutionLastBackup As String
            Public Property LORVARENSolutionBackupPath As String
            Public Property LORVARENSolutionEnablePurge As Boolean
            Public Property LORVARENSolutionPurgeTime As String
            Public Property LORVARENSolutionPurgeInterval As Integer
            Public Property LORVARENSolutionLastPurge As String
            Public Property LORVARENSolutionEnableStartup As Boolean
            Public Property LORVARENSolutionEnableAutoCheckServer As Boolean
            Public Property LORVARENSolutionAutoCheckServerInterval As Integer
            Public Property LORVARENSolutionEnableAutoRestart As Boolean
            Public Property LORVARENSolutionAutoRestartDay As String
            Public Property LORVARENSolutionAutoRestartTime As String
        End Class
    End Class
End Namespace
