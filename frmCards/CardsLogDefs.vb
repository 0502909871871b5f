''' <summary>
''' The log kinds this library passes to clsLogs.WriteErrLog as MType (all the application error
''' log, 0) and the category/mode numbers frmCards.AuditTrail(WhichCategory, WhichMode, Data) reads
''' (category 0 cards, 1 personnel, 2 department, 3 position; mode 0 add, 1 edit, 2 delete).
''' </summary>
Friend Module CardsLogDefs
    Public Const ErrorLog As Integer = 0
    Public Const ActLog As Integer = 0
End Module

Friend Enum ErrLevel
    Errs = 0
End Enum

Friend Enum errLev
    crtErr = 0
End Enum

Friend Class ErrorClass
    Public Enum clsEnumErrLvl
        eAPPLog = 0
    End Enum
End Class

Friend Class ErrorLogging
    Public Enum LogType
        ERR = 0
    End Enum
End Class

Friend Enum ModuleName
    General = 0
End Enum

Friend Enum ActionLogType
    Department = 0  ' a log kind
    PositionTag = 3 ' an audit category
End Enum

Friend Enum DatabaseActionType
    Delete = 2
End Enum

Friend Enum eCardType
    PersonnelInf = 1
End Enum

Friend Enum eTrailMode
    Be_Deleted = 2
End Enum

Friend Enum AT
    OtherFunc = 2 ' the department category
End Enum

Friend Enum ATOther
    delete_ = 2
End Enum
