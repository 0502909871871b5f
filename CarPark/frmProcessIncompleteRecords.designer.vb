<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmProcessIncompleteRecords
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
        Me.pnlPBar = New System.Windows.Forms.Panel()
        Me.pgbProcess = New System.Windows.Forms.ProgressBar()
        Me.txtBarMsg2 = New System.Windows.Forms.TextBox()
        Me.txtBarMsg = New System.Windows.Forms.TextBox()
        Me.rdoRange = New System.Windows.Forms.RadioButton()
        Me.pnlRange = New System.Windows.Forms.Panel()
        Me.dtpRange_EDate = New System.Windows.Forms.DateTimePicker()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.dtpRange_SDate = New System.Windows.Forms.DateTimePicker()
        Me.cboTA_PAD_Week = New System.Windows.Forms.ComboBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.rdoMonthly = New System.Windows.Forms.RadioButton()
        Me.btnProcess = New System.Windows.Forms.Button()
        Me.pnlMonthly = New System.Windows.Forms.Panel()
        Me.nudMonthly_Year = New System.Windows.Forms.NumericUpDown()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.cboMonthly_Month = New System.Windows.Forms.ComboBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.pnlDaily = New System.Windows.Forms.Panel()
        Me.txtDaily_Date = New System.Windows.Forms.TextBox()
        Me.mtcDaily_Date = New System.Windows.Forms.MonthCalendar()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.rdoDaily = New System.Windows.Forms.RadioButton()
        Me.rdoProcessTransactions = New System.Windows.Forms.RadioButton()
        Me.rdoPurgeRecords = New System.Windows.Forms.RadioButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.pnlPBar.SuspendLayout()
        Me.pnlRange.SuspendLayout()
        Me.pnlMonthly.SuspendLayout()
        CType(Me.nudMonthly_Year, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlDaily.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlPBar
        '
        Me.pnlPBar.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlPBar.Controls.Add(Me.pgbProcess)
        Me.pnlPBar.Controls.Add(Me.txtBarMsg2)
        Me.pnlPBar.Controls.Add(Me.txtBarMsg)
        Me.pnlPBar.Location = New System.Drawing.Point(128, 109)
        Me.pnlPBar.Name = "pnlPBar"
        Me.pnlPBar.Size = New System.Drawing.Size(428, 74)
        Me.pnlPBar.TabIndex = 18
        Me.pnlPBar.Visible = False
        '
        'pgbProcess
        '
        Me.pgbProcess.Location = New System.Drawing.Point(15, 22)
        Me.pgbProcess.Name = "pgbProcess"
        Me.pgbProcess.Size = New System.Drawing.Size(395, 23)
        Me.pgbProcess.TabIndex = 0
        '
        'txtBarMsg2
        '
        Me.txtBarMsg2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtBarMsg2.Location = New System.Drawing.Point(15, 51)
        Me.txtBarMsg2.Name = "txtBarMsg2"
        Me.txtBarMsg2.Size = New System.Drawing.Size(395, 13)
        Me.txtBarMsg2.TabIndex = 1
        Me.txtBarMsg2.Text = "Processing Data..."
        Me.txtBarMsg2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtBarMsg
        '
        Me.txtBarMsg.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtBarMsg.Location = New System.Drawing.Point(15, 6)
        Me.txtBarMsg.Name = "txtBarMsg"
        Me.txtBarMsg.Size = New System.Drawing.Size(395, 13)
        Me.txtBarMsg.TabIndex = 2
        Me.txtBarMsg.Text = "Processing Incomplete Transactions"
        Me.txtBarMsg.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'rdoRange
        '
        Me.rdoRange.AutoSize = True
        Me.rdoRange.Location = New System.Drawing.Point(353, 19)
        Me.rdoRange.Name = "rdoRange"
        Me.rdoRange.Size = New System.Drawing.Size(98, 17)
        Me.rdoRange.TabIndex = 21
        Me.rdoRange.Text = "Process Range"
        Me.rdoRange.UseVisualStyleBackColor = True
        '
        'pnlRange
        '
        Me.pnlRange.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlRange.Controls.Add(Me.dtpRange_EDate)
        Me.pnlRange.Controls.Add(Me.ComboBox1)
        Me.pnlRange.Controls.Add(Me.Label35)
        Me.pnlRange.Controls.Add(Me.dtpRange_SDate)
        Me.pnlRange.Controls.Add(Me.cboTA_PAD_Week)
        Me.pnlRange.Controls.Add(Me.Label37)
        Me.pnlRange.Enabled = False
        Me.pnlRange.Location = New System.Drawing.Point(353, 48)
        Me.pnlRange.Name = "pnlRange"
        Me.pnlRange.Size = New System.Drawing.Size(283, 58)
        Me.pnlRange.TabIndex = 20
        '
        'dtpRange_EDate
        '
        Me.dtpRange_EDate.CustomFormat = "dd/MM/yyyy"
        Me.dtpRange_EDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpRange_EDate.Location = New System.Drawing.Point(156, 25)
        Me.dtpRange_EDate.Name = "dtpRange_EDate"
        Me.dtpRange_EDate.Size = New System.Drawing.Size(100, 20)
        Me.dtpRange_EDate.TabIndex = 16
        Me.dtpRange_EDate.Value = New Date(2007, 11, 5, 0, 0, 0, 0)
        '
        'ComboBox1
        '
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Items.AddRange(New Object() {"1", "2", "3", "4"})
        Me.ComboBox1.Location = New System.Drawing.Point(156, 25)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(80, 21)
        Me.ComboBox1.TabIndex = 15
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(153, 8)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(52, 13)
        Me.Label35.TabIndex = 14
        Me.Label35.Text = "End Date"
        '
        'dtpRange_SDate
        '
        Me.dtpRange_SDate.Checked = False
        Me.dtpRange_SDate.CustomFormat = "dd/MM/yyyy"
        Me.dtpRange_SDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpRange_SDate.Location = New System.Drawing.Point(21, 25)
        Me.dtpRange_SDate.Name = "dtpRange_SDate"
        Me.dtpRange_SDate.Size = New System.Drawing.Size(100, 20)
        Me.dtpRange_SDate.TabIndex = 13
        Me.dtpRange_SDate.Value = New Date(2007, 11, 5, 0, 0, 0, 0)
        '
        'cboTA_PAD_Week
        '
        Me.cboTA_PAD_Week.FormattingEnabled = True
        Me.cboTA_PAD_Week.Items.AddRange(New Object() {"1", "2", "3", "4"})
        Me.cboTA_PAD_Week.Location = New System.Drawing.Point(21, 25)
        Me.cboTA_PAD_Week.Name = "cboTA_PAD_Week"
        Me.cboTA_PAD_Week.Size = New System.Drawing.Size(80, 21)
        Me.cboTA_PAD_Week.TabIndex = 12
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(18, 8)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(55, 13)
        Me.Label37.TabIndex = 11
        Me.Label37.Text = "Start Date"
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(395, 360)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(100, 25)
        Me.btnClose.TabIndex = 19
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'rdoMonthly
        '
        Me.rdoMonthly.AutoSize = True
        Me.rdoMonthly.Location = New System.Drawing.Point(355, 125)
        Me.rdoMonthly.Name = "rdoMonthly"
        Me.rdoMonthly.Size = New System.Drawing.Size(103, 17)
        Me.rdoMonthly.TabIndex = 14
        Me.rdoMonthly.Text = "Process Monthly"
        Me.rdoMonthly.UseVisualStyleBackColor = True
        '
        'btnProcess
        '
        Me.btnProcess.Location = New System.Drawing.Point(167, 360)
        Me.btnProcess.Name = "btnProcess"
        Me.btnProcess.Size = New System.Drawing.Size(100, 25)
        Me.btnProcess.TabIndex = 17
        Me.btnProcess.Text = "Process"
        Me.btnProcess.UseVisualStyleBackColor = True
        '
        'pnlMonthly
        '
        Me.pnlMonthly.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlMonthly.Controls.Add(Me.nudMonthly_Year)
        Me.pnlMonthly.Controls.Add(Me.Label17)
        Me.pnlMonthly.Controls.Add(Me.cboMonthly_Month)
        Me.pnlMonthly.Controls.Add(Me.Label16)
        Me.pnlMonthly.Enabled = False
        Me.pnlMonthly.Location = New System.Drawing.Point(353, 148)
        Me.pnlMonthly.Name = "pnlMonthly"
        Me.pnlMonthly.Size = New System.Drawing.Size(283, 128)
        Me.pnlMonthly.TabIndex = 15
        '
        'nudMonthly_Year
        '
        Me.nudMonthly_Year.Location = New System.Drawing.Point(27, 83)
        Me.nudMonthly_Year.Maximum = New Decimal(New Integer() {2099, 0, 0, 0})
        Me.nudMonthly_Year.Minimum = New Decimal(New Integer() {1980, 0, 0, 0})
        Me.nudMonthly_Year.Name = "nudMonthly_Year"
        Me.nudMonthly_Year.Size = New System.Drawing.Size(215, 20)
        Me.nudMonthly_Year.TabIndex = 9
        Me.nudMonthly_Year.Value = New Decimal(New Integer() {2007, 0, 0, 0})
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(26, 67)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(29, 13)
        Me.Label17.TabIndex = 8
        Me.Label17.Text = "Year"
        '
        'cboMonthly_Month
        '
        Me.cboMonthly_Month.FormattingEnabled = True
        Me.cboMonthly_Month.Items.AddRange(New Object() {"January", "February", "March", "April", "May", "June", "July", "August", "September", "October", "November", "December"})
        Me.cboMonthly_Month.Location = New System.Drawing.Point(29, 28)
        Me.cboMonthly_Month.Name = "cboMonthly_Month"
        Me.cboMonthly_Month.Size = New System.Drawing.Size(213, 21)
        Me.cboMonthly_Month.TabIndex = 7
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(26, 12)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(37, 13)
        Me.Label16.TabIndex = 6
        Me.Label16.Text = "Month"
        '
        'pnlDaily
        '
        Me.pnlDaily.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlDaily.Controls.Add(Me.txtDaily_Date)
        Me.pnlDaily.Controls.Add(Me.mtcDaily_Date)
        Me.pnlDaily.Controls.Add(Me.Label15)
        Me.pnlDaily.Location = New System.Drawing.Point(12, 48)
        Me.pnlDaily.Name = "pnlDaily"
        Me.pnlDaily.Size = New System.Drawing.Size(307, 228)
        Me.pnlDaily.TabIndex = 16
        '
        'txtDaily_Date
        '
        Me.txtDaily_Date.Location = New System.Drawing.Point(90, 16)
        Me.txtDaily_Date.Name = "txtDaily_Date"
        Me.txtDaily_Date.ReadOnly = True
        Me.txtDaily_Date.Size = New System.Drawing.Size(121, 20)
        Me.txtDaily_Date.TabIndex = 3
        '
        'mtcDaily_Date
        '
        Me.mtcDaily_Date.Location = New System.Drawing.Point(16, 55)
        Me.mtcDaily_Date.Name = "mtcDaily_Date"
        Me.mtcDaily_Date.TabIndex = 4
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(13, 20)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(71, 13)
        Me.Label15.TabIndex = 2
        Me.Label15.Text = "Process Date"
        '
        'rdoDaily
        '
        Me.rdoDaily.AutoSize = True
        Me.rdoDaily.Location = New System.Drawing.Point(12, 19)
        Me.rdoDaily.Name = "rdoDaily"
        Me.rdoDaily.Size = New System.Drawing.Size(89, 17)
        Me.rdoDaily.TabIndex = 13
        Me.rdoDaily.Text = "Process Daily"
        Me.rdoDaily.UseVisualStyleBackColor = True
        '
        'rdoProcessTransactions
        '
        Me.rdoProcessTransactions.AutoSize = True
        Me.rdoProcessTransactions.Location = New System.Drawing.Point(12, 17)
        Me.rdoProcessTransactions.Name = "rdoProcessTransactions"
        Me.rdoProcessTransactions.Size = New System.Drawing.Size(207, 17)
        Me.rdoProcessTransactions.TabIndex = 22
        Me.rdoProcessTransactions.TabStop = True
        Me.rdoProcessTransactions.Text = "Process New Incomplete Transactions"
        Me.rdoProcessTransactions.UseVisualStyleBackColor = True
        '
        'rdoPurgeRecords
        '
        Me.rdoPurgeRecords.AutoSize = True
        Me.rdoPurgeRecords.Location = New System.Drawing.Point(353, 17)
        Me.rdoPurgeRecords.Name = "rdoPurgeRecords"
        Me.rdoPurgeRecords.Size = New System.Drawing.Size(170, 17)
        Me.rdoPurgeRecords.TabIndex = 22
        Me.rdoPurgeRecords.TabStop = True
        Me.rdoPurgeRecords.Text = "Purge Old Incomplete Records"
        Me.rdoPurgeRecords.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rdoProcessTransactions)
        Me.GroupBox1.Controls.Add(Me.rdoPurgeRecords)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(650, 43)
        Me.GroupBox1.TabIndex = 23
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Mode Selection"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.pnlPBar)
        Me.GroupBox2.Controls.Add(Me.rdoDaily)
        Me.GroupBox2.Controls.Add(Me.pnlDaily)
        Me.GroupBox2.Controls.Add(Me.pnlMonthly)
        Me.GroupBox2.Controls.Add(Me.rdoRange)
        Me.GroupBox2.Controls.Add(Me.rdoMonthly)
        Me.GroupBox2.Controls.Add(Me.pnlRange)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 61)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(650, 291)
        Me.GroupBox2.TabIndex = 24
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Date Selection"
        '
        'frmProcessIncompleteRecords
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(676, 395)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnProcess)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmProcessIncompleteRecords"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Process Incomplete Data"
        Me.pnlPBar.ResumeLayout(False)
        Me.pnlPBar.PerformLayout()
        Me.pnlRange.ResumeLayout(False)
        Me.pnlRange.PerformLayout()
        Me.pnlMonthly.ResumeLayout(False)
        Me.pnlMonthly.PerformLayout()
        CType(Me.nudMonthly_Year, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlDaily.ResumeLayout(False)
        Me.pnlDaily.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlPBar As System.Windows.Forms.Panel
    Friend WithEvents pgbProcess As System.Windows.Forms.ProgressBar
    Friend WithEvents txtBarMsg2 As System.Windows.Forms.TextBox
    Friend WithEvents txtBarMsg As System.Windows.Forms.TextBox
    Friend WithEvents rdoRange As System.Windows.Forms.RadioButton
    Friend WithEvents pnlRange As System.Windows.Forms.Panel
    Friend WithEvents dtpRange_EDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents dtpRange_SDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents cboTA_PAD_Week As System.Windows.Forms.ComboBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents rdoMonthly As System.Windows.Forms.RadioButton
    Friend WithEvents btnProcess As System.Windows.Forms.Button
    Friend WithEvents pnlMonthly As System.Windows.Forms.Panel
    Friend WithEvents nudMonthly_Year As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents cboMonthly_Month As System.Windows.Forms.ComboBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents pnlDaily As System.Windows.Forms.Panel
    Friend WithEvents txtDaily_Date As System.Windows.Forms.TextBox
    Friend WithEvents mtcDaily_Date As System.Windows.Forms.MonthCalendar
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents rdoDaily As System.Windows.Forms.RadioButton
    Friend WithEvents rdoProcessTransactions As System.Windows.Forms.RadioButton
    Friend WithEvents rdoPurgeRecords As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
End Class
