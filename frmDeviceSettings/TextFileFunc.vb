''' <summary>
''' The text log files of the form: the log kinds it passes to clsLogs.WriteErrLog (0 is the
''' application log, 2 the database log) and its unqualified WriteErrLog.
''' </summary>
Public Module TextFileFunc

    Public Const ERROR_MSG As Integer = 0

    Public Enum ErrType As Integer
        Err_ = 0
    End Enum

    ''' <summary>
    ''' The form passes ErrorLog both alone (frmDeviceSettings.5.vb) and as ErrorLog.rtError
    ''' (.16.vb): both are the application log.
    ''' </summary>
    Public ReadOnly ErrorLog As New ErrorLogKind

    Public NotInheritable Class ErrorLogKind
        Public ReadOnly rtError As Integer = 0
        Public Shared Widening Operator CType(ByVal k As ErrorLogKind) As Integer
            Return 0
        End Operator
    End Class

    Public Enum ErrorLogEnum As Integer
        PROC_EX = 0
    End Enum

    Public Enum g_ErrorLog_Level As Integer
        Critical = 0
    End Enum

    Public Enum ErrorCode As Integer
        ERROR_BUTTON_ACTION = 0
        ERROR_DOOR_SCHEDULE_SETTING = 0
        ERROR_DBASE_FAILED_SELECT = 2
        ERROR_DBASE_FAILED_INSERT = 2
        ERROR_DBASE_FAILED_DELETE = 2
    End Enum

    Private ReadOnly Log As New clsLogs.clsLogs

    Public Function WriteErrLog(ByVal MType As Integer, ByVal Message As String) As Boolean
        Return Log.WriteErrLog(MType, Message)
    End Function

End Module
