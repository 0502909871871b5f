<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBlock
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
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

    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents lblStffNum As System.Windows.Forms.Label
    Friend WithEvents btnExtend_Search As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents dgvExtend As System.Windows.Forms.DataGridView
    Friend WithEvents btnApply As System.Windows.Forms.Button
    Friend WithEvents btnExtend_Reset As System.Windows.Forms.Button
    Friend WithEvents tabBlockExt As System.Windows.Forms.TabControl
    Friend WithEvents tbExt As System.Windows.Forms.TabPage
    Friend WithEvents tbBlock As System.Windows.Forms.TabPage
    Friend WithEvents dgvBlock As System.Windows.Forms.DataGridView
    Friend WithEvents rbnUnblk_All As System.Windows.Forms.RadioButton
    Friend WithEvents rbnBlk_All As System.Windows.Forms.RadioButton
    Friend WithEvents gboBlockOption As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents rbnBlk_Ind As System.Windows.Forms.RadioButton
    Friend WithEvents rbnUnblk_Ind As System.Windows.Forms.RadioButton
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblStep As System.Windows.Forms.Label
    Friend WithEvents dummyCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents gboExtendOption As System.Windows.Forms.GroupBox
    Friend WithEvents rbtnDate_ExtDate As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnPeriod_ExtDate As System.Windows.Forms.RadioButton
    Friend WithEvents btnExtend_All As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents PnlPeriod_ExtDate As System.Windows.Forms.Panel
    Friend WithEvents nudMonth_ExtDate As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents pnlDate_ExtDate As System.Windows.Forms.Panel
    Friend WithEvents dtpEDate_ExtDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents cboExtend_StaffNo As System.Windows.Forms.ComboBox
    Friend WithEvents pnlExtend_DateInfo As System.Windows.Forms.Panel
    Friend WithEvents btnExtend_Save As System.Windows.Forms.Button
    Friend WithEvents dtpExtend_Date As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents chkExtend_CP As System.Windows.Forms.CheckBox
    Friend WithEvents chkExtend_DoorLift As System.Windows.Forms.CheckBox
    Friend WithEvents btnExtend_Close As System.Windows.Forms.Button
    Friend WithEvents llHelp As System.Windows.Forms.LinkLabel
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents cboBlock_StaffNo As System.Windows.Forms.ComboBox
    Friend WithEvents btnBlock_Reset As System.Windows.Forms.Button
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents btnBlock_Search As System.Windows.Forms.Button
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents dummyCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents txtExtend_CardNo As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
End Class
