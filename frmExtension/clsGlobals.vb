''' <summary>
''' Log kinds passed to clsLogs.WriteErrLog as MType by this library and by the car-park module
''' (001 imports this module). Each writes to the application log (0).
''' </summary>
Public Module clsGlobals

    Public Enum errLogLevel
        Err_Level_0 = 0
    End Enum

    Public Enum ErrorLogType
        ApplicationLog = 0
        SysErrLog = 0
    End Enum

End Module
