''' <summary>
''' Log kind this library passes to clsLogs.WriteErrLog as MType; ActivityLog writes to the
''' application log (0).
''' </summary>
Public Enum ErrorLog
    ActivityLog = 0
End Enum
