' Declares the controls and per-form state for a designer-generated form: a waiting panel and
' label, numeric up-down and date pickers, grid text and combo-box columns, and paired list boxes
' with add, remove, edit, save, cancel and close buttons. The fields hold edit modes, a change
' count, two-dimensional edit arrays and public strings that code outside the class can set.
Imports System.Globalization

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmTimeAttd
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods in this class handle these controls' events through Handles clauses.
    ''' </summary>
    Friend WithEvents pnlWait As System.Windows.Forms.Panel
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents lblWaiting As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents nudGraceOTValid As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents nudGraceWLIn As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents dtpTimeAttdEditor As System.Windows.Forms.DateTimePicker
    Friend WithEvents colDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colWorkIN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colWorkOUT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRemarks As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents lblTA_Rpt_Monthly_StaffNo As System.Windows.Forms.Label
    Friend WithEvents lblTA_Rpt_Monthly_Dept As System.Windows.Forms.Label
    Friend WithEvents rdbOtherReport As System.Windows.Forms.RadioButton
    Friend WithEvents rdbReport As System.Windows.Forms.RadioButton
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents tbAttdReader As System.Windows.Forms.TabPage
    Friend WithEvents btnRemoveReaderTA As System.Windows.Forms.Button
    Friend WithEvents btnAddReaderTA As System.Windows.Forms.Button
    Friend WithEvents lblAvailableReaderTA As System.Windows.Forms.Label
    Friend WithEvents lbxAvailableTimeAttdReader As System.Windows.Forms.ListBox
    Friend WithEvents lbxSelectedTimeAttdReader As System.Windows.Forms.ListBox
    Friend WithEvents lblSelectedReaderTA As System.Windows.Forms.Label
    Friend WithEvents btnCancelTA_Device As System.Windows.Forms.Button
    Friend WithEvents btnSaveTA_Device As System.Windows.Forms.Button
    Friend WithEvents btnEditTA_Device As System.Windows.Forms.Button
    Friend WithEvents btnCloseTA_Reader As System.Windows.Forms.Button
    Friend WithEvents Label49 As System.Windows.Forms.Label

    ''' <summary>
    ''' Char fields hold the null character until assigned, so a mode check made before the first
    ''' assignment matches no mode letter.
    ''' </summary>
    Private CurrentTAMode As Char
    Private CurrentAttdEditorMode As Char
    ''' <summary>
    ''' Public fields can be read and written from outside the form; String and ArrayList fields
    ''' stay Nothing until something assigns them.
    ''' </summary>
    Public DBPath As String
    Public SelTab As Integer
    Public Attd As ArrayList
    Public User As String
    ''' <summary>
    ''' Starts at zero each time a form instance is created.
    ''' </summary>
    Private ChangesCount As Integer
    ''' <summary>
    ''' Both arrays are declared without bounds and stay Nothing until a ReDim or an assignment
    ''' gives them a size, so indexing them earlier throws a NullReferenceException.
    ''' </summary>
    Private AttdEditValue As String(,)
    Private AttdEditValueChange As Boolean(,)
    Private CurRemark As String
    Public QueryCtrlType_MFR As String
    Public QueryCtrlType_MF As String
    Private WorkSchdType As String
    Public CPersonnel As String
    Public CStaff As String
    Public CPosition As String
    Public CDepartment As String
    Public QueryDevType_D As String

End Class
