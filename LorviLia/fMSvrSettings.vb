' Holds the designer-side part of a settings form: the constructor builds the controls, Dispose
' releases the component container, and the fields declare controls for serial buses 5 to 8,
' attendance-transaction export and card update commands. The private Declarations region adds the
' form's working state: a ServerConfig object with two SvrParam instances, a log writer, a serial
' port list, 41 change flags, fixed strings, and the card-command list, stream, path and thread.
' The control fields hold nothing until InitializeComponent runs, which the constructor does
' first.
Imports System.Resources

Imports System.IO
Imports System.IO.Ports

Imports System.Collections.Generic

Imports System.Threading

Imports MSSQLLib

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class fMSvrSettings
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base Form dispose run even when disposing the container
        ' throws; when disposing is False, as from a finalizer, only the base call runs.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' With WithEvents, any handler that names one of these fields in a Handles clause is attached
    ''' whenever the field is assigned; each of buses 5 to 8 repeats the same set of a port combo
    ''' box, a baud combo box, and send-time and read-timeout text boxes.
    ''' </summary>
    Friend WithEvents cboBus5_Port As System.Windows.Forms.ComboBox
    Friend WithEvents cboBus5_Baud As System.Windows.Forms.ComboBox
    Friend WithEvents lblBus5 As System.Windows.Forms.Label
    Friend WithEvents txtBus5_SndTime As System.Windows.Forms.TextBox
    Friend WithEvents txtBus5_ReadTO As System.Windows.Forms.TextBox
    Friend WithEvents gboExportAttdTrans As System.Windows.Forms.GroupBox
    Friend WithEvents btnSelect_AttdTransFileFolder As System.Windows.Forms.Button
    Friend WithEvents txtPathExportAttdTrans As System.Windows.Forms.TextBox
    Friend WithEvents chkExportAttdTrans As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents fbdExportAttdTrans As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents txtBus8_SndTime As System.Windows.Forms.TextBox
    Friend WithEvents txtBus7_SndTime As System.Windows.Forms.TextBox
    Friend WithEvents txtBus6_SndTime As System.Windows.Forms.TextBox
    Friend WithEvents txtBus8_ReadTO As System.Windows.Forms.TextBox
    Friend WithEvents txtBus7_ReadTO As System.Windows.Forms.TextBox
    Friend WithEvents txtBus6_ReadTO As System.Windows.Forms.TextBox
    Friend WithEvents nudBus8_PollTO As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudBus7_PollTO As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudBus6_PollTO As System.Windows.Forms.NumericUpDown
    Friend WithEvents cboBus8_Port As System.Windows.Forms.ComboBox
    Friend WithEvents cboBus7_Port As System.Windows.Forms.ComboBox
    Friend WithEvents cboBus6_Port As System.Windows.Forms.ComboBox
    Friend WithEvents cboBus8_Baud As System.Windows.Forms.ComboBox
    Friend WithEvents cboBus7_Baud As System.Windows.Forms.ComboBox
    Friend WithEvents cboBus6_Baud As System.Windows.Forms.ComboBox
    Friend WithEvents lblBus8 As System.Windows.Forms.Label
    Friend WithEvents lblBus7 As System.Windows.Forms.Label
    Friend WithEvents lblBus6 As System.Windows.Forms.Label
    Friend WithEvents gboCardUpdateCmd As System.Windows.Forms.GroupBox
    Friend WithEvents lblEnCardCmd_Info As System.Windows.Forms.Label
    Friend WithEvents nudEnCardCommand As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblEnCardCmd_Duration As System.Windows.Forms.Label
    Friend WithEvents btnEnCardCmd As System.Windows.Forms.Button
    Friend WithEvents txtEnCardCmd As System.Windows.Forms.TextBox
    Friend WithEvents lblEnCardCmd As System.Windows.Forms.Label
    Friend WithEvents chkEnCardCmd As System.Windows.Forms.CheckBox
    Friend WithEvents ofdCardCommand As System.Windows.Forms.OpenFileDialog
    Friend WithEvents fbdCardCmd As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents btnProcessCard As System.Windows.Forms.Button

#Region "Declarations"
    Private CrtAppPath As String
    Private MConfig As New ServerConfig

    ''' <summary>
    ''' These are two separately created instances, so a change made through MCurrentParam does not
    ''' alter MOldParam.
    ''' </summary>
    Private MCurrentParam As New ServerConfig.SvrParam
    Private MOldParam As New ServerConfig.SvrParam
    Private MLog As New cLogWritter
    Private IsFirstTime As Boolean

    Private ArrSPort As ArrayList
    Private TotalSPort As Integer
    ''' <summary>
    ''' Declared with upper bound 40, so it holds 41 flags, indices 0 to 40, all False at start.
    ''' </summary>
    Private ParamChanged(40) As Boolean

    ''' <summary>
    ''' The leading backslash lets the name be concatenated straight onto a folder path that lacks a
    ''' trailing separator, for example C:\App plus this gives C:\App\MServerConfig.xml.
    ''' </summary>
    Private Const ConfigFileName As String = "\MServerConfig.xml"
    Private Const SearchDB As String = "Searching for SQL Servers..."
    Private Const TestDB As String = "Testing Database connection..."
    ''' <summary>
    ''' Nothing converts to the enum's zero value, DialogResult.None.
    ''' </summary>
    Private RsltFormClose As DialogResult = Nothing

    Private Updated As Boolean
    ''' <summary>
    ''' The list is created empty with the form, so it can be added to before any file is read.
    ''' CardCmdFileStrm, CardCmdFilePath and ThCardCmd, in contrast, stay Nothing until assigned.
    ''' </summary>
    Private CardCommandList As New List(Of String)
    Private CardCmdFileStrm As FileStream
    Private CardCmdFilePath As String
    Private ThCardCmd As Thread
    ''' <summary>
    ''' The explicit False matches the Boolean default, so this flag starts unset, just like
    ''' IsFirstTime and Updated.
    ''' </summary>
    Private GotCardCmd As Boolean = False
#End Region

End Class
