<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDoorTZSelection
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnDoorTZSel_Cancel = New System.Windows.Forms.Button
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.clbDoorTZSel_TZ = New System.Windows.Forms.CheckedListBox
        Me.btnDoorTZSel_Save = New System.Windows.Forms.Button
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnDoorTZSel_Cancel
        '
        Me.btnDoorTZSel_Cancel.Location = New System.Drawing.Point(166, 507)
        Me.btnDoorTZSel_Cancel.Name = "btnDoorTZSel_Cancel"
        Me.btnDoorTZSel_Cancel.Size = New System.Drawing.Size(75, 23)
        Me.btnDoorTZSel_Cancel.TabIndex = 2
        Me.btnDoorTZSel_Cancel.Text = "Cancel"
        Me.btnDoorTZSel_Cancel.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.clbDoorTZSel_TZ)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(292, 501)
        Me.Panel1.TabIndex = 4
        '
        'clbDoorTZSel_TZ
        '
        Me.clbDoorTZSel_TZ.CheckOnClick = True
        Me.clbDoorTZSel_TZ.Dock = System.Windows.Forms.DockStyle.Fill
        Me.clbDoorTZSel_TZ.FormattingEnabled = True
        Me.clbDoorTZSel_TZ.Items.AddRange(New Object() {"All"})
        Me.clbDoorTZSel_TZ.Location = New System.Drawing.Point(0, 0)
        Me.clbDoorTZSel_TZ.Name = "clbDoorTZSel_TZ"
        Me.clbDoorTZSel_TZ.Size = New System.Drawing.Size(292, 501)
        Me.clbDoorTZSel_TZ.TabIndex = 0
        '
        'btnDoorTZSel_Save
        '
        Me.btnDoorTZSel_Save.Location = New System.Drawing.Point(40, 507)
        Me.btnDoorTZSel_Save.Name = "btnDoorTZSel_Save"
        Me.btnDoorTZSel_Save.Size = New System.Drawing.Size(75, 23)
        Me.btnDoorTZSel_Save.TabIndex = 2
        Me.btnDoorTZSel_Save.Text = "Save"
        Me.btnDoorTZSel_Save.UseVisualStyleBackColor = True
        '
        'frmDoorTZSelection
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(292, 542)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.btnDoorTZSel_Save)
        Me.Controls.Add(Me.btnDoorTZSel_Cancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDoorTZSelection"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Door Timezone Selection"
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnDoorTZSel_Cancel As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents clbDoorTZSel_TZ As System.Windows.Forms.CheckedListBox
    Friend WithEvents btnDoorTZSel_Save As System.Windows.Forms.Button
End Class
