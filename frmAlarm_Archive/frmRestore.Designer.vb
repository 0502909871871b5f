<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRestore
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
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnStart = New System.Windows.Forms.Button()
        Me.chklstAlarmType = New System.Windows.Forms.CheckedListBox()
        Me.chkAlarmType = New System.Windows.Forms.CheckBox()
        Me.cboEDevice = New System.Windows.Forms.ComboBox()
        Me.cboSDevice = New System.Windows.Forms.ComboBox()
        Me.chkDevice = New System.Windows.Forms.CheckBox()
        Me.dtpETime = New System.Windows.Forms.DateTimePicker()
        Me.dtpSTime = New System.Windows.Forms.DateTimePicker()
        Me.chkTime = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dtpEDate = New System.Windows.Forms.DateTimePicker()
        Me.dtpSDate = New System.Windows.Forms.DateTimePicker()
        Me.chkDate = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(274, 244)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(89, 33)
        Me.btnClose.TabIndex = 55
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnStart
        '
        Me.btnStart.Location = New System.Drawing.Point(107, 244)
        Me.btnStart.Name = "btnStart"
        Me.btnStart.Size = New System.Drawing.Size(89, 33)
        Me.btnStart.TabIndex = 56
        Me.btnStart.Text = "Start"
        Me.btnStart.UseVisualStyleBackColor = True
        '
        'chklstAlarmType
        '
        Me.chklstAlarmType.Enabled = False
        Me.chklstAlarmType.FormattingEnabled = True
        Me.chklstAlarmType.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chklstAlarmType.Items.AddRange(New Object() {"Door Force Open Alarm", "Door Left Open Alarm", "Zone Alarm", "Duress Alarm", "Zone 2 Alarm", "AC Fail"})
        Me.chklstAlarmType.Location = New System.Drawing.Point(107, 129)
        Me.chklstAlarmType.Name = "chklstAlarmType"
        Me.chklstAlarmType.Size = New System.Drawing.Size(314, 94)
        Me.chklstAlarmType.TabIndex = 54
        '
        'chkAlarmType
        '
        Me.chkAlarmType.AutoSize = True
        Me.chkAlarmType.Location = New System.Drawing.Point(22, 129)
        Me.chkAlarmType.Name = "chkAlarmType"
        Me.chkAlarmType.Size = New System.Drawing.Size(79, 17)
        Me.chkAlarmType.TabIndex = 53
        Me.chkAlarmType.Text = "Alarm Type"
        Me.chkAlarmType.UseVisualStyleBackColor = True
        '
        'cboEDevice
        '
        Me.cboEDevice.Enabled = False
        Me.cboEDevice.FormattingEnabled = True
        Me.cboEDevice.Location = New System.Drawing.Point(292, 87)
        Me.cboEDevice.Name = "cboEDevice"
        Me.cboEDevice.Size = New System.Drawing.Size(129, 21)
        Me.cboEDevice.TabIndex = 51
        '
        'cboSDevice
        '
        Me.cboSDevice.Enabled = False
        Me.cboSDevice.FormattingEnabled = True
        Me.cboSDevice.Location = New System.Drawing.Point(107, 87)
        Me.cboSDevice.Name = "cboSDevice"
        Me.cboSDevice.Size = New System.Drawing.Size(129, 21)
        Me.cboSDevice.TabIndex = 52
        '
        'chkDevice
        '
        Me.chkDevice.AutoSize = True
        Me.chkDevice.Location = New System.Drawing.Point(22, 89)
        Me.chkDevice.Name = "chkDevice"
        Me.chkDevice.Size = New System.Drawing.Size(60, 17)
        Me.chkDevice.TabIndex = 50
        Me.chkDevice.Text = "Device"
        Me.chkDevice.UseVisualStyleBackColor = True
        '
        'dtpETime
        '
        Me.dtpETime.CustomFormat = "HH:mm"
        Me.dtpETime.Enabled = False
        Me.dtpETime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpETime.Location = New System.Drawing.Point(292, 50)
        Me.dtpETime.Name = "dtpETime"
        Me.dtpETime.ShowUpDown = True
        Me.dtpETime.Size = New System.Drawing.Size(129, 20)
        Me.dtpETime.TabIndex = 49
        '
        'dtpSTime
        '
        Me.dtpSTime.CustomFormat = "HH:mm"
        Me.dtpSTime.Enabled = False
        Me.dtpSTime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpSTime.Location = New System.Drawing.Point(107, 50)
        Me.dtpSTime.Name = "dtpSTime"
        Me.dtpSTime.ShowUpDown = True
        Me.dtpSTime.Size = New System.Drawing.Size(129, 20)
        Me.dtpSTime.TabIndex = 48
        '
        'chkTime
        '
        Me.chkTime.AutoSize = True
        Me.chkTime.Location = New System.Drawing.Point(22, 53)
        Me.chkTime.Name = "chkTime"
        Me.chkTime.Size = New System.Drawing.Size(49, 17)
        Me.chkTime.TabIndex = 47
        Me.chkTime.Text = "Time"
        Me.chkTime.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(254, 90)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(20, 13)
        Me.Label3.TabIndex = 44
        Me.Label3.Text = "To"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(254, 57)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(20, 13)
        Me.Label2.TabIndex = 45
        Me.Label2.Text = "To"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(254, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(20, 13)
        Me.Label1.TabIndex = 46
        Me.Label1.Text = "To"
        '
        'dtpEDate
        '
        Me.dtpEDate.Checked = False
        Me.dtpEDate.CustomFormat = "dd/MM/yyyy"
        Me.dtpEDate.Enabled = False
        Me.dtpEDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpEDate.Location = New System.Drawing.Point(292, 15)
        Me.dtpEDate.Name = "dtpEDate"
        Me.dtpEDate.Size = New System.Drawing.Size(129, 20)
        Me.dtpEDate.TabIndex = 43
        Me.dtpEDate.Value = New Date(2007, 11, 5, 0, 0, 0, 0)
        '
        'dtpSDate
        '
        Me.dtpSDate.Checked = False
        Me.dtpSDate.CustomFormat = "dd/MM/yyyy"
        Me.dtpSDate.Enabled = False
        Me.dtpSDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpSDate.Location = New System.Drawing.Point(107, 15)
        Me.dtpSDate.Name = "dtpSDate"
        Me.dtpSDate.Size = New System.Drawing.Size(129, 20)
        Me.dtpSDate.TabIndex = 42
        Me.dtpSDate.Value = New Date(2007, 11, 5, 0, 0, 0, 0)
        '
        'chkDate
        '
        Me.chkDate.AutoSize = True
        Me.chkDate.Location = New System.Drawing.Point(22, 18)
        Me.chkDate.Name = "chkDate"
        Me.chkDate.Size = New System.Drawing.Size(49, 17)
        Me.chkDate.TabIndex = 41
        Me.chkDate.Text = "Date"
        Me.chkDate.UseVisualStyleBackColor = True
        '
        'frmRestore
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(442, 293)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnStart)
        Me.Controls.Add(Me.chklstAlarmType)
        Me.Controls.Add(Me.chkAlarmType)
        Me.Controls.Add(Me.cboEDevice)
        Me.Controls.Add(Me.cboSDevice)
        Me.Controls.Add(Me.chkDevice)
        Me.Controls.Add(Me.dtpETime)
        Me.Controls.Add(Me.dtpSTime)
        Me.Controls.Add(Me.chkTime)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.dtpEDate)
        Me.Controls.Add(Me.dtpSDate)
        Me.Controls.Add(Me.chkDate)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmRestore"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmRestore"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnStart As System.Windows.Forms.Button
    Friend WithEvents chkAlarmType As System.Windows.Forms.CheckBox
    Friend WithEvents cboEDevice As System.Windows.Forms.ComboBox
    Friend WithEvents cboSDevice As System.Windows.Forms.ComboBox
    Friend WithEvents chkDevice As System.Windows.Forms.CheckBox
    Friend WithEvents dtpETime As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpSTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents chkTime As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dtpEDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpSDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents chkDate As System.Windows.Forms.CheckBox
    Friend WithEvents chklstAlarmType As System.Windows.Forms.CheckedListBox
End Class
