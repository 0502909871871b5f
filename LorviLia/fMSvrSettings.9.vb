Partial Class fMSvrSettings

    ' The dialog logs through the server's logger and edits MServerConfig.xml through MConfig.
    Private Sub WriteLog(ByVal Level As Integer, ByVal Message As String)
        ' The "<fMSvrSettings>" prefix marks which form wrote each entry, and Level is passed to
        ' the logger unchanged.
        MLog.WriteLog(Level, "<fMSvrSettings> " & Message)
    End Sub

    ''' <summary>
    ''' Each wrapper here passes FilePath straight to MConfig and returns its Boolean result
    ''' unchanged, adding no checks or logging of its own.
    ''' </summary>
    Private Function CreateConfigFile(ByVal FilePath As String) As Boolean
        Return MConfig.CreateConfigFile(FilePath)
    End Function

    Private Function SaveInitial(ByVal FilePath As String, ByVal Value As Boolean) As Boolean
        Return MConfig.SaveInitial(FilePath, Value)
    End Function

    Private Function RestoreDefaultConfig(ByVal FilePath As String) As Boolean
        Return MConfig.RestoreDefaultConfig(FilePath)
    End Function

End Class
