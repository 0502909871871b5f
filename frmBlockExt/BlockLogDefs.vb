''' <summary>
''' Log kinds this library passes to clsLogs.WriteErrLog as MType: frmBlock's ErrorLog and
''' frmManual's ErrorLogs.ActLOG both write to the application error log (0).
''' </summary>
Friend Module BlockLogDefs
    Public Const ErrorLog As Integer = 0
End Module

Friend Enum ErrorLogs
    ActLOG = 0
End Enum
