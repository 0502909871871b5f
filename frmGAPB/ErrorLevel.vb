''' <summary>
''' Log kind frmGAPB passes to clsLogs.WriteErrLog as MType: Errors writes to the application
''' error log (0).
''' </summary>
Friend Enum ErrorLevel
    Errors = 0
End Enum
