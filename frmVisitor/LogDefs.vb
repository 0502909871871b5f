' Log kinds these forms pass to clsLogs.WriteErrLog as MType: 0 writes to the application error
' log, 2 to the database error log.
Public Enum LogType
    ErrorLog = 0
End Enum

Public Enum ErrorCode
    Err_CatchError = 0
    Log_SQLExecutedFailed = 2
End Enum

Public Enum ErrorSource
    DB = 2
End Enum

Public Enum LogFlag
    errNum = 0
End Enum
