' Declares the fields of one part of a device-settings Windows form: its designer-declared
' controls, private single-character mode codes and current settings, and public fields (queue
' priorities, selected tab, device list, staff and user strings, database path, query control-type
' strings and two delegates) that outside code can assign directly.
Imports clsLogs.clsLogs
Imports Db_Class.clsDatabase
Imports Db_Class.clsQueries
Imports Db_Class.clsCollection
Imports System.Data.OleDb
Imports frmReport

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmDeviceSettings
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer
    Friend WithEvents chkDevSet_Dev_LiftFlrZone As System.Windows.Forms.CheckBox
    Friend WithEvents chkDevSet_Dev_LiftFlrSel As System.Windows.Forms.CheckBox
    Friend WithEvents chkDevSet_Param_SelAll As System.Windows.Forms.CheckBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents cbPushButton As System.Windows.Forms.CheckBox
    Friend WithEvents lblPushButton As System.Windows.Forms.Label
    Friend WithEvents cmbPushBtnTZ As System.Windows.Forms.ComboBox
    Friend WithEvents cmbPushBtn As System.Windows.Forms.ComboBox
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents chkDevSet_Dev_PushBtnTZ As System.Windows.Forms.CheckBox
    Friend WithEvents nudDevSet_Param_EventDuration As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudDevSet_Param_DOT As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudDevSet_Param_LRT As System.Windows.Forms.NumericUpDown
    ''' <summary>
    ''' This field is separate from nudDevSet_Param_LRT above, and the two names differ only in
    ''' prefix, so check which one a WithEvents handler or layout step refers to before renaming
    ''' either.
    ''' </summary>
    Friend WithEvents numDevSet_Param_LRT As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkDevSet_Dev_CardCount As System.Windows.Forms.CheckBox
    Friend WithEvents clbPinCode As System.Windows.Forms.CheckedListBox

#Region "Declaration"
    ''' <summary>
    ''' These Char mode fields start as Chr(0) until assigned, so code comparing them against mode
    ''' letters matches nothing before they are set.
    ''' </summary>
    Private PINMode As Char
    Private CurrentMode As Char
    Private CurrentPINCode As String
    Private CurrentRdrMode As Char
    Private CurrentDoorAccMode As Char
    Private CurrentHolMode As Char
    Private PINCodeChecked As Integer
    ''' <summary>
    ''' The three queue priorities are plain public Integers that default to 0 and are not checked
    ''' here, so any ordering between low, medium and high depends on whoever assigns them.
    ''' </summary>
    Public QueuePrioLow As Integer
    Public QueuePrioMed As Integer
    Public QueuePrioHigh As Integer
    Public SelTab As Integer
    Public Device As ArrayList
    Public StaffNo As String
    Public StaffName As String
    ''' <summary>
    ''' SendCmd stays Nothing until a caller assigns it, and invoking it while Nothing throws a
    ''' NullReferenceException; the same holds for Area below.
    ''' </summary>
    Public SendCmd As SendCmdDelegate
    Public DBPath As String

    ''' <summary>
    ''' All four title constants hold the same text, but each is a separate constant, so editing one
    ''' leaves the others unchanged.
    ''' </summary>
    Private Const MsgTtlRdrPrm As String = "MAIS Client"
    Private Const MsgTtlDevSet As String = "MAIS Client"
    Private Const MsgTtlPIN As String = "MAIS Client"
    Private Const MsgTtlRdrTmr As String = "MAIS Client"

    Private Const NoTreenode As String = ""
    Public User As String
    Private UserAccessRights As String
    Public Area As AreaDelegate

    Public CPersonnel As String
    Public CStaff As String
    Public CPosition As String
    Public CDepartment As String

    Private CurrentDevSet As DeviceSetting

    ''Lift access     

    Public QueryCtrlType_CP As String ' devices: reader, spb, plc
    Public QueryCtrlType_D As String  ' devices: door, mf, osdp

    Public sReaderTag As String

    ''' <summary>
    ''' A Boolean field defaults to False until it is assigned.
    ''' </summary>
    Public ModIMX As Boolean
    ''add more type
    Public QueryCtrlType_MF As String  ' devices: mf
    Public QueryCtrlType_MFR As String  ' devices: mfr
    Public QueryCtrlType_L As String

#End Region 'Declaration
End Class
