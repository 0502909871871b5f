<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMsgBox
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMsgBox))
        Me.lblMsgBox = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.btnYes_Msgbox = New System.Windows.Forms.Button
        Me.btnNo_MsgBox = New System.Windows.Forms.Button
        Me.chkboxStopDisplay = New System.Windows.Forms.CheckBox
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblMsgBox
        '
        Me.lblMsgBox.Location = New System.Drawing.Point(64, 9)
        Me.lblMsgBox.Name = "lblMsgBox"
        Me.lblMsgBox.Size = New System.Drawing.Size(263, 43)
        Me.lblMsgBox.TabIndex = 0
        Me.lblMsgBox.Text = "The server connection cannot be connected and some commands cannot be send to the" & _
            " server. Continue to send the rest of the commands to server?"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImage = CType(resources.GetObject("PictureBox1.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox1.Location = New System.Drawing.Point(15, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(38, 33)
        Me.PictureBox1.TabIndex = 1
        Me.PictureBox1.TabStop = False
        '
        'btnYes_Msgbox
        '
        Me.btnYes_Msgbox.Location = New System.Drawing.Point(91, 59)
        Me.btnYes_Msgbox.Name = "btnYes_Msgbox"
        Me.btnYes_Msgbox.Size = New System.Drawing.Size(75, 23)
        Me.btnYes_Msgbox.TabIndex = 2
        Me.btnYes_Msgbox.Text = "Yes"
        Me.btnYes_Msgbox.UseVisualStyleBackColor = True
        '
        'btnNo_MsgBox
        '
        Me.btnNo_MsgBox.Location = New System.Drawing.Point(181, 59)
        Me.btnNo_MsgBox.Name = "btnNo_MsgBox"
        Me.btnNo_MsgBox.Size = New System.Drawing.Size(75, 23)
        Me.btnNo_MsgBox.TabIndex = 3
        Me.btnNo_MsgBox.Text = "No"
        Me.btnNo_MsgBox.UseVisualStyleBackColor = True
        '
        'chkboxStopDisplay
        '
        Me.chkboxStopDisplay.AutoSize = True
        Me.chkboxStopDisplay.Location = New System.Drawing.Point(15, 88)
        Me.chkboxStopDisplay.Name = "chkboxStopDisplay"
        Me.chkboxStopDisplay.Size = New System.Drawing.Size(167, 17)
        Me.chkboxStopDisplay.TabIndex = 4
        Me.chkboxStopDisplay.Text = "Stop display this message box"
        Me.chkboxStopDisplay.UseVisualStyleBackColor = True
        '
        'frmMsgBox
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(331, 108)
        Me.Controls.Add(Me.chkboxStopDisplay)
        Me.Controls.Add(Me.btnNo_MsgBox)
        Me.Controls.Add(Me.btnYes_Msgbox)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.lblMsgBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmMsgBox"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "MAIS Client"
        Me.TopMost = True
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblMsgBox As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents btnYes_Msgbox As System.Windows.Forms.Button
    Friend WithEvents btnNo_MsgBox As System.Windows.Forms.Button
    Friend WithEvents chkboxStopDisplay As System.Windows.Forms.CheckBox
End Class
