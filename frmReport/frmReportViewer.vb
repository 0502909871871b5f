' Declares the designer-generated half of a Windows Forms report viewer. It holds one
' ReportViewer, many BindingSource objects and typed table adapters from
' frmReport.VelraVikDataSetTableAdapters. It also has public fields, such as RptQuery, DBPath and
' WhichReport, that other code can assign on the instance. Private state includes a log object,
' two ArrayLists and a fixed table of transaction names. Dispose releases the component container
' and then always hands off to the base Form.
Imports System.ComponentModel
Imports Microsoft.Reporting.WinForms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmReportViewer
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend WithEvents lets handlers in other partial files attach through Handles clauses, and
    ''' lets other code in the assembly reach these adapters and sources directly.
    ''' </summary>
    Friend WithEvents TransRecordTableAdapter As frmReport.VelraVikDataSetTableAdapters.TransRecordTableAdapter
    Friend WithEvents HolidayTableAdapter As frmReport.VelraVikDataSetTableAdapters.HolidayTableAdapter
    Friend WithEvents HolidayBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents DoorTimerBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents ReportViewer1 As Microsoft.Reporting.WinForms.ReportViewer
    Friend WithEvents DoorAccBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents CardTypeBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents CardTypeTableAdapter As frmReport.VelraVikDataSetTableAdapters.CardTypeTableAdapter
    Friend WithEvents TempCardBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents TempCardTableAdapter As frmReport.VelraVikDataSetTableAdapters.TempCardTableAdapter
    Friend WithEvents CardLocationBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents CardLocationTableAdapter As frmReport.VelraVikDataSetTableAdapters.CardLocationTableAdapter
    Friend WithEvents SysUserBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents SystemUserTableAdapter As frmReport.VelraVikDataSetTableAdapters.SystemUserTableAdapter
    Friend WithEvents SysGrpBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents SystemGroupTableAdapter As frmReport.VelraVikDataSetTableAdapters.SystemGroupTableAdapter
    Friend WithEvents AreaBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents TimezoneBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents FlrSelectionBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents FlrZoneBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents LiftFlrZoneBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents LiftAccBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents AlarmAckListBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents ReaderBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents ReaderTableAdapter As frmReport.VelraVikDataSetTableAdapters.ReaderTableAdapter
    Friend WithEvents CPTagBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents ExtExpDateHistBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents FireEvacEventBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents UnRegBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents DevInfoBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents TerminalServerBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents APBTransactionBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents SecurityStatusBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents SystemUserTableAdapter1 As frmReport.VelraVikDataSetTableAdapters.SystemUserTableAdapter
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents CPTagResourceBindingSource As System.Windows.Forms.BindingSource

    Private LOG As clsLogs.clsLogs = New clsLogs.clsLogs()
    ''' <summary>
    ''' RptQuery starts as Nothing, and the fields below take their type defaults: Nothing for
    ''' strings, 0 for WhichReport and False for IsVisitorRpt. Any reader of them must cope with
    ''' those values until a caller assigns real ones.
    ''' </summary>
    Public RptQuery As String = Nothing
    Public DBPath As String
    Public WhichReport As Integer
    Public CPersonnel As String
    Public CStaff As String
    Public CPosition As String
    Public CDepartment As String
    Private arslt_CP As ArrayList = New ArrayList()
    Public IsVisitorRpt As Boolean
    Private FrmTitle As String = "MAIS 2 Client"
    Public arrModule As ArrayList = New ArrayList()
    ''' <summary>
    ''' Position in the array is the lookup key: TransCode(3) yields "Invalid In" and TransCode(16)
    ''' yields "Antipassback Error". There are 30 entries, indices 0 to 29, and an index of 30 or
    ''' more throws IndexOutOfRangeException.
    ''' </summary>
    Private TransCode As String() = New String() {"Default", "Valid In", "Valid Out", "Invalid In", "Invalid Out", _
        "Valid Pin", "Invalid Pin", "Door Force Open Alarm", "Door Left Open Alarm", "Push Button", _
        "Buffer Overwrite", "Add Card", "Delete Card", "Reset", "Cold Start", _
        "Wrong Time Zone", "Antipassback Error", "Wrong Customer Code", "Error Read", "Zone Alarm", _
        "Duress Alarm", "Security On", "Security Off", "Interlock", "Zone 2 Alarm", _
        "AC Fail", "AC Back", "Card Expired", "Card DB Checking Off - Valid In", "Card DB Checking Off - Valid Out"}
    Public QueryCtrlType_L As String
    Public QueryDevType_CP As String
    Public QueryCtrlType_CP As String
    Public QueryCtrlType_MFR As String
    Public QueryCtrlType_MF As String

    ''' <summary>
    ''' VB runs the field initializers above before this body, so LOG, arslt_CP, arrModule and
    ''' TransCode already exist when InitializeComponent is called.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes MyBase.Dispose run even if disposing the container throws, so the
        ' form's own resources are still released.
        Try
            ' components can be Nothing when no designer component needed a container. When
            ' disposing is False, managed objects are left alone, hence both checks.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
