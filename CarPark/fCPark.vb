' Declares the controls and the state fields for a Windows Forms window, as one part of the
' partial class fCPark. The WithEvents control fields are the objects that event handlers bind to
' through Handles clauses. The private and public fields hold values that the form's methods share
' between calls, such as counters, lookup arrays, mode flags and collections. Construction runs
' the field initializers first and then InitializeComponent. Dispose releases the component
' container before handing off to the base Form.
Imports System.Data.SqlClient
Imports System.Drawing.Printing

Imports Microsoft.Reporting.WinForms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class fCPark
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes sure the base class still disposes even if releasing the component
        ' container throws.
        Try
            ' When disposing is False, the call comes from finalization, and other managed objects
            ' must not be touched. The container is Nothing when no non-control components were
            ' ever added to it.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base Form releases its window handle and disposes its child controls. It must
            ' run on every path, so it sits in the Finally block.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend WithEvents lets any method in the assembly reach the control, and it lets handlers
    ''' declared with Handles receive its events. Assigning a new object to one of these fields
    ''' moves those handlers onto the new object.
    ''' </summary>
    Friend WithEvents cboCPRpt_CardRpt_SDept As System.Windows.Forms.ComboBox
    Friend WithEvents cboCPRpt_CardRpt_EName As System.Windows.Forms.ComboBox
    Friend WithEvents cboCPRpt_CardRpt_SName As System.Windows.Forms.ComboBox
    Friend WithEvents btnCPRpt_ViewRpt As System.Windows.Forms.Button
    Friend WithEvents dtpCPRpt_CardRpt_EExpDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpCPRpt_CardRpt_SExpDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpCPRpt_CardRpt_ESDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpCPRpt_CardRpt_SSDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents pnlCPRpt_ActSelect As System.Windows.Forms.Panel
    Friend WithEvents lblCPRpt_ActSelect_Date As System.Windows.Forms.Label
    Friend WithEvents lblCPRpt_ActSelect_Until As System.Windows.Forms.Label
    Friend WithEvents lblCPRpt_ActSelect_From As System.Windows.Forms.Label
    Friend WithEvents cboCPRpt_ActSelect_ETag As System.Windows.Forms.ComboBox
    Friend WithEvents cboCPRpt_ActSelect_STag As System.Windows.Forms.ComboBox
    Friend WithEvents dtpCPRpt_ActSelect_ETime As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpCPRpt_ActSelect_STime As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpCPRpt_ActSelect_EDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpCPRpt_ActSelect_SDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents chkCPRpt_ActSelect_Tag As System.Windows.Forms.CheckBox
    Friend WithEvents chkCPRpt_ActSelect_Time As System.Windows.Forms.CheckBox
    Friend WithEvents PnlSearch_CarPark As System.Windows.Forms.Panel
    Friend WithEvents btn_Refresh As System.Windows.Forms.Button
    Friend WithEvents ScSearch_CarPark As System.Windows.Forms.SplitContainer
    Friend WithEvents GrpboxSearch_CarPark As System.Windows.Forms.GroupBox
    Friend WithEvents BtnCanc_CarPark As System.Windows.Forms.Button
    Friend WithEvents BtnSearch_CarPark As System.Windows.Forms.Button
    Friend WithEvents lblSearch As System.Windows.Forms.Label
    Friend WithEvents Rbtn_CarPlate As System.Windows.Forms.RadioButton
    Friend WithEvents Rbtn_ParkingLot As System.Windows.Forms.RadioButton
    Friend WithEvents txtSearch As System.Windows.Forms.TextBox
    Friend WithEvents LlblDesc_CarPark As System.Windows.Forms.LinkLabel
    Friend WithEvents GrpDesc_CarPark As System.Windows.Forms.GroupBox
    Friend WithEvents lblDesc_CarPark As System.Windows.Forms.Label
    Friend WithEvents ChkLast_CP As System.Windows.Forms.CheckBox
    Friend WithEvents ChkMiddle_CP As System.Windows.Forms.CheckBox
    Friend WithEvents ChkFirst_CP As System.Windows.Forms.CheckBox
    Friend WithEvents PnlExt_CP As System.Windows.Forms.Panel
    Friend WithEvents nudMonth_CP As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnCanc_CP As System.Windows.Forms.Button
    Friend WithEvents btnOK_CP As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents rbtnName_CP As System.Windows.Forms.RadioButton
    Friend WithEvents tooltips_CP As System.Windows.Forms.ToolTip
    Friend WithEvents BtnExt_CP As System.Windows.Forms.Button
    Friend WithEvents tsCarPark As System.Windows.Forms.ToolStrip
    Friend WithEvents tsddbCarPark As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents tsmiCP_AddCard As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiCP_EditCard As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiCP_DelCard As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsddbCP_Advance As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents tsmiCP_ExtExpDate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiCP_SearchCard As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbtnCP_Upload As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnCP_Save As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnCP_Close As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnCP_Canc As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnCP_BatchDel As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnCP_BatchEdit As System.Windows.Forms.ToolStripButton
    Friend WithEvents rbtnCardNo_CP1 As System.Windows.Forms.RadioButton
    Friend WithEvents lblCPInfo_ResPBar As System.Windows.Forms.Label
    Friend WithEvents btnCPInfo_CfgPB As System.Windows.Forms.Button
    Friend WithEvents nudCPInfo_TotalPBay As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudCPInfo_ResPBay As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtAvaiPBay As System.Windows.Forms.TextBox
    Friend WithEvents lblTotalParkingBay As System.Windows.Forms.Label
    Friend WithEvents lblCPInfo_ExceedPBay As System.Windows.Forms.Label
    Friend WithEvents nudCPInfo_PBayUsed As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudCPInfo_ExceedPBay As System.Windows.Forms.NumericUpDown
    Friend WithEvents cboCPRpt_EName As System.Windows.Forms.ComboBox
    Friend WithEvents cboCPRpt_SName As System.Windows.Forms.ComboBox
    Friend WithEvents chkCPRpt_Name As System.Windows.Forms.CheckBox
    Friend WithEvents cboCPRpt_ECardNo As System.Windows.Forms.ComboBox
    Friend WithEvents cboCPRpt_SCardNo As System.Windows.Forms.ComboBox
    Friend WithEvents chkCPRpt_CardNo As System.Windows.Forms.CheckBox
    Friend WithEvents chkCP_SkipAPB As System.Windows.Forms.CheckBox
    Friend WithEvents btnCards_ResetSkipAPB As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents pnlCP_IncompProcData As System.Windows.Forms.Panel
    Friend WithEvents cboCP_IncompProcData_Sort_By As System.Windows.Forms.ComboBox
    Friend WithEvents chkCP_IncompProcData_CardNo As System.Windows.Forms.CheckBox
    Friend WithEvents chkCP_IncompProcData_StaffNo As System.Windows.Forms.CheckBox
    Friend WithEvents lblCP_IncompProcData_SDate As System.Windows.Forms.Label
    Friend WithEvents lblCP_IncompProcData_Till As System.Windows.Forms.Label
    Friend WithEvents lblCP_IncompProcData_From As System.Windows.Forms.Label
    Friend WithEvents cboCP_IncompProcData_CardNo_T As System.Windows.Forms.ComboBox
    Friend WithEvents cboCP_IncompProcData_CardNo_F As System.Windows.Forms.ComboBox
    Friend WithEvents cboCP_IncompProcData_StaffNo_T As System.Windows.Forms.ComboBox
    Friend WithEvents cboCP_IncompProcData_StaffNo_F As System.Windows.Forms.ComboBox
    Friend WithEvents dtpCP_IncompProcData_SDate_T As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpCP_IncompProcData_SDate_F As System.Windows.Forms.DateTimePicker
    Friend WithEvents chkCP_IncompProcData_Sort_By As System.Windows.Forms.CheckBox
    Friend WithEvents btnCP_IncompProcData_Process_Data As System.Windows.Forms.Button
    Friend WithEvents lblCP_IncompProcData As System.Windows.Forms.Label
    Friend WithEvents rbtnCP_IncompProcData_Incomplete_Status As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnCP_IncompProcData_All_Status As System.Windows.Forms.RadioButton

#Region "Declaration"
    ''' <summary>
    ''' This initializer and the ones below run when the form is built, before the body of Sub New.
    ''' A new database helper and a new log helper therefore exist for each form instance.
    ''' </summary>
    Private SQL As New clsDB.clsDatabase
    Friend LOG As New clsLogs.clsLogs
    Public DBPath As String

    ''' <summary>
    ''' Declared without New, so it is Nothing until code assigns it. Any use before that raises
    ''' NullReferenceException. UnitNoList, arrModule and CPAccess differ: they are created empty
    ''' here.
    ''' </summary>
    Public CarPark As ArrayList
    Public User As String
    ''' <summary>
    ''' A Boolean field starts as False when it has no initializer.
    ''' </summary>
    Private Sort_Order As Boolean

    ''' <summary>
    ''' The mode codes are one-character Strings, but fCurrentMode is a Char. Every assignment or
    ''' comparison between them converts String to Char or the reverse.
    ''' </summary>
    Private Const fModeNew As String = "N"
    Private Const fModeEdit As String = "E"
    Private Const fModeDef As String = "D"
    ''' <summary>
    ''' A Char field starts as Nothing, which is character code 0. It therefore matches none of the
    ''' three mode codes until a mode is set.
    ''' </summary>
    Private fCurrentMode As Char

    Private TotalCars As Integer = 0
    ''' <summary>
    ''' Remains Nothing until a caller assigns a SndCmdDelegate. Invoking it before then throws, so
    ''' assignment has to come first.
    ''' </summary>
    Public SndCmd As SndCmdDelegate
    ''' <summary>
    ''' Visual Basic array declarations give the upper bound, not the length. This array therefore
    ''' holds nine elements, indexed 0 through 8, and each one starts as Nothing.
    ''' </summary>
    Private CurrentValues(8) As String
    Private CurrentAvaiCPValue As Integer
    Private QueryString As String
    ''' <summary>
    ''' An explicit Nothing. The Visual Basic = operator treats a Nothing string as equal to "", but
    ''' String methods called on it throw.
    ''' </summary>
    Private SearchCar As String = Nothing
    Private CP_CardsCol As Integer
    ''' <summary>
    ''' These arrays, and aCardNo below, have no size and stay Nothing until ReDim or assignment
    ''' gives them storage. Reading Length or any element before that throws.
    ''' </summary>
    Private aName() As String
    Private aCarLot() As String
    Private aCarPlate() As String

    ''' <summary>
    ''' These public counters start at zero, so a reader sees 0 until form code updates them.
    ''' </summary>
    Public UsedPB As Integer = 0
    Public ExceededPBValue As Integer = 0
    Public AvailableCP As Integer = 0
    Public CPersonnel As String
    Public CStaff As String
    Public CPosition As String
    Public CDepartment As String
    Public CName As String
    ''' <summary>
    ''' The queue priority values have no initializer and start at zero.
    ''' </summary>
    Public QueuePrioLow As Integer
    Public QueuePrioMed As Integer
    Public QueuePrioHigh As Integer
    Private aCardNo() As String
    ''' <summary>
    ''' Starts as True.
    ''' </summary>
    Private NoAutoComplete As Boolean = True
    Private UnitNoList As New ArrayList
    ''' <summary>
    ''' A Date field with no initializer holds Date.MinValue, which is midnight on 1 January of year
    ''' 1. A comparison against it before assignment treats it as the earliest possible date.
    ''' </summary>
    Private CurrentExpDate As Date

    Public QueryCtrlType_CP As String
    Public QueryDevType_CP As String
    Public QueryCtrlType_MF As String
    Public arrModule As New ArrayList
    ''' <summary>
    ''' A fixed default title string, kept private to this form.
    ''' </summary>
    Private FrmTitle As String = "MAIS 2 Client"
    Public CardDigit As String
    Private CP As String
    ''' <summary>
    ''' Created empty here, so calls like Add or Count work right away without a Nothing check. This
    ''' differs from CarPark above.
    ''' </summary>
    Private CPAccess As New ArrayList
    Private Access As String

#End Region

    ''' <summary>
    ''' InitializeComponent creates and lays out every WithEvents control. It must run before any
    ''' code touches those fields, or they are still Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
