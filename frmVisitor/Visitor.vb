' Holds the designer-generated half of the Visitor form: the controls for picking visitor-record
' filters, plus fields shared with the rest of the partial class. Public fields such as SendCmd,
' the three queue priorities, User and DBPath are open for outside code to assign. Private fields
' keep form state such as the log object and several ArrayLists. The constructor builds the
' controls, and Dispose releases the component container before handing off to the base form.
Imports ITDb1.Db_Class
Imports frmReport

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Visitor
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Pickers and combo boxes ending in S and E are declared in pairs beside a check box of the
    ''' same filter name; these declarations add no behaviour linking them.
    ''' </summary>
    Friend WithEvents dtpVSRec_TimeE As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpVSRec_TimeS As System.Windows.Forms.DateTimePicker
    Friend WithEvents chkVSRec_CardNo As System.Windows.Forms.CheckBox
    Friend WithEvents chkVSRec_Time As System.Windows.Forms.CheckBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents chkVSRec_ExpDate As System.Windows.Forms.CheckBox
    Friend WithEvents cbbVSRec_DoorAccE As System.Windows.Forms.ComboBox
    Friend WithEvents cbbVSRec_DoorAccS As System.Windows.Forms.ComboBox
    Friend WithEvents chkVSRec_DoorAcc As System.Windows.Forms.CheckBox
    Friend WithEvents cbbVSRec_LiftAccE As System.Windows.Forms.ComboBox
    Friend WithEvents chkVSRec_ReturnTime As System.Windows.Forms.CheckBox
    Friend WithEvents ChkVSRec_ReturnDate As System.Windows.Forms.CheckBox
    Friend WithEvents dtpVSRec_RetTimeE As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpVSRec_RetTimeS As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpVSRec_RetDateE As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpVSRec_RetDateS As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpVSRec_ExpDateE As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpVSRec_ExpDateS As System.Windows.Forms.DateTimePicker
    Friend WithEvents cbbVSRec_Sorted As System.Windows.Forms.ComboBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents dtpVSRec_DateE As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpVSRec_DateS As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label

    Public SendCmd As SendCmdDelegate
    Public QueuePrioLow As Integer
    Public QueuePrioMed As Integer
    Public QueuePrioHigh As Integer

    Public User As String
    Public DBPath As String

    Private LOG As New clsLogs.clsLogs
    Public SelTab As Integer
    Private FlrSelValue As New ArrayList
    Private CMode As Char
    ''' <summary>
    ''' Starts as Nothing, so any code reading it must allow for no tag having been set yet.
    ''' </summary>
    Private CurrentTZTag As String = Nothing
    Private SelectedReport As Integer
    Private FrmTitle As String = "MAIS 2 Client"

    'New Time Accessgroup 17 Aug
    Public CPersonnel As String
    Public CStaff As String
    Public CPosition As String
    Public CDepartment As String

    '1 Sep
    Private aCardNo_VS As New ArrayList
    Private aName_VS As New ArrayList
    Private QueryString As String

    ''' <summary>
    ''' Declared without New, so it stays Nothing until assigned from outside, unlike arrModule and
    ''' the private ArrayLists, which are created with the form.
    ''' </summary>
    Public Visitor As ArrayList     ' the VSTxx rights list the client sets (Shown reads it)
    Public QueryCtrlType_L As String
    Public QueryCtrlType_MF As String
    Public QueryCtrlType_MFR As String
    Public arrModule As New ArrayList
    Private rslt As String = ""

    ''' <summary>
    ''' InitializeComponent must run first so the WithEvents controls exist before anything else
    ''' touches them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Only a managed dispose with a created container releases components; a finalizer call
        ' passes False and skips straight to the base.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs in both cases, so the base form always releases its own resources.
        MyBase.Dispose(disposing)
    End Sub
End Class
