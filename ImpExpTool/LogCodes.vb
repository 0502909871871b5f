''' <summary>
''' Log kind this library passes to clsLogs.WriteErrLog as MType; L0_Major writes to the
''' application log (0).
''' </summary>
Public Enum ErrLev
    L0_Major = 0
End Enum
