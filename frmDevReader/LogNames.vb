''' <summary>The log kinds the form passes to clsLogs.WriteErrLog: all go to the application log (0).</summary>
Public Module LogNames

    ''' <summary>Passed both alone (frmDevReader.2.vb) and as ErrorLog.WriteLog (.5.vb).</summary>
    Public ReadOnly ErrorLog As New ErrorLogKind

    Public NotInheritable Class ErrorLogKind
        Public ReadOnly WriteLog As Integer = 0
        Public Shared Widening Operator CType(ByVal k As ErrorLogKind) As Integer
            Return 0
        End Operator
    End Class

    Public Enum ErrLevel As Integer
        DEBUG = 0
    End Enum

    Public Enum ErrorCode As Integer
        ERR_Others = 0
    End Enum

End Module
