<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmLift
    Inherits System.Windows.Forms.Form

#Region "Attributes"

    'Creates log
    Private LOG As New clsLogs.clsLogs

    'Global string for the form title
    Private FrmTitle As String = "MAIS 2 Client"

    'Global string for database
    Public DBPath As String

    'Global string for user logged on
    Public User As String

    'Arraylist to hold lift details
    Public Lift As ArrayList

    'Global integer for the selected tab to fall on
    Public SelTab As Integer

    'Global string to hold the Current Selected Lift Tag
    Private CurrentSelectLiftTag As String

    'Global char to display if the FloorMode is for Security(S) or Evac(E)
    Private WhichFMode As Char

    'Global arraylist to hold the LiftAcc details
    Private sLiftAcc As New ArrayList

#End Region

#Region "Function Control Type Qry"

    'Global string to hold querycontroltype Lift Level
    Public QueryCtrlType_L As String

    'Global string to hold querycontroltype Lift MasterFunction
    Public QueryCtrlType_MF As String

#End Region

#Region "FloorModeQuery"
    ''' <summary>
    ''' This list is created empty with the form and is Public, so callers can fill or replace it.
    ''' Code reading it should not assume it holds any entries.
    ''' </summary>
    Public arrModule As New ArrayList

#End Region

#Region "SendCmds"
    ' SendCmdDelegate (one String: the command text for QueueCommand) is declared in frmLift.5.vb.
    ''' <summary>
    ''' This field is Nothing until something assigns a method to it. Invoking it before then raises
    ''' NullReferenceException, so check it or assign it before any send.
    ''' </summary>
    Public SendCmd As SendCmdDelegate
#End Region

    ''' <summary>
    ''' InitializeComponent must run before any control field below is used. Until it runs, every
    ''' one of those fields is Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base form is still disposed even if disposing the
        ' component container throws.
        Try
            ' When disposing is False the call comes from the finalizer, and other managed objects
            ' may already be finalized, so only a True call touches the component container. The
            ' container is Nothing when the designer created no components that need it.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'Tab
    'tpgLiftZone
    'tpgLiftAcc
    Friend WithEvents ChkFlr59 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkFlr58 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkFlr57 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkFlr56 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkFlr55 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkFlr54 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkFlr53 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkFlr52 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkFlr49 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkFlr48 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkFlr47 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkFlr46 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkFlr45 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkFlr44 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkFlr43 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkFlr42 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkFlr41 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkFlr40 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkFlr39 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkFlr38 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkFlr37 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkFlr36 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkFlr35 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkFlr32 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkFlr31 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkFlr30 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkFlr29 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkFlr28 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkFlr27 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkFlr26 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkFlr25 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkFlr24 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkFlr23 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkFlr22 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkFlr21 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkFlr20 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkFlr19 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkFlr18 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkFlr15 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkFlr14 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkFlr13 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkFlr12 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkFlr11 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkFlr10 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkFlr9 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkFlr8 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkFlr7 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkFlr6 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkFlr5 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkFlr4 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkFlr3 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkFlr2 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkFlr1 As System.Windows.Forms.CheckBox
    Friend WithEvents btnFlrRel_Close As System.Windows.Forms.Button
    Friend WithEvents btnFlrRel_Send As System.Windows.Forms.Button

End Class
