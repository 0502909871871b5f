' Holds the device-settings form's shared state (a reader data set and binding source, change
' flags and lists) and disposes its components container when the form is disposed.
Partial Public Class frmDeviceSettings
    Inherits System.Windows.Forms.Form

    Public LOG As New clsLogs.clsLogs
    Private RdrInfoDataSet As New DataSet
    Private ReaderBindSrc As New BindingSource
    ''' <summary>
    ''' VB array bounds are upper indexes, so this holds seven flags, 0 to 6.
    ''' </summary>
    Private RdrInfoChanged(6) As Boolean
    Private CurrentHol As New TreeNode

    ''''check combo
    Private aUnit As New ArrayList
    Private MaxLFZSetno As Integer = 60
    Private Idx As Integer = 0

    ''' <summary>
    ''' Holds 129 entries, indexes 0 to 128.
    ''' </summary>
    Private bDevSetChanges(128) As ChangesMade
    Private sLiftAcc As New ArrayList
    Public arrModule As New ArrayList
    Private aReaderTag As New ArrayList
    Private FrmTitle As String = "MAIS 2 Client"

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Placed in Finally so the base form is still disposed if disposing components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
