''' <summary>
''' Log kind this form passes to clsLogs.WriteErrLog as MType; AppErr writes to the application
''' error log (0).
''' </summary>
Public Enum LogType
    AppErr = 0
End Enum
