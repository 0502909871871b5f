<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAlarm_Ack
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
        Me.dgvAlarm = New System.Windows.Forms.DataGridView()
        Me.lblCount = New System.Windows.Forms.Label()
        Me.lblAction = New System.Windows.Forms.Label()
        Me.txtAction = New System.Windows.Forms.TextBox()
        Me.lblFeedback = New System.Windows.Forms.Label()
        Me.txtFeedback = New System.Windows.Forms.TextBox()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnArchive = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        CType(Me.dgvAlarm, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgvAlarm
        '
        Me.dgvAlarm.AllowUserToAddRows = False
        Me.dgvAlarm.AllowUserToDeleteRows = False
        Me.dgvAlarm.ColumnCount = 7
        Me.dgvAlarm.Columns(0).HeaderText = "Date"
        Me.dgvAlarm.Columns(1).HeaderText = "Time"
        Me.dgvAlarm.Columns(2).HeaderText = "Door"
        Me.dgvAlarm.Columns(3).HeaderText = "Alarm Type"
        Me.dgvAlarm.Columns(4).HeaderText = "Acknowledged By"
        Me.dgvAlarm.Columns(5).HeaderText = "Action"
        Me.dgvAlarm.Columns(6).HeaderText = "Feedback"
        Me.dgvAlarm.Location = New System.Drawing.Point(12, 12)
        Me.dgvAlarm.MultiSelect = False
        Me.dgvAlarm.Name = "dgvAlarm"
        Me.dgvAlarm.ReadOnly = True
        Me.dgvAlarm.RowHeadersVisible = False
        Me.dgvAlarm.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvAlarm.Size = New System.Drawing.Size(700, 250)
        Me.dgvAlarm.TabIndex = 0
        '
        'lblCount
        '
        Me.lblCount.Location = New System.Drawing.Point(12, 268)
        Me.lblCount.Name = "lblCount"
        Me.lblCount.Size = New System.Drawing.Size(700, 18)
        '
        'lblAction
        '
        Me.lblAction.Location = New System.Drawing.Point(12, 295)
        Me.lblAction.Name = "lblAction"
        Me.lblAction.Size = New System.Drawing.Size(80, 18)
        Me.lblAction.Text = "Action :"
        '
        'txtAction
        '
        Me.txtAction.Location = New System.Drawing.Point(95, 292)
        Me.txtAction.MaxLength = 50
        Me.txtAction.Name = "txtAction"
        Me.txtAction.Size = New System.Drawing.Size(617, 20)
        Me.txtAction.TabIndex = 1
        '
        'lblFeedback
        '
        Me.lblFeedback.Location = New System.Drawing.Point(12, 321)
        Me.lblFeedback.Name = "lblFeedback"
        Me.lblFeedback.Size = New System.Drawing.Size(80, 18)
        Me.lblFeedback.Text = "Feedback :"
        '
        'txtFeedback
        '
        Me.txtFeedback.Location = New System.Drawing.Point(95, 318)
        Me.txtFeedback.MaxLength = 50
        Me.txtFeedback.Name = "txtFeedback"
        Me.txtFeedback.Size = New System.Drawing.Size(617, 20)
        Me.txtFeedback.TabIndex = 2
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(412, 350)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(96, 26)
        Me.btnSave.TabIndex = 3
        Me.btnSave.Text = "Save Feedback"
        '
        'btnArchive
        '
        Me.btnArchive.Location = New System.Drawing.Point(514, 350)
        Me.btnArchive.Name = "btnArchive"
        Me.btnArchive.Size = New System.Drawing.Size(96, 26)
        Me.btnArchive.TabIndex = 4
        Me.btnArchive.Text = "Archive..."
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(616, 350)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(96, 26)
        Me.btnClose.TabIndex = 5
        Me.btnClose.Text = "Close"
        '
        'frmAlarm_Ack
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(724, 388)
        Me.Controls.Add(Me.dgvAlarm)
        Me.Controls.Add(Me.lblCount)
        Me.Controls.Add(Me.lblAction)
        Me.Controls.Add(Me.txtAction)
        Me.Controls.Add(Me.lblFeedback)
        Me.Controls.Add(Me.txtFeedback)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.btnArchive)
        Me.Controls.Add(Me.btnClose)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAlarm_Ack"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Alarm Acknowledge List"
        CType(Me.dgvAlarm, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents dgvAlarm As System.Windows.Forms.DataGridView
    Friend WithEvents lblCount As System.Windows.Forms.Label
    Friend WithEvents lblAction As System.Windows.Forms.Label
    Friend WithEvents txtAction As System.Windows.Forms.TextBox
    Friend WithEvents lblFeedback As System.Windows.Forms.Label
    Friend WithEvents txtFeedback As System.Windows.Forms.TextBox
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnArchive As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
End Class
