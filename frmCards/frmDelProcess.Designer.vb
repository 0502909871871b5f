<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDelProcess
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
        Me.txtCards_Delete = New System.Windows.Forms.TextBox
        Me.btnCards_Canc = New System.Windows.Forms.Button
        Me.btnCards_OK = New System.Windows.Forms.Button
        Me.Label12 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'txtCards_Delete
        '
        Me.txtCards_Delete.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtCards_Delete.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtCards_Delete.Location = New System.Drawing.Point(26, 48)
        Me.txtCards_Delete.MaxLength = 10
        Me.txtCards_Delete.Name = "txtCards_Delete"
        Me.txtCards_Delete.Size = New System.Drawing.Size(131, 20)
        Me.txtCards_Delete.TabIndex = 115
        '
        'btnCards_Canc
        '
        Me.btnCards_Canc.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnCards_Canc.Location = New System.Drawing.Point(93, 80)
        Me.btnCards_Canc.Name = "btnCards_Canc"
        Me.btnCards_Canc.Size = New System.Drawing.Size(48, 23)
        Me.btnCards_Canc.TabIndex = 114
        Me.btnCards_Canc.Text = "Cancel"
        Me.btnCards_Canc.UseVisualStyleBackColor = True
        '
        'btnCards_OK
        '
        Me.btnCards_OK.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnCards_OK.Location = New System.Drawing.Point(39, 80)
        Me.btnCards_OK.Name = "btnCards_OK"
        Me.btnCards_OK.Size = New System.Drawing.Size(48, 23)
        Me.btnCards_OK.TabIndex = 113
        Me.btnCards_OK.Text = "OK"
        Me.btnCards_OK.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label12.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label12.Location = New System.Drawing.Point(10, 11)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(173, 26)
        Me.Label12.TabIndex = 112
        Me.Label12.Text = "Enter 'delete' word to remove" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "the record(s) pe" & _
            "rmenantly"
        '
        'frmDelProcess
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(192, 115)
        Me.ControlBox = False
        Me.Controls.Add(Me.txtCards_Delete)
        Me.Controls.Add(Me.btnCards_Canc)
        Me.Controls.Add(Me.btnCards_OK)
        Me.Controls.Add(Me.Label12)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmDelProcess"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtCards_Delete As System.Windows.Forms.TextBox
    Friend WithEvents btnCards_Canc As System.Windows.Forms.Button
    Friend WithEvents btnCards_OK As System.Windows.Forms.Button
    Friend WithEvents Label12 As System.Windows.Forms.Label
End Class
