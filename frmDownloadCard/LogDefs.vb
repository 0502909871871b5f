''' <summary>
''' Log kinds this library passes to clsLogs.WriteErrLog as MType: both write to the
''' application error log (0).
''' </summary>
Friend Class ErrorLog
    Public Enum ErrLevel
        Err1 = 0
    End Enum
End Class

Partial Public Class frmDownloadCard
    ''' <summary>The log class under the name frmCardSelect_Download uses (its LogType enum).</summary>
    Public Class clsLOG
        Inherits clsLogs.clsLogs
    End Class
End Class
