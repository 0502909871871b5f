<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTemp_SelCard
    Inherits System.Windows.Forms.Form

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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lstTempCard = New System.Windows.Forms.ListBox()
        Me.btnAttach = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Temporary Card No."
        '
        'lstTempCard
        '
        Me.lstTempCard.Location = New System.Drawing.Point(12, 28)
        Me.lstTempCard.Name = "lstTempCard"
        Me.lstTempCard.Size = New System.Drawing.Size(200, 160)
        Me.lstTempCard.TabIndex = 0
        '
        'btnAttach
        '
        Me.btnAttach.Location = New System.Drawing.Point(12, 196)
        Me.btnAttach.Name = "btnAttach"
        Me.btnAttach.Size = New System.Drawing.Size(95, 25)
        Me.btnAttach.TabIndex = 1
        Me.btnAttach.Text = "&Attach"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(117, 196)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(95, 25)
        Me.btnCancel.TabIndex = 2
        Me.btnCancel.Text = "&Cancel"
        '
        'frmTemp_SelCard
        '
        Me.AcceptButton = Me.btnAttach
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(224, 232)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lstTempCard)
        Me.Controls.Add(Me.btnAttach)
        Me.Controls.Add(Me.btnCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmTemp_SelCard"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Select Temporary Card"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lstTempCard As System.Windows.Forms.ListBox
    Friend WithEvents btnAttach As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
