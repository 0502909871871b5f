' Declares the controls and state fields of a Windows Form; because the class is Partial, these
' members are shared with the other declarations of frmRptSort, which create and use them. Most
' controls come as start and end pairs of combo boxes or date and time pickers, and most pairs are
' declared beside a check box with a matching name. No methods appear here, so every field keeps
' its default value until other code assigns it.
Imports CLASS_DB
Imports CLASS_LOG
Imports cConverter
Imports CLASS_CONFIG

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmRptSort
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' Friend WithEvents lets methods of this class attach to these controls' events through
    ''' Handles clauses, and lets other code in the same assembly reach the controls.
    ''' </summary>
    Friend WithEvents cbbAPB_SortBy As System.Windows.Forms.ComboBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents cbbAPB_eDevTag As System.Windows.Forms.ComboBox
    Friend WithEvents chkAPB_DevTag As System.Windows.Forms.CheckBox
    Friend WithEvents cbbAPB_sDevTag As System.Windows.Forms.ComboBox
    Friend WithEvents cbbAPB_eCardNo As System.Windows.Forms.ComboBox
    Friend WithEvents chkAPB_CardNo As System.Windows.Forms.CheckBox
    Friend WithEvents cbbAPB_sCardNo As System.Windows.Forms.ComboBox
    Friend WithEvents chkAPB_Time As System.Windows.Forms.CheckBox
    Friend WithEvents pnlSecurityStatus As System.Windows.Forms.Panel
    Friend WithEvents cbbSecurity_EDoorTag As System.Windows.Forms.ComboBox
    Friend WithEvents chkSecuritySta_DevTag As System.Windows.Forms.CheckBox
    Friend WithEvents cbbSecurity_SDoorTag As System.Windows.Forms.ComboBox
    Friend WithEvents cbbSecurity_Status As System.Windows.Forms.ComboBox
    Friend WithEvents chkSecuritySta_Status As System.Windows.Forms.CheckBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents dtpSecuritySta_ETime As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpSecuritySta_STime As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpSecuritySta_EDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpSecuritySta_SDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents cbbSecuritySta_OrderBY As System.Windows.Forms.ComboBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents cbbSecurity_EGrpTag As System.Windows.Forms.ComboBox
    Friend WithEvents chkSecuritySta_GrpTag As System.Windows.Forms.CheckBox
    Friend WithEvents cbbSecurity_SGrpTag As System.Windows.Forms.ComboBox
    Friend WithEvents chkSecuritySta_Time As System.Windows.Forms.CheckBox
    Friend WithEvents lblIncompProcData_From As System.Windows.Forms.Label
    Friend WithEvents cboRptSort_CardCategoryE As System.Windows.Forms.ComboBox
    Friend WithEvents cboRptSort_CardCategoryS As System.Windows.Forms.ComboBox
    Friend WithEvents chkRptSort_CardCategory As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' Until assigned, this Integer holds 0, each String field holds Nothing and IsVisitorRpt holds
    ''' False.
    ''' </summary>
    Public SortWhichReport As Integer
    Public DBPath As String
    Private QueryString As String
    Private sQuery As String
    Private Sort_By As String
    Public CPAcc As String
    ''' <summary>
    ''' Only code in frmRptSort can read or set this frmReportViewer reference, and it stays Nothing
    ''' until assigned.
    ''' </summary>
    Private fParent As frmReportViewer
    Public IsVisitorRpt As Boolean
    Public QueryCtrlType_L As String                         '10.00F1
    Public QueryCtrlType_CP As String                        '10.00F1
    Public QueryCtrlType_MF As String                        '10.00F1
    Public QueryCtrlType_MFR As String                       '10.00F1
    ''' <summary>
    ''' An ArrayList stores its items as Object, so values read from it need conversion; the field
    ''' stays Nothing until a list is created.
    ''' </summary>
    Private CardType As ArrayList
End Class
