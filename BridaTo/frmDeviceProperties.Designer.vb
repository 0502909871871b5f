<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDeviceProperties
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDeviceProperties))
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.btnClose = New System.Windows.Forms.Button
        Me.lblProperties = New System.Windows.Forms.Label
        Me.txtTermSvr = New System.Windows.Forms.TextBox
        Me.lblTermSvr = New System.Windows.Forms.Label
        Me.txtControllerType = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtCommType = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtUnitNo = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtDoorTag = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.btnClose)
        Me.Panel1.Controls.Add(Me.lblProperties)
        Me.Panel1.Controls.Add(Me.txtTermSvr)
        Me.Panel1.Controls.Add(Me.lblTermSvr)
        Me.Panel1.Controls.Add(Me.txtControllerType)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.txtCommType)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.txtUnitNo)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.txtDoorTag)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(333, 245)
        Me.Panel1.TabIndex = 0
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(128, 203)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 29)
        Me.btnClose.TabIndex = 48
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'lblProperties
        '
        Me.lblProperties.AutoSize = True
        Me.lblProperties.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProperties.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblProperties.Location = New System.Drawing.Point(124, 13)
        Me.lblProperties.Name = "lblProperties"
        Me.lblProperties.Size = New System.Drawing.Size(96, 20)
        Me.lblProperties.TabIndex = 47
        Me.lblProperties.Text = "Properties"
        '
        'txtTermSvr
        '
        Me.txtTermSvr.Location = New System.Drawing.Point(146, 166)
        Me.txtTermSvr.Name = "txtTermSvr"
        Me.txtTermSvr.ReadOnly = True
        Me.txtTermSvr.Size = New System.Drawing.Size(153, 20)
        Me.txtTermSvr.TabIndex = 46
        '
        'lblTermSvr
        '
        Me.lblTermSvr.AutoSize = True
        Me.lblTermSvr.Location = New System.Drawing.Point(34, 169)
        Me.lblTermSvr.Name = "lblTermSvr"
        Me.lblTermSvr.Size = New System.Drawing.Size(58, 13)
        Me.lblTermSvr.TabIndex = 45
        Me.lblTermSvr.Text = "IP Address"
        '
        'txtControllerType
        '
        Me.txtControllerType.Location = New System.Drawing.Point(146, 108)
        Me.txtControllerType.Name = "txtControllerType"
        Me.txtControllerType.ReadOnly = True
        Me.txtControllerType.Size = New System.Drawing.Size(57, 20)
        Me.txtControllerType.TabIndex = 44
        Me.txtControllerType.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(34, 111)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(78, 13)
        Me.Label4.TabIndex = 43
        Me.Label4.Text = "Controller Type"
        '
        'txtCommType
        '
        Me.txtCommType.Location = New System.Drawing.Point(146, 137)
        Me.txtCommType.Name = "txtCommType"
        Me.txtCommType.ReadOnly = True
        Me.txtCommType.Size = New System.Drawing.Size(153, 20)
        Me.txtCommType.TabIndex = 42
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(34, 140)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(106, 13)
        Me.Label3.TabIndex = 41
        Me.Label3.Text = "Communication Type"
        '
        'txtUnitNo
        '
        Me.txtUnitNo.Location = New System.Drawing.Point(146, 79)
        Me.txtUnitNo.Name = "txtUnitNo"
        Me.txtUnitNo.ReadOnly = True
        Me.txtUnitNo.Size = New System.Drawing.Size(57, 20)
        Me.txtUnitNo.TabIndex = 40
        Me.txtUnitNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(34, 82)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(72, 13)
        Me.Label2.TabIndex = 39
        Me.Label2.Text = "Door Unit No."
        '
        'txtDoorTag
        '
        Me.txtDoorTag.Location = New System.Drawing.Point(146, 50)
        Me.txtDoorTag.Name = "txtDoorTag"
        Me.txtDoorTag.ReadOnly = True
        Me.txtDoorTag.Size = New System.Drawing.Size(144, 20)
        Me.txtDoorTag.TabIndex = 38
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(34, 53)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(52, 13)
        Me.Label1.TabIndex = 37
        Me.Label1.Text = "Door Tag"
        '
        'frmDeviceProperties
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(333, 245)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDeviceProperties"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmDeviceProperties"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents lblProperties As System.Windows.Forms.Label
    Friend WithEvents txtTermSvr As System.Windows.Forms.TextBox
    Friend WithEvents lblTermSvr As System.Windows.Forms.Label
    Friend WithEvents txtControllerType As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtCommType As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtUnitNo As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtDoorTag As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
