' Declares the designer-side half of a Windows Form class. The controls are declared WithEvents,
' so handler methods elsewhere in the class can attach to them with Handles clauses. They include
' a search panel with radio buttons, a text box and OK/cancel buttons, plus toolstrip items, combo
' boxes, check boxes and an ErrorProvider. The form's own state fields sit in the region below
' them. The public fields, such as the delegates, the database path and the query type strings,
' let the code that creates the form pass values in before it is used.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmCards
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Search panel controls: four radio buttons choose a criterion, one text box takes the input,
    ''' and a pair of OK/cancel buttons act on it.
    ''' </summary>
    Friend WithEvents PnlSearch_Cards As System.Windows.Forms.Panel
    Friend WithEvents rbtnStfNo_Cards As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnSrchCardNo_Cards As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnSrchName_Cards As System.Windows.Forms.RadioButton
    Friend WithEvents txtSrch_Cards As System.Windows.Forms.TextBox
    Friend WithEvents btnSrchCanc_Cards As System.Windows.Forms.Button
    Friend WithEvents btnSrchOK_Cards As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblSearchTag_Cards As System.Windows.Forms.Label
    Friend WithEvents tsbtnPersonnel_SrchMyKad As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnSearch_Cards As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pnlPersonnel_Progress As System.Windows.Forms.Panel
    Friend WithEvents PnlTrans_Col As System.Windows.Forms.Panel
    Friend WithEvents rbtnSrchDept_Cards As System.Windows.Forms.RadioButton
    Friend WithEvents tsbtnPersonnel_Search As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cboCards_ShowAs As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents btnCards_FlrSelTag As System.Windows.Forms.Button
    Friend WithEvents txtCards_FlrSelTag As System.Windows.Forms.TextBox
    Friend WithEvents lblCards_FlrSelTag As System.Windows.Forms.Label
    Friend WithEvents chkCards_IMX As System.Windows.Forms.CheckBox
    Friend WithEvents CardS_Upload_Remove As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents tsbtnCard_IssueCard As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbtnCard_Up_Rem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnCards_GetCardNo As System.Windows.Forms.Button
    Friend WithEvents ChkCard_IMXcessMgmt As System.Windows.Forms.CheckBox
    Friend WithEvents cbbCard_SkipAPB As System.Windows.Forms.ComboBox
    Friend WithEvents lblCard_SkipAPB As System.Windows.Forms.Label
    Friend WithEvents btn_Refresh As System.Windows.Forms.Button
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents cbbPersonnel_Position As System.Windows.Forms.ComboBox
    Friend WithEvents cbbPersonnel_Department As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' An ErrorProvider shows an icon and tooltip beside any control that is given an error
    ''' message, and lets the form flag bad input without a modal dialog.
    ''' </summary>
    Friend WithEvents ErrPro_Personnel As System.Windows.Forms.ErrorProvider

#Region "Form Utility Declaration"
    Private sCurrentDeptTag As String
    Private sCurrentDeptDesc As String
    Private sCurrentTag As String
    Private sCurrentDesc As String
    ''' <summary>
    ''' Each mode code is one character long, so it can be compared against the Char mode fields
    ''' declared below.
    ''' </summary>
    Private Const fModeNew As String = "N"
    Private Const fModeEdit As String = "E"
    Private Const fModeDefault As String = "D"
    Private Const MaxCards As Integer = 500000
    Private PrevCardAcc As String

    ''' <summary>
    ''' Both Char fields start as Chr(0), which matches none of the three mode constants until one
    ''' is assigned.
    ''' </summary>
    Private fCurrentPositionMode, fCurrentDepartmentMode As Char
    Private DeptTag As String
    Private PostTag As String

    Public DBPath As String
    Public SelTab As Integer
    ''' <summary>
    ''' Card is an untyped ArrayList, so its items need casts when read, and it stays Nothing until
    ''' assigned.
    ''' </summary>
    Public Card As ArrayList
    Private CardsCol, PostCol, DeptCol, PersonnelCol As Integer
    Private Condition As String
    Public QueuePrioLow, QueuePrioMed, QueuePrioHigh As Integer

    ''' <summary>
    ''' SendCmd and RefreshCardsInfo are Nothing until outside code assigns them, so they must be
    ''' set before anything invokes them.
    ''' </summary>
    Public SendCmd As SendCmdDelegate

    Public User As String
    Private ScheduleType() As String
    Public CPersonnel, CStaff, CPosition, CDepartment As String

    ''' <summary>
    ''' Dim at class level declares Private fields, and these arrays stay Nothing until they are
    ''' allocated or assigned.
    ''' </summary>
    Dim aName() As String
    Dim aCardNo() As String
    Dim aStfNo() As String
    Private IsSearchMode As Boolean

    Private aDept() As String
    Public RefreshCardsInfo As RefreshCardsInfoDelegate

    Private SearchTab As String
    ''' <summary>
    ''' An unassigned Date holds Date.MinValue, which is midnight on 1 January of year 1.
    ''' </summary>
    Private CurrentExpDate As Date
    Private WaitValue As Integer
    Public QueryCtrlType_L As String
    Public QueryCtrlType_CP As String
    Public QueryDevType_CP As String
    Public QueryCtrlType_MF As String
    Public QueryCtrlType_MFR As String

    Private mAccessCardType As LORVARENHotelAccV2.CardType
    Private CurrentIMXCheck As Boolean
    Private CurrentIMXMgmt As Boolean
    ''' <summary>
    ''' Declared with Dim, so both flags are Private and start as False.
    ''' </summary>
    Dim IsDeptExist, IsPostExist As Boolean

    Public CardDigit As String

    Dim ConType As String

    Private currentRowIndex As Integer
    Private prevFloorSelect As String

    Public MaxReader As Integer
    Private CPCardPrevFlag As Boolean
    Private EncoderType As String
#End Region

End Class
