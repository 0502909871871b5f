Partial Class frmBlock
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBlock))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.cboExtend_StaffNo = New System.Windows.Forms.ComboBox
        Me.btnExtend_Reset = New System.Windows.Forms.Button
        Me.lblStffNum = New System.Windows.Forms.Label
        Me.btnExtend_Search = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.pnlExtend_DateInfo = New System.Windows.Forms.Panel
        Me.txtExtend_CardNo = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.btnExtend_Close = New System.Windows.Forms.Button
        Me.chkExtend_CP = New System.Windows.Forms.CheckBox
        Me.chkExtend_DoorLift = New System.Windows.Forms.CheckBox
        Me.btnExtend_Save = New System.Windows.Forms.Button
        Me.dtpExtend_Date = New System.Windows.Forms.DateTimePicker
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.dummyCheckBox2 = New System.Windows.Forms.CheckBox
        Me.llHelp = New System.Windows.Forms.LinkLabel
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.dummyCheckBox = New System.Windows.Forms.CheckBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.tabBlockExt = New System.Windows.Forms.TabControl
        Me.tbExt = New System.Windows.Forms.TabPage
        Me.dgvExtend = New System.Windows.Forms.DataGridView
        Me.gboExtendOption = New System.Windows.Forms.GroupBox
        Me.btnExtend_All = New System.Windows.Forms.Button
        Me.Label7 = New System.Windows.Forms.Label
        Me.rbtnDate_ExtDate = New System.Windows.Forms.RadioButton
        Me.rbtnPeriod_ExtDate = New System.Windows.Forms.RadioButton
        Me.PnlPeriod_ExtDate = New System.Windows.Forms.Panel
        Me.Label8 = New System.Windows.Forms.Label
        Me.nudMonth_ExtDate = New System.Windows.Forms.NumericUpDown
        Me.pnlDate_ExtDate = New System.Windows.Forms.Panel
        Me.dtpEDate_ExtDate = New System.Windows.Forms.DateTimePicker
        Me.tbBlock = New System.Windows.Forms.TabPage
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.cboBlock_StaffNo = New System.Windows.Forms.ComboBox
        Me.btnBlock_Reset = New System.Windows.Forms.Button
        Me.Label12 = New System.Windows.Forms.Label
        Me.btnBlock_Search = New System.Windows.Forms.Button
        Me.dgvBlock = New System.Windows.Forms.DataGridView
        Me.gboBlockOption = New System.Windows.Forms.GroupBox
        Me.rbnBlk_Ind = New System.Windows.Forms.RadioButton
        Me.rbnUnblk_Ind = New System.Windows.Forms.RadioButton
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.rbnUnblk_All = New System.Windows.Forms.RadioButton
        Me.rbnBlk_All = New System.Windows.Forms.RadioButton
        Me.btnApply = New System.Windows.Forms.Button
        Me.lblStep = New System.Windows.Forms.Label
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.pnlExtend_DateInfo.SuspendLayout()
        Me.tabBlockExt.SuspendLayout()
        Me.tbExt.SuspendLayout()
        CType(Me.dgvExtend, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gboExtendOption.SuspendLayout()
        Me.PnlPeriod_ExtDate.SuspendLayout()
        CType(Me.nudMonth_ExtDate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlDate_ExtDate.SuspendLayout()
        Me.tbBlock.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.dgvBlock, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gboBlockOption.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cboExtend_StaffNo)
        Me.GroupBox1.Controls.Add(Me.btnExtend_Reset)
        Me.GroupBox1.Controls.Add(Me.lblStffNum)
        Me.GroupBox1.Controls.Add(Me.btnExtend_Search)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(389, 122)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Search By "
        '
        'cboExtend_StaffNo
        '
        Me.cboExtend_StaffNo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboExtend_StaffNo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboExtend_StaffNo.FormattingEnabled = True
        Me.cboExtend_StaffNo.Location = New System.Drawing.Point(92, 29)
        Me.cboExtend_StaffNo.Name = "cboExtend_StaffNo"
        Me.cboExtend_StaffNo.Size = New System.Drawing.Size(272, 21)
        Me.cboExtend_StaffNo.TabIndex = 6
        '
        'btnExtend_Reset
        '
        Me.btnExtend_Reset.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnExtend_Reset.Location = New System.Drawing.Point(112, 69)
        Me.btnExtend_Reset.Name = "btnExtend_Reset"
        Me.btnExtend_Reset.Size = New System.Drawing.Size(66, 23)
        Me.btnExtend_Reset.TabIndex = 112
        Me.btnExtend_Reset.Text = "Reset"
        Me.btnExtend_Reset.UseVisualStyleBackColor = True
        Me.btnExtend_Reset.Visible = False
        '
        'lblStffNum
        '
        Me.lblStffNum.AutoSize = True
        Me.lblStffNum.Location = New System.Drawing.Point(17, 32)
        Me.lblStffNum.Name = "lblStffNum"
        Me.lblStffNum.Size = New System.Drawing.Size(69, 13)
        Me.lblStffNum.TabIndex = 1
        Me.lblStffNum.Text = "Staff Number"
        '
        'btnExtend_Search
        '
        Me.btnExtend_Search.Location = New System.Drawing.Point(206, 68)
        Me.btnExtend_Search.Name = "btnExtend_Search"
        Me.btnExtend_Search.Size = New System.Drawing.Size(66, 23)
        Me.btnExtend_Search.TabIndex = 0
        Me.btnExtend_Search.Text = "Search"
        Me.btnExtend_Search.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(727, 489)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(98, 29)
        Me.btnCancel.TabIndex = 3
        Me.btnCancel.Text = "Close"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.AutoSize = True
        Me.GroupBox2.Controls.Add(Me.pnlExtend_DateInfo)
        Me.GroupBox2.Controls.Add(Me.Label13)
        Me.GroupBox2.Controls.Add(Me.dummyCheckBox2)
        Me.GroupBox2.Controls.Add(Me.llHelp)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.TextBox1)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.dummyCheckBox)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.btnCancel)
        Me.GroupBox2.Controls.Add(Me.tabBlockExt)
        Me.GroupBox2.Controls.Add(Me.btnApply)
        Me.GroupBox2.Location = New System.Drawing.Point(1, 2)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(836, 551)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        '
        'pnlExtend_DateInfo
        '
        Me.pnlExtend_DateInfo.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.pnlExtend_DateInfo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlExtend_DateInfo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlExtend_DateInfo.Controls.Add(Me.txtExtend_CardNo)
        Me.pnlExtend_DateInfo.Controls.Add(Me.Label9)
        Me.pnlExtend_DateInfo.Controls.Add(Me.btnExtend_Close)
        Me.pnlExtend_DateInfo.Controls.Add(Me.chkExtend_CP)
        Me.pnlExtend_DateInfo.Controls.Add(Me.chkExtend_DoorLift)
        Me.pnlExtend_DateInfo.Controls.Add(Me.btnExtend_Save)
        Me.pnlExtend_DateInfo.Controls.Add(Me.dtpExtend_Date)
        Me.pnlExtend_DateInfo.Controls.Add(Me.Label11)
        Me.pnlExtend_DateInfo.Location = New System.Drawing.Point(280, 233)
        Me.pnlExtend_DateInfo.Name = "pnlExtend_DateInfo"
        Me.pnlExtend_DateInfo.Size = New System.Drawing.Size(271, 157)
        Me.pnlExtend_DateInfo.TabIndex = 6
        Me.pnlExtend_DateInfo.Visible = False
        '
        'txtExtend_CardNo
        '
        Me.txtExtend_CardNo.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtExtend_CardNo.Location = New System.Drawing.Point(123, 12)
        Me.txtExtend_CardNo.Name = "txtExtend_CardNo"
        Me.txtExtend_CardNo.ReadOnly = True
        Me.txtExtend_CardNo.Size = New System.Drawing.Size(110, 20)
        Me.txtExtend_CardNo.TabIndex = 7
        Me.txtExtend_CardNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(31, 15)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(85, 13)
        Me.Label9.TabIndex = 6
        Me.Label9.Text = "Extend Card No."
        '
        'btnExtend_Close
        '
        Me.btnExtend_Close.Location = New System.Drawing.Point(146, 115)
        Me.btnExtend_Close.Name = "btnExtend_Close"
        Me.btnExtend_Close.Size = New System.Drawing.Size(75, 23)
        Me.btnExtend_Close.TabIndex = 5
        Me.btnExtend_Close.Text = "Close"
        Me.btnExtend_Close.UseVisualStyleBackColor = True
        '
        'chkExtend_CP
        '
        Me.chkExtend_CP.AutoSize = True
        Me.chkExtend_CP.Location = New System.Drawing.Point(62, 66)
        Me.chkExtend_CP.Name = "chkExtend_CP"
        Me.chkExtend_CP.Size = New System.Drawing.Size(105, 17)
        Me.chkExtend_CP.TabIndex = 4
        Me.chkExtend_CP.Text = "Car Park Access"
        Me.chkExtend_CP.UseVisualStyleBackColor = True
        '
        'chkExtend_DoorLift
        '
        Me.chkExtend_DoorLift.AutoSize = True
        Me.chkExtend_DoorLift.Location = New System.Drawing.Point(62, 44)
        Me.chkExtend_DoorLift.Name = "chkExtend_DoorLift"
        Me.chkExtend_DoorLift.Size = New System.Drawing.Size(125, 17)
        Me.chkExtend_DoorLift.TabIndex = 3
        Me.chkExtend_DoorLift.Text = "Door and Lift Access"
        Me.chkExtend_DoorLift.UseVisualStyleBackColor = True
        '
        'btnExtend_Save
        '
        Me.btnExtend_Save.Location = New System.Drawing.Point(60, 116)
        Me.btnExtend_Save.Name = "btnExtend_Save"
        Me.btnExtend_Save.Size = New System.Drawing.Size(75, 23)
        Me.btnExtend_Save.TabIndex = 2
        Me.btnExtend_Save.Text = "Save"
        Me.btnExtend_Save.UseVisualStyleBackColor = True
        '
        'dtpExtend_Date
        '
        Me.dtpExtend_Date.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dtpExtend_Date.CustomFormat = "dd/MM/yyyy"
        Me.dtpExtend_Date.Enabled = False
        Me.dtpExtend_Date.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpExtend_Date.Location = New System.Drawing.Point(139, 87)
        Me.dtpExtend_Date.MinDate = New Date(2011, 5, 31, 0, 0, 0, 0)
        Me.dtpExtend_Date.Name = "dtpExtend_Date"
        Me.dtpExtend_Date.Size = New System.Drawing.Size(84, 20)
        Me.dtpExtend_Date.TabIndex = 1
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label11.Location = New System.Drawing.Point(57, 87)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(76, 20)
        Me.Label11.TabIndex = 0
        Me.Label11.Text = "New Date"
        '
        'Label13
        '
        Me.Label13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label13.Location = New System.Drawing.Point(137, 486)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(65, 14)
        Me.Label13.TabIndex = 7
        Me.Label13.Text = "= Unblock"
        '
        'dummyCheckBox2
        '
        Me.dummyCheckBox2.AutoSize = True
        Me.dummyCheckBox2.Enabled = False
        Me.dummyCheckBox2.Location = New System.Drawing.Point(121, 486)
        Me.dummyCheckBox2.Name = "dummyCheckBox2"
        Me.dummyCheckBox2.Size = New System.Drawing.Size(15, 14)
        Me.dummyCheckBox2.TabIndex = 10
        Me.dummyCheckBox2.UseVisualStyleBackColor = True
        '
        'llHelp
        '
        Me.llHelp.AutoSize = True
        Me.llHelp.Location = New System.Drawing.Point(791, 522)
        Me.llHelp.Name = "llHelp"
        Me.llHelp.Size = New System.Drawing.Size(35, 13)
        Me.llHelp.TabIndex = 9
        Me.llHelp.TabStop = True
        Me.llHelp.Text = "Help?"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.White
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(601, 296)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(223, 219)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = resources.GetString("Label5.Text")
        Me.Label5.Visible = False
        '
        'Label6
        '
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(42, 510)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(109, 14)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "= No Access"
        Me.Label6.Visible = False
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.Color.DarkGray
        Me.TextBox1.Enabled = False
        Me.TextBox1.Location = New System.Drawing.Point(24, 507)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(18, 20)
        Me.TextBox1.TabIndex = 7
        Me.TextBox1.Visible = False
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(9, 483)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(10, 10)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "*"
        '
        'dummyCheckBox
        '
        Me.dummyCheckBox.AutoSize = True
        Me.dummyCheckBox.Checked = True
        Me.dummyCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.dummyCheckBox.Enabled = False
        Me.dummyCheckBox.Location = New System.Drawing.Point(27, 486)
        Me.dummyCheckBox.Name = "dummyCheckBox"
        Me.dummyCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.dummyCheckBox.TabIndex = 5
        Me.dummyCheckBox.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(43, 486)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(43, 14)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "= Block"
        '
        'tabBlockExt
        '
        Me.tabBlockExt.Controls.Add(Me.tbExt)
        Me.tabBlockExt.Controls.Add(Me.tbBlock)
        Me.tabBlockExt.Location = New System.Drawing.Point(6, 5)
        Me.tabBlockExt.Name = "tabBlockExt"
        Me.tabBlockExt.SelectedIndex = 0
        Me.tabBlockExt.Size = New System.Drawing.Size(824, 478)
        Me.tabBlockExt.TabIndex = 2
        '
        'tbExt
        '
        Me.tbExt.BackColor = System.Drawing.SystemColors.Control
        Me.tbExt.Controls.Add(Me.dgvExtend)
        Me.tbExt.Controls.Add(Me.GroupBox1)
        Me.tbExt.Controls.Add(Me.gboExtendOption)
        Me.tbExt.Location = New System.Drawing.Point(4, 22)
        Me.tbExt.Name = "tbExt"
        Me.tbExt.Padding = New System.Windows.Forms.Padding(3)
        Me.tbExt.Size = New System.Drawing.Size(816, 452)
        Me.tbExt.TabIndex = 0
        Me.tbExt.Text = "Extend Expiry Date"
        '
        'dgvExtend
        '
        Me.dgvExtend.AllowUserToAddRows = False
        Me.dgvExtend.AllowUserToDeleteRows = False
        Me.dgvExtend.AllowUserToResizeColumns = False
        Me.dgvExtend.AllowUserToResizeRows = False
        Me.dgvExtend.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvExtend.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvExtend.Location = New System.Drawing.Point(3, 131)
        Me.dgvExtend.MultiSelect = False
        Me.dgvExtend.Name = "dgvExtend"
        Me.dgvExtend.RowHeadersVisible = False
        Me.dgvExtend.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvExtend.Size = New System.Drawing.Size(810, 316)
        Me.dgvExtend.TabIndex = 0
        '
        'gboExtendOption
        '
        Me.gboExtendOption.Controls.Add(Me.btnExtend_All)
        Me.gboExtendOption.Controls.Add(Me.Label7)
        Me.gboExtendOption.Controls.Add(Me.rbtnDate_ExtDate)
        Me.gboExtendOption.Controls.Add(Me.rbtnPeriod_ExtDate)
        Me.gboExtendOption.Controls.Add(Me.PnlPeriod_ExtDate)
        Me.gboExtendOption.Controls.Add(Me.pnlDate_ExtDate)
        Me.gboExtendOption.Location = New System.Drawing.Point(398, 3)
        Me.gboExtendOption.Name = "gboExtendOption"
        Me.gboExtendOption.Size = New System.Drawing.Size(415, 122)
        Me.gboExtendOption.TabIndex = 5
        Me.gboExtendOption.TabStop = False
        Me.gboExtendOption.Text = "Extend Option"
        Me.gboExtendOption.Visible = False
        '
        'btnExtend_All
        '
        Me.btnExtend_All.Location = New System.Drawing.Point(116, 88)
        Me.btnExtend_All.Name = "btnExtend_All"
        Me.btnExtend_All.Size = New System.Drawing.Size(148, 23)
        Me.btnExtend_All.TabIndex = 21
        Me.btnExtend_All.Tag = ""
        Me.btnExtend_All.Text = "Extend Cards"
        Me.btnExtend_All.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label7.Location = New System.Drawing.Point(85, 56)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(64, 13)
        Me.Label7.TabIndex = 18
        Me.Label7.Text = "Expiry Date:"
        '
        'rbtnDate_ExtDate
        '
        Me.rbtnDate_ExtDate.AutoSize = True
        Me.rbtnDate_ExtDate.Location = New System.Drawing.Point(201, 26)
        Me.rbtnDate_ExtDate.Name = "rbtnDate_ExtDate"
        Me.rbtnDate_ExtDate.Size = New System.Drawing.Size(63, 17)
        Me.rbtnDate_ExtDate.TabIndex = 1
        Me.rbtnDate_ExtDate.Text = "By Date"
        Me.rbtnDate_ExtDate.UseVisualStyleBackColor = True
        '
        'rbtnPeriod_ExtDate
        '
        Me.rbtnPeriod_ExtDate.AutoSize = True
        Me.rbtnPeriod_ExtDate.Checked = True
        Me.rbtnPeriod_ExtDate.Location = New System.Drawing.Point(88, 26)
        Me.rbtnPeriod_ExtDate.Name = "rbtnPeriod_ExtDate"
        Me.rbtnPeriod_ExtDate.Size = New System.Drawing.Size(70, 17)
        Me.rbtnPeriod_ExtDate.TabIndex = 0
        Me.rbtnPeriod_ExtDate.TabStop = True
        Me.rbtnPeriod_ExtDate.Text = "By Period"
        Me.rbtnPeriod_ExtDate.UseVisualStyleBackColor = True
        '
        'PnlPeriod_ExtDate
        '
        Me.PnlPeriod_ExtDate.Controls.Add(Me.Label8)
        Me.PnlPeriod_ExtDate.Controls.Add(Me.nudMonth_ExtDate)
        Me.PnlPeriod_ExtDate.Location = New System.Drawing.Point(155, 49)
        Me.PnlPeriod_ExtDate.Name = "PnlPeriod_ExtDate"
        Me.PnlPeriod_ExtDate.Size = New System.Drawing.Size(150, 30)
        Me.PnlPeriod_ExtDate.TabIndex = 20
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label8.Location = New System.Drawing.Point(82, 8)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(48, 13)
        Me.Label8.TabIndex = 14
        Me.Label8.Text = "Month(s)"
        '
        'nudMonth_ExtDate
        '
        Me.nudMonth_ExtDate.Location = New System.Drawing.Point(6, 5)
        Me.nudMonth_ExtDate.Maximum = New Decimal(New Integer() {120, 0, 0, 0})
        Me.nudMonth_ExtDate.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudMonth_ExtDate.Name = "nudMonth_ExtDate"
        Me.nudMonth_ExtDate.Size = New System.Drawing.Size(72, 20)
        Me.nudMonth_ExtDate.TabIndex = 18
        Me.nudMonth_ExtDate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudMonth_ExtDate.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'pnlDate_ExtDate
        '
        Me.pnlDate_ExtDate.Controls.Add(Me.dtpEDate_ExtDate)
        Me.pnlDate_ExtDate.Location = New System.Drawing.Point(155, 49)
        Me.pnlDate_ExtDate.Name = "pnlDate_ExtDate"
        Me.pnlDate_ExtDate.Size = New System.Drawing.Size(150, 30)
        Me.pnlDate_ExtDate.TabIndex = 19
        '
        'dtpEDate_ExtDate
        '
        Me.dtpEDate_ExtDate.CustomFormat = "dd/MM/yyyy"
        Me.dtpEDate_ExtDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpEDate_ExtDate.Location = New System.Drawing.Point(5, 5)
        Me.dtpEDate_ExtDate.Name = "dtpEDate_ExtDate"
        Me.dtpEDate_ExtDate.Size = New System.Drawing.Size(139, 20)
        Me.dtpEDate_ExtDate.TabIndex = 9
        Me.dtpEDate_ExtDate.Value = New Date(2009, 6, 18, 0, 0, 0, 0)
        '
        'tbBlock
        '
        Me.tbBlock.BackColor = System.Drawing.SystemColors.Control
        Me.tbBlock.Controls.Add(Me.GroupBox4)
        Me.tbBlock.Controls.Add(Me.dgvBlock)
        Me.tbBlock.Controls.Add(Me.gboBlockOption)
        Me.tbBlock.Location = New System.Drawing.Point(4, 22)
        Me.tbBlock.Name = "tbBlock"
        Me.tbBlock.Padding = New System.Windows.Forms.Padding(3)
        Me.tbBlock.Size = New System.Drawing.Size(816, 452)
        Me.tbBlock.TabIndex = 1
        Me.tbBlock.Text = "Block Access"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.cboBlock_StaffNo)
        Me.GroupBox4.Controls.Add(Me.btnBlock_Reset)
        Me.GroupBox4.Controls.Add(Me.Label12)
        Me.GroupBox4.Controls.Add(Me.btnBlock_Search)
        Me.GroupBox4.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(389, 122)
        Me.GroupBox4.TabIndex = 7
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Search By "
        '
        'cboBlock_StaffNo
        '
        Me.cboBlock_StaffNo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboBlock_StaffNo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboBlock_StaffNo.FormattingEnabled = True
        Me.cboBlock_StaffNo.Location = New System.Drawing.Point(92, 29)
        Me.cboBlock_StaffNo.Name = "cboBlock_StaffNo"
        Me.cboBlock_StaffNo.Size = New System.Drawing.Size(272, 21)
        Me.cboBlock_StaffNo.TabIndex = 6
        '
        'btnBlock_Reset
        '
        Me.btnBlock_Reset.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnBlock_Reset.Location = New System.Drawing.Point(111, 66)
        Me.btnBlock_Reset.Name = "btnBlock_Reset"
        Me.btnBlock_Reset.Size = New System.Drawing.Size(66, 23)
        Me.btnBlock_Reset.TabIndex = 112
        Me.btnBlock_Reset.Text = "Reset"
        Me.btnBlock_Reset.UseVisualStyleBackColor = True
        Me.btnBlock_Reset.Visible = False
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(17, 32)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(69, 13)
        Me.Label12.TabIndex = 1
        Me.Label12.Text = "Staff Number"
        '
        'btnBlock_Search
        '
        Me.btnBlock_Search.Location = New System.Drawing.Point(211, 66)
        Me.btnBlock_Search.Name = "btnBlock_Search"
        Me.btnBlock_Search.Size = New System.Drawing.Size(66, 23)
        Me.btnBlock_Search.TabIndex = 0
        Me.btnBlock_Search.Text = "Search"
        Me.btnBlock_Search.UseVisualStyleBackColor = True
        '
        'dgvBlock
        '
        Me.dgvBlock.AllowUserToAddRows = False
        Me.dgvBlock.AllowUserToDeleteRows = False
        Me.dgvBlock.AllowUserToResizeColumns = False
        Me.dgvBlock.AllowUserToResizeRows = False
        Me.dgvBlock.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvBlock.Location = New System.Drawing.Point(3, 134)
        Me.dgvBlock.MultiSelect = False
        Me.dgvBlock.Name = "dgvBlock"
        Me.dgvBlock.RowHeadersVisible = False
        Me.dgvBlock.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvBlock.Size = New System.Drawing.Size(810, 315)
        Me.dgvBlock.StandardTab = True
        Me.dgvBlock.TabIndex = 1
        '
        'gboBlockOption
        '
        Me.gboBlockOption.Controls.Add(Me.rbnBlk_Ind)
        Me.gboBlockOption.Controls.Add(Me.rbnUnblk_Ind)
        Me.gboBlockOption.Controls.Add(Me.Label3)
        Me.gboBlockOption.Controls.Add(Me.Label2)
        Me.gboBlockOption.Controls.Add(Me.rbnUnblk_All)
        Me.gboBlockOption.Controls.Add(Me.rbnBlk_All)
        Me.gboBlockOption.Location = New System.Drawing.Point(398, 6)
        Me.gboBlockOption.Name = "gboBlockOption"
        Me.gboBlockOption.Size = New System.Drawing.Size(415, 122)
        Me.gboBlockOption.TabIndex = 2
        Me.gboBlockOption.TabStop = False
        Me.gboBlockOption.Text = "Block Option"
        Me.gboBlockOption.Visible = False
        '
        'rbnBlk_Ind
        '
        Me.rbnBlk_Ind.Location = New System.Drawing.Point(121, 76)
        Me.rbnBlk_Ind.Name = "rbnBlk_Ind"
        Me.rbnBlk_Ind.Size = New System.Drawing.Size(161, 23)
        Me.rbnBlk_Ind.TabIndex = 11
        Me.rbnBlk_Ind.TabStop = True
        Me.rbnBlk_Ind.Text = "Block/Unblock Individually"
        Me.rbnBlk_Ind.UseVisualStyleBackColor = True
        '
        'rbnUnblk_Ind
        '
        Me.rbnUnblk_Ind.Location = New System.Drawing.Point(223, 74)
        Me.rbnUnblk_Ind.Name = "rbnUnblk_Ind"
        Me.rbnUnblk_Ind.Size = New System.Drawing.Size(128, 23)
        Me.rbnUnblk_Ind.TabIndex = 10
        Me.rbnUnblk_Ind.TabStop = True
        Me.rbnUnblk_Ind.Text = "Unblock Individually"
        Me.rbnUnblk_Ind.UseVisualStyleBackColor = True
        Me.rbnUnblk_Ind.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(259, 29)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(47, 13)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "Unblock"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(105, 29)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(34, 13)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Block"
        '
        'rbnUnblk_All
        '
        Me.rbnUnblk_All.Location = New System.Drawing.Point(223, 45)
        Me.rbnUnblk_All.Name = "rbnUnblk_All"
        Me.rbnUnblk_All.Size = New System.Drawing.Size(128, 23)
        Me.rbnUnblk_All.TabIndex = 7
        Me.rbnUnblk_All.TabStop = True
        Me.rbnUnblk_All.Text = "Unblock All Card"
        Me.rbnUnblk_All.UseVisualStyleBackColor = True
        '
        'rbnBlk_All
        '
        Me.rbnBlk_All.Location = New System.Drawing.Point(64, 45)
        Me.rbnBlk_All.Name = "rbnBlk_All"
        Me.rbnBlk_All.Size = New System.Drawing.Size(128, 23)
        Me.rbnBlk_All.TabIndex = 6
        Me.rbnBlk_All.TabStop = True
        Me.rbnBlk_All.Text = "Block All Cards"
        Me.rbnBlk_All.UseVisualStyleBackColor = True
        '
        'btnApply
        '
        Me.btnApply.Enabled = False
        Me.btnApply.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnApply.Location = New System.Drawing.Point(616, 489)
        Me.btnApply.Name = "btnApply"
        Me.btnApply.Size = New System.Drawing.Size(98, 29)
        Me.btnApply.TabIndex = 1
        Me.btnApply.Text = "Apply Changes"
        Me.btnApply.UseVisualStyleBackColor = True
        '
        'lblStep
        '
        Me.lblStep.BackColor = System.Drawing.Color.White
        Me.lblStep.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblStep.ForeColor = System.Drawing.Color.DarkBlue
        Me.lblStep.Location = New System.Drawing.Point(645, 407)
        Me.lblStep.Name = "lblStep"
        Me.lblStep.Size = New System.Drawing.Size(180, 109)
        Me.lblStep.TabIndex = 3
        Me.lblStep.Text = "Steps to Block/Unblock Card:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "1) Find card by searching a staff number." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2)" & _
            " Select the option." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "3) Tick/untick on the checkbox." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "    (block/unblock indiv" & _
            "idually)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "4) Click Apply Change."
        Me.lblStep.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblStep.Visible = False
        '
        'frmBlock
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(836, 554)
        Me.Controls.Add(Me.lblStep)
        Me.Controls.Add(Me.GroupBox2)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmBlock"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Block and Extend"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.pnlExtend_DateInfo.ResumeLayout(False)
        Me.pnlExtend_DateInfo.PerformLayout()
        Me.tabBlockExt.ResumeLayout(False)
        Me.tbExt.ResumeLayout(False)
        CType(Me.dgvExtend, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gboExtendOption.ResumeLayout(False)
        Me.gboExtendOption.PerformLayout()
        Me.PnlPeriod_ExtDate.ResumeLayout(False)
        Me.PnlPeriod_ExtDate.PerformLayout()
        CType(Me.nudMonth_ExtDate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlDate_ExtDate.ResumeLayout(False)
        Me.tbBlock.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.dgvBlock, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gboBlockOption.ResumeLayout(False)
        Me.gboBlockOption.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
