<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLiftTZSel
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.clbLiftTZSel_TZ = New System.Windows.Forms.CheckedListBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnLiftTZSel_Save = New System.Windows.Forms.Button()
        Me.btnLiftTZSel_Cancel = New System.Windows.Forms.Button()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'clbLiftTZSel_TZ
        '
        Me.clbLiftTZSel_TZ.CheckOnClick = True
        Me.clbLiftTZSel_TZ.Dock = System.Windows.Forms.DockStyle.Fill
        Me.clbLiftTZSel_TZ.FormattingEnabled = True
        Me.clbLiftTZSel_TZ.Items.AddRange(New Object() {"All"})
        Me.clbLiftTZSel_TZ.Location = New System.Drawing.Point(0, 0)
        Me.clbLiftTZSel_TZ.Name = "clbLiftTZSel_TZ"
        Me.clbLiftTZSel_TZ.Size = New System.Drawing.Size(290, 501)
        Me.clbLiftTZSel_TZ.TabIndex = 0
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.clbLiftTZSel_TZ)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(290, 501)
        Me.Panel1.TabIndex = 7
        '
        'btnLiftTZSel_Save
        '
        Me.btnLiftTZSel_Save.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnLiftTZSel_Save.Location = New System.Drawing.Point(40, 512)
        Me.btnLiftTZSel_Save.Name = "btnLiftTZSel_Save"
        Me.btnLiftTZSel_Save.Size = New System.Drawing.Size(75, 23)
        Me.btnLiftTZSel_Save.TabIndex = 6
        Me.btnLiftTZSel_Save.Text = "Save"
        Me.btnLiftTZSel_Save.UseVisualStyleBackColor = True
        '
        'btnLiftTZSel_Cancel
        '
        Me.btnLiftTZSel_Cancel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnLiftTZSel_Cancel.Location = New System.Drawing.Point(166, 512)
        Me.btnLiftTZSel_Cancel.Name = "btnLiftTZSel_Cancel"
        Me.btnLiftTZSel_Cancel.Size = New System.Drawing.Size(75, 23)
        Me.btnLiftTZSel_Cancel.TabIndex = 5
        Me.btnLiftTZSel_Cancel.Text = "Cancel"
        Me.btnLiftTZSel_Cancel.UseVisualStyleBackColor = True
        '
        'frmLiftTZSel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(290, 540)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.btnLiftTZSel_Save)
        Me.Controls.Add(Me.btnLiftTZSel_Cancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLiftTZSel"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmLiftTZSel"
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents clbLiftTZSel_TZ As System.Windows.Forms.CheckedListBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnLiftTZSel_Save As System.Windows.Forms.Button
    Friend WithEvents btnLiftTZSel_Cancel As System.Windows.Forms.Button
End Class
