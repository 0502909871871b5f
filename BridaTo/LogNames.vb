' Names the client's code passes where clsLogs.WriteErrLog takes its log kind (0 = the
' application's log file), and the other names its code uses that no part defines.

Public Enum ELogType
    PROGRAM = 0
End Enum

Public Enum ErrLvl
    Critical = 0
End Enum

Public Enum ErrLog
    Display = 0
End Enum

''' <summary>
''' frmMain has a field of this type with the same name, so that "ErrorLog" alone is the
''' application log (0) and ErrorLog.ErrorType / ErrorLog.enuErrorType name its kinds.
''' </summary>
Public Class ErrorLog
    Public Enum ErrorType
        Form = 0
    End Enum

    Public Enum enuErrorType
        ERR_GENERAL = 0
    End Enum

    Public Shared Widening Operator CType(ByVal Value As ErrorLog) As Integer
        Return 0
    End Operator
End Class

''' <summary>The grid a transaction goes to besides "All" (DisplayTransaction's Category).</summary>
Public Enum TxnCategory
    Door = 1
    System = 2
    Alarm = 3
End Enum

''' <summary>GetControllerType's values (decimal): car park 3/6/9, lift 4/7/10, door 1/2/5/8.</summary>
Public Enum CpDeviceType
    Reader = 1
    IOController = 2
    CarParkReader = 3
    LiftReader = 4
    TimeAttdReader = 5
    ParkingBarrier = 6
    LiftButton = 7
    Terminal = 8
    Transmitter = 9
    LiftController = 10
End Enum

''' <summary>The same controller types, car park (ITG, VTG, IVTG) and lift (ITGL, VTGL, IVTGL).</summary>
Public Enum ControllerTypes
    ITG = 3
    ITGL = 4
    VTG = 6
    VTGL = 7
    IVTG = 9
    IVTGL = 10
End Enum

Partial Public Class frmMain
    Private ReadOnly ErrorLog As New ErrorLog

    ''' <summary>The unqualified WriteErrLog of frmMain.5.vb: the form's own log.</summary>
    Private Function WriteErrLog(ByVal MType As Integer, ByVal Message As String) As Boolean
        Return LOG.WriteErrLog(MType, Message)
    End Function
End Class
