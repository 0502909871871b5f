''' <summary>
''' Log kind this library passes to clsLogs.WriteErrLog as MType; UnexpectedError writes to the
''' application log (0).
''' </summary>
Public Enum gbErrCode
    UnexpectedError = 0
End Enum
