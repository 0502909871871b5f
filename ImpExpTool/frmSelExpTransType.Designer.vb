<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSelExpTransType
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
        Me.clbTransType = New System.Windows.Forms.CheckedListBox()
        Me.lblTransType = New System.Windows.Forms.Label()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'clbTransType
        '
        Me.clbTransType.CheckOnClick = True
        Me.clbTransType.FormattingEnabled = True
        Me.clbTransType.Items.AddRange(New Object() {"All", "Valid In", "Valid Out", "Invalid In", "Invalid Out", "Valid PIN", "Invalid PIN", "Door Forced Open Alarm", "Door Left Open Alarm", "Push Button", "Buffer Overwrite", "Add Card", "Delete Card", "Reset", "Cold Start", "Wrong Time Zone", "Anti-Passback Error", "Wrong Customer Code", "Error Read", "Zone Alarm", "Duress Alarm", "Interlock", "Security On", "Security Off", "Zone 2", "AC Fail", "AC Back", "Card Expired", "Valid IN - Card DB Checking OFF", "Valid OUT - Card DB Checking OFF", "Pulse Lock Release", "Pulse Lock Release 2", "Card Database Checking ON/OFF", "Anti-Passback Transaction", "Security On/Off", "Default"})
        Me.clbTransType.Location = New System.Drawing.Point(12, 25)
        Me.clbTransType.Name = "clbTransType"
        Me.clbTransType.Size = New System.Drawing.Size(284, 304)
        Me.clbTransType.TabIndex = 0
        '
        'lblTransType
        '
        Me.lblTransType.AutoSize = True
        Me.lblTransType.Location = New System.Drawing.Point(12, 9)
        Me.lblTransType.Name = "lblTransType"
        Me.lblTransType.Size = New System.Drawing.Size(90, 13)
        Me.lblTransType.TabIndex = 1
        Me.lblTransType.Text = "Transaction Type"
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(37, 337)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 2
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(199, 337)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 3
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'frmSelExpTransType
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(308, 368)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.lblTransType)
        Me.Controls.Add(Me.clbTransType)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSelExpTransType"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "Select Transaction Type"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents clbTransType As System.Windows.Forms.CheckedListBox
    Friend WithEvents lblTransType As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
