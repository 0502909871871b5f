' Declares the designer side of a Windows Forms window, with a report tab, a report type and card
' filter controls, and per-form state for a card workflow. The form creates its own database, log,
' configuration and encryption helper objects when it is constructed. The string fields are
' initially Nothing and the Boolean fields False until other code of the class sets them. The
' constructor must call InitializeComponent before any control field is used.
Imports System.Xml
Imports clsDB
Imports System.Windows.Forms
Imports EncryptionLib.EncryptionLib
Imports cLogs.clsLogs
Imports ITGHotelAccessV2
Imports System.Drawing.Printing

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class fIMXcessModule
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base form is still disposed even if disposing the component
        ' container throws.
        Try
            ' When disposing is False the call comes from finalization, so the managed components
            ' are not touched; a form with no designer components leaves the container as Nothing.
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
    ''' WithEvents lets methods of this partial class attach to these controls' events through
    ''' Handles clauses.
    ''' </summary>
    Friend WithEvents btnSettings_Set As System.Windows.Forms.Button
    Friend WithEvents btnSettings_Restore As System.Windows.Forms.Button
    Friend WithEvents btnClear As System.Windows.Forms.Button
    Friend WithEvents tpgReport As System.Windows.Forms.TabPage
    Friend WithEvents btnReport_Close As System.Windows.Forms.Button
    Friend WithEvents lblReport_Select As System.Windows.Forms.Label
    Friend WithEvents cboReport_Type As System.Windows.Forms.ComboBox
    Friend WithEvents gboReport_Filter As System.Windows.Forms.GroupBox
    Friend WithEvents lblReport_IssuedDate As System.Windows.Forms.Label
    Friend WithEvents cboReport_CardType As System.Windows.Forms.ComboBox
    Friend WithEvents dtpReport_IssuedDateTo As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblReport_CardType As System.Windows.Forms.Label
    Friend WithEvents btnReport_Display As System.Windows.Forms.Button
    Friend WithEvents dtpReport_IssuedDateFrom As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblReport_IssuedDateFrom As System.Windows.Forms.Label
    Friend WithEvents lblReport_IssuedDateTo As System.Windows.Forms.Label
    Friend WithEvents cboReport_CardNoTo As System.Windows.Forms.ComboBox
    Friend WithEvents cboReport_CardNoFrom As System.Windows.Forms.ComboBox
    Friend WithEvents lblReport_CardNoTo As System.Windows.Forms.Label
    Friend WithEvents lblReport_CardNoFrom As System.Windows.Forms.Label
    Friend WithEvents lblReport_CardNo As System.Windows.Forms.Label

    Private Const FName As String = "\IMXcessConfig.xml"

    Public DBPath As String
    Public CurrentLoginUser As String
    ''' <summary>
    ''' Each form instance gets its own helper objects here, created before the constructor body
    ''' runs.
    ''' </summary>
    Private mSQL As New clsDatabase
    Private mLog As New clsLogs.clsLogs
    Private mIMXConfig As New cIMXcessConfig
    Private mEncrypt As New EncryptionLib
    Private fReportViewer As fRptViewer
    Public SelectedUser As String
    Public SelectedUserID As String
    Private fSelectUsr As fSelectUser

    Private CardInfoList() As String
    Private RefreshCardData As Boolean
    Private SelectedCard As String
    Private SelectedBlockCard As String
    Private SelectedUnblockCard As String
    Private BlockCardUser As String
    Private UnblockCardUser As String
    Private SelectedIssueAction As String
    Private CurrentReadCardNo As String
    Private CurrentCardEmpty As Boolean
    Private CurrentCardInDBEmpty As Boolean
    ''' <summary>
    ''' An unassigned Char holds ChrW(0), so this is not a valid table selector until it is set.
    ''' </summary>
    Private WhichCardTable As Char
    Private CurrentCardType As String
    Private IMXCustCode As String

    ''' <summary>
    ''' Builds and lays out every declared control.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
