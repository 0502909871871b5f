''' <summary>
''' Log kind this library passes to clsLogs.WriteErrLog as MType; LEVEL7 writes to the
''' application log (0).
''' </summary>
Public Enum ERROR_LEVEL
    LEVEL7 = 0
End Enum
