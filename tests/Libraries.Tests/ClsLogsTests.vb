Public Class ClsLogsTests
    <Fact>
    Public Sub ErrorLogLandsInLogsFolder()
        Dim log As New clsLogs.clsLogs
        Dim dir As String = Directory.GetCurrentDirectory()
        log.WriteErrLog(0, "probe")
        Assert.True(Directory.GetFiles(Path.Combine(dir, "Logs")).Length > 0)
    End Sub
End Class
