' Holds the state of the main form: its designer-made controls and timers, database and log
' helpers, two queues for traffic with a server, connection and login flags, worker threads, and
' many lists of loaded records. Only fields are declared here, with no methods, so nothing here
' fixes an order of use.
Imports System.Drawing.Drawing2D
Imports System.Threading
Imports ITGSW01CliConfig
Imports System.Data.SqlClient
Imports System.Net
Imports System.Runtime.InteropServices

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer
    Friend WithEvents DataGridViewTextBoxColumn40 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents UserLoginTimer As System.Windows.Forms.Timer
    Friend WithEvents tsslMain_UnregCards As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ttpUnregCard As System.Windows.Forms.ToolTip
    Friend WithEvents tmrUnregCards As System.Windows.Forms.Timer
    Friend WithEvents ProcessUnregisteredCardsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmMain_IndFlrRelease As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmMain_AttdReader As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' Declared Public, unlike most fields here, so code outside this form can reach these helpers
    ''' through the form instance.
    ''' </summary>
    Public SQL As clsDB.clsDatabase
    Public LOG As clsLogs.clsLogs
    Dim a As Integer
    Dim CmdArgs As ArrayList
    Public LoginArg As String
    Dim DevStat As ArrayList

    Dim cursorLocation As Point
    Dim DevIcon As System.Windows.Forms.PictureBox
    Dim FlrIcon As System.Windows.Forms.PictureBox
    Dim DevLabel, FlrLabel As System.Windows.Forms.Label

    Dim CurrentDevIcon As System.Windows.Forms.PictureBox
    Dim CurrentFlrIcon As System.Windows.Forms.PictureBox
    Dim CurrentDevLabel As System.Windows.Forms.Label
    Dim CurrentDevTag, CurrentFlrPlan As String
    Dim CurrentMode As Integer
    Dim CurrentFlrPlanMode As Char
    Dim CurrentMapIndex As Integer

    Dim ColorList As ArrayList
    ''' <summary>
    ''' Declared without New, unlike CardTypeColorTag below, so it stays Nothing until some code
    ''' assigns a list; reading it before that raises a NullReferenceException.
    ''' </summary>
    Dim CardTypeColor As ArrayList
    ' The card type of each CardTypeColor entry, at the same index.
    Dim CardTypeColorTag As New ArrayList
    Dim IndividualColor As Boolean

    Dim MaxReader As String

    ' Message from server will be enqueue into this queue.
    Dim MsgFromServer As Queue
    ''' <summary>
    ''' Both queues are the non-generic System.Collections.Queue, so items go in and come out as
    ''' Object and must be cast by the reader.
    ''' </summary>
    Dim CmdToServer As Queue
    Dim SysRunning As Boolean

    Dim mycc As LORVARENSecureClientConfig
    Dim bReconnectSvr As Boolean
    Dim LoginOK As Boolean
    Dim MaxReconnect As Integer
    Dim ReconnectDelay As Integer
    Dim ReconnectCounter As Integer

    Dim Key As String
    Dim SWLicense As String
    Dim RetrieveKey As Boolean
    Dim AlarmCount As Integer
    Dim AlarmMsgAlert As Boolean

    ''' <summary>
    ''' With And, this keeps only bit 3 of a byte: a byte of &amp;H0C gives &amp;H08, and &amp;H04
    ''' gives 0.
    ''' </summary>
    Const CtrlMask As Byte = &H8

    Dim MsgThread As Thread
    Dim ProcessQue As Thread

    ''' <summary>
    ''' Callbacks of a System.Threading.Timer run on a thread-pool thread, unlike the Windows.Forms
    ''' timers above, which tick on the UI thread; controls touched from such a callback must be
    ''' reached through Invoke.
    ''' </summary>
    Dim oTimer As Threading.Timer
    Dim TransCode() As String

    Dim Attd As ArrayList
    Dim Card As ArrayList
    Dim Device As ArrayList
    Dim Map As ArrayList
    Dim Report As ArrayList
    Dim Sys As ArrayList
    Dim Timer As ArrayList
    Dim Timezone As ArrayList
    Dim CarPark As ArrayList
    Dim Lift As ArrayList
    Dim GAPB As ArrayList
    Dim Shutdown As Boolean
    Public PerformingRelogin As Boolean
    Public User As String

    Dim MyFirstLogin As Boolean

    Dim DeviceEn As Boolean
    Dim ByPassDlgBox As Boolean

    Dim CardNo As ArrayList
    Dim CardType As ArrayList
    Dim StaffNo As ArrayList
    Dim StaffName As ArrayList
    Dim PINCode As ArrayList
    Dim ReaderTag As ArrayList
    Dim UnitNo As ArrayList
    Dim ControllerType As ArrayList
    Dim TerminalServer As ArrayList
    Dim CommunicationType As ArrayList
    Dim FloorPlanTag As ArrayList

    Dim IPAddress As ArrayList
    Dim Car1 As ArrayList
    Dim Car2 As ArrayList
    Dim Car3 As ArrayList
    Dim PhotoTag As ArrayList
    Dim CPCards As ArrayList
    Dim MonitorLastInput As System.Threading.Thread
    Dim bAutoLogout As Boolean
    Dim AutoLogoutTime As Integer
    Dim bBackFwdButton As Boolean
    Dim CPersonnel As String
    Dim CStaff As String
    Dim CPosition As String
    Dim CDepartment As String

    Dim CountMsgInQ As Integer
    Dim FrmTitle As String
    Dim DeptDesc As ArrayList
    Dim FlrAcc As ArrayList

    Dim fCPark As CarPark.fCPark
    Dim Visitor As ArrayList
    Dim CountReaderDown As Integer
    ''' <summary>
    ''' Each of these four strings is a bracketed OR condition with a leading space, ready to append
    ''' to a SQL WHERE clause. The CtrlType_ pair tests the ControllerType column and the DevType_
    ''' pair tests DevType with the same code sets: '01', '02', '05' and '08' for the _D pair, '03',
    ''' '06' and '09' for the _CP pair.
    ''' </summary>
    Const CtrlType_D As String = " (ControllerType = '01' OR ControllerType = '02' OR ControllerType = '05' OR ControllerType = '08' )"
    Const CtrlType_CP As String = " (ControllerType = '03' OR ControllerType = '06' OR ControllerType = '09') "
    Const DevType_CP As String = " (DevType = '03' OR DevType = '06' OR DevType = '09') "
    Const DevType_D As String = " (DevType = '01' OR DevType = '02' OR DevType = '05' OR DevType = '08') "
    Dim fFireDec As frmDevEventConfig.frmFireEvac
    Dim fEventSetup As frmDevEventConfig.frmEventSetup

    ' Class level flag that prevents a re-entrant MsgBox.
    Private MsgRunning As Boolean
    Dim LicenseMode As String

    Dim arrModule As ArrayList
    Dim StopDelete As Boolean
    Dim CardDigit As String
    Dim CdType As String
    Dim TempCardStaffName As String
    Dim TempCardStaffNo As String

    Dim fAlmTrigg As frmAlarm_Triggered.frmAlarm_Triggered
    Dim fUnregCards As frmUnregCards
    Const DBRev As String = "3"

End Class
