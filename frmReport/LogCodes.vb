' Names the report forms pass as the log kind of clsLogs.WriteErrLog (0 = the application log,
' which is where every other report error goes).
Public Enum ErrorLevel As Integer
    P3 = 0
    Value = 0
End Enum

Public Enum ErrorType As Integer
    General = 0
End Enum

Public Enum ErrorTypeEnum As Integer
    DBEvent = 0
End Enum

Public Enum LOG_Level As Integer
    Err = 0
End Enum

Public Enum LogFile As Integer
    Errlog = 0
End Enum

Public Enum ErrorCode As Integer
    FATAL_ERR = 0
End Enum

''' <summary>The unqualified WriteErrLog that the sort form's card-location and area lists call.</summary>
Friend Module LogWriter
    Friend Function WriteErrLog(ByVal MType As Integer, ByVal Message As String) As Boolean
        Return New clsLogs.clsLogs().WriteErrLog(MType, Message)
    End Function
End Module
