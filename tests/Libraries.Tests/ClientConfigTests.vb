''' <summary>
''' Checks LORVARENSecureClientConfig against real files, each test working in its own empty folder
''' from NewFolder. CreateConfigFile writes ClientConfig.xml, the Save calls change single fields,
''' and LoadConfigParam reads all fields back.
''' </summary>
Public Class ClientConfigTests
    <Fact>
    Public Sub CreatedFileLoadsDefaultsAndSaveKeepsOtherFields()
        Dim dir As String = NewFolder()
        Dim cfg As New LORVARENSecureClientConfig
        Assert.True(cfg.CreateConfigFile(dir))
        Assert.True(File.Exists(Path.Combine(dir, "ClientConfig.xml")))

        Assert.True(cfg.SaveSQLPath(dir, "127.0.0.1\SQLEXPRESS"))
        Assert.True(cfg.SaveEnableMyCardReader(dir, True))
        ' After both saves, the SQL path comes back as saved, the server IP as its part before the
        ' backslash, and the reader flag as -1 (VB's True); the others keep the created file's
        ' values.
        Dim p As LORVARENSecureClientConfig.LORVARENCliParam = cfg.LoadConfigParam(dir)
        Assert.Equal("127.0.0.1\SQLEXPRESS", p.VelraVikSQLPath)
        Assert.Equal("127.0.0.1", p.VelraVikServerIP)
        Assert.Equal(-1, p.EnableMyCardReader)
        Assert.Equal(3, p.MaxReconnect)
        Assert.Equal(10, p.ReconnectDelay)
        Assert.Equal(1, p.BuildingFloor)
        Assert.True(p.LORVARENInitialStartup)
    End Sub

    <Fact>
    Public Sub SavedBuildingFloorLoadsAsTheFloorNumber()
        Dim dir As String = NewFolder()
        Dim cfg As New LORVARENSecureClientConfig
        cfg.CreateConfigFile(dir)
        Assert.True(cfg.SaveBuildingFloor(dir, 3))
        Assert.Equal(3, cfg.LoadConfigParam(dir).BuildingFloor)
    End Sub

    <Fact>
    Public Sub MissingFileLoadsAsNothing()
        Dim cfg As New LORVARENSecureClientConfig
        Dim dir As String = NewFolder()
        ' Without CreateConfigFile the folder is empty, so loading gives Nothing and saving fails
        ' rather than creating the file.
        Assert.Null(cfg.LoadConfigParam(dir))
        Assert.False(cfg.SaveServerIP(dir, "10.0.0.1"))
    End Sub
End Class
