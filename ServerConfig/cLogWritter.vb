' Levels the server code passes to cLogWritter.WriteLog: 1 is a warning, 2 an error.
Public Module LogLevelConst
    Public Const LOG_WARNING As Integer = 1
    Public Const LOG_ERROR As Integer = 2
End Module

Public Enum LogLevel
    LOG_ERROR_MSG = LOG_ERROR
End Enum

Public Enum LOG_LVL
    ErrMsg = LOG_ERROR
End Enum

Public Enum EnLogType
    ErrorLog = LOG_ERROR
End Enum

Public Enum LogTypeData
    ErrorLog = LOG_ERROR
End Enum

Public Enum LogType
    [Error] = LOG_ERROR
    Network_Transmit = LOG_ERROR
    Penting = LOG_ERROR
End Enum

''' <summary>
''' The server's log writer (used by ServerConfig and the server program). WriteLog appends
''' "yyyy-MM-dd HH:mm:ss [LEVEL] message" to Logs\MAIS Server_yyyyMMdd.log beside the program;
''' WriteCardCommandLog appends the same line to CardCommand_yyyyMMdd.log in the card-command
''' folder. Each line opens, appends and closes the file under one lock, so the writers of all
''' threads and instances can share the files.
''' </summary>
Public Class cLogWritter

    Private Shared ReadOnly WriteLock As New Object

    Public Sub WriteLog(ByVal Level As Integer, ByVal Message As String)
        AppendLine(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Logs"), "MAIS Server_", Level, Message)
    End Sub

    ''' <summary>
    ''' Without a card-command folder the line goes to the server log folder.
    ''' </summary>
    Public Sub WriteCardCommandLog(ByVal LogPath As String, ByVal Level As Integer, ByVal Message As String)
        If LogPath Is Nothing OrElse LogPath.Trim = "" Then LogPath = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Logs")
        AppendLine(LogPath.Trim.TrimEnd("\"c, "/"c), "CardCommand_", Level, Message)
    End Sub

    ''' <summary>
    ''' Every line is already closed when WriteLog returns, so nothing stays open here.
    ''' </summary>
    Public Sub Close()
    End Sub

    Private Sub AppendLine(ByVal Folder As String, ByVal FilePrefix As String, ByVal Level As Integer, ByVal Message As String)
        Dim LevelName As String
        Select Case Level
            Case LOG_WARNING : LevelName = "WARNING"
            Case LOG_ERROR : LevelName = "ERROR"
            Case Else : LevelName = "LEVEL " & Level
        End Select
        Try
            SyncLock WriteLock
                Directory.CreateDirectory(Folder)
                File.AppendAllText(Path.Combine(Folder, FilePrefix & Now.ToString("yyyyMMdd") & ".log"), _
                                   Now.ToString("yyyy-MM-dd HH:mm:ss") & " [" & LevelName & "] " & Message & Environment.NewLine)
            End SyncLock
        Catch ex As Exception
            ' A log that cannot be written must not stop the server; the line is lost.
            Debug.Print("<cLogWritter> " & ex.Message)
        End Try
    End Sub

End Class
