''' <summary>
''' Form modes frmTimer keeps in fCurrentMode, numbered by their letters: N = New, E = Edit, D = Default.
''' (VB reads X.New as a member only on an Enum, and an Enum does not convert to Char, so the mode
''' variables are of this type.)
''' </summary>
Friend Enum cFormMode
    [New] = AscW("N"c)
    Edit = AscW("E"c)
    [Default] = AscW("D"c)
End Enum

''' <summary>
''' frmTimer.AuditTrail's WhichMode: 0 adds, 1 edits, 2 deletes a timer (its Select Case).
''' </summary>
Friend Enum AuditDef
    AddTmr = 0
    EditTmr = 1
    DelTmr = 2
End Enum

Friend Module TimerLogDefs
    ''' <summary>Log kind frmTimer passes to clsLogs.WriteErrLog as MType: the application error log (0).</summary>
    Public Const ErrorLog As Integer = 0
End Module
