<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Startup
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Startup))
        Me.scBackup = New System.Windows.Forms.SplitContainer
        Me.tabRunMode = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.btnBackup = New System.Windows.Forms.Button
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.lblBackupPath = New System.Windows.Forms.Label
        Me.chkEnableBackup = New System.Windows.Forms.CheckBox
        Me.pnlSchedule = New System.Windows.Forms.Panel
        Me.Label21 = New System.Windows.Forms.Label
        Me.dtpTime_Backup = New System.Windows.Forms.DateTimePicker
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblFreqType = New System.Windows.Forms.Label
        Me.nudRunAfter_Backup = New System.Windows.Forms.NumericUpDown
        Me.Label12 = New System.Windows.Forms.Label
        Me.lblNextBackup = New System.Windows.Forms.Label
        Me.lblLastBackup = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.lblMonth = New System.Windows.Forms.Label
        Me.cboFreq_Backup = New System.Windows.Forms.ComboBox
        Me.lblFrequency = New System.Windows.Forms.Label
        Me.BtnOpenFol = New System.Windows.Forms.Button
        Me.txtBackupPath = New System.Windows.Forms.TextBox
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.chkPurge = New System.Windows.Forms.CheckBox
        Me.pnlPurge = New System.Windows.Forms.Panel
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.lblNextPurge = New System.Windows.Forms.Label
        Me.lblLastPurge = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.dtpTime_Purge = New System.Windows.Forms.DateTimePicker
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.nudPurgeAfter = New System.Windows.Forms.NumericUpDown
        Me.Label4 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.nudPMonth = New System.Windows.Forms.NumericUpDown
        Me.Label14 = New System.Windows.Forms.Label
        Me.btnPurge = New System.Windows.Forms.Button
        Me.nudPYear = New System.Windows.Forms.NumericUpDown
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.GrpBox_SvrStatus = New System.Windows.Forms.GroupBox
        Me.pnl_AutoCheckSvrTime = New System.Windows.Forms.Panel
        Me.Label9 = New System.Windows.Forms.Label
        Me.nudCheckServerInterval = New System.Windows.Forms.NumericUpDown
        Me.Label11 = New System.Windows.Forms.Label
        Me.pnl_AutoRestartPC = New System.Windows.Forms.Panel
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.dtpTime_Restart = New System.Windows.Forms.DateTimePicker
        Me.Label6 = New System.Windows.Forms.Label
        Me.cboDay_Restart = New System.Windows.Forms.ComboBox
        Me.chkAutoRestartComputer = New System.Windows.Forms.CheckBox
        Me.ChkIsServerRunning = New System.Windows.Forms.CheckBox
        Me.chkStartup = New System.Windows.Forms.CheckBox
        Me.btnCanc = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.TmrBackup = New System.Windows.Forms.Timer(Me.components)
        Me.NotifyBackup = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.cmsAutoBackup = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsmiShow = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiBackupConfig = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiClose = New System.Windows.Forms.ToolStripMenuItem
        Me.TmrPurge = New System.Windows.Forms.Timer(Me.components)
        Me.TmrIsServerRunning = New System.Windows.Forms.Timer(Me.components)
        Me.tmrAutoRestart = New System.Windows.Forms.Timer(Me.components)
        Me.dlgFolderLocation = New System.Windows.Forms.OpenFileDialog
        Me.fbdFolderLocation = New System.Windows.Forms.FolderBrowserDialog
        CType(Me.scBackup, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.scBackup.Panel1.SuspendLayout()
        Me.scBackup.Panel2.SuspendLayout()
        Me.scBackup.SuspendLayout()
        Me.tabRunMode.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.pnlSchedule.SuspendLayout()
        CType(Me.nudRunAfter_Backup, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.pnlPurge.SuspendLayout()
        CType(Me.nudPurgeAfter, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.nudPMonth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPYear, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.GrpBox_SvrStatus.SuspendLayout()
        Me.pnl_AutoCheckSvrTime.SuspendLayout()
        CType(Me.nudCheckServerInterval, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnl_AutoRestartPC.SuspendLayout()
        Me.cmsAutoBackup.SuspendLayout()
        Me.SuspendLayout()
        '
        'scBackup
        '
        Me.scBackup.Dock = System.Windows.Forms.DockStyle.Fill
        Me.scBackup.IsSplitterFixed = True
        Me.scBackup.Location = New System.Drawing.Point(0, 0)
        Me.scBackup.Name = "scBackup"
        Me.scBackup.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'scBackup.Panel1
        '
        Me.scBackup.Panel1.Controls.Add(Me.tabRunMode)
        '
        'scBackup.Panel2
        '
        Me.scBackup.Panel2.Controls.Add(Me.btnCanc)
        Me.scBackup.Panel2.Controls.Add(Me.btnOK)
        Me.scBackup.Size = New System.Drawing.Size(393, 310)
        Me.scBackup.SplitterDistance = 281
        Me.scBackup.TabIndex = 0
        '
        'tabRunMode
        '
        Me.tabRunMode.Controls.Add(Me.TabPage1)
        Me.tabRunMode.Controls.Add(Me.TabPage3)
        Me.tabRunMode.Controls.Add(Me.TabPage2)
        Me.tabRunMode.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabRunMode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.tabRunMode.Location = New System.Drawing.Point(0, 0)
        Me.tabRunMode.Name = "tabRunMode"
        Me.tabRunMode.SelectedIndex = 0
        Me.tabRunMode.Size = New System.Drawing.Size(393, 281)
        Me.tabRunMode.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.GroupBox4)
        Me.TabPage1.Controls.Add(Me.GroupBox3)
        Me.TabPage1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(385, 255)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "MAIS Auto Backup"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label18)
        Me.GroupBox4.Controls.Add(Me.btnBackup)
        Me.GroupBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.GroupBox4.Location = New System.Drawing.Point(8, 204)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(369, 45)
        Me.GroupBox4.TabIndex = 34
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Manual Backup"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label18.Location = New System.Drawing.Point(16, 19)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(138, 13)
        Me.Label18.TabIndex = 28
        Me.Label18.Text = "Backup Database Manually"
        '
        'btnBackup
        '
        Me.btnBackup.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBackup.Location = New System.Drawing.Point(275, 14)
        Me.btnBackup.Name = "btnBackup"
        Me.btnBackup.Size = New System.Drawing.Size(75, 23)
        Me.btnBackup.TabIndex = 27
        Me.btnBackup.Text = "Backup "
        Me.ToolTip.SetToolTip(Me.btnBackup, "Manually backup MAIS database")
        Me.btnBackup.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.lblBackupPath)
        Me.GroupBox3.Controls.Add(Me.chkEnableBackup)
        Me.GroupBox3.Controls.Add(Me.pnlSchedule)
        Me.GroupBox3.Controls.Add(Me.BtnOpenFol)
        Me.GroupBox3.Controls.Add(Me.txtBackupPath)
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(8, 6)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(369, 192)
        Me.GroupBox3.TabIndex = 33
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Automated Backup"
        '
        'lblBackupPath
        '
        Me.lblBackupPath.AutoSize = True
        Me.lblBackupPath.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblBackupPath.Location = New System.Drawing.Point(16, 16)
        Me.lblBackupPath.Name = "lblBackupPath"
        Me.lblBackupPath.Size = New System.Drawing.Size(75, 13)
        Me.lblBackupPath.TabIndex = 28
        Me.lblBackupPath.Text = "Backup Path: "
        '
        'chkEnableBackup
        '
        Me.chkEnableBackup.AutoSize = True
        Me.chkEnableBackup.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.chkEnableBackup.Location = New System.Drawing.Point(19, 58)
        Me.chkEnableBackup.Name = "chkEnableBackup"
        Me.chkEnableBackup.Size = New System.Drawing.Size(200, 17)
        Me.chkEnableBackup.TabIndex = 32
        Me.chkEnableBackup.Text = "Enable Auto Backup MAIS database"
        Me.chkEnableBackup.UseVisualStyleBackColor = True
        '
        'pnlSchedule
        '
        Me.pnlSchedule.Controls.Add(Me.Label21)
        Me.pnlSchedule.Controls.Add(Me.dtpTime_Backup)
        Me.pnlSchedule.Controls.Add(Me.Label1)
        Me.pnlSchedule.Controls.Add(Me.lblFreqType)
        Me.pnlSchedule.Controls.Add(Me.nudRunAfter_Backup)
        Me.pnlSchedule.Controls.Add(Me.Label12)
        Me.pnlSchedule.Controls.Add(Me.lblNextBackup)
        Me.pnlSchedule.Controls.Add(Me.lblLastBackup)
        Me.pnlSchedule.Controls.Add(Me.Label10)
        Me.pnlSchedule.Controls.Add(Me.lblMonth)
        Me.pnlSchedule.Controls.Add(Me.cboFreq_Backup)
        Me.pnlSchedule.Controls.Add(Me.lblFrequency)
        Me.pnlSchedule.Enabled = False
        Me.pnlSchedule.Location = New System.Drawing.Point(5, 76)
        Me.pnlSchedule.Name = "pnlSchedule"
        Me.pnlSchedule.Size = New System.Drawing.Size(334, 110)
        Me.pnlSchedule.TabIndex = 31
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(250, 56)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(81, 13)
        Me.Label21.TabIndex = 11
        Me.Label21.Text = "(24 hour format)"
        '
        'dtpTime_Backup
        '
        Me.dtpTime_Backup.CustomFormat = "HH:mm"
        Me.dtpTime_Backup.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.dtpTime_Backup.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpTime_Backup.Location = New System.Drawing.Point(257, 33)
        Me.dtpTime_Backup.Name = "dtpTime_Backup"
        Me.dtpTime_Backup.ShowUpDown = True
        Me.dtpTime_Backup.Size = New System.Drawing.Size(60, 20)
        Me.dtpTime_Backup.TabIndex = 10
        Me.dtpTime_Backup.Value = New Date(2009, 10, 27, 15, 0, 0, 0)
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.Location = New System.Drawing.Point(215, 37)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(36, 13)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Time :"
        '
        'lblFreqType
        '
        Me.lblFreqType.AutoSize = True
        Me.lblFreqType.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblFreqType.Location = New System.Drawing.Point(163, 37)
        Me.lblFreqType.Name = "lblFreqType"
        Me.lblFreqType.Size = New System.Drawing.Size(37, 13)
        Me.lblFreqType.TabIndex = 8
        Me.lblFreqType.Text = "Month"
        '
        'nudRunAfter_Backup
        '
        Me.nudRunAfter_Backup.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.nudRunAfter_Backup.Location = New System.Drawing.Point(97, 35)
        Me.nudRunAfter_Backup.Maximum = New Decimal(New Integer() {120, 0, 0, 0})
        Me.nudRunAfter_Backup.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudRunAfter_Backup.Name = "nudRunAfter_Backup"
        Me.nudRunAfter_Backup.Size = New System.Drawing.Size(60, 20)
        Me.nudRunAfter_Backup.TabIndex = 7
        Me.nudRunAfter_Backup.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label12.Location = New System.Drawing.Point(11, 96)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(75, 13)
        Me.Label12.TabIndex = 6
        Me.Label12.Text = "Next Backup :"
        '
        'lblNextBackup
        '
        Me.lblNextBackup.AutoSize = True
        Me.lblNextBackup.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblNextBackup.Location = New System.Drawing.Point(94, 96)
        Me.lblNextBackup.Name = "lblNextBackup"
        Me.lblNextBackup.Size = New System.Drawing.Size(61, 13)
        Me.lblNextBackup.TabIndex = 6
        Me.lblNextBackup.Text = "01-11-2010"
        '
        'lblLastBackup
        '
        Me.lblLastBackup.AutoSize = True
        Me.lblLastBackup.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblLastBackup.Location = New System.Drawing.Point(94, 69)
        Me.lblLastBackup.Name = "lblLastBackup"
        Me.lblLastBackup.Size = New System.Drawing.Size(61, 13)
        Me.lblLastBackup.TabIndex = 6
        Me.lblLastBackup.Text = "01-10-2010"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label10.Location = New System.Drawing.Point(11, 69)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(73, 13)
        Me.Label10.TabIndex = 6
        Me.Label10.Text = "Last Backup :"
        '
        'lblMonth
        '
        Me.lblMonth.AutoSize = True
        Me.lblMonth.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblMonth.Location = New System.Drawing.Point(11, 37)
        Me.lblMonth.Name = "lblMonth"
        Me.lblMonth.Size = New System.Drawing.Size(80, 13)
        Me.lblMonth.TabIndex = 6
        Me.lblMonth.Text = "Backup Every :"
        '
        'cboFreq_Backup
        '
        Me.cboFreq_Backup.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFreq_Backup.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.cboFreq_Backup.FormattingEnabled = True
        Me.cboFreq_Backup.Items.AddRange(New Object() {"Month", "Year"})
        Me.cboFreq_Backup.Location = New System.Drawing.Point(97, 4)
        Me.cboFreq_Backup.Name = "cboFreq_Backup"
        Me.cboFreq_Backup.Size = New System.Drawing.Size(220, 21)
        Me.cboFreq_Backup.TabIndex = 5
        '
        'lblFrequency
        '
        Me.lblFrequency.AutoSize = True
        Me.lblFrequency.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblFrequency.Location = New System.Drawing.Point(11, 7)
        Me.lblFrequency.Name = "lblFrequency"
        Me.lblFrequency.Size = New System.Drawing.Size(63, 13)
        Me.lblFrequency.TabIndex = 0
        Me.lblFrequency.Text = "Frequency :"
        '
        'BtnOpenFol
        '
        Me.BtnOpenFol.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnOpenFol.Image = CType(resources.GetObject("BtnOpenFol.Image"), System.Drawing.Image)
        Me.BtnOpenFol.Location = New System.Drawing.Point(309, 30)
        Me.BtnOpenFol.Name = "BtnOpenFol"
        Me.BtnOpenFol.Size = New System.Drawing.Size(30, 19)
        Me.BtnOpenFol.TabIndex = 30
        Me.BtnOpenFol.UseVisualStyleBackColor = True
        '
        'txtBackupPath
        '
        Me.txtBackupPath.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txtBackupPath.Location = New System.Drawing.Point(19, 30)
        Me.txtBackupPath.Name = "txtBackupPath"
        Me.txtBackupPath.ReadOnly = True
        Me.txtBackupPath.Size = New System.Drawing.Size(293, 20)
        Me.txtBackupPath.TabIndex = 29
        Me.txtBackupPath.Text = "C:\MAIS Database Backup\"
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.GroupBox2)
        Me.TabPage3.Controls.Add(Me.GroupBox1)
        Me.TabPage3.Controls.Add(Me.Label17)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(385, 255)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "MAIS Auto Purge"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.chkPurge)
        Me.GroupBox2.Controls.Add(Me.pnlPurge)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 6)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(369, 151)
        Me.GroupBox2.TabIndex = 31
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Automated Purge"
        '
        'chkPurge
        '
        Me.chkPurge.AutoSize = True
        Me.chkPurge.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPurge.Location = New System.Drawing.Point(19, 19)
        Me.chkPurge.Name = "chkPurge"
        Me.chkPurge.Size = New System.Drawing.Size(174, 17)
        Me.chkPurge.TabIndex = 23
        Me.chkPurge.Text = "Enable Auto Purge Transaction"
        Me.chkPurge.UseVisualStyleBackColor = True
        '
        'pnlPurge
        '
        Me.pnlPurge.Controls.Add(Me.Label20)
        Me.pnlPurge.Controls.Add(Me.Label13)
        Me.pnlPurge.Controls.Add(Me.lblNextPurge)
        Me.pnlPurge.Controls.Add(Me.lblLastPurge)
        Me.pnlPurge.Controls.Add(Me.Label16)
        Me.pnlPurge.Controls.Add(Me.dtpTime_Purge)
        Me.pnlPurge.Controls.Add(Me.Label2)
        Me.pnlPurge.Controls.Add(Me.Label3)
        Me.pnlPurge.Controls.Add(Me.nudPurgeAfter)
        Me.pnlPurge.Controls.Add(Me.Label4)
        Me.pnlPurge.Enabled = False
        Me.pnlPurge.Location = New System.Drawing.Point(5, 42)
        Me.pnlPurge.Name = "pnlPurge"
        Me.pnlPurge.Size = New System.Drawing.Size(334, 95)
        Me.pnlPurge.TabIndex = 24
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(250, 29)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(81, 13)
        Me.Label20.TabIndex = 22
        Me.Label20.Text = "(24 hour format)"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label13.Location = New System.Drawing.Point(11, 73)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(66, 13)
        Me.Label13.TabIndex = 20
        Me.Label13.Text = "Next Purge :"
        '
        'lblNextPurge
        '
        Me.lblNextPurge.AutoSize = True
        Me.lblNextPurge.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblNextPurge.Location = New System.Drawing.Point(94, 73)
        Me.lblNextPurge.Name = "lblNextPurge"
        Me.lblNextPurge.Size = New System.Drawing.Size(61, 13)
        Me.lblNextPurge.TabIndex = 21
        Me.lblNextPurge.Text = "01-11-2010"
        '
        'lblLastPurge
        '
        Me.lblLastPurge.AutoSize = True
        Me.lblLastPurge.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblLastPurge.Location = New System.Drawing.Point(94, 46)
        Me.lblLastPurge.Name = "lblLastPurge"
        Me.lblLastPurge.Size = New System.Drawing.Size(61, 13)
        Me.lblLastPurge.TabIndex = 18
        Me.lblLastPurge.Text = "01-10-2010"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label16.Location = New System.Drawing.Point(11, 46)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(64, 13)
        Me.Label16.TabIndex = 19
        Me.Label16.Text = "Last Purge :"
        '
        'dtpTime_Purge
        '
        Me.dtpTime_Purge.CustomFormat = "HH:mm"
        Me.dtpTime_Purge.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.dtpTime_Purge.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpTime_Purge.Location = New System.Drawing.Point(257, 6)
        Me.dtpTime_Purge.Name = "dtpTime_Purge"
        Me.dtpTime_Purge.ShowUpDown = True
        Me.dtpTime_Purge.Size = New System.Drawing.Size(60, 20)
        Me.dtpTime_Purge.TabIndex = 17
        Me.dtpTime_Purge.Value = New Date(2009, 10, 27, 15, 0, 0, 0)
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label2.Location = New System.Drawing.Point(215, 10)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(36, 13)
        Me.Label2.TabIndex = 16
        Me.Label2.Text = "Time :"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label3.Location = New System.Drawing.Point(163, 10)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(37, 13)
        Me.Label3.TabIndex = 15
        Me.Label3.Text = "Month"
        '
        'nudPurgeAfter
        '
        Me.nudPurgeAfter.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.nudPurgeAfter.Location = New System.Drawing.Point(97, 8)
        Me.nudPurgeAfter.Maximum = New Decimal(New Integer() {120, 0, 0, 0})
        Me.nudPurgeAfter.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudPurgeAfter.Name = "nudPurgeAfter"
        Me.nudPurgeAfter.Size = New System.Drawing.Size(60, 20)
        Me.nudPurgeAfter.TabIndex = 14
        Me.nudPurgeAfter.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label4.Location = New System.Drawing.Point(11, 10)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(71, 13)
        Me.Label4.TabIndex = 13
        Me.Label4.Text = "Purge Every :"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.nudPMonth)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.btnPurge)
        Me.GroupBox1.Controls.Add(Me.nudPYear)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 163)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(369, 58)
        Me.GroupBox1.TabIndex = 30
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Manual Purge"
        '
        'nudPMonth
        '
        Me.nudPMonth.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.nudPMonth.Location = New System.Drawing.Point(117, 22)
        Me.nudPMonth.Maximum = New Decimal(New Integer() {12, 0, 0, 0})
        Me.nudPMonth.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudPMonth.Name = "nudPMonth"
        Me.nudPMonth.Size = New System.Drawing.Size(42, 20)
        Me.nudPMonth.TabIndex = 30
        Me.nudPMonth.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudPMonth.Value = New Decimal(New Integer() {12, 0, 0, 0})
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label14.Location = New System.Drawing.Point(16, 24)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(101, 13)
        Me.Label14.TabIndex = 29
        Me.Label14.Text = "Purge before Month"
        '
        'btnPurge
        '
        Me.btnPurge.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPurge.Location = New System.Drawing.Point(272, 19)
        Me.btnPurge.Name = "btnPurge"
        Me.btnPurge.Size = New System.Drawing.Size(75, 23)
        Me.btnPurge.TabIndex = 28
        Me.btnPurge.Text = "Purge "
        Me.ToolTip.SetToolTip(Me.btnPurge, "Manually purge MAIS database")
        Me.btnPurge.UseVisualStyleBackColor = True
        '
        'nudPYear
        '
        Me.nudPYear.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.nudPYear.Location = New System.Drawing.Point(200, 22)
        Me.nudPYear.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.nudPYear.Minimum = New Decimal(New Integer() {2005, 0, 0, 0})
        Me.nudPYear.Name = "nudPYear"
        Me.nudPYear.Size = New System.Drawing.Size(58, 20)
        Me.nudPYear.TabIndex = 14
        Me.nudPYear.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudPYear.Value = New Decimal(New Integer() {2005, 0, 0, 0})
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label15.Location = New System.Drawing.Point(165, 24)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(29, 13)
        Me.Label15.TabIndex = 15
        Me.Label15.Text = "Year"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(27, 229)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(284, 13)
        Me.Label17.TabIndex = 29
        Me.Label17.Text = "Note : Database is backed up before it is purged"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.GrpBox_SvrStatus)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(385, 255)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "MAIS Server Startup"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'GrpBox_SvrStatus
        '
        Me.GrpBox_SvrStatus.Controls.Add(Me.pnl_AutoCheckSvrTime)
        Me.GrpBox_SvrStatus.Controls.Add(Me.pnl_AutoRestartPC)
        Me.GrpBox_SvrStatus.Controls.Add(Me.chkAutoRestartComputer)
        Me.GrpBox_SvrStatus.Controls.Add(Me.ChkIsServerRunning)
        Me.GrpBox_SvrStatus.Controls.Add(Me.chkStartup)
        Me.GrpBox_SvrStatus.Location = New System.Drawing.Point(8, 6)
        Me.GrpBox_SvrStatus.Name = "GrpBox_SvrStatus"
        Me.GrpBox_SvrStatus.Size = New System.Drawing.Size(369, 246)
        Me.GrpBox_SvrStatus.TabIndex = 0
        Me.GrpBox_SvrStatus.TabStop = False
        Me.GrpBox_SvrStatus.Text = "Options"
        '
        'pnl_AutoCheckSvrTime
        '
        Me.pnl_AutoCheckSvrTime.Controls.Add(Me.Label9)
        Me.pnl_AutoCheckSvrTime.Controls.Add(Me.nudCheckServerInterval)
        Me.pnl_AutoCheckSvrTime.Controls.Add(Me.Label11)
        Me.pnl_AutoCheckSvrTime.Location = New System.Drawing.Point(31, 70)
        Me.pnl_AutoCheckSvrTime.Name = "pnl_AutoCheckSvrTime"
        Me.pnl_AutoCheckSvrTime.Size = New System.Drawing.Size(331, 30)
        Me.pnl_AutoCheckSvrTime.TabIndex = 31
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(164, 7)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(43, 13)
        Me.Label9.TabIndex = 11
        Me.Label9.Text = "minutes"
        '
        'nudCheckServerInterval
        '
        Me.nudCheckServerInterval.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudCheckServerInterval.Location = New System.Drawing.Point(64, 5)
        Me.nudCheckServerInterval.Maximum = New Decimal(New Integer() {720, 0, 0, 0})
        Me.nudCheckServerInterval.Minimum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudCheckServerInterval.Name = "nudCheckServerInterval"
        Me.nudCheckServerInterval.Size = New System.Drawing.Size(94, 20)
        Me.nudCheckServerInterval.TabIndex = 10
        Me.nudCheckServerInterval.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudCheckServerInterval.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(15, 7)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(37, 13)
        Me.Label11.TabIndex = 7
        Me.Label11.Text = "Every "
        '
        'pnl_AutoRestartPC
        '
        Me.pnl_AutoRestartPC.Controls.Add(Me.Label19)
        Me.pnl_AutoRestartPC.Controls.Add(Me.Label8)
        Me.pnl_AutoRestartPC.Controls.Add(Me.Label7)
        Me.pnl_AutoRestartPC.Controls.Add(Me.Label5)
        Me.pnl_AutoRestartPC.Controls.Add(Me.dtpTime_Restart)
        Me.pnl_AutoRestartPC.Controls.Add(Me.Label6)
        Me.pnl_AutoRestartPC.Controls.Add(Me.cboDay_Restart)
        Me.pnl_AutoRestartPC.Location = New System.Drawing.Point(31, 134)
        Me.pnl_AutoRestartPC.Name = "pnl_AutoRestartPC"
        Me.pnl_AutoRestartPC.Size = New System.Drawing.Size(331, 94)
        Me.pnl_AutoRestartPC.TabIndex = 1
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(164, 39)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(81, 13)
        Me.Label19.TabIndex = 10
        Me.Label19.Text = "(24 hour format)"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(9, 67)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(305, 13)
        Me.Label8.TabIndex = 9
        Me.Label8.Text = "Note : Timer cannot between 12:00AM and 03:00AM"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(164, 11)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(26, 13)
        Me.Label7.TabIndex = 8
        Me.Label7.Text = "Day"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(9, 39)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(30, 13)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "Time"
        '
        'dtpTime_Restart
        '
        Me.dtpTime_Restart.CustomFormat = "HH:mm"
        Me.dtpTime_Restart.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpTime_Restart.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpTime_Restart.Location = New System.Drawing.Point(64, 35)
        Me.dtpTime_Restart.Name = "dtpTime_Restart"
        Me.dtpTime_Restart.ShowUpDown = True
        Me.dtpTime_Restart.Size = New System.Drawing.Size(94, 20)
        Me.dtpTime_Restart.TabIndex = 6
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(9, 11)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(34, 13)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "Every"
        '
        'cboDay_Restart
        '
        Me.cboDay_Restart.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDay_Restart.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboDay_Restart.FormattingEnabled = True
        Me.cboDay_Restart.Items.AddRange(New Object() {"Monday", "Tuesday", "Wednesday", "Thursday", "Friday", "Saturday", "Sunday"})
        Me.cboDay_Restart.Location = New System.Drawing.Point(64, 8)
        Me.cboDay_Restart.Name = "cboDay_Restart"
        Me.cboDay_Restart.Size = New System.Drawing.Size(94, 21)
        Me.cboDay_Restart.TabIndex = 4
        '
        'chkAutoRestartComputer
        '
        Me.chkAutoRestartComputer.AutoSize = True
        Me.chkAutoRestartComputer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAutoRestartComputer.Location = New System.Drawing.Point(19, 111)
        Me.chkAutoRestartComputer.Name = "chkAutoRestartComputer"
        Me.chkAutoRestartComputer.Size = New System.Drawing.Size(203, 17)
        Me.chkAutoRestartComputer.TabIndex = 30
        Me.chkAutoRestartComputer.Text = "Automatically restart current computer"
        Me.chkAutoRestartComputer.UseVisualStyleBackColor = True
        '
        'ChkIsServerRunning
        '
        Me.ChkIsServerRunning.AutoSize = True
        Me.ChkIsServerRunning.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ChkIsServerRunning.Location = New System.Drawing.Point(19, 47)
        Me.ChkIsServerRunning.Name = "ChkIsServerRunning"
        Me.ChkIsServerRunning.Size = New System.Drawing.Size(291, 17)
        Me.ChkIsServerRunning.TabIndex = 29
        Me.ChkIsServerRunning.Text = "Automatically check whether the MAIS Server is running"
        Me.ChkIsServerRunning.UseVisualStyleBackColor = True
        '
        'chkStartup
        '
        Me.chkStartup.AutoSize = True
        Me.chkStartup.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.chkStartup.Location = New System.Drawing.Point(19, 19)
        Me.chkStartup.Name = "chkStartup"
        Me.chkStartup.Size = New System.Drawing.Size(313, 17)
        Me.chkStartup.TabIndex = 28
        Me.chkStartup.Text = "Automatically run the MAIS Startup when I log on to windows"
        Me.chkStartup.UseVisualStyleBackColor = True
        '
        'btnCanc
        '
        Me.btnCanc.Location = New System.Drawing.Point(306, 0)
        Me.btnCanc.Name = "btnCanc"
        Me.btnCanc.Size = New System.Drawing.Size(75, 23)
        Me.btnCanc.TabIndex = 5
        Me.btnCanc.Text = "&Cancel"
        Me.btnCanc.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(225, 0)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 4
        Me.btnOK.Text = "O&K"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'ToolTip
        '
        Me.ToolTip.AutoPopDelay = 5000
        Me.ToolTip.InitialDelay = 500
        Me.ToolTip.ReshowDelay = 100
        Me.ToolTip.ShowAlways = True
        '
        'TmrBackup
        '
        Me.TmrBackup.Interval = 1000
        '
        'NotifyBackup
        '
        Me.NotifyBackup.BalloonTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.NotifyBackup.BalloonTipText = "MAIS Startup Manager"
        Me.NotifyBackup.BalloonTipTitle = "MAIS Startup Manager"
        Me.NotifyBackup.Icon = CType(resources.GetObject("NotifyBackup.Icon"), System.Drawing.Icon)
        Me.NotifyBackup.Text = "MAIS Startup Manager"
        '
        'cmsAutoBackup
        '
        Me.cmsAutoBackup.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiShow, Me.tsmiBackupConfig, Me.tsmiClose})
        Me.cmsAutoBackup.Name = "cmsAutoBackup"
        Me.cmsAutoBackup.Size = New System.Drawing.Size(236, 70)
        '
        'tsmiShow
        '
        Me.tsmiShow.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsmiShow.Name = "tsmiShow"
        Me.tsmiShow.Size = New System.Drawing.Size(235, 22)
        Me.tsmiShow.Text = "Show MAIS Startup Manager"
        '
        'tsmiBackupConfig
        '
        Me.tsmiBackupConfig.Name = "tsmiBackupConfig"
        Me.tsmiBackupConfig.Size = New System.Drawing.Size(235, 22)
        Me.tsmiBackupConfig.Text = "Auto Backup Configuration"
        Me.tsmiBackupConfig.TextDirection = System.Windows.Forms.ToolStripTextDirection.Horizontal
        Me.tsmiBackupConfig.Visible = False
        '
        'tsmiClose
        '
        Me.tsmiClose.Name = "tsmiClose"
        Me.tsmiClose.Size = New System.Drawing.Size(235, 22)
        Me.tsmiClose.Text = "Close"
        '
        'TmrPurge
        '
        Me.TmrPurge.Interval = 1000
        '
        'TmrIsServerRunning
        '
        Me.TmrIsServerRunning.Interval = 3600000
        '
        'tmrAutoRestart
        '
        Me.tmrAutoRestart.Interval = 10000
        Me.tmrAutoRestart.Tag = ""
        '
        'dlgFolderLocation
        '
        Me.dlgFolderLocation.FileName = "ofdFolderLocation"
        '
        'fbdFolderLocation
        '
        Me.fbdFolderLocation.RootFolder = System.Environment.SpecialFolder.MyComputer
        Me.fbdFolderLocation.SelectedPath = "C:\Program Files"
        '
        'Startup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(393, 310)
        Me.ControlBox = False
        Me.Controls.Add(Me.scBackup)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Startup"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "MAIS Startup Manager"
        Me.scBackup.Panel1.ResumeLayout(False)
        Me.scBackup.Panel2.ResumeLayout(False)
        CType(Me.scBackup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.scBackup.ResumeLayout(False)
        Me.tabRunMode.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.pnlSchedule.ResumeLayout(False)
        Me.pnlSchedule.PerformLayout()
        CType(Me.nudRunAfter_Backup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.pnlPurge.ResumeLayout(False)
        Me.pnlPurge.PerformLayout()
        CType(Me.nudPurgeAfter, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.nudPMonth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPYear, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.GrpBox_SvrStatus.ResumeLayout(False)
        Me.GrpBox_SvrStatus.PerformLayout()
        Me.pnl_AutoCheckSvrTime.ResumeLayout(False)
        Me.pnl_AutoCheckSvrTime.PerformLayout()
        CType(Me.nudCheckServerInterval, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnl_AutoRestartPC.ResumeLayout(False)
        Me.pnl_AutoRestartPC.PerformLayout()
        Me.cmsAutoBackup.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents scBackup As System.Windows.Forms.SplitContainer
    Friend WithEvents tabRunMode As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents btnCanc As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents TmrBackup As System.Windows.Forms.Timer
    Friend WithEvents NotifyBackup As System.Windows.Forms.NotifyIcon
    Friend WithEvents cmsAutoBackup As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tsmiBackupConfig As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiClose As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TmrPurge As System.Windows.Forms.Timer
    Friend WithEvents TmrIsServerRunning As System.Windows.Forms.Timer
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents GrpBox_SvrStatus As System.Windows.Forms.GroupBox
    Friend WithEvents pnl_AutoRestartPC As System.Windows.Forms.Panel
    Friend WithEvents ChkIsServerRunning As System.Windows.Forms.CheckBox
    Friend WithEvents chkStartup As System.Windows.Forms.CheckBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents dtpTime_Restart As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cboDay_Restart As System.Windows.Forms.ComboBox
    Friend WithEvents chkAutoRestartComputer As System.Windows.Forms.CheckBox
    Friend WithEvents tmrAutoRestart As System.Windows.Forms.Timer
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents pnl_AutoCheckSvrTime As System.Windows.Forms.Panel
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents nudCheckServerInterval As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents pnlPurge As System.Windows.Forms.Panel
    Friend WithEvents dtpTime_Purge As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents nudPurgeAfter As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents chkPurge As System.Windows.Forms.CheckBox
    Friend WithEvents chkEnableBackup As System.Windows.Forms.CheckBox
    Friend WithEvents BtnOpenFol As System.Windows.Forms.Button
    Friend WithEvents btnBackup As System.Windows.Forms.Button
    Friend WithEvents txtBackupPath As System.Windows.Forms.TextBox
    Friend WithEvents lblBackupPath As System.Windows.Forms.Label
    Friend WithEvents pnlSchedule As System.Windows.Forms.Panel
    Friend WithEvents dtpTime_Backup As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblFreqType As System.Windows.Forms.Label
    Friend WithEvents nudRunAfter_Backup As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents lblNextBackup As System.Windows.Forms.Label
    Friend WithEvents lblLastBackup As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents lblMonth As System.Windows.Forms.Label
    Friend WithEvents cboFreq_Backup As System.Windows.Forms.ComboBox
    Friend WithEvents lblFrequency As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents lblNextPurge As System.Windows.Forms.Label
    Friend WithEvents lblLastPurge As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents btnPurge As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents nudPYear As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudPMonth As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents tsmiShow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents dlgFolderLocation As System.Windows.Forms.OpenFileDialog
    Friend WithEvents fbdFolderLocation As System.Windows.Forms.FolderBrowserDialog
End Class
