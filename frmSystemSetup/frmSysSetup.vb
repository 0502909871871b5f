' Declares a designer-generated form's controls and its working state. The controls are WithEvents
' fields, so handlers can bind to them with Handles clauses, and the database, log and config
' objects are created per instance. Construction runs InitializeComponent, and disposal releases
' the components container before the base form cleans up. fModeDefault and fModeEdit are public
' constants holding the single-letter codes "D" and "E".
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmSysSetup
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds designer-created components that need disposal; it stays Nothing when none were added,
    ''' which is why Dispose checks it first.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtUpdate_LastUpdate As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents btnSysConfig_Default As System.Windows.Forms.Button
    Friend WithEvents nudUpdate_Duration As System.Windows.Forms.NumericUpDown
    Friend WithEvents lnkLabelSettings As System.Windows.Forms.LinkLabel
    Friend WithEvents btnSysConfig_Test As System.Windows.Forms.Button
    Friend WithEvents rbtnSysConfig_Off As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnSysConfig_ON As System.Windows.Forms.RadioButton
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents pnlSysConfig_Testing As System.Windows.Forms.Panel
    Friend WithEvents chkEnableCPBoard As System.Windows.Forms.CheckBox
    Friend WithEvents nudTotalFlr_VS As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblMaxFlr As System.Windows.Forms.Label
    Friend WithEvents lblConfigMaxFlr As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents chkFireEvacEn As System.Windows.Forms.CheckBox
    Friend WithEvents chkAlarmMsg As System.Windows.Forms.CheckBox
    Friend WithEvents cboCardDigit As System.Windows.Forms.ComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents cboEncType As System.Windows.Forms.ComboBox
    Friend WithEvents lblEncType As System.Windows.Forms.Label
    ''' <summary>
    ''' An ActiveX Winsock control hosted through its AxMSWinsockLib wrapper and declared WithEvents
    ''' like the other controls.
    ''' </summary>
    Friend WithEvents AxWinsock1 As AxMSWinsockLib.AxWinsock

  ''''''''''''''Variables'''''''''''''''''
  Private SQL As New clsDB.clsDatabase
  Private LOG As New clsLogs.clsLogs
  ''' <summary>
  ''' mycc and myConfig are separate objects, one of the config class and one of its nested
  ''' LORVARENCliParam type, both created per form instance.
  ''' </summary>
  Private mycc As New LORVARENSecureClientConfig
  Private myConfig As New LORVARENSecureClientConfig.LORVARENCliParam
  ''' <summary>
  ''' Starts False on every new instance of the form.
  ''' </summary>
  Private changes As Boolean = False
  Public Const fModeDefault As String = "D"
  Public Const fModeEdit As String = "E"
  Public InitialLogin As Boolean
  Public CrtUser As String
  Private CrtDBPath As String
  Public SendCmd As SendCmdDelegate             '---declare the define the delegate prototype pointer
  Private CurrentDuration As Integer
  Public CurrentAppPath As String
  Private PrevIP As String
  Private PrevDBPath As String
  Private SMyKadFlag As Boolean
  Private SCPIOBoard As Boolean
  Private WaitValue As Integer
  Public arrModule As New ArrayList  ''''for read .cfg file
  Private FrmTitle As String = "MAIS 2 Client"
  Private CardDigit As String

    ''' <summary>
    ''' Field initializers such as SQL, LOG and FrmTitle run before this body, so they already exist
    ''' when InitializeComponent creates the controls.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Managed components are released only on an explicit Dispose call, not on the
            ' finalizer path where disposing is False.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Placed in Finally so the base form's cleanup still runs even if releasing components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
