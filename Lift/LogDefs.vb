' Log kinds these forms pass to clsLogs.WriteErrLog as MType: 0 writes to the application error
' log, 2 to the database error log.
Public Enum LogType
    GeneralErrLog = 0
End Enum

Public Class ErrorLogging
    Public Enum LogID
        CustErr = 0
    End Enum
End Class

Public Enum ErrorLog
    ClientError = 0
End Enum

Namespace ITGlogs
    Public Class LORVARENException
        Public Enum ExceptionType
            clsDB = 2
        End Enum
    End Class
End Namespace
