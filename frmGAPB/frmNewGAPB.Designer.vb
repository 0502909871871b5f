<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNewGAPB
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
        Me.rdoNewGAPB_Door = New System.Windows.Forms.RadioButton()
        Me.rdoNewGAPB_CP = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnNewGAPB_OK = New System.Windows.Forms.Button()
        Me.btnNewGAPB_Cancel = New System.Windows.Forms.Button()
        Me.rdoNewGAPB_DoorCP = New System.Windows.Forms.RadioButton()
        Me.nudNewGAPB_Num = New System.Windows.Forms.NumericUpDown()
        CType(Me.nudNewGAPB_Num, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'rdoNewGAPB_Door
        '
        Me.rdoNewGAPB_Door.AutoSize = True
        Me.rdoNewGAPB_Door.Location = New System.Drawing.Point(37, 12)
        Me.rdoNewGAPB_Door.Name = "rdoNewGAPB_Door"
        Me.rdoNewGAPB_Door.Size = New System.Drawing.Size(72, 17)
        Me.rdoNewGAPB_Door.TabIndex = 0
        Me.rdoNewGAPB_Door.TabStop = True
        Me.rdoNewGAPB_Door.Text = "Door Only"
        Me.rdoNewGAPB_Door.UseVisualStyleBackColor = True
        '
        'rdoNewGAPB_CP
        '
        Me.rdoNewGAPB_CP.AutoSize = True
        Me.rdoNewGAPB_CP.Location = New System.Drawing.Point(37, 35)
        Me.rdoNewGAPB_CP.Name = "rdoNewGAPB_CP"
        Me.rdoNewGAPB_CP.Size = New System.Drawing.Size(90, 17)
        Me.rdoNewGAPB_CP.TabIndex = 1
        Me.rdoNewGAPB_CP.TabStop = True
        Me.rdoNewGAPB_CP.Text = "Car Park Only"
        Me.rdoNewGAPB_CP.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(32, 90)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(93, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Number of Device"
        '
        'btnNewGAPB_OK
        '
        Me.btnNewGAPB_OK.Location = New System.Drawing.Point(23, 124)
        Me.btnNewGAPB_OK.Name = "btnNewGAPB_OK"
        Me.btnNewGAPB_OK.Size = New System.Drawing.Size(75, 23)
        Me.btnNewGAPB_OK.TabIndex = 4
        Me.btnNewGAPB_OK.Text = "OK"
        Me.btnNewGAPB_OK.UseVisualStyleBackColor = True
        '
        'btnNewGAPB_Cancel
        '
        Me.btnNewGAPB_Cancel.Location = New System.Drawing.Point(117, 124)
        Me.btnNewGAPB_Cancel.Name = "btnNewGAPB_Cancel"
        Me.btnNewGAPB_Cancel.Size = New System.Drawing.Size(75, 23)
        Me.btnNewGAPB_Cancel.TabIndex = 4
        Me.btnNewGAPB_Cancel.Text = "Cancel"
        Me.btnNewGAPB_Cancel.UseVisualStyleBackColor = True
        '
        'rdoNewGAPB_DoorCP
        '
        Me.rdoNewGAPB_DoorCP.AutoSize = True
        Me.rdoNewGAPB_DoorCP.Location = New System.Drawing.Point(37, 58)
        Me.rdoNewGAPB_DoorCP.Name = "rdoNewGAPB_DoorCP"
        Me.rdoNewGAPB_DoorCP.Size = New System.Drawing.Size(101, 17)
        Me.rdoNewGAPB_DoorCP.TabIndex = 1
        Me.rdoNewGAPB_DoorCP.TabStop = True
        Me.rdoNewGAPB_DoorCP.Text = "Door && Car Park"
        Me.rdoNewGAPB_DoorCP.UseVisualStyleBackColor = True
        Me.rdoNewGAPB_DoorCP.Visible = False
        '
        'nudNewGAPB_Num
        '
        Me.nudNewGAPB_Num.Location = New System.Drawing.Point(131, 88)
        Me.nudNewGAPB_Num.Maximum = New Decimal(New Integer() {8, 0, 0, 0})
        Me.nudNewGAPB_Num.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudNewGAPB_Num.Name = "nudNewGAPB_Num"
        Me.nudNewGAPB_Num.Size = New System.Drawing.Size(45, 20)
        Me.nudNewGAPB_Num.TabIndex = 5
        Me.nudNewGAPB_Num.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'frmNewGAPB
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(212, 159)
        Me.Controls.Add(Me.nudNewGAPB_Num)
        Me.Controls.Add(Me.btnNewGAPB_Cancel)
        Me.Controls.Add(Me.btnNewGAPB_OK)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.rdoNewGAPB_DoorCP)
        Me.Controls.Add(Me.rdoNewGAPB_CP)
        Me.Controls.Add(Me.rdoNewGAPB_Door)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmNewGAPB"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "New Global Anti-Passback"
        CType(Me.nudNewGAPB_Num, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents rdoNewGAPB_Door As System.Windows.Forms.RadioButton
    Friend WithEvents rdoNewGAPB_CP As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnNewGAPB_OK As System.Windows.Forms.Button
    Friend WithEvents btnNewGAPB_Cancel As System.Windows.Forms.Button
    Friend WithEvents rdoNewGAPB_DoorCP As System.Windows.Forms.RadioButton
    Friend WithEvents nudNewGAPB_Num As System.Windows.Forms.NumericUpDown
End Class
