''' <summary>
''' Each write goes to a daily file under Logs in the current directory, named by a prefix plus
''' yyyyMMdd: error logs to Err_, messages to Msg_, and errors passed ErrCode.DATABASE to DBErr_. A
''' GUID makes each message unique, so a match cannot come from an earlier run, and the message is
''' looked for after " : ".
''' </summary>
Public Class ClsLogsTests
    Private Shared Function LogFile(prefix As String) As String
        Return Path.Combine(Directory.GetCurrentDirectory(), "Logs", prefix & Date.Now.ToString("yyyyMMdd") & ".log")
    End Function

    <Fact>
    Public Sub ErrorLineOfAnAppCallerLandsInErrFile()
        Dim log As New clsLogs.clsLogs
        Dim msg As String = "probe err " & Guid.NewGuid().ToString()
        log.WriteErrLog(clsLogs.clsLogs.LogType.ErrorLog, msg)
        Assert.Contains(" : " & msg, File.ReadAllText(LogFile("Err_")))
    End Sub

    <Fact>
    Public Sub MessageLineLandsInMsgFile()
        Dim log As New clsLogs.clsLogs
        Dim msg As String = "probe msg " & Guid.NewGuid().ToString()
        log.WriteMsgLog(clsLogs.clsLogs.LogLevels.NORMAL, msg)
        Assert.Contains(" : " & msg, File.ReadAllText(LogFile("Msg_")))
    End Sub

    <Fact>
    Public Sub DatabaseErrorLandsInDbErrFile()
        Dim log As New clsLogs.clsLogs
        Dim msg As String = "probe db " & Guid.NewGuid().ToString()
        log.WriteErrLog(log.ErrCode.DATABASE, msg)
        Assert.Contains(" : " & msg, File.ReadAllText(LogFile("DBErr_")))
    End Sub
End Class
