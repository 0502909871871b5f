''' <summary>
''' Log kind frmTZInfo passes to clsLogs.WriteErrLog as MType: vError writes to the application
''' error log (0).
''' </summary>
Friend Enum errLev
    vError = 0
End Enum
