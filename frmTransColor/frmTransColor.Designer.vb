<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTransColor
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTransColor))
        Me.lblAlerttrans = New System.Windows.Forms.Label
        Me.Alert_Clr = New System.Windows.Forms.PictureBox
        Me.ComboAlert = New System.Windows.Forms.ComboBox
        Me.ComboDevice = New System.Windows.Forms.ComboBox
        Me.Device_Clr = New System.Windows.Forms.PictureBox
        Me.lblDevTrans = New System.Windows.Forms.Label
        Me.ComboCard = New System.Windows.Forms.ComboBox
        Me.Card_Clr = New System.Windows.Forms.PictureBox
        Me.lblCardTrans = New System.Windows.Forms.Label
        Me.btnUpdate = New System.Windows.Forms.Button
        Me.btnClose = New System.Windows.Forms.Button
        Me.CboxIndividual = New System.Windows.Forms.CheckBox
        Me.lblSysTrans = New System.Windows.Forms.Label
        Me.Sys_Clr = New System.Windows.Forms.PictureBox
        Me.ComboSystem = New System.Windows.Forms.ComboBox
        Me.btnDefault = New System.Windows.Forms.Button
        CType(Me.Alert_Clr, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Device_Clr, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Card_Clr, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Sys_Clr, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblAlerttrans
        '
        Me.lblAlerttrans.AutoSize = True
        Me.lblAlerttrans.Location = New System.Drawing.Point(22, 21)
        Me.lblAlerttrans.Name = "lblAlerttrans"
        Me.lblAlerttrans.Size = New System.Drawing.Size(87, 13)
        Me.lblAlerttrans.TabIndex = 0
        Me.lblAlerttrans.Text = "Alert Transaction"
        '
        'Alert_Clr
        '
        Me.Alert_Clr.BackColor = System.Drawing.Color.Red
        Me.Alert_Clr.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Alert_Clr.Location = New System.Drawing.Point(145, 20)
        Me.Alert_Clr.Name = "Alert_Clr"
        Me.Alert_Clr.Size = New System.Drawing.Size(31, 22)
        Me.Alert_Clr.TabIndex = 1
        Me.Alert_Clr.TabStop = False
        '
        'ComboAlert
        '
        Me.ComboAlert.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboAlert.FormattingEnabled = True
        Me.ComboAlert.Location = New System.Drawing.Point(205, 21)
        Me.ComboAlert.Name = "ComboAlert"
        Me.ComboAlert.Size = New System.Drawing.Size(152, 21)
        Me.ComboAlert.TabIndex = 2
        '
        'ComboDevice
        '
        Me.ComboDevice.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboDevice.FormattingEnabled = True
        Me.ComboDevice.Location = New System.Drawing.Point(205, 58)
        Me.ComboDevice.Name = "ComboDevice"
        Me.ComboDevice.Size = New System.Drawing.Size(152, 21)
        Me.ComboDevice.TabIndex = 5
        '
        'Device_Clr
        '
        Me.Device_Clr.BackColor = System.Drawing.Color.White
        Me.Device_Clr.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Device_Clr.Location = New System.Drawing.Point(145, 58)
        Me.Device_Clr.Name = "Device_Clr"
        Me.Device_Clr.Size = New System.Drawing.Size(31, 22)
        Me.Device_Clr.TabIndex = 4
        Me.Device_Clr.TabStop = False
        '
        'lblDevTrans
        '
        Me.lblDevTrans.AutoSize = True
        Me.lblDevTrans.Location = New System.Drawing.Point(22, 58)
        Me.lblDevTrans.Name = "lblDevTrans"
        Me.lblDevTrans.Size = New System.Drawing.Size(100, 13)
        Me.lblDevTrans.TabIndex = 3
        Me.lblDevTrans.Text = "Device Transaction"
        '
        'ComboCard
        '
        Me.ComboCard.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboCard.FormattingEnabled = True
        Me.ComboCard.Location = New System.Drawing.Point(205, 134)
        Me.ComboCard.Name = "ComboCard"
        Me.ComboCard.Size = New System.Drawing.Size(152, 21)
        Me.ComboCard.TabIndex = 8
        '
        'Card_Clr
        '
        Me.Card_Clr.BackColor = System.Drawing.Color.White
        Me.Card_Clr.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Card_Clr.Location = New System.Drawing.Point(145, 134)
        Me.Card_Clr.Name = "Card_Clr"
        Me.Card_Clr.Size = New System.Drawing.Size(31, 22)
        Me.Card_Clr.TabIndex = 7
        Me.Card_Clr.TabStop = False
        '
        'lblCardTrans
        '
        Me.lblCardTrans.AutoSize = True
        Me.lblCardTrans.Location = New System.Drawing.Point(22, 134)
        Me.lblCardTrans.Name = "lblCardTrans"
        Me.lblCardTrans.Size = New System.Drawing.Size(88, 13)
        Me.lblCardTrans.TabIndex = 6
        Me.lblCardTrans.Text = "Card Transaction"
        '
        'btnUpdate
        '
        Me.btnUpdate.Location = New System.Drawing.Point(154, 211)
        Me.btnUpdate.Name = "btnUpdate"
        Me.btnUpdate.Size = New System.Drawing.Size(84, 22)
        Me.btnUpdate.TabIndex = 9
        Me.btnUpdate.Text = "Update "
        Me.btnUpdate.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(273, 211)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(84, 22)
        Me.btnClose.TabIndex = 10
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'CboxIndividual
        '
        Me.CboxIndividual.AutoSize = True
        Me.CboxIndividual.Location = New System.Drawing.Point(25, 171)
        Me.CboxIndividual.Name = "CboxIndividual"
        Me.CboxIndividual.Size = New System.Drawing.Size(150, 17)
        Me.CboxIndividual.TabIndex = 11
        Me.CboxIndividual.Text = "Individual Card Type Color"
        Me.CboxIndividual.UseVisualStyleBackColor = True
        '
        'lblSysTrans
        '
        Me.lblSysTrans.AutoSize = True
        Me.lblSysTrans.Location = New System.Drawing.Point(22, 95)
        Me.lblSysTrans.Name = "lblSysTrans"
        Me.lblSysTrans.Size = New System.Drawing.Size(100, 13)
        Me.lblSysTrans.TabIndex = 12
        Me.lblSysTrans.Text = "System Transaction"
        '
        'Sys_Clr
        '
        Me.Sys_Clr.BackColor = System.Drawing.Color.White
        Me.Sys_Clr.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Sys_Clr.Location = New System.Drawing.Point(145, 95)
        Me.Sys_Clr.Name = "Sys_Clr"
        Me.Sys_Clr.Size = New System.Drawing.Size(31, 22)
        Me.Sys_Clr.TabIndex = 13
        Me.Sys_Clr.TabStop = False
        '
        'ComboSystem
        '
        Me.ComboSystem.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboSystem.FormattingEnabled = True
        Me.ComboSystem.Location = New System.Drawing.Point(205, 95)
        Me.ComboSystem.Name = "ComboSystem"
        Me.ComboSystem.Size = New System.Drawing.Size(152, 21)
        Me.ComboSystem.TabIndex = 14
        '
        'btnDefault
        '
        Me.btnDefault.Location = New System.Drawing.Point(26, 211)
        Me.btnDefault.Name = "btnDefault"
        Me.btnDefault.Size = New System.Drawing.Size(84, 22)
        Me.btnDefault.TabIndex = 15
        Me.btnDefault.Text = "Default"
        Me.btnDefault.UseVisualStyleBackColor = True
        '
        'frmTransColor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(391, 255)
        Me.Controls.Add(Me.btnDefault)
        Me.Controls.Add(Me.ComboSystem)
        Me.Controls.Add(Me.Sys_Clr)
        Me.Controls.Add(Me.lblSysTrans)
        Me.Controls.Add(Me.CboxIndividual)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnUpdate)
        Me.Controls.Add(Me.ComboCard)
        Me.Controls.Add(Me.Card_Clr)
        Me.Controls.Add(Me.lblCardTrans)
        Me.Controls.Add(Me.ComboDevice)
        Me.Controls.Add(Me.Device_Clr)
        Me.Controls.Add(Me.lblDevTrans)
        Me.Controls.Add(Me.ComboAlert)
        Me.Controls.Add(Me.Alert_Clr)
        Me.Controls.Add(Me.lblAlerttrans)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTransColor"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Transaction Color Selector"
        CType(Me.Alert_Clr, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Device_Clr, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Card_Clr, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Sys_Clr, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblAlerttrans As System.Windows.Forms.Label
    Friend WithEvents Alert_Clr As System.Windows.Forms.PictureBox
    Friend WithEvents ComboDevice As System.Windows.Forms.ComboBox
    Friend WithEvents Device_Clr As System.Windows.Forms.PictureBox
    Friend WithEvents lblDevTrans As System.Windows.Forms.Label
    Friend WithEvents ComboCard As System.Windows.Forms.ComboBox
    Friend WithEvents Card_Clr As System.Windows.Forms.PictureBox
    Friend WithEvents lblCardTrans As System.Windows.Forms.Label
    Friend WithEvents btnUpdate As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents CboxIndividual As System.Windows.Forms.CheckBox
    Friend WithEvents lblSysTrans As System.Windows.Forms.Label
    Friend WithEvents Sys_Clr As System.Windows.Forms.PictureBox
    Friend WithEvents ComboSystem As System.Windows.Forms.ComboBox
    Friend WithEvents btnDefault As System.Windows.Forms.Button
    Friend WithEvents ComboAlert As System.Windows.Forms.ComboBox

End Class
