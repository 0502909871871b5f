' Log kinds these forms pass to clsLogs.WriteErrLog as MType: 0 writes to the application error
' log.
Public Class ErrorLogging
    Public Enum ErrorType
        Basic = 0
    End Enum
End Class

Public Enum LogLevel
    [Nothing] = 0
End Enum

Public Enum LOG_TYPE
    WARNING = 0
End Enum
