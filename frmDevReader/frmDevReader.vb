Imports Db_Class
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmDevReader
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Public ReaderTypeForm As String    'To differenciate between Control and Reader. C=Control, R=Reader
    Public ReaderTag As String
    Public FlrPlanTag As String
    ''' <summary>
    ''' Point is a value type, so this is (0,0) until the caller assigns it, never Nothing.
    ''' </summary>
    Public CurrentLoc As Point
    Public DBPath As String
    Public QueuePrioLow As String
    Public QueuePrioMed As String
    Public QueuePrioHigh As String

    ''' <summary>
    ''' A Char defaults to Chr(0), which is neither A nor E, until the mode is set.
    ''' </summary>
    Dim RdrMode As Char               'A=Add, E=Edit Mode
    ''' <summary>
    ''' Field initializers run before the constructor body, so SQL and LOG already exist when
    ''' InitializeComponent runs.
    ''' </summary>
    Dim SQL As New clsDB.clsDatabase
    Dim LOG As New clsLogs.clsLogs
    Dim CrtDevModel As String
    Public SendCmd As SendCmdDelegate
    Dim CurrentReaderSetting As ReaderSettings    'hold current reader settings when the detail form open
    Public User As String   '1.0.0.4

    Dim TermSvrRdrTagList As New ArrayList
    Dim TermSvrRdrUnitList As New ArrayList
    Dim CurControlType As String

    Dim aTSValue As New ArrayList
    Dim aIPValue As New ArrayList
    Dim CurTSTag As String
    Dim PreIPAddr As String

    Public QueryCtrlType_L As String             'Get Last Control IP setup and reset it
    Dim StartSysDefine As Integer = 60           'Still the same as local project
    Dim MaxLFZSetno As Integer = 60
    Public arrModule As New ArrayList   'Use this to check for correct settings for Sagem(R20/R21L) vs.LFF Suprema V lite
    Dim FrmTitle As String = "MAIS 2 Client"    '2.0.2.1
    '2.0.1.7----------------------
    Public MaxReader As Integer     'Used for checking maximum reader control (32 or 16 per controller)
    Const CardFormat6Digit As String = "26091601"
    Const CardFormat10Digit As String = "26012401"
    Const CardFormat6DigitMifare As String = "26052001" ' 2.0.2.0
    Public CardDigit As String
    '2.0.1.7----------------------

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes the base form release its handle and controls even if disposing the
        ' components throws.
        Try
            ' When disposing is False the call comes from the finalizer, and managed objects must
            ' not be touched. AndAlso also skips the call when the designer created no components
            ' container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
