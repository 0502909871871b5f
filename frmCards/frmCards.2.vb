' Partial form part that holds the card form's module-level state (mode flags, paired change-flag
' and value arrays, lookup lists, logging and access objects) and builds the form's controls
' before disposing them.
Imports System.Data.SqlClient
Imports LORVARENHotelAccessV2

Partial Public Class frmCards
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Public LOG As New clsLogs.clsLogs
    'Personnel Module Variable
    Dim personnel As Boolean = False
    Dim position As Boolean = False
    Dim department As Boolean = False
    Dim dooracc As Boolean = False
    Dim liftacc As Boolean = False
    Dim cards As Boolean = False
    ''' <summary>
    ''' VB array bounds are upper indexes, so this holds 12 flags (0 to 11) while sPersonnelInfo
    ''' holds 11 strings (0 to 10).
    ''' </summary>
    Dim bPersonnelInfoChange(11) As Boolean
    Dim sPersonnelInfo(10) As String
    ''' <summary>
    ''' Both arrays hold 11 entries, indexed 0 to 10.
    ''' </summary>
    Dim bRecChanged(10) As Boolean
    Dim sCurRecData(10) As String
    Dim CardTypeList As New ArrayList
    Dim CardTypeColorList As New ArrayList
    Dim CPAccess As Boolean = False
    Dim CPCards As New ArrayList
    Dim NoAutoComplete As Boolean = True
    Dim mIAcc As New LORVARENHotelAccV2
    Public arrModule As New ArrayList
    Dim arrDeptTag As New ArrayList
    Dim arrPostTag As New ArrayList
    Dim FrmTitle As String = "MAIS 2 Client"
    Dim ControllerType As New ArrayList
    Dim ReaderTag As New ArrayList
    Dim editMode As Boolean = False
    Dim newMode As Boolean = False

    ''' <summary>
    ''' InitializeComponent must run before any control on the form is touched.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' AndAlso skips the call when components is Nothing; on the finalizer path (disposing
            ' False) managed components are left alone.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The Finally block runs the base Dispose even if disposing components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
