<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAlarm_Triggered
    Inherits System.Windows.Forms.Form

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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lvAlarm = New System.Windows.Forms.ListView()
        Me.colDate = New System.Windows.Forms.ColumnHeader()
        Me.colTime = New System.Windows.Forms.ColumnHeader()
        Me.colDevice = New System.Windows.Forms.ColumnHeader()
        Me.colType = New System.Windows.Forms.ColumnHeader()
        Me.lblAction = New System.Windows.Forms.Label()
        Me.txtAction = New System.Windows.Forms.TextBox()
        Me.btnAck = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.lblCount = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lvAlarm
        '
        Me.lvAlarm.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colDate, Me.colTime, Me.colDevice, Me.colType})
        Me.lvAlarm.FullRowSelect = True
        Me.lvAlarm.HideSelection = False
        Me.lvAlarm.Location = New System.Drawing.Point(12, 12)
        Me.lvAlarm.MultiSelect = False
        Me.lvAlarm.Name = "lvAlarm"
        Me.lvAlarm.Size = New System.Drawing.Size(460, 200)
        Me.lvAlarm.TabIndex = 0
        Me.lvAlarm.View = System.Windows.Forms.View.Details
        Me.colDate.Text = "Date"
        Me.colDate.Width = 90
        Me.colTime.Text = "Time"
        Me.colTime.Width = 80
        Me.colDevice.Text = "Device"
        Me.colDevice.Width = 130
        Me.colType.Text = "Alarm Type"
        Me.colType.Width = 150
        '
        'lblCount
        '
        Me.lblCount.Location = New System.Drawing.Point(12, 218)
        Me.lblCount.Name = "lblCount"
        Me.lblCount.Size = New System.Drawing.Size(460, 18)
        '
        'lblAction
        '
        Me.lblAction.Location = New System.Drawing.Point(12, 244)
        Me.lblAction.Name = "lblAction"
        Me.lblAction.Size = New System.Drawing.Size(90, 18)
        Me.lblAction.Text = "Action taken :"
        '
        'txtAction
        '
        Me.txtAction.Location = New System.Drawing.Point(105, 241)
        Me.txtAction.MaxLength = 50
        Me.txtAction.Name = "txtAction"
        Me.txtAction.Size = New System.Drawing.Size(367, 20)
        Me.txtAction.TabIndex = 1
        '
        'btnAck
        '
        Me.btnAck.Location = New System.Drawing.Point(286, 272)
        Me.btnAck.Name = "btnAck"
        Me.btnAck.Size = New System.Drawing.Size(90, 26)
        Me.btnAck.TabIndex = 2
        Me.btnAck.Text = "Acknowledge"
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(382, 272)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(90, 26)
        Me.btnClose.TabIndex = 3
        Me.btnClose.Text = "Close"
        '
        'frmAlarm_Triggered
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(484, 310)
        Me.Controls.Add(Me.lvAlarm)
        Me.Controls.Add(Me.lblCount)
        Me.Controls.Add(Me.lblAction)
        Me.Controls.Add(Me.txtAction)
        Me.Controls.Add(Me.btnAck)
        Me.Controls.Add(Me.btnClose)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAlarm_Triggered"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Triggered Alarm List"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents lvAlarm As System.Windows.Forms.ListView
    Friend WithEvents colDate As System.Windows.Forms.ColumnHeader
    Friend WithEvents colTime As System.Windows.Forms.ColumnHeader
    Friend WithEvents colDevice As System.Windows.Forms.ColumnHeader
    Friend WithEvents colType As System.Windows.Forms.ColumnHeader
    Friend WithEvents lblAction As System.Windows.Forms.Label
    Friend WithEvents txtAction As System.Windows.Forms.TextBox
    Friend WithEvents btnAck As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents lblCount As System.Windows.Forms.Label
End Class
