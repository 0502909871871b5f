' Holds the state of a partial form class: database and log helper instances, public settings that
' callers assign, and grid columns and working values that are created with each instance before
' its designer controls are built.
Imports clsLogs
Imports clsDB

Partial Public Class frmBlock
    Private SQL As New clsDB.clsDatabase
    Friend LOG As New clsLogs.clsLogs
    Public DBPath As String
    Public User As String
    Public QueryCtrlType_MF As String
    Public QueryCtrlType_MFR As String
    Public QueuePrioLow As Integer
    Public QueuePrioMed As Integer
    Public QueuePrioHigh As Integer
    Public SendCmd As SendCmdDelegate
    Private aStfNo(), aCardNo() As String
    Public arrModule As New ArrayList
    Public CardDigit As String
    Private CardNo2 As String
    Private HighlightedIndex As Integer
    ''' <summary>
    ''' Set once, when the instance is created, to the current date as an eight-digit year-month-day
    ''' string, so it does not change while the form stays open.
    ''' </summary>
    Private ExpDate As String = Date.Now.ToString("yyyyMMdd")
    Private Edate2 As String
    Private bForceUnCheck As Boolean = False
    Private noautocomplete As Boolean = True
    Private SearchList() As String
    Public SelTab As Integer

    ''' <summary>
    ''' These column objects are created by field initializers, which run before the constructor
    ''' body.
    ''' </summary>
    Dim chk As DataGridViewCheckBoxColumn = New DataGridViewCheckBoxColumn()
    Dim chk2 As DataGridViewCheckBoxColumn = New DataGridViewCheckBoxColumn()
    Dim chk3 As DataGridViewCheckBoxColumn = New DataGridViewCheckBoxColumn()

    Dim col As New GridDateControl()
    Dim col2 As New GridDateControl()
    Dim col3 As New GridDateControl()
    Private cardNumber As String
    Private index As Integer

    Dim frmTitle As String = "MAIS 2 Client"
    Private RowIndex As Integer

    ''' <summary>
    ''' InitializeComponent builds the designer controls after all field initializers above have
    ''' run.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub
End Class
