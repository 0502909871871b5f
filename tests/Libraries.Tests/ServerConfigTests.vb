''' <summary>
''' CreateConfigFile writes MServerConfig.xml with defaults; SaveDatabasePath and SaveCardCommand
''' change only their own fields, and the loaders fill a caller's SvrParam or ByRef arguments, the
''' command path gaining a trailing backslash. The file is XmlSerializer output of SvrParam, so a
''' test can write it directly to seed values. RestoreDefaultConfig resets the database path to
''' (local)\SQLEXPRESS and ends InitialStartup but keeps AutoSaveDebugLog. Loading from a folder
''' without the file logs an [ERROR] line to the dated server log and throws. cLogWritter writes
''' card-command lines, level 2 shown as [ERROR], to a dated file in the given folder.
''' </summary>
Public Class ServerConfigTests
    <Fact>
    Public Sub CreatedFileLoadsDefaultsAndSaveKeepsOtherFields()
        Dim dir As String = NewFolder()
        Dim cfg As New ServerConfig
        Assert.True(cfg.CreateConfigFile(dir))
        Assert.True(File.Exists(Path.Combine(dir, "MServerConfig.xml")))

        Assert.True(cfg.SaveDatabasePath(dir, "127.0.0.1\SQLEXPRESS"))
        Dim p As New ServerConfig.SvrParam
        Assert.True(cfg.LoadConfigSettings(dir, p))
        Assert.Equal("127.0.0.1\SQLEXPRESS", p.DatabasePath)
        Assert.True(p.InitialStartup)
        Assert.Equal("Not In Use", p.Bus1Port)
        Assert.Equal(9600, p.Bus8Baud)
        Assert.Equal(5, p.IntCardCommand)
    End Sub

    <Fact>
    Public Sub SavedCardCommandSettingsLoadBackToTheCaller()
        Dim dir As String = NewFolder()
        Dim cfg As New ServerConfig
        cfg.CreateConfigFile(dir)
        Assert.True(cfg.SaveCardCommand(dir, True, "D:\Cmd", "cards.txt", 7))
        Dim en As Boolean, cmdPath As String = "", cmdName As String = "", interval As Integer
        Assert.True(cfg.LoadCardCommand(dir, en, cmdPath, cmdName, interval))
        Assert.Equal("D:\Cmd\", cmdPath)
        Assert.Equal("cards.txt", cmdName)
        Assert.Equal(7, interval)
    End Sub

    <Fact>
    Public Sub RestoreDefaultKeepsDebugLogAndEndsInitialStartup()
        Dim dir As String = NewFolder()
        Dim cfg As New ServerConfig
        cfg.CreateConfigFile(dir)
        Dim p As New ServerConfig.SvrParam
        cfg.LoadConfigSettings(dir, p)
        p.AutoSaveDebugLog = True
        p.DatabasePath = "elsewhere"
        Using fs As New FileStream(Path.Combine(dir, "MServerConfig.xml"), FileMode.Create)
            Dim ser As New Xml.Serialization.XmlSerializer(GetType(ServerConfig.SvrParam))
            ser.Serialize(fs, p)
        End Using

        cfg.RestoreDefaultConfig(dir)
        Dim r As New ServerConfig.SvrParam
        cfg.LoadConfigSettings(dir, r)
        Assert.True(r.AutoSaveDebugLog)
        Assert.False(r.InitialStartup)
        Assert.Equal("(local)\SQLEXPRESS", r.DatabasePath)
    End Sub

    <Fact>
    Public Sub MissingFileIsLoggedToServerLogAndRethrown()
        Dim dir As String = NewFolder()
        Dim cfg As New ServerConfig
        Dim dbPath As String = ""
        Assert.ThrowsAny(Of Exception)(Function() cfg.LoadDatabasePath(dir, dbPath))
        Dim logFile As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Logs", "MAIS Server_" & Date.Now.ToString("yyyyMMdd") & ".log")
        Assert.Contains("[ERROR] <Server Config Class - Load Config Settings> Error : ", File.ReadAllText(logFile))
    End Sub

    <Fact>
    Public Sub CardCommandLogLandsInCardCommandFolder()
        Dim dir As String = NewFolder()
        Dim msg As String = "<Process Command> Invalid Command : " & Guid.NewGuid().ToString()
        Dim w As New cLogWritter
        w.WriteCardCommandLog(dir & "\", 2, msg)
        w.Close()
        Dim text As String = File.ReadAllText(Path.Combine(dir, "CardCommand_" & Date.Now.ToString("yyyyMMdd") & ".log"))
        Assert.Contains("[ERROR] " & msg, text)
    End Sub
End Class
