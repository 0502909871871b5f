Partial Public Class frmRptSort
    Inherits System.Windows.Forms.Form

    Dim SQL As New clsDB.clsDatabase
    Dim LOG As New clsLogs.clsLogs
    Dim aDept As New ArrayList
    Dim aPost As New ArrayList
    Public arrModule As New ArrayList
    Dim FrmTitle As String = "MAIS 2 Client"

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' From the finalizer disposing is False, so managed components are left alone.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' In Finally so the base form is always disposed, even if disposing the components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer

End Class
