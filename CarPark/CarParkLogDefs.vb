' The log kinds this part passes to clsLogs.WriteErrLog as MType: all write to the application log (0).
Friend Enum ErrorLevel
    Critical = 0
End Enum

Friend Enum ErrorLevelType
    ModErr = 0
End Enum

Friend Class ErrorLog
    Public Const errSystem As Integer = 0
    Public Enum ErrType
        InformationLog = 0
    End Enum
End Class

Namespace Global.cLogs
    Friend Enum LogLevel
        Err = 0
    End Enum
End Namespace
