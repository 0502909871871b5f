Partial Class fMSvrSettings
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(fMSvrSettings))
        Me.gboDB = New System.Windows.Forms.GroupBox()
        Me.btnTestDB = New System.Windows.Forms.Button()
        Me.btnSearch = New System.Windows.Forms.Button()
        Me.cboDBLoc = New System.Windows.Forms.ComboBox()
        Me.lblDBLoc = New System.Windows.Forms.Label()
        Me.gboBus = New System.Windows.Forms.GroupBox()
        Me.pnlDBSearching = New System.Windows.Forms.Panel()
        Me.txtMsgDB = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.lblPollTO = New System.Windows.Forms.Label()
        Me.nudBus1_PollTO = New System.Windows.Forms.NumericUpDown()
        Me.txtBus8_SndTime = New System.Windows.Forms.TextBox()
        Me.txtBus7_SndTime = New System.Windows.Forms.TextBox()
        Me.txtBus6_SndTime = New System.Windows.Forms.TextBox()
        Me.txtBus5_SndTime = New System.Windows.Forms.TextBox()
        Me.txtBus4_SndTime = New System.Windows.Forms.TextBox()
        Me.txtBus8_ReadTO = New System.Windows.Forms.TextBox()
        Me.txtBus7_ReadTO = New System.Windows.Forms.TextBox()
        Me.nudBus2_PollTO = New System.Windows.Forms.NumericUpDown()
        Me.txtBus6_ReadTO = New System.Windows.Forms.TextBox()
        Me.txtBus5_ReadTO = New System.Windows.Forms.TextBox()
        Me.nudBus8_PollTO = New System.Windows.Forms.NumericUpDown()
        Me.txtBus4_ReadTO = New System.Windows.Forms.TextBox()
        Me.nudBus7_PollTO = New System.Windows.Forms.NumericUpDown()
        Me.nudBus3_PollTO = New System.Windows.Forms.NumericUpDown()
        Me.nudBus6_PollTO = New System.Windows.Forms.NumericUpDown()
        Me.txtBus3_SndTime = New System.Windows.Forms.TextBox()
        Me.nudBus5_PollTO = New System.Windows.Forms.NumericUpDown()
        Me.nudBus4_PollTO = New System.Windows.Forms.NumericUpDown()
        Me.txtBus3_ReadTO = New System.Windows.Forms.TextBox()
        Me.lblReadTO = New System.Windows.Forms.Label()
        Me.txtBus2_SndTime = New System.Windows.Forms.TextBox()
        Me.lblSendWait = New System.Windows.Forms.Label()
        Me.txtBus2_ReadTO = New System.Windows.Forms.TextBox()
        Me.txtBus1_ReadTO = New System.Windows.Forms.TextBox()
        Me.txtBus1_SndTime = New System.Windows.Forms.TextBox()
        Me.lblReadTO_Def = New System.Windows.Forms.Label()
        Me.lblSendWait_Desc = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lblPort = New System.Windows.Forms.Label()
        Me.cboBus1_Port = New System.Windows.Forms.ComboBox()
        Me.cboBus2_Port = New System.Windows.Forms.ComboBox()
        Me.cboBus3_Port = New System.Windows.Forms.ComboBox()
        Me.cboBus8_Port = New System.Windows.Forms.ComboBox()
        Me.cboBus7_Port = New System.Windows.Forms.ComboBox()
        Me.cboBus6_Port = New System.Windows.Forms.ComboBox()
        Me.cboBus5_Port = New System.Windows.Forms.ComboBox()
        Me.cboBus4_Port = New System.Windows.Forms.ComboBox()
        Me.cboBus8_Baud = New System.Windows.Forms.ComboBox()
        Me.lblBaud = New System.Windows.Forms.Label()
        Me.cboBus7_Baud = New System.Windows.Forms.ComboBox()
        Me.cboBus1_Baud = New System.Windows.Forms.ComboBox()
        Me.cboBus6_Baud = New System.Windows.Forms.ComboBox()
        Me.cboBus2_Baud = New System.Windows.Forms.ComboBox()
        Me.cboBus5_Baud = New System.Windows.Forms.ComboBox()
        Me.cboBus3_Baud = New System.Windows.Forms.ComboBox()
        Me.cboBus4_Baud = New System.Windows.Forms.ComboBox()
        Me.txtMsg = New System.Windows.Forms.TextBox()
        Me.lblBus8 = New System.Windows.Forms.Label()
        Me.lblBus7 = New System.Windows.Forms.Label()
        Me.lblBus6 = New System.Windows.Forms.Label()
        Me.lblBus5 = New System.Windows.Forms.Label()
        Me.lblBus4 = New System.Windows.Forms.Label()
        Me.lblBus3 = New System.Windows.Forms.Label()
        Me.lblBus2 = New System.Windows.Forms.Label()
        Me.lblBus1 = New System.Windows.Forms.Label()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnRestore = New System.Windows.Forms.Button()
        Me.gboExportAttdTrans = New System.Windows.Forms.GroupBox()
        Me.btnSelect_AttdTransFileFolder = New System.Windows.Forms.Button()
        Me.txtPathExportAttdTrans = New System.Windows.Forms.TextBox()
        Me.chkExportAttdTrans = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.fbdExportAttdTrans = New System.Windows.Forms.FolderBrowserDialog()
        Me.gboCardUpdateCmd = New System.Windows.Forms.GroupBox()
        Me.lblEnCardCmd_Info = New System.Windows.Forms.Label()
        Me.nudEnCardCommand = New System.Windows.Forms.NumericUpDown()
        Me.lblEnCardCmd_Duration = New System.Windows.Forms.Label()
        Me.btnEnCardCmd = New System.Windows.Forms.Button()
        Me.txtEnCardCmd = New System.Windows.Forms.TextBox()
        Me.lblEnCardCmd = New System.Windows.Forms.Label()
        Me.chkEnCardCmd = New System.Windows.Forms.CheckBox()
        Me.ofdCardCommand = New System.Windows.Forms.OpenFileDialog()
        Me.fbdCardCmd = New System.Windows.Forms.FolderBrowserDialog()
        Me.btnProcessCard = New System.Windows.Forms.Button()
        Me.gboDB.SuspendLayout()
        Me.gboBus.SuspendLayout()
        Me.pnlDBSearching.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.nudBus1_PollTO, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudBus2_PollTO, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudBus8_PollTO, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudBus7_PollTO, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudBus3_PollTO, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudBus6_PollTO, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudBus5_PollTO, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudBus4_PollTO, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.gboExportAttdTrans.SuspendLayout()
        Me.gboCardUpdateCmd.SuspendLayout()
        CType(Me.nudEnCardCommand, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        'gboDB
        Me.gboDB.Controls.Add(Me.btnTestDB)
        Me.gboDB.Controls.Add(Me.btnSearch)
        Me.gboDB.Controls.Add(Me.cboDBLoc)
        Me.gboDB.Controls.Add(Me.lblDBLoc)
        resources.ApplyResources(Me.gboDB, "gboDB")
        Me.gboDB.Name = "gboDB"
        Me.gboDB.TabStop = False
        'btnTestDB
        resources.ApplyResources(Me.btnTestDB, "btnTestDB")
        Me.btnTestDB.Name = "btnTestDB"
        Me.btnTestDB.UseVisualStyleBackColor = True
        'btnSearch
        resources.ApplyResources(Me.btnSearch, "btnSearch")
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.UseVisualStyleBackColor = True
        'cboDBLoc
        Me.cboDBLoc.FormattingEnabled = True
        resources.ApplyResources(Me.cboDBLoc, "cboDBLoc")
        Me.cboDBLoc.Name = "cboDBLoc"
        'lblDBLoc
        resources.ApplyResources(Me.lblDBLoc, "lblDBLoc")
        Me.lblDBLoc.Name = "lblDBLoc"
        'gboBus
        Me.gboBus.Controls.Add(Me.pnlDBSearching)
        Me.gboBus.Controls.Add(Me.GroupBox2)
        Me.gboBus.Controls.Add(Me.GroupBox1)
        Me.gboBus.Controls.Add(Me.txtMsg)
        Me.gboBus.Controls.Add(Me.lblBus8)
        Me.gboBus.Controls.Add(Me.lblBus7)
        Me.gboBus.Controls.Add(Me.lblBus6)
        Me.gboBus.Controls.Add(Me.lblBus5)
        Me.gboBus.Controls.Add(Me.lblBus4)
        Me.gboBus.Controls.Add(Me.lblBus3)
        Me.gboBus.Controls.Add(Me.lblBus2)
        Me.gboBus.Controls.Add(Me.lblBus1)
        resources.ApplyResources(Me.gboBus, "gboBus")
        Me.gboBus.Name = "gboBus"
        Me.gboBus.TabStop = False
        'pnlDBSearching
        Me.pnlDBSearching.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlDBSearching.Controls.Add(Me.txtMsgDB)
        resources.ApplyResources(Me.pnlDBSearching, "pnlDBSearching")
        Me.pnlDBSearching.Name = "pnlDBSearching"
        'txtMsgDB
        Me.txtMsgDB.BackColor = System.Drawing.SystemColors.Control
        Me.txtMsgDB.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.txtMsgDB, "txtMsgDB")
        Me.txtMsgDB.Name = "txtMsgDB"
        'GroupBox2
        Me.GroupBox2.Controls.Add(Me.lblPollTO)
        Me.GroupBox2.Controls.Add(Me.nudBus1_PollTO)
        Me.GroupBox2.Controls.Add(Me.txtBus8_SndTime)
        Me.GroupBox2.Controls.Add(Me.txtBus7_SndTime)
        Me.GroupBox2.Controls.Add(Me.txtBus6_SndTime)
        Me.GroupBox2.Controls.Add(Me.txtBus5_SndTime)
        Me.GroupBox2.Controls.Add(Me.txtBus4_SndTime)
        Me.GroupBox2.Controls.Add(Me.txtBus8_ReadTO)
        Me.GroupBox2.Controls.Add(Me.txtBus7_ReadTO)
        Me.GroupBox2.Controls.Add(Me.nudBus2_PollTO)
        Me.GroupBox2.Controls.Add(Me.txtBus6_ReadTO)
        Me.GroupBox2.Controls.Add(Me.txtBus5_ReadTO)
        Me.GroupBox2.Controls.Add(Me.nudBus8_PollTO)
        Me.GroupBox2.Controls.Add(Me.txtBus4_ReadTO)
        Me.GroupBox2.Controls.Add(Me.nudBus7_PollTO)
        Me.GroupBox2.Controls.Add(Me.nudBus3_PollTO)
        Me.GroupBox2.Controls.Add(Me.nudBus6_PollTO)
        Me.GroupBox2.Controls.Add(Me.txtBus3_SndTime)
        Me.GroupBox2.Controls.Add(Me.nudBus5_PollTO)
        Me.GroupBox2.Controls.Add(Me.nudBus4_PollTO)
        Me.GroupBox2.Controls.Add(Me.txtBus3_ReadTO)
        Me.GroupBox2.Controls.Add(Me.lblReadTO)
        Me.GroupBox2.Controls.Add(Me.txtBus2_SndTime)
        Me.GroupBox2.Controls.Add(Me.lblSendWait)
        Me.GroupBox2.Controls.Add(Me.txtBus2_ReadTO)
        Me.GroupBox2.Controls.Add(Me.txtBus1_ReadTO)
        Me.GroupBox2.Controls.Add(Me.txtBus1_SndTime)
        Me.GroupBox2.Controls.Add(Me.lblReadTO_Def)
        Me.GroupBox2.Controls.Add(Me.lblSendWait_Desc)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        'lblPollTO
        resources.ApplyResources(Me.lblPollTO, "lblPollTO")
        Me.lblPollTO.Name = "lblPollTO"
        'nudBus1_PollTO
        resources.ApplyResources(Me.nudBus1_PollTO, "nudBus1_PollTO")
        Me.nudBus1_PollTO.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudBus1_PollTO.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudBus1_PollTO.Name = "nudBus1_PollTO"
        Me.nudBus1_PollTO.Value = New Decimal(New Integer() {5, 0, 0, 0})
        'txtBus8_SndTime
        resources.ApplyResources(Me.txtBus8_SndTime, "txtBus8_SndTime")
        Me.txtBus8_SndTime.Name = "txtBus8_SndTime"
        Me.txtBus8_SndTime.Tag = "Bus8SendTime"
        'txtBus7_SndTime
        resources.ApplyResources(Me.txtBus7_SndTime, "txtBus7_SndTime")
        Me.txtBus7_SndTime.Name = "txtBus7_SndTime"
        Me.txtBus7_SndTime.Tag = "Bus7SendTime"
        'txtBus6_SndTime
        resources.ApplyResources(Me.txtBus6_SndTime, "txtBus6_SndTime")
        Me.txtBus6_SndTime.Name = "txtBus6_SndTime"
        Me.txtBus6_SndTime.Tag = "Bus6SendTime"
        'txtBus5_SndTime
        resources.ApplyResources(Me.txtBus5_SndTime, "txtBus5_SndTime")
        Me.txtBus5_SndTime.Name = "txtBus5_SndTime"
        Me.txtBus5_SndTime.Tag = "Bus5SendTime"
        'txtBus4_SndTime
        resources.ApplyResources(Me.txtBus4_SndTime, "txtBus4_SndTime")
        Me.txtBus4_SndTime.Name = "txtBus4_SndTime"
        Me.txtBus4_SndTime.Tag = "Bus4SendTime"
        'txtBus8_ReadTO
        resources.ApplyResources(Me.txtBus8_ReadTO, "txtBus8_ReadTO")
        Me.txtBus8_ReadTO.Name = "txtBus8_ReadTO"
        Me.txtBus8_ReadTO.Tag = "Bus8ReadTO"
        'txtBus7_ReadTO
        resources.ApplyResources(Me.txtBus7_ReadTO, "txtBus7_ReadTO")
        Me.txtBus7_ReadTO.Name = "txtBus7_ReadTO"
        Me.txtBus7_ReadTO.Tag = "Bus7ReadTO"
        'nudBus2_PollTO
        resources.ApplyResources(Me.nudBus2_PollTO, "nudBus2_PollTO")
        Me.nudBus2_PollTO.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudBus2_PollTO.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudBus2_PollTO.Name = "nudBus2_PollTO"
        Me.nudBus2_PollTO.Value = New Decimal(New Integer() {5, 0, 0, 0})
        'txtBus6_ReadTO
        resources.ApplyResources(Me.txtBus6_ReadTO, "txtBus6_ReadTO")
        Me.txtBus6_ReadTO.Name = "txtBus6_ReadTO"
        Me.txtBus6_ReadTO.Tag = "Bus6ReadTO"
        'txtBus5_ReadTO
        resources.ApplyResources(Me.txtBus5_ReadTO, "txtBus5_ReadTO")
        Me.txtBus5_ReadTO.Name = "txtBus5_ReadTO"
        Me.txtBus5_ReadTO.Tag = "Bus5ReadTO"
        'nudBus8_PollTO
        resources.ApplyResources(Me.nudBus8_PollTO, "nudBus8_PollTO")
        Me.nudBus8_PollTO.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudBus8_PollTO.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudBus8_PollTO.Name = "nudBus8_PollTO"
        Me.nudBus8_PollTO.Value = New Decimal(New Integer() {5, 0, 0, 0})
        'txtBus4_ReadTO
        resources.ApplyResources(Me.txtBus4_ReadTO, "txtBus4_ReadTO")
        Me.txtBus4_ReadTO.Name = "txtBus4_ReadTO"
        Me.txtBus4_ReadTO.Tag = "Bus4ReadTO"
        'nudBus7_PollTO
        resources.ApplyResources(Me.nudBus7_PollTO, "nudBus7_PollTO")
        Me.nudBus7_PollTO.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudBus7_PollTO.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudBus7_PollTO.Name = "nudBus7_PollTO"
        Me.nudBus7_PollTO.Value = New Decimal(New Integer() {5, 0, 0, 0})
        'nudBus3_PollTO
        resources.ApplyResources(Me.nudBus3_PollTO, "nudBus3_PollTO")
        Me.nudBus3_PollTO.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudBus3_PollTO.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudBus3_PollTO.Name = "nudBus3_PollTO"
        Me.nudBus3_PollTO.Value = New Decimal(New Integer() {5, 0, 0, 0})
        'nudBus6_PollTO
        resources.ApplyResources(Me.nudBus6_PollTO, "nudBus6_PollTO")
        Me.nudBus6_PollTO.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudBus6_PollTO.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudBus6_PollTO.Name = "nudBus6_PollTO"
        Me.nudBus6_PollTO.Value = New Decimal(New Integer() {5, 0, 0, 0})
        'txtBus3_SndTime
        Me.txtBus3_SndTime.AcceptsReturn = True
        resources.ApplyResources(Me.txtBus3_SndTime, "txtBus3_SndTime")
        Me.txtBus3_SndTime.Name = "txtBus3_SndTime"
        Me.txtBus3_SndTime.Tag = "Bus3SendTime"
        'nudBus5_PollTO
        resources.ApplyResources(Me.nudBus5_PollTO, "nudBus5_PollTO")
        Me.nudBus5_PollTO.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudBus5_PollTO.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudBus5_PollTO.Name = "nudBus5_PollTO"
        Me.nudBus5_PollTO.Value = New Decimal(New Integer() {5, 0, 0, 0})
        'nudBus4_PollTO
        resources.ApplyResources(Me.nudBus4_PollTO, "nudBus4_PollTO")
        Me.nudBus4_PollTO.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudBus4_PollTO.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudBus4_PollTO.Name = "nudBus4_PollTO"
        Me.nudBus4_PollTO.Value = New Decimal(New Integer() {5, 0, 0, 0})
        'txtBus3_ReadTO
        resources.ApplyResources(Me.txtBus3_ReadTO, "txtBus3_ReadTO")
        Me.txtBus3_ReadTO.Name = "txtBus3_ReadTO"
        Me.txtBus3_ReadTO.Tag = "Bus3ReadTO"
        'lblReadTO
        resources.ApplyResources(Me.lblReadTO, "lblReadTO")
        Me.lblReadTO.Name = "lblReadTO"
        'txtBus2_SndTime
        resources.ApplyResources(Me.txtBus2_SndTime, "txtBus2_SndTime")
        Me.txtBus2_SndTime.Name = "txtBus2_SndTime"
        Me.txtBus2_SndTime.Tag = "Bus2SendTime"
        'lblSendWait
        resources.ApplyResources(Me.lblSendWait, "lblSendWait")
        Me.lblSendWait.Name = "lblSendWait"
        'txtBus2_ReadTO
        resources.ApplyResources(Me.txtBus2_ReadTO, "txtBus2_ReadTO")
        Me.txtBus2_ReadTO.Name = "txtBus2_ReadTO"
        Me.txtBus2_ReadTO.Tag = "Bus2ReadTO"
        'txtBus1_ReadTO
        resources.ApplyResources(Me.txtBus1_ReadTO, "txtBus1_ReadTO")
        Me.txtBus1_ReadTO.Name = "txtBus1_ReadTO"
        Me.txtBus1_ReadTO.Tag = "Bus1ReadTO"
        'txtBus1_SndTime
        resources.ApplyResources(Me.txtBus1_SndTime, "txtBus1_SndTime")
        Me.txtBus1_SndTime.Name = "txtBus1_SndTime"
        Me.txtBus1_SndTime.Tag = "Bus1SendTime"
        'lblReadTO_Def
        resources.ApplyResources(Me.lblReadTO_Def, "lblReadTO_Def")
        Me.lblReadTO_Def.Name = "lblReadTO_Def"
        'lblSendWait_Desc
        resources.ApplyResources(Me.lblSendWait_Desc, "lblSendWait_Desc")
        Me.lblSendWait_Desc.Name = "lblSendWait_Desc"
        'GroupBox1
        Me.GroupBox1.Controls.Add(Me.lblPort)
        Me.GroupBox1.Controls.Add(Me.cboBus1_Port)
        Me.GroupBox1.Controls.Add(Me.cboBus2_Port)
        Me.GroupBox1.Controls.Add(Me.cboBus3_Port)
        Me.GroupBox1.Controls.Add(Me.cboBus8_Port)
        Me.GroupBox1.Controls.Add(Me.cboBus7_Port)
        Me.GroupBox1.Controls.Add(Me.cboBus6_Port)
        Me.GroupBox1.Controls.Add(Me.cboBus5_Port)
        Me.GroupBox1.Controls.Add(Me.cboBus4_Port)
        Me.GroupBox1.Controls.Add(Me.cboBus8_Baud)
        Me.GroupBox1.Controls.Add(Me.lblBaud)
        Me.GroupBox1.Controls.Add(Me.cboBus7_Baud)
        Me.GroupBox1.Controls.Add(Me.cboBus1_Baud)
        Me.GroupBox1.Controls.Add(Me.cboBus6_Baud)
        Me.GroupBox1.Controls.Add(Me.cboBus2_Baud)
        Me.GroupBox1.Controls.Add(Me.cboBus5_Baud)
        Me.GroupBox1.Controls.Add(Me.cboBus3_Baud)
        Me.GroupBox1.Controls.Add(Me.cboBus4_Baud)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        'lblPort
        resources.ApplyResources(Me.lblPort, "lblPort")
        Me.lblPort.Name = "lblPort"
        'cboBus1_Port
        Me.cboBus1_Port.FormattingEnabled = True
        resources.ApplyResources(Me.cboBus1_Port, "cboBus1_Port")
        Me.cboBus1_Port.Name = "cboBus1_Port"
        'cboBus2_Port
        Me.cboBus2_Port.FormattingEnabled = True
        resources.ApplyResources(Me.cboBus2_Port, "cboBus2_Port")
        Me.cboBus2_Port.Name = "cboBus2_Port"
        'cboBus3_Port
        Me.cboBus3_Port.FormattingEnabled = True
        resources.ApplyResources(Me.cboBus3_Port, "cboBus3_Port")
        Me.cboBus3_Port.Name = "cboBus3_Port"
        'cboBus8_Port
        Me.cboBus8_Port.FormattingEnabled = True
        resources.ApplyResources(Me.cboBus8_Port, "cboBus8_Port")
        Me.cboBus8_Port.Name = "cboBus8_Port"
        'cboBus7_Port
        Me.cboBus7_Port.FormattingEnabled = True
        resources.ApplyResources(Me.cboBus7_Port, "cboBus7_Port")
        Me.cboBus7_Port.Name = "cboBus7_Port"
        'cboBus6_Port
        Me.cboBus6_Port.FormattingEnabled = True
        resources.ApplyResources(Me.cboBus6_Port, "cboBus6_Port")
        Me.cboBus6_Port.Name = "cboBus6_Port"
        'cboBus5_Port
        Me.cboBus5_Port.FormattingEnabled = True
        resources.ApplyResources(Me.cboBus5_Port, "cboBus5_Port")
        Me.cboBus5_Port.Name = "cboBus5_Port"
        'cboBus4_Port
        Me.cboBus4_Port.FormattingEnabled = True
        resources.ApplyResources(Me.cboBus4_Port, "cboBus4_Port")
        Me.cboBus4_Port.Name = "cboBus4_Port"
        'cboBus8_Baud
        Me.cboBus8_Baud.FormattingEnabled = True
        Me.cboBus8_Baud.Items.AddRange(New Object() {resources.GetString("cboBus8_Baud.Items"), resources.GetString("cboBus8_Baud.Items1")})
        resources.ApplyResources(Me.cboBus8_Baud, "cboBus8_Baud")
        Me.cboBus8_Baud.Name = "cboBus8_Baud"
        'lblBaud
        resources.ApplyResources(Me.lblBaud, "lblBaud")
        Me.lblBaud.Name = "lblBaud"
        'cboBus7_Baud
        Me.cboBus7_Baud.FormattingEnabled = True
        Me.cboBus7_Baud.Items.AddRange(New Object() {resources.GetString("cboBus7_Baud.Items"), resources.GetString("cboBus7_Baud.Items1")})
        resources.ApplyResources(Me.cboBus7_Baud, "cboBus7_Baud")
        Me.cboBus7_Baud.Name = "cboBus7_Baud"
        'cboBus1_Baud
        Me.cboBus1_Baud.FormattingEnabled = True
        Me.cboBus1_Baud.Items.AddRange(New Object() {resources.GetString("cboBus1_Baud.Items"), resources.GetString("cboBus1_Baud.Items1")})
        resources.ApplyResources(Me.cboBus1_Baud, "cboBus1_Baud")
        Me.cboBus1_Baud.Name = "cboBus1_Baud"
        'cboBus6_Baud
        Me.cboBus6_Baud.FormattingEnabled = True
        Me.cboBus6_Baud.Items.AddRange(New Object() {resources.GetString("cboBus6_Baud.Items"), resources.GetString("cboBus6_Baud.Items1")})
        resources.ApplyResources(Me.cboBus6_Baud, "cboBus6_Baud")
        Me.cboBus6_Baud.Name = "cboBus6_Baud"
        'cboBus2_Baud
        Me.cboBus2_Baud.FormattingEnabled = True
        Me.cboBus2_Baud.Items.AddRange(New Object() {resources.GetString("cboBus2_Baud.Items"), resources.GetString("cboBus2_Baud.Items1")})
        resources.ApplyResources(Me.cboBus2_Baud, "cboBus2_Baud")
        Me.cboBus2_Baud.Name = "cboBus2_Baud"
        'cboBus5_Baud
        Me.cboBus5_Baud.FormattingEnabled = True
        Me.cboBus5_Baud.Items.AddRange(New Object() {resources.GetString("cboBus5_Baud.Items"), resources.GetString("cboBus5_Baud.Items1")})
        resources.ApplyResources(Me.cboBus5_Baud, "cboBus5_Baud")
        Me.cboBus5_Baud.Name = "cboBus5_Baud"
        'cboBus3_Baud
        Me.cboBus3_Baud.FormattingEnabled = True
        Me.cboBus3_Baud.Items.AddRange(New Object() {resources.GetString("cboBus3_Baud.Items"), resources.GetString("cboBus3_Baud.Items1")})
        resources.ApplyResources(Me.cboBus3_Baud, "cboBus3_Baud")
        Me.cboBus3_Baud.Name = "cboBus3_Baud"
        'cboBus4_Baud
        Me.cboBus4_Baud.FormattingEnabled = True
        Me.cboBus4_Baud.Items.AddRange(New Object() {resources.GetString("cboBus4_Baud.Items"), resources.GetString("cboBus4_Baud.Items1")})
        resources.ApplyResources(Me.cboBus4_Baud, "cboBus4_Baud")
        Me.cboBus4_Baud.Name = "cboBus4_Baud"
        'txtMsg
        Me.txtMsg.BackColor = System.Drawing.Color.Gainsboro
        Me.txtMsg.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtMsg, "txtMsg")
        Me.txtMsg.Name = "txtMsg"
        'lblBus8
        resources.ApplyResources(Me.lblBus8, "lblBus8")
        Me.lblBus8.Name = "lblBus8"
        'lblBus7
        resources.ApplyResources(Me.lblBus7, "lblBus7")
        Me.lblBus7.Name = "lblBus7"
        'lblBus6
        resources.ApplyResources(Me.lblBus6, "lblBus6")
        Me.lblBus6.Name = "lblBus6"
        'lblBus5
        resources.ApplyResources(Me.lblBus5, "lblBus5")
        Me.lblBus5.Name = "lblBus5"
        'lblBus4
        resources.ApplyResources(Me.lblBus4, "lblBus4")
        Me.lblBus4.Name = "lblBus4"
        'lblBus3
        resources.ApplyResources(Me.lblBus3, "lblBus3")
        Me.lblBus3.Name = "lblBus3"
        'lblBus2
        resources.ApplyResources(Me.lblBus2, "lblBus2")
        Me.lblBus2.Name = "lblBus2"
        'lblBus1
        resources.ApplyResources(Me.lblBus1, "lblBus1")
        Me.lblBus1.Name = "lblBus1"
        'btnExit
        resources.ApplyResources(Me.btnExit, "btnExit")
        Me.btnExit.Name = "btnExit"
        Me.btnExit.UseVisualStyleBackColor = True
        'btnSave
        resources.ApplyResources(Me.btnSave, "btnSave")
        Me.btnSave.Name = "btnSave"
        Me.btnSave.UseVisualStyleBackColor = True
        'btnRestore
        resources.ApplyResources(Me.btnRestore, "btnRestore")
        Me.btnRestore.Name = "btnRestore"
        Me.btnRestore.UseVisualStyleBackColor = True
        'gboExportAttdTrans
        Me.gboExportAttdTrans.Controls.Add(Me.btnSelect_AttdTransFileFolder)
        Me.gboExportAttdTrans.Controls.Add(Me.txtPathExportAttdTrans)
        Me.gboExportAttdTrans.Controls.Add(Me.chkExportAttdTrans)
        Me.gboExportAttdTrans.Controls.Add(Me.Label1)
        resources.ApplyResources(Me.gboExportAttdTrans, "gboExportAttdTrans")
        Me.gboExportAttdTrans.Name = "gboExportAttdTrans"
        Me.gboExportAttdTrans.TabStop = False
        'btnSelect_AttdTransFileFolder
        resources.ApplyResources(Me.btnSelect_AttdTransFileFolder, "btnSelect_AttdTransFileFolder")
        Me.btnSelect_AttdTransFileFolder.Name = "btnSelect_AttdTransFileFolder"
        Me.btnSelect_AttdTransFileFolder.UseVisualStyleBackColor = True
        'txtPathExportAttdTrans
        resources.ApplyResources(Me.txtPathExportAttdTrans, "txtPathExportAttdTrans")
        Me.txtPathExportAttdTrans.Name = "txtPathExportAttdTrans"
        'chkExportAttdTrans
        resources.ApplyResources(Me.chkExportAttdTrans, "chkExportAttdTrans")
        Me.chkExportAttdTrans.Name = "chkExportAttdTrans"
        Me.chkExportAttdTrans.UseVisualStyleBackColor = True
        'Label1
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        'fbdExportAttdTrans
        Me.fbdExportAttdTrans.RootFolder = System.Environment.SpecialFolder.MyComputer
        resources.ApplyResources(Me.fbdExportAttdTrans, "fbdExportAttdTrans")
        'gboCardUpdateCmd
        Me.gboCardUpdateCmd.Controls.Add(Me.lblEnCardCmd_Info)
        Me.gboCardUpdateCmd.Controls.Add(Me.nudEnCardCommand)
        Me.gboCardUpdateCmd.Controls.Add(Me.lblEnCardCmd_Duration)
        Me.gboCardUpdateCmd.Controls.Add(Me.btnEnCardCmd)
        Me.gboCardUpdateCmd.Controls.Add(Me.txtEnCardCmd)
        Me.gboCardUpdateCmd.Controls.Add(Me.lblEnCardCmd)
        Me.gboCardUpdateCmd.Controls.Add(Me.chkEnCardCmd)
        Me.gboCardUpdateCmd.Controls.Add(Me.btnProcessCard)
        resources.ApplyResources(Me.gboCardUpdateCmd, "gboCardUpdateCmd")
        Me.gboCardUpdateCmd.Name = "gboCardUpdateCmd"
        Me.gboCardUpdateCmd.TabStop = False
        'lblEnCardCmd_Info
        resources.ApplyResources(Me.lblEnCardCmd_Info, "lblEnCardCmd_Info")
        Me.lblEnCardCmd_Info.Name = "lblEnCardCmd_Info"
        'nudEnCardCommand
        resources.ApplyResources(Me.nudEnCardCommand, "nudEnCardCommand")
        Me.nudEnCardCommand.Maximum = New Decimal(New Integer() {60, 0, 0, 0})
        Me.nudEnCardCommand.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudEnCardCommand.Name = "nudEnCardCommand"
        Me.nudEnCardCommand.Value = New Decimal(New Integer() {5, 0, 0, 0})
        'lblEnCardCmd_Duration
        resources.ApplyResources(Me.lblEnCardCmd_Duration, "lblEnCardCmd_Duration")
        Me.lblEnCardCmd_Duration.Name = "lblEnCardCmd_Duration"
        'btnEnCardCmd
        resources.ApplyResources(Me.btnEnCardCmd, "btnEnCardCmd")
        Me.btnEnCardCmd.Name = "btnEnCardCmd"
        Me.btnEnCardCmd.UseVisualStyleBackColor = True
        'txtEnCardCmd
        resources.ApplyResources(Me.txtEnCardCmd, "txtEnCardCmd")
        Me.txtEnCardCmd.Name = "txtEnCardCmd"
        'lblEnCardCmd
        resources.ApplyResources(Me.lblEnCardCmd, "lblEnCardCmd")
        Me.lblEnCardCmd.Name = "lblEnCardCmd"
        'chkEnCardCmd
        resources.ApplyResources(Me.chkEnCardCmd, "chkEnCardCmd")
        Me.chkEnCardCmd.Name = "chkEnCardCmd"
        Me.chkEnCardCmd.UseVisualStyleBackColor = True
        'ofdCardCommand
        Me.ofdCardCommand.DefaultExt = "*.txt"
        resources.ApplyResources(Me.ofdCardCommand, "ofdCardCommand")
        Me.ofdCardCommand.InitialDirectory = "C:\"
        'fbdCardCmd
        Me.fbdCardCmd.RootFolder = System.Environment.SpecialFolder.MyComputer
        'btnProcessCard
        resources.ApplyResources(Me.btnProcessCard, "btnProcessCard")
        Me.btnProcessCard.Name = "btnProcessCard"
        Me.btnProcessCard.UseVisualStyleBackColor = True
        'fMSvrSettings
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.gboCardUpdateCmd)
        Me.Controls.Add(Me.gboExportAttdTrans)
        Me.Controls.Add(Me.btnRestore)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.gboBus)
        Me.Controls.Add(Me.gboDB)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "fMSvrSettings"
        Me.ShowInTaskbar = False
        Me.gboDB.ResumeLayout(False)
        Me.gboDB.PerformLayout()
        Me.gboBus.ResumeLayout(False)
        Me.gboBus.PerformLayout()
        Me.pnlDBSearching.ResumeLayout(False)
        Me.pnlDBSearching.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.nudBus1_PollTO, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudBus2_PollTO, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudBus8_PollTO, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudBus7_PollTO, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudBus3_PollTO, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudBus6_PollTO, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudBus5_PollTO, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudBus4_PollTO, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.gboExportAttdTrans.ResumeLayout(False)
        Me.gboExportAttdTrans.PerformLayout()
        Me.gboCardUpdateCmd.ResumeLayout(False)
        Me.gboCardUpdateCmd.PerformLayout()
        CType(Me.nudEnCardCommand, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
