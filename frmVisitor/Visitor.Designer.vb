Partial Class Visitor
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Visitor))
        Dim TreeNode13 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Time Accessibility")
        Dim TreeNode14 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Floor Accessibility")
        Me.tcVisitor = New System.Windows.Forms.TabControl()
        Me.tabLiftTZ_VS = New System.Windows.Forms.TabPage()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.dgvLiftTZ_VS = New System.Windows.Forms.DataGridView()
        Me.colLiftTag_TZ = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colLiftTZ = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tsLiftTZ_VS = New System.Windows.Forms.ToolStrip()
        Me.tsbtnLiftTZEdit_VS = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnLiftTZDetail_VS = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnLiftTZClose_VS = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnLiftTZRpt_VS = New System.Windows.Forms.ToolStripButton()
        Me.tabTimeAcc_VS = New System.Windows.Forms.TabPage()
        Me.SplitContainer3 = New System.Windows.Forms.SplitContainer()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.pnlTimeAcc = New System.Windows.Forms.Panel()
        Me.lstAccLiftTag_VS = New System.Windows.Forms.ListBox()
        Me.lstNoAccLiftTag_VS = New System.Windows.Forms.ListBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.btnDevTagRemove_VS = New System.Windows.Forms.Button()
        Me.btnDevTagAdd_VS = New System.Windows.Forms.Button()
        Me.txtTimeAccDesc_VS = New System.Windows.Forms.TextBox()
        Me.btnTZAdd_VS = New System.Windows.Forms.Button()
        Me.txtTZTag_VS = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblAcc_Desc = New System.Windows.Forms.Label()
        Me.txtTimeAccTag_VS = New System.Windows.Forms.TextBox()
        Me.lblAcc_Tag = New System.Windows.Forms.Label()
        Me.tvTimeAcc_VS = New System.Windows.Forms.TreeView()
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.tsTZ_VS = New System.Windows.Forms.ToolStrip()
        Me.tsbtnTimeAccNew_VS = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnTimeAccEdit_VS = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnTimeAccDel_VS = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnTimeAccRpt_VS = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnTimeAccClose_VS = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnTimeAccCanc_VS = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnTimeAccSave_VS = New System.Windows.Forms.ToolStripButton()
        Me.tabFlrAcc_VS = New System.Windows.Forms.TabPage()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.tvFlrAcc_VS = New System.Windows.Forms.TreeView()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.rbtnFlrAccMulti_VS = New System.Windows.Forms.RadioButton()
        Me.rbtnFlrAccSingle_VS = New System.Windows.Forms.RadioButton()
        Me.btnFlrAccRemove_VS = New System.Windows.Forms.Button()
        Me.btnFlrAccAdd_VS = New System.Windows.Forms.Button()
        Me.dgvFlrAcc_VS = New System.Windows.Forms.DataGridView()
        Me.colLiftTag = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colFlrZoneTag = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colFlrSel = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lstboxFZ_VS = New System.Windows.Forms.ListBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lstboxLiftTag_VS = New System.Windows.Forms.ListBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtFlrAccDesc_VS = New System.Windows.Forms.TextBox()
        Me.txtFlrAccTag_VS = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.pnlCtrlBtn_VS = New System.Windows.Forms.Panel()
        Me.btnFlrAccRpt_VS = New System.Windows.Forms.Button()
        Me.btnFlrAccSave_VS = New System.Windows.Forms.Button()
        Me.btnFlrAccNew_VS = New System.Windows.Forms.Button()
        Me.btnFlrAccDel_VS = New System.Windows.Forms.Button()
        Me.btnFlrAccEdit_VS = New System.Windows.Forms.Button()
        Me.btnFlrAccCanc_VS = New System.Windows.Forms.Button()
        Me.btnFlrAccClose_VS = New System.Windows.Forms.Button()
        Me.tabViewRpt_VS = New System.Windows.Forms.TabPage()
        Me.SplitContainer4 = New System.Windows.Forms.SplitContainer()
        Me.pnlRpt = New System.Windows.Forms.Panel()
        Me.cboCPRpt_RptSelect = New System.Windows.Forms.ComboBox()
        Me.lblCPRpt_RptSelect = New System.Windows.Forms.Label()
        Me.lblRptTitle_VS = New System.Windows.Forms.Label()
        Me.PnlRegInfo_VS = New System.Windows.Forms.Panel()
        Me.dtpVSRec_DateE = New System.Windows.Forms.DateTimePicker()
        Me.dtpVSRec_DateS = New System.Windows.Forms.DateTimePicker()
        Me.cbbVSRec_Sorted = New System.Windows.Forms.ComboBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.dtpVSRec_RetDateE = New System.Windows.Forms.DateTimePicker()
        Me.dtpVSRec_RetDateS = New System.Windows.Forms.DateTimePicker()
        Me.dtpVSRec_ExpDateE = New System.Windows.Forms.DateTimePicker()
        Me.dtpVSRec_ExpDateS = New System.Windows.Forms.DateTimePicker()
        Me.dtpVSRec_RetTimeE = New System.Windows.Forms.DateTimePicker()
        Me.dtpVSRec_RetTimeS = New System.Windows.Forms.DateTimePicker()
        Me.chkVSRec_ReturnTime = New System.Windows.Forms.CheckBox()
        Me.ChkVSRec_ReturnDate = New System.Windows.Forms.CheckBox()
        Me.chkVSRec_ExpDate = New System.Windows.Forms.CheckBox()
        Me.cbbVSRec_DoorAccE = New System.Windows.Forms.ComboBox()
        Me.cbbVSRec_DoorAccS = New System.Windows.Forms.ComboBox()
        Me.chkVSRec_DoorAcc = New System.Windows.Forms.CheckBox()
        Me.cbbVSRec_LiftAccE = New System.Windows.Forms.ComboBox()
        Me.cbbVSRec_LiftAccS = New System.Windows.Forms.ComboBox()
        Me.cbbVSRec_NameE = New System.Windows.Forms.ComboBox()
        Me.cbbVSRec_NameS = New System.Windows.Forms.ComboBox()
        Me.chkVSRec_Name = New System.Windows.Forms.CheckBox()
        Me.chkVSRec_LiftAcc = New System.Windows.Forms.CheckBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.cbbVSRec_CardNoE = New System.Windows.Forms.ComboBox()
        Me.cbbVSRec_CardNoS = New System.Windows.Forms.ComboBox()
        Me.dtpVSRec_TimeE = New System.Windows.Forms.DateTimePicker()
        Me.dtpVSRec_TimeS = New System.Windows.Forms.DateTimePicker()
        Me.chkVSRec_CardNo = New System.Windows.Forms.CheckBox()
        Me.chkVSRec_Time = New System.Windows.Forms.CheckBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.pnlTransRpt_VS = New System.Windows.Forms.Panel()
        Me.CbbStfName = New System.Windows.Forms.ComboBox()
        Me.cboRptActSort_ECardNo = New System.Windows.Forms.ComboBox()
        Me.cboRptActSort_SCardNo = New System.Windows.Forms.ComboBox()
        Me.chkRptActSort_CardNo = New System.Windows.Forms.CheckBox()
        Me.chkRptActSort_AllTrans = New System.Windows.Forms.CheckBox()
        Me.ChkStaff = New System.Windows.Forms.CheckBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cboRptActSort_ETag = New System.Windows.Forms.ComboBox()
        Me.cboRptActSort_STag = New System.Windows.Forms.ComboBox()
        Me.dtpRptActSort_ETime = New System.Windows.Forms.DateTimePicker()
        Me.dtpRptActSort_STime = New System.Windows.Forms.DateTimePicker()
        Me.dtpRptActSort_EDate = New System.Windows.Forms.DateTimePicker()
        Me.dtpRptActSort_SDate = New System.Windows.Forms.DateTimePicker()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.clbRptActSort_Trans = New System.Windows.Forms.CheckedListBox()
        Me.chkRptActSort_Tag = New System.Windows.Forms.CheckBox()
        Me.chkRptActSort_Time = New System.Windows.Forms.CheckBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.btnCancRpt_VS = New System.Windows.Forms.Button()
        Me.btnViewRpt_VS = New System.Windows.Forms.Button()
        Me.tcVisitor.SuspendLayout()
        Me.tabLiftTZ_VS.SuspendLayout()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        CType(Me.dgvLiftTZ_VS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tsLiftTZ_VS.SuspendLayout()
        Me.tabTimeAcc_VS.SuspendLayout()
        CType(Me.SplitContainer3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer3.Panel1.SuspendLayout()
        Me.SplitContainer3.Panel2.SuspendLayout()
        Me.SplitContainer3.SuspendLayout()
        Me.pnlTimeAcc.SuspendLayout()
        Me.tsTZ_VS.SuspendLayout()
        Me.tabFlrAcc_VS.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.dgvFlrAcc_VS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlCtrlBtn_VS.SuspendLayout()
        Me.tabViewRpt_VS.SuspendLayout()
        CType(Me.SplitContainer4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer4.Panel1.SuspendLayout()
        Me.SplitContainer4.Panel2.SuspendLayout()
        Me.SplitContainer4.SuspendLayout()
        Me.pnlRpt.SuspendLayout()
        Me.PnlRegInfo_VS.SuspendLayout()
        Me.pnlTransRpt_VS.SuspendLayout()
        Me.SuspendLayout()
        '
        'tcVisitor
        '
        Me.tcVisitor.Controls.Add(Me.tabLiftTZ_VS)
        Me.tcVisitor.Controls.Add(Me.tabTimeAcc_VS)
        Me.tcVisitor.Controls.Add(Me.tabFlrAcc_VS)
        Me.tcVisitor.Controls.Add(Me.tabViewRpt_VS)
        Me.tcVisitor.Location = New System.Drawing.Point(-2, 3)
        Me.tcVisitor.Name = "tcVisitor"
        Me.tcVisitor.SelectedIndex = 0
        Me.tcVisitor.Size = New System.Drawing.Size(875, 510)
        Me.tcVisitor.TabIndex = 0
        '
        'tabLiftTZ_VS
        '
        Me.tabLiftTZ_VS.Controls.Add(Me.SplitContainer2)
        Me.tabLiftTZ_VS.Location = New System.Drawing.Point(4, 22)
        Me.tabLiftTZ_VS.Name = "tabLiftTZ_VS"
        Me.tabLiftTZ_VS.Padding = New System.Windows.Forms.Padding(3)
        Me.tabLiftTZ_VS.Size = New System.Drawing.Size(867, 484)
        Me.tabLiftTZ_VS.TabIndex = 1
        Me.tabLiftTZ_VS.Text = "Visitor Lift Timezone"
        Me.tabLiftTZ_VS.UseVisualStyleBackColor = True
        '
        'SplitContainer2
        '
        Me.SplitContainer2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.Location = New System.Drawing.Point(3, 3)
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.SplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.dgvLiftTZ_VS)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.tsLiftTZ_VS)
        Me.SplitContainer2.Size = New System.Drawing.Size(861, 478)
        Me.SplitContainer2.SplitterDistance = 414
        Me.SplitContainer2.TabIndex = 0
        '
        'dgvLiftTZ_VS
        '
        Me.dgvLiftTZ_VS.AllowUserToAddRows = False
        Me.dgvLiftTZ_VS.AllowUserToDeleteRows = False
        Me.dgvLiftTZ_VS.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvLiftTZ_VS.ColumnHeadersHeight = 25
        Me.dgvLiftTZ_VS.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colLiftTag_TZ, Me.colLiftTZ})
        Me.dgvLiftTZ_VS.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvLiftTZ_VS.Location = New System.Drawing.Point(0, 0)
        Me.dgvLiftTZ_VS.Name = "dgvLiftTZ_VS"
        Me.dgvLiftTZ_VS.ReadOnly = True
        Me.dgvLiftTZ_VS.RowHeadersVisible = False
        Me.dgvLiftTZ_VS.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvLiftTZ_VS.Size = New System.Drawing.Size(859, 412)
        Me.dgvLiftTZ_VS.TabIndex = 1
        '
        'colLiftTag_TZ
        '
        Me.colLiftTag_TZ.FillWeight = 25.0!
        Me.colLiftTag_TZ.HeaderText = "Lift Tag"
        Me.colLiftTag_TZ.Name = "colLiftTag_TZ"
        Me.colLiftTag_TZ.ReadOnly = True
        '
        'colLiftTZ
        '
        Me.colLiftTZ.HeaderText = "Lift Timezone "
        Me.colLiftTZ.Name = "colLiftTZ"
        Me.colLiftTZ.ReadOnly = True
        '
        'tsLiftTZ_VS
        '
        Me.tsLiftTZ_VS.AutoSize = False
        Me.tsLiftTZ_VS.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tsLiftTZ_VS.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsLiftTZ_VS.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.tsLiftTZ_VS.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbtnLiftTZEdit_VS, Me.tsbtnLiftTZDetail_VS, Me.tsbtnLiftTZClose_VS, Me.tsbtnLiftTZRpt_VS})
        Me.tsLiftTZ_VS.Location = New System.Drawing.Point(0, 0)
        Me.tsLiftTZ_VS.Name = "tsLiftTZ_VS"
        Me.tsLiftTZ_VS.Size = New System.Drawing.Size(859, 58)
        Me.tsLiftTZ_VS.TabIndex = 2
        Me.tsLiftTZ_VS.Text = "ToolStrip1"
        '
        'tsbtnLiftTZEdit_VS
        '
        Me.tsbtnLiftTZEdit_VS.AutoSize = False
        Me.tsbtnLiftTZEdit_VS.Image = CType(resources.GetObject("tsbtnLiftTZEdit_VS.Image"), System.Drawing.Image)
        Me.tsbtnLiftTZEdit_VS.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnLiftTZEdit_VS.Name = "tsbtnLiftTZEdit_VS"
        Me.tsbtnLiftTZEdit_VS.Size = New System.Drawing.Size(112, 56)
        Me.tsbtnLiftTZEdit_VS.Text = "Edit Lift Timezone"
        Me.tsbtnLiftTZEdit_VS.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbtnLiftTZDetail_VS
        '
        Me.tsbtnLiftTZDetail_VS.AutoSize = False
        Me.tsbtnLiftTZDetail_VS.Image = CType(resources.GetObject("tsbtnLiftTZDetail_VS.Image"), System.Drawing.Image)
        Me.tsbtnLiftTZDetail_VS.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnLiftTZDetail_VS.Name = "tsbtnLiftTZDetail_VS"
        Me.tsbtnLiftTZDetail_VS.Size = New System.Drawing.Size(112, 56)
        Me.tsbtnLiftTZDetail_VS.Text = "Lift Timezone Details"
        Me.tsbtnLiftTZDetail_VS.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbtnLiftTZClose_VS
        '
        Me.tsbtnLiftTZClose_VS.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbtnLiftTZClose_VS.AutoSize = False
        Me.tsbtnLiftTZClose_VS.Image = CType(resources.GetObject("tsbtnLiftTZClose_VS.Image"), System.Drawing.Image)
        Me.tsbtnLiftTZClose_VS.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnLiftTZClose_VS.Name = "tsbtnLiftTZClose_VS"
        Me.tsbtnLiftTZClose_VS.Size = New System.Drawing.Size(112, 56)
        Me.tsbtnLiftTZClose_VS.Text = "Close"
        Me.tsbtnLiftTZClose_VS.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbtnLiftTZRpt_VS
        '
        Me.tsbtnLiftTZRpt_VS.AutoSize = False
        Me.tsbtnLiftTZRpt_VS.Image = CType(resources.GetObject("tsbtnLiftTZRpt_VS.Image"), System.Drawing.Image)
        Me.tsbtnLiftTZRpt_VS.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnLiftTZRpt_VS.Margin = New System.Windows.Forms.Padding(150, 1, 0, 2)
        Me.tsbtnLiftTZRpt_VS.Name = "tsbtnLiftTZRpt_VS"
        Me.tsbtnLiftTZRpt_VS.Size = New System.Drawing.Size(112, 56)
        Me.tsbtnLiftTZRpt_VS.Text = "Lift Timezone Report"
        Me.tsbtnLiftTZRpt_VS.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tabTimeAcc_VS
        '
        Me.tabTimeAcc_VS.Controls.Add(Me.SplitContainer3)
        Me.tabTimeAcc_VS.Location = New System.Drawing.Point(4, 22)
        Me.tabTimeAcc_VS.Name = "tabTimeAcc_VS"
        Me.tabTimeAcc_VS.Padding = New System.Windows.Forms.Padding(3)
        Me.tabTimeAcc_VS.Size = New System.Drawing.Size(867, 484)
        Me.tabTimeAcc_VS.TabIndex = 2
        Me.tabTimeAcc_VS.Text = "Visitor Time Accessibility"
        Me.tabTimeAcc_VS.UseVisualStyleBackColor = True
        '
        'SplitContainer3
        '
        Me.SplitContainer3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer3.Location = New System.Drawing.Point(3, 3)
        Me.SplitContainer3.Name = "SplitContainer3"
        Me.SplitContainer3.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer3.Panel1
        '
        Me.SplitContainer3.Panel1.Controls.Add(Me.Label15)
        Me.SplitContainer3.Panel1.Controls.Add(Me.pnlTimeAcc)
        Me.SplitContainer3.Panel1.Controls.Add(Me.txtTimeAccDesc_VS)
        Me.SplitContainer3.Panel1.Controls.Add(Me.btnTZAdd_VS)
        Me.SplitContainer3.Panel1.Controls.Add(Me.txtTZTag_VS)
        Me.SplitContainer3.Panel1.Controls.Add(Me.Label2)
        Me.SplitContainer3.Panel1.Controls.Add(Me.lblAcc_Desc)
        Me.SplitContainer3.Panel1.Controls.Add(Me.txtTimeAccTag_VS)
        Me.SplitContainer3.Panel1.Controls.Add(Me.lblAcc_Tag)
        Me.SplitContainer3.Panel1.Controls.Add(Me.tvTimeAcc_VS)
        Me.SplitContainer3.Panel1.Controls.Add(Me.Splitter1)
        '
        'SplitContainer3.Panel2
        '
        Me.SplitContainer3.Panel2.Controls.Add(Me.tsTZ_VS)
        Me.SplitContainer3.Size = New System.Drawing.Size(861, 478)
        Me.SplitContainer3.SplitterDistance = 417
        Me.SplitContainer3.TabIndex = 0
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.SystemColors.Control
        Me.Label15.ForeColor = System.Drawing.Color.Red
        Me.Label15.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label15.Location = New System.Drawing.Point(216, 20)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(11, 13)
        Me.Label15.TabIndex = 70
        Me.Label15.Text = "*"
        '
        'pnlTimeAcc
        '
        Me.pnlTimeAcc.BackColor = System.Drawing.SystemColors.Control
        Me.pnlTimeAcc.Controls.Add(Me.lstAccLiftTag_VS)
        Me.pnlTimeAcc.Controls.Add(Me.lstNoAccLiftTag_VS)
        Me.pnlTimeAcc.Controls.Add(Me.Label8)
        Me.pnlTimeAcc.Controls.Add(Me.Label7)
        Me.pnlTimeAcc.Controls.Add(Me.btnDevTagRemove_VS)
        Me.pnlTimeAcc.Controls.Add(Me.btnDevTagAdd_VS)
        Me.pnlTimeAcc.Location = New System.Drawing.Point(341, 134)
        Me.pnlTimeAcc.Name = "pnlTimeAcc"
        Me.pnlTimeAcc.Size = New System.Drawing.Size(494, 277)
        Me.pnlTimeAcc.TabIndex = 69
        '
        'lstAccLiftTag_VS
        '
        Me.lstAccLiftTag_VS.FormattingEnabled = True
        Me.lstAccLiftTag_VS.Location = New System.Drawing.Point(315, 27)
        Me.lstAccLiftTag_VS.Name = "lstAccLiftTag_VS"
        Me.lstAccLiftTag_VS.Size = New System.Drawing.Size(157, 238)
        Me.lstAccLiftTag_VS.Sorted = True
        Me.lstAccLiftTag_VS.TabIndex = 74
        '
        'lstNoAccLiftTag_VS
        '
        Me.lstNoAccLiftTag_VS.FormattingEnabled = True
        Me.lstNoAccLiftTag_VS.Location = New System.Drawing.Point(26, 27)
        Me.lstNoAccLiftTag_VS.Name = "lstNoAccLiftTag_VS"
        Me.lstNoAccLiftTag_VS.Size = New System.Drawing.Size(157, 238)
        Me.lstNoAccLiftTag_VS.Sorted = True
        Me.lstNoAccLiftTag_VS.TabIndex = 73
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label8.Location = New System.Drawing.Point(312, 11)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(87, 13)
        Me.Label8.TabIndex = 72
        Me.Label8.Text = "Lift Tag (Access)"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label7.Location = New System.Drawing.Point(23, 11)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(104, 13)
        Me.Label7.TabIndex = 71
        Me.Label7.Text = "Lift Tag (No Access)"
        '
        'btnDevTagRemove_VS
        '
        Me.btnDevTagRemove_VS.Location = New System.Drawing.Point(210, 142)
        Me.btnDevTagRemove_VS.Name = "btnDevTagRemove_VS"
        Me.btnDevTagRemove_VS.Size = New System.Drawing.Size(75, 23)
        Me.btnDevTagRemove_VS.TabIndex = 70
        Me.btnDevTagRemove_VS.Text = "<< Remove"
        Me.btnDevTagRemove_VS.UseVisualStyleBackColor = True
        '
        'btnDevTagAdd_VS
        '
        Me.btnDevTagAdd_VS.Location = New System.Drawing.Point(210, 99)
        Me.btnDevTagAdd_VS.Name = "btnDevTagAdd_VS"
        Me.btnDevTagAdd_VS.Size = New System.Drawing.Size(75, 23)
        Me.btnDevTagAdd_VS.TabIndex = 69
        Me.btnDevTagAdd_VS.Text = "Add >>"
        Me.btnDevTagAdd_VS.UseVisualStyleBackColor = True
        '
        'txtTimeAccDesc_VS
        '
        Me.txtTimeAccDesc_VS.AcceptsReturn = True
        Me.txtTimeAccDesc_VS.Location = New System.Drawing.Point(341, 43)
        Me.txtTimeAccDesc_VS.MaxLength = 255
        Me.txtTimeAccDesc_VS.Multiline = True
        Me.txtTimeAccDesc_VS.Name = "txtTimeAccDesc_VS"
        Me.txtTimeAccDesc_VS.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtTimeAccDesc_VS.Size = New System.Drawing.Size(494, 57)
        Me.txtTimeAccDesc_VS.TabIndex = 65
        '
        'btnTZAdd_VS
        '
        Me.btnTZAdd_VS.Location = New System.Drawing.Point(602, 106)
        Me.btnTZAdd_VS.Name = "btnTZAdd_VS"
        Me.btnTZAdd_VS.Size = New System.Drawing.Size(75, 23)
        Me.btnTZAdd_VS.TabIndex = 60
        Me.btnTZAdd_VS.Text = "Browse"
        Me.btnTZAdd_VS.UseVisualStyleBackColor = True
        '
        'txtTZTag_VS
        '
        Me.txtTZTag_VS.Location = New System.Drawing.Point(341, 108)
        Me.txtTZTag_VS.MaxLength = 20
        Me.txtTZTag_VS.Name = "txtTZTag_VS"
        Me.txtTZTag_VS.ReadOnly = True
        Me.txtTZTag_VS.Size = New System.Drawing.Size(245, 20)
        Me.txtTZTag_VS.TabIndex = 59
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label2.Location = New System.Drawing.Point(224, 111)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(75, 13)
        Me.Label2.TabIndex = 58
        Me.Label2.Text = "Timezone Tag"
        '
        'lblAcc_Desc
        '
        Me.lblAcc_Desc.AutoSize = True
        Me.lblAcc_Desc.BackColor = System.Drawing.SystemColors.Control
        Me.lblAcc_Desc.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblAcc_Desc.Location = New System.Drawing.Point(224, 43)
        Me.lblAcc_Desc.Name = "lblAcc_Desc"
        Me.lblAcc_Desc.Size = New System.Drawing.Size(60, 13)
        Me.lblAcc_Desc.TabIndex = 55
        Me.lblAcc_Desc.Text = "Description"
        '
        'txtTimeAccTag_VS
        '
        Me.txtTimeAccTag_VS.Location = New System.Drawing.Point(341, 17)
        Me.txtTimeAccTag_VS.MaxLength = 20
        Me.txtTimeAccTag_VS.Name = "txtTimeAccTag_VS"
        Me.txtTimeAccTag_VS.Size = New System.Drawing.Size(269, 20)
        Me.txtTimeAccTag_VS.TabIndex = 53
        '
        'lblAcc_Tag
        '
        Me.lblAcc_Tag.AutoSize = True
        Me.lblAcc_Tag.BackColor = System.Drawing.SystemColors.Control
        Me.lblAcc_Tag.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblAcc_Tag.Location = New System.Drawing.Point(224, 20)
        Me.lblAcc_Tag.Name = "lblAcc_Tag"
        Me.lblAcc_Tag.Size = New System.Drawing.Size(112, 13)
        Me.lblAcc_Tag.TabIndex = 52
        Me.lblAcc_Tag.Text = "Time Accessibility Tag"
        '
        'tvTimeAcc_VS
        '
        Me.tvTimeAcc_VS.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tvTimeAcc_VS.Location = New System.Drawing.Point(0, 0)
        Me.tvTimeAcc_VS.Name = "tvTimeAcc_VS"
        TreeNode13.Name = "Node0"
        TreeNode13.Text = "Time Accessibility"
        Me.tvTimeAcc_VS.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode13})
        Me.tvTimeAcc_VS.Size = New System.Drawing.Size(200, 417)
        Me.tvTimeAcc_VS.TabIndex = 1
        '
        'Splitter1
        '
        Me.Splitter1.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Splitter1.Dock = System.Windows.Forms.DockStyle.Right
        Me.Splitter1.Location = New System.Drawing.Point(200, 0)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(661, 417)
        Me.Splitter1.TabIndex = 0
        Me.Splitter1.TabStop = False
        '
        'tsTZ_VS
        '
        Me.tsTZ_VS.AutoSize = False
        Me.tsTZ_VS.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tsTZ_VS.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsTZ_VS.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.tsTZ_VS.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbtnTimeAccNew_VS, Me.tsbtnTimeAccEdit_VS, Me.tsbtnTimeAccDel_VS, Me.tsbtnTimeAccRpt_VS, Me.tsbtnTimeAccClose_VS, Me.tsbtnTimeAccCanc_VS, Me.tsbtnTimeAccSave_VS})
        Me.tsTZ_VS.Location = New System.Drawing.Point(0, 0)
        Me.tsTZ_VS.Name = "tsTZ_VS"
        Me.tsTZ_VS.Size = New System.Drawing.Size(861, 57)
        Me.tsTZ_VS.TabIndex = 1
        Me.tsTZ_VS.Text = "ToolStrip1"
        '
        'tsbtnTimeAccNew_VS
        '
        Me.tsbtnTimeAccNew_VS.AutoSize = False
        Me.tsbtnTimeAccNew_VS.Image = CType(resources.GetObject("tsbtnTimeAccNew_VS.Image"), System.Drawing.Image)
        Me.tsbtnTimeAccNew_VS.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnTimeAccNew_VS.Name = "tsbtnTimeAccNew_VS"
        Me.tsbtnTimeAccNew_VS.Size = New System.Drawing.Size(112, 56)
        Me.tsbtnTimeAccNew_VS.Text = "New Time Acc."
        Me.tsbtnTimeAccNew_VS.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbtnTimeAccEdit_VS
        '
        Me.tsbtnTimeAccEdit_VS.AutoSize = False
        Me.tsbtnTimeAccEdit_VS.Image = CType(resources.GetObject("tsbtnTimeAccEdit_VS.Image"), System.Drawing.Image)
        Me.tsbtnTimeAccEdit_VS.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnTimeAccEdit_VS.Name = "tsbtnTimeAccEdit_VS"
        Me.tsbtnTimeAccEdit_VS.Size = New System.Drawing.Size(112, 56)
        Me.tsbtnTimeAccEdit_VS.Text = "Edit Time Acc."
        Me.tsbtnTimeAccEdit_VS.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbtnTimeAccDel_VS
        '
        Me.tsbtnTimeAccDel_VS.AutoSize = False
        Me.tsbtnTimeAccDel_VS.Image = CType(resources.GetObject("tsbtnTimeAccDel_VS.Image"), System.Drawing.Image)
        Me.tsbtnTimeAccDel_VS.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnTimeAccDel_VS.Name = "tsbtnTimeAccDel_VS"
        Me.tsbtnTimeAccDel_VS.Size = New System.Drawing.Size(112, 56)
        Me.tsbtnTimeAccDel_VS.Text = "Delete Time Acc."
        Me.tsbtnTimeAccDel_VS.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbtnTimeAccRpt_VS
        '
        Me.tsbtnTimeAccRpt_VS.AutoSize = False
        Me.tsbtnTimeAccRpt_VS.Image = CType(resources.GetObject("tsbtnTimeAccRpt_VS.Image"), System.Drawing.Image)
        Me.tsbtnTimeAccRpt_VS.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnTimeAccRpt_VS.Name = "tsbtnTimeAccRpt_VS"
        Me.tsbtnTimeAccRpt_VS.Size = New System.Drawing.Size(112, 56)
        Me.tsbtnTimeAccRpt_VS.Text = "View Report"
        Me.tsbtnTimeAccRpt_VS.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbtnTimeAccClose_VS
        '
        Me.tsbtnTimeAccClose_VS.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbtnTimeAccClose_VS.AutoSize = False
        Me.tsbtnTimeAccClose_VS.Image = CType(resources.GetObject("tsbtnTimeAccClose_VS.Image"), System.Drawing.Image)
        Me.tsbtnTimeAccClose_VS.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnTimeAccClose_VS.Name = "tsbtnTimeAccClose_VS"
        Me.tsbtnTimeAccClose_VS.Size = New System.Drawing.Size(112, 56)
        Me.tsbtnTimeAccClose_VS.Text = "Close"
        Me.tsbtnTimeAccClose_VS.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbtnTimeAccCanc_VS
        '
        Me.tsbtnTimeAccCanc_VS.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbtnTimeAccCanc_VS.AutoSize = False
        Me.tsbtnTimeAccCanc_VS.Image = CType(resources.GetObject("tsbtnTimeAccCanc_VS.Image"), System.Drawing.Image)
        Me.tsbtnTimeAccCanc_VS.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnTimeAccCanc_VS.Name = "tsbtnTimeAccCanc_VS"
        Me.tsbtnTimeAccCanc_VS.Size = New System.Drawing.Size(112, 56)
        Me.tsbtnTimeAccCanc_VS.Text = "Cancel"
        Me.tsbtnTimeAccCanc_VS.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbtnTimeAccSave_VS
        '
        Me.tsbtnTimeAccSave_VS.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbtnTimeAccSave_VS.AutoSize = False
        Me.tsbtnTimeAccSave_VS.Image = CType(resources.GetObject("tsbtnTimeAccSave_VS.Image"), System.Drawing.Image)
        Me.tsbtnTimeAccSave_VS.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnTimeAccSave_VS.Name = "tsbtnTimeAccSave_VS"
        Me.tsbtnTimeAccSave_VS.Size = New System.Drawing.Size(112, 56)
        Me.tsbtnTimeAccSave_VS.Text = "Save"
        Me.tsbtnTimeAccSave_VS.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tabFlrAcc_VS
        '
        Me.tabFlrAcc_VS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tabFlrAcc_VS.Controls.Add(Me.SplitContainer1)
        Me.tabFlrAcc_VS.Controls.Add(Me.pnlCtrlBtn_VS)
        Me.tabFlrAcc_VS.Location = New System.Drawing.Point(4, 22)
        Me.tabFlrAcc_VS.Name = "tabFlrAcc_VS"
        Me.tabFlrAcc_VS.Padding = New System.Windows.Forms.Padding(3)
        Me.tabFlrAcc_VS.Size = New System.Drawing.Size(867, 484)
        Me.tabFlrAcc_VS.TabIndex = 0
        Me.tabFlrAcc_VS.Text = "Visitor Floor Accessibility"
        Me.tabFlrAcc_VS.UseVisualStyleBackColor = True
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 1)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.tvFlrAcc_VS)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label16)
        Me.SplitContainer1.Panel2.Controls.Add(Me.rbtnFlrAccMulti_VS)
        Me.SplitContainer1.Panel2.Controls.Add(Me.rbtnFlrAccSingle_VS)
        Me.SplitContainer1.Panel2.Controls.Add(Me.btnFlrAccRemove_VS)
        Me.SplitContainer1.Panel2.Controls.Add(Me.btnFlrAccAdd_VS)
        Me.SplitContainer1.Panel2.Controls.Add(Me.dgvFlrAcc_VS)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label1)
        Me.SplitContainer1.Panel2.Controls.Add(Me.lstboxFZ_VS)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label3)
        Me.SplitContainer1.Panel2.Controls.Add(Me.lstboxLiftTag_VS)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label4)
        Me.SplitContainer1.Panel2.Controls.Add(Me.txtFlrAccDesc_VS)
        Me.SplitContainer1.Panel2.Controls.Add(Me.txtFlrAccTag_VS)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label5)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label6)
        Me.SplitContainer1.Size = New System.Drawing.Size(867, 443)
        Me.SplitContainer1.SplitterDistance = 200
        Me.SplitContainer1.TabIndex = 14
        '
        'tvFlrAcc_VS
        '
        Me.tvFlrAcc_VS.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tvFlrAcc_VS.Location = New System.Drawing.Point(0, 0)
        Me.tvFlrAcc_VS.Name = "tvFlrAcc_VS"
        TreeNode14.Name = "Node0"
        TreeNode14.Text = "Floor Accessibility"
        Me.tvFlrAcc_VS.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode14})
        Me.tvFlrAcc_VS.Size = New System.Drawing.Size(200, 443)
        Me.tvFlrAcc_VS.TabIndex = 1
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.SystemColors.Control
        Me.Label16.ForeColor = System.Drawing.Color.Red
        Me.Label16.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label16.Location = New System.Drawing.Point(9, 31)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(11, 13)
        Me.Label16.TabIndex = 71
        Me.Label16.Text = "*"
        '
        'rbtnFlrAccMulti_VS
        '
        Me.rbtnFlrAccMulti_VS.AutoSize = True
        Me.rbtnFlrAccMulti_VS.Location = New System.Drawing.Point(93, 11)
        Me.rbtnFlrAccMulti_VS.Name = "rbtnFlrAccMulti_VS"
        Me.rbtnFlrAccMulti_VS.Size = New System.Drawing.Size(47, 17)
        Me.rbtnFlrAccMulti_VS.TabIndex = 30
        Me.rbtnFlrAccMulti_VS.TabStop = True
        Me.rbtnFlrAccMulti_VS.Text = "Multi"
        Me.rbtnFlrAccMulti_VS.UseVisualStyleBackColor = True
        Me.rbtnFlrAccMulti_VS.Visible = False
        '
        'rbtnFlrAccSingle_VS
        '
        Me.rbtnFlrAccSingle_VS.AutoSize = True
        Me.rbtnFlrAccSingle_VS.Location = New System.Drawing.Point(9, 11)
        Me.rbtnFlrAccSingle_VS.Name = "rbtnFlrAccSingle_VS"
        Me.rbtnFlrAccSingle_VS.Size = New System.Drawing.Size(54, 17)
        Me.rbtnFlrAccSingle_VS.TabIndex = 29
        Me.rbtnFlrAccSingle_VS.TabStop = True
        Me.rbtnFlrAccSingle_VS.Text = "Single"
        Me.rbtnFlrAccSingle_VS.UseVisualStyleBackColor = True
        Me.rbtnFlrAccSingle_VS.Visible = False
        '
        'btnFlrAccRemove_VS
        '
        Me.btnFlrAccRemove_VS.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnFlrAccRemove_VS.Location = New System.Drawing.Point(297, 313)
        Me.btnFlrAccRemove_VS.Name = "btnFlrAccRemove_VS"
        Me.btnFlrAccRemove_VS.Size = New System.Drawing.Size(25, 23)
        Me.btnFlrAccRemove_VS.TabIndex = 28
        Me.btnFlrAccRemove_VS.Text = "<"
        Me.btnFlrAccRemove_VS.UseVisualStyleBackColor = True
        '
        'btnFlrAccAdd_VS
        '
        Me.btnFlrAccAdd_VS.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnFlrAccAdd_VS.Location = New System.Drawing.Point(297, 264)
        Me.btnFlrAccAdd_VS.Name = "btnFlrAccAdd_VS"
        Me.btnFlrAccAdd_VS.Size = New System.Drawing.Size(25, 23)
        Me.btnFlrAccAdd_VS.TabIndex = 27
        Me.btnFlrAccAdd_VS.Text = ">"
        Me.btnFlrAccAdd_VS.UseVisualStyleBackColor = True
        '
        'dgvFlrAcc_VS
        '
        Me.dgvFlrAcc_VS.AllowUserToAddRows = False
        Me.dgvFlrAcc_VS.AllowUserToDeleteRows = False
        Me.dgvFlrAcc_VS.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvFlrAcc_VS.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvFlrAcc_VS.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colLiftTag, Me.colFlrZoneTag, Me.colFlrSel})
        Me.dgvFlrAcc_VS.Location = New System.Drawing.Point(328, 163)
        Me.dgvFlrAcc_VS.MultiSelect = False
        Me.dgvFlrAcc_VS.Name = "dgvFlrAcc_VS"
        Me.dgvFlrAcc_VS.ReadOnly = True
        Me.dgvFlrAcc_VS.RowHeadersVisible = False
        Me.dgvFlrAcc_VS.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvFlrAcc_VS.Size = New System.Drawing.Size(325, 277)
        Me.dgvFlrAcc_VS.TabIndex = 26
        '
        'colLiftTag
        '
        Me.colLiftTag.FillWeight = 50.0!
        Me.colLiftTag.HeaderText = "Lift Tag"
        Me.colLiftTag.Name = "colLiftTag"
        Me.colLiftTag.ReadOnly = True
        '
        'colFlrZoneTag
        '
        Me.colFlrZoneTag.FillWeight = 75.0!
        Me.colFlrZoneTag.HeaderText = "Floor Zone Tag"
        Me.colFlrZoneTag.Name = "colFlrZoneTag"
        Me.colFlrZoneTag.ReadOnly = True
        '
        'colFlrSel
        '
        Me.colFlrSel.HeaderText = "Floor Selection"
        Me.colFlrSel.Name = "colFlrSel"
        Me.colFlrSel.ReadOnly = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label1.Location = New System.Drawing.Point(325, 146)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(81, 13)
        Me.Label1.TabIndex = 25
        Me.Label1.Text = "Lift Accessibility"
        '
        'lstboxFZ_VS
        '
        Me.lstboxFZ_VS.FormattingEnabled = True
        Me.lstboxFZ_VS.Location = New System.Drawing.Point(159, 163)
        Me.lstboxFZ_VS.Name = "lstboxFZ_VS"
        Me.lstboxFZ_VS.Size = New System.Drawing.Size(132, 277)
        Me.lstboxFZ_VS.Sorted = True
        Me.lstboxFZ_VS.TabIndex = 23
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label3.Location = New System.Drawing.Point(159, 146)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(58, 13)
        Me.Label3.TabIndex = 21
        Me.Label3.Text = "Floor Zone"
        '
        'lstboxLiftTag_VS
        '
        Me.lstboxLiftTag_VS.FormattingEnabled = True
        Me.lstboxLiftTag_VS.Location = New System.Drawing.Point(9, 163)
        Me.lstboxLiftTag_VS.Name = "lstboxLiftTag_VS"
        Me.lstboxLiftTag_VS.Size = New System.Drawing.Size(132, 277)
        Me.lstboxLiftTag_VS.Sorted = True
        Me.lstboxLiftTag_VS.TabIndex = 20
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label4.Location = New System.Drawing.Point(6, 146)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(43, 13)
        Me.Label4.TabIndex = 19
        Me.Label4.Text = "Lift Tag"
        '
        'txtFlrAccDesc_VS
        '
        Me.txtFlrAccDesc_VS.AcceptsReturn = True
        Me.txtFlrAccDesc_VS.Location = New System.Drawing.Point(162, 67)
        Me.txtFlrAccDesc_VS.MaxLength = 255
        Me.txtFlrAccDesc_VS.Multiline = True
        Me.txtFlrAccDesc_VS.Name = "txtFlrAccDesc_VS"
        Me.txtFlrAccDesc_VS.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtFlrAccDesc_VS.Size = New System.Drawing.Size(491, 68)
        Me.txtFlrAccDesc_VS.TabIndex = 18
        '
        'txtFlrAccTag_VS
        '
        Me.txtFlrAccTag_VS.Location = New System.Drawing.Point(162, 28)
        Me.txtFlrAccTag_VS.MaxLength = 25
        Me.txtFlrAccTag_VS.Name = "txtFlrAccTag_VS"
        Me.txtFlrAccTag_VS.Size = New System.Drawing.Size(208, 20)
        Me.txtFlrAccTag_VS.TabIndex = 17
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label5.Location = New System.Drawing.Point(19, 67)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(60, 13)
        Me.Label5.TabIndex = 16
        Me.Label5.Text = "Description"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label6.Location = New System.Drawing.Point(19, 31)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(143, 13)
        Me.Label6.TabIndex = 15
        Me.Label6.Text = "Floor Accessibility Tag Name"
        '
        'pnlCtrlBtn_VS
        '
        Me.pnlCtrlBtn_VS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlCtrlBtn_VS.Controls.Add(Me.btnFlrAccRpt_VS)
        Me.pnlCtrlBtn_VS.Controls.Add(Me.btnFlrAccSave_VS)
        Me.pnlCtrlBtn_VS.Controls.Add(Me.btnFlrAccNew_VS)
        Me.pnlCtrlBtn_VS.Controls.Add(Me.btnFlrAccDel_VS)
        Me.pnlCtrlBtn_VS.Controls.Add(Me.btnFlrAccEdit_VS)
        Me.pnlCtrlBtn_VS.Controls.Add(Me.btnFlrAccCanc_VS)
        Me.pnlCtrlBtn_VS.Controls.Add(Me.btnFlrAccClose_VS)
        Me.pnlCtrlBtn_VS.Location = New System.Drawing.Point(1, 449)
        Me.pnlCtrlBtn_VS.Name = "pnlCtrlBtn_VS"
        Me.pnlCtrlBtn_VS.Size = New System.Drawing.Size(866, 33)
        Me.pnlCtrlBtn_VS.TabIndex = 13
        '
        'btnFlrAccRpt_VS
        '
        Me.btnFlrAccRpt_VS.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnFlrAccRpt_VS.Location = New System.Drawing.Point(433, 5)
        Me.btnFlrAccRpt_VS.Name = "btnFlrAccRpt_VS"
        Me.btnFlrAccRpt_VS.Size = New System.Drawing.Size(136, 23)
        Me.btnFlrAccRpt_VS.TabIndex = 10
        Me.btnFlrAccRpt_VS.Text = "Floor Accessibility Report"
        Me.btnFlrAccRpt_VS.UseVisualStyleBackColor = True
        '
        'btnFlrAccSave_VS
        '
        Me.btnFlrAccSave_VS.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnFlrAccSave_VS.Location = New System.Drawing.Point(597, 5)
        Me.btnFlrAccSave_VS.Name = "btnFlrAccSave_VS"
        Me.btnFlrAccSave_VS.Size = New System.Drawing.Size(126, 23)
        Me.btnFlrAccSave_VS.TabIndex = 11
        Me.btnFlrAccSave_VS.Text = "Save"
        Me.btnFlrAccSave_VS.UseVisualStyleBackColor = True
        '
        'btnFlrAccNew_VS
        '
        Me.btnFlrAccNew_VS.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnFlrAccNew_VS.Location = New System.Drawing.Point(4, 5)
        Me.btnFlrAccNew_VS.Name = "btnFlrAccNew_VS"
        Me.btnFlrAccNew_VS.Size = New System.Drawing.Size(126, 23)
        Me.btnFlrAccNew_VS.TabIndex = 7
        Me.btnFlrAccNew_VS.Text = "New Floor Accessibility"
        Me.btnFlrAccNew_VS.UseVisualStyleBackColor = True
        '
        'btnFlrAccDel_VS
        '
        Me.btnFlrAccDel_VS.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnFlrAccDel_VS.Location = New System.Drawing.Point(269, 5)
        Me.btnFlrAccDel_VS.Name = "btnFlrAccDel_VS"
        Me.btnFlrAccDel_VS.Size = New System.Drawing.Size(136, 23)
        Me.btnFlrAccDel_VS.TabIndex = 9
        Me.btnFlrAccDel_VS.Text = "Delete Floor Accessibility"
        Me.btnFlrAccDel_VS.UseVisualStyleBackColor = True
        '
        'btnFlrAccEdit_VS
        '
        Me.btnFlrAccEdit_VS.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnFlrAccEdit_VS.Location = New System.Drawing.Point(137, 5)
        Me.btnFlrAccEdit_VS.Name = "btnFlrAccEdit_VS"
        Me.btnFlrAccEdit_VS.Size = New System.Drawing.Size(126, 23)
        Me.btnFlrAccEdit_VS.TabIndex = 8
        Me.btnFlrAccEdit_VS.Text = "Edit Floor Accessibility"
        Me.btnFlrAccEdit_VS.UseVisualStyleBackColor = True
        '
        'btnFlrAccCanc_VS
        '
        Me.btnFlrAccCanc_VS.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnFlrAccCanc_VS.Location = New System.Drawing.Point(729, 5)
        Me.btnFlrAccCanc_VS.Name = "btnFlrAccCanc_VS"
        Me.btnFlrAccCanc_VS.Size = New System.Drawing.Size(126, 23)
        Me.btnFlrAccCanc_VS.TabIndex = 12
        Me.btnFlrAccCanc_VS.Text = "Cancel"
        Me.btnFlrAccCanc_VS.UseVisualStyleBackColor = True
        '
        'btnFlrAccClose_VS
        '
        Me.btnFlrAccClose_VS.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnFlrAccClose_VS.Location = New System.Drawing.Point(729, 5)
        Me.btnFlrAccClose_VS.Name = "btnFlrAccClose_VS"
        Me.btnFlrAccClose_VS.Size = New System.Drawing.Size(126, 23)
        Me.btnFlrAccClose_VS.TabIndex = 13
        Me.btnFlrAccClose_VS.Text = "Close"
        Me.btnFlrAccClose_VS.UseVisualStyleBackColor = True
        '
        'tabViewRpt_VS
        '
        Me.tabViewRpt_VS.Controls.Add(Me.SplitContainer4)
        Me.tabViewRpt_VS.Location = New System.Drawing.Point(4, 22)
        Me.tabViewRpt_VS.Name = "tabViewRpt_VS"
        Me.tabViewRpt_VS.Size = New System.Drawing.Size(867, 484)
        Me.tabViewRpt_VS.TabIndex = 3
        Me.tabViewRpt_VS.Text = "Visitor Reports"
        Me.tabViewRpt_VS.UseVisualStyleBackColor = True
        '
        'SplitContainer4
        '
        Me.SplitContainer4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer4.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer4.Name = "SplitContainer4"
        Me.SplitContainer4.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer4.Panel1
        '
        Me.SplitContainer4.Panel1.Controls.Add(Me.pnlRpt)
        '
        'SplitContainer4.Panel2
        '
        Me.SplitContainer4.Panel2.Controls.Add(Me.btnCancRpt_VS)
        Me.SplitContainer4.Panel2.Controls.Add(Me.btnViewRpt_VS)
        Me.SplitContainer4.Size = New System.Drawing.Size(867, 484)
        Me.SplitContainer4.SplitterDistance = 419
        Me.SplitContainer4.TabIndex = 0
        '
        'pnlRpt
        '
        Me.pnlRpt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlRpt.Controls.Add(Me.cboCPRpt_RptSelect)
        Me.pnlRpt.Controls.Add(Me.lblCPRpt_RptSelect)
        Me.pnlRpt.Controls.Add(Me.lblRptTitle_VS)
        Me.pnlRpt.Controls.Add(Me.PnlRegInfo_VS)
        Me.pnlRpt.Controls.Add(Me.pnlTransRpt_VS)
        Me.pnlRpt.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlRpt.Location = New System.Drawing.Point(0, 0)
        Me.pnlRpt.Name = "pnlRpt"
        Me.pnlRpt.Size = New System.Drawing.Size(867, 419)
        Me.pnlRpt.TabIndex = 0
        '
        'cboCPRpt_RptSelect
        '
        Me.cboCPRpt_RptSelect.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCPRpt_RptSelect.FormattingEnabled = True
        Me.cboCPRpt_RptSelect.Items.AddRange(New Object() {"Registered Visitor Report"})
        Me.cboCPRpt_RptSelect.Location = New System.Drawing.Point(369, 25)
        Me.cboCPRpt_RptSelect.Name = "cboCPRpt_RptSelect"
        Me.cboCPRpt_RptSelect.Size = New System.Drawing.Size(234, 21)
        Me.cboCPRpt_RptSelect.TabIndex = 6
        '
        'lblCPRpt_RptSelect
        '
        Me.lblCPRpt_RptSelect.AutoSize = True
        Me.lblCPRpt_RptSelect.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblCPRpt_RptSelect.Location = New System.Drawing.Point(242, 29)
        Me.lblCPRpt_RptSelect.Name = "lblCPRpt_RptSelect"
        Me.lblCPRpt_RptSelect.Size = New System.Drawing.Size(113, 13)
        Me.lblCPRpt_RptSelect.TabIndex = 5
        Me.lblCPRpt_RptSelect.Text = "Report Type Selection"
        '
        'lblRptTitle_VS
        '
        Me.lblRptTitle_VS.AutoSize = True
        Me.lblRptTitle_VS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblRptTitle_VS.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblRptTitle_VS.Location = New System.Drawing.Point(366, 9)
        Me.lblRptTitle_VS.Name = "lblRptTitle_VS"
        Me.lblRptTitle_VS.Size = New System.Drawing.Size(90, 13)
        Me.lblRptTitle_VS.TabIndex = 4
        Me.lblRptTitle_VS.Text = "Visitor Reports"
        '
        'PnlRegInfo_VS
        '
        Me.PnlRegInfo_VS.Controls.Add(Me.dtpVSRec_DateE)
        Me.PnlRegInfo_VS.Controls.Add(Me.dtpVSRec_DateS)
        Me.PnlRegInfo_VS.Controls.Add(Me.cbbVSRec_Sorted)
        Me.PnlRegInfo_VS.Controls.Add(Me.Label14)
        Me.PnlRegInfo_VS.Controls.Add(Me.dtpVSRec_RetDateE)
        Me.PnlRegInfo_VS.Controls.Add(Me.dtpVSRec_RetDateS)
        Me.PnlRegInfo_VS.Controls.Add(Me.dtpVSRec_ExpDateE)
        Me.PnlRegInfo_VS.Controls.Add(Me.dtpVSRec_ExpDateS)
        Me.PnlRegInfo_VS.Controls.Add(Me.dtpVSRec_RetTimeE)
        Me.PnlRegInfo_VS.Controls.Add(Me.dtpVSRec_RetTimeS)
        Me.PnlRegInfo_VS.Controls.Add(Me.chkVSRec_ReturnTime)
        Me.PnlRegInfo_VS.Controls.Add(Me.ChkVSRec_ReturnDate)
        Me.PnlRegInfo_VS.Controls.Add(Me.chkVSRec_ExpDate)
        Me.PnlRegInfo_VS.Controls.Add(Me.cbbVSRec_DoorAccE)
        Me.PnlRegInfo_VS.Controls.Add(Me.cbbVSRec_DoorAccS)
        Me.PnlRegInfo_VS.Controls.Add(Me.chkVSRec_DoorAcc)
        Me.PnlRegInfo_VS.Controls.Add(Me.cbbVSRec_LiftAccE)
        Me.PnlRegInfo_VS.Controls.Add(Me.cbbVSRec_LiftAccS)
        Me.PnlRegInfo_VS.Controls.Add(Me.cbbVSRec_NameE)
        Me.PnlRegInfo_VS.Controls.Add(Me.cbbVSRec_NameS)
        Me.PnlRegInfo_VS.Controls.Add(Me.chkVSRec_Name)
        Me.PnlRegInfo_VS.Controls.Add(Me.chkVSRec_LiftAcc)
        Me.PnlRegInfo_VS.Controls.Add(Me.Label11)
        Me.PnlRegInfo_VS.Controls.Add(Me.cbbVSRec_CardNoE)
        Me.PnlRegInfo_VS.Controls.Add(Me.cbbVSRec_CardNoS)
        Me.PnlRegInfo_VS.Controls.Add(Me.dtpVSRec_TimeE)
        Me.PnlRegInfo_VS.Controls.Add(Me.dtpVSRec_TimeS)
        Me.PnlRegInfo_VS.Controls.Add(Me.chkVSRec_CardNo)
        Me.PnlRegInfo_VS.Controls.Add(Me.chkVSRec_Time)
        Me.PnlRegInfo_VS.Controls.Add(Me.Label12)
        Me.PnlRegInfo_VS.Controls.Add(Me.Label13)
        Me.PnlRegInfo_VS.Location = New System.Drawing.Point(160, 68)
        Me.PnlRegInfo_VS.Name = "PnlRegInfo_VS"
        Me.PnlRegInfo_VS.Size = New System.Drawing.Size(546, 337)
        Me.PnlRegInfo_VS.TabIndex = 8
        '
        'dtpVSRec_DateE
        '
        Me.dtpVSRec_DateE.CustomFormat = "dd-MMM-yyyy"
        Me.dtpVSRec_DateE.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpVSRec_DateE.Location = New System.Drawing.Point(379, 35)
        Me.dtpVSRec_DateE.MaxDate = New Date(2099, 12, 31, 0, 0, 0, 0)
        Me.dtpVSRec_DateE.Name = "dtpVSRec_DateE"
        Me.dtpVSRec_DateE.Size = New System.Drawing.Size(149, 20)
        Me.dtpVSRec_DateE.TabIndex = 88
        '
        'dtpVSRec_DateS
        '
        Me.dtpVSRec_DateS.CustomFormat = "dd-MMM-yyyy"
        Me.dtpVSRec_DateS.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpVSRec_DateS.Location = New System.Drawing.Point(170, 35)
        Me.dtpVSRec_DateS.MaxDate = New Date(2099, 12, 31, 0, 0, 0, 0)
        Me.dtpVSRec_DateS.Name = "dtpVSRec_DateS"
        Me.dtpVSRec_DateS.Size = New System.Drawing.Size(149, 20)
        Me.dtpVSRec_DateS.TabIndex = 87
        '
        'cbbVSRec_Sorted
        '
        Me.cbbVSRec_Sorted.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbbVSRec_Sorted.FormattingEnabled = True
        Me.cbbVSRec_Sorted.Items.AddRange(New Object() {"Check-IN Date", "Check-IN Time", "Card Number", "Visitor Name", "Lift Accessibility", "Time Accessibility", "Expiry Date", "Return Date", "Return Time"})
        Me.cbbVSRec_Sorted.Location = New System.Drawing.Point(170, 285)
        Me.cbbVSRec_Sorted.Name = "cbbVSRec_Sorted"
        Me.cbbVSRec_Sorted.Size = New System.Drawing.Size(149, 21)
        Me.cbbVSRec_Sorted.TabIndex = 86
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label14.Location = New System.Drawing.Point(38, 288)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(53, 13)
        Me.Label14.TabIndex = 85
        Me.Label14.Text = "Sorted By"
        '
        'dtpVSRec_RetDateE
        '
        Me.dtpVSRec_RetDateE.CustomFormat = "dd-MMM-yyyy"
        Me.dtpVSRec_RetDateE.Enabled = False
        Me.dtpVSRec_RetDateE.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpVSRec_RetDateE.Location = New System.Drawing.Point(379, 219)
        Me.dtpVSRec_RetDateE.MaxDate = New Date(2099, 12, 31, 0, 0, 0, 0)
        Me.dtpVSRec_RetDateE.Name = "dtpVSRec_RetDateE"
        Me.dtpVSRec_RetDateE.Size = New System.Drawing.Size(149, 20)
        Me.dtpVSRec_RetDateE.TabIndex = 84
        '
        'dtpVSRec_RetDateS
        '
        Me.dtpVSRec_RetDateS.CustomFormat = "dd-MMM-yyyy"
        Me.dtpVSRec_RetDateS.Enabled = False
        Me.dtpVSRec_RetDateS.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpVSRec_RetDateS.Location = New System.Drawing.Point(170, 219)
        Me.dtpVSRec_RetDateS.MaxDate = New Date(2099, 12, 31, 0, 0, 0, 0)
        Me.dtpVSRec_RetDateS.Name = "dtpVSRec_RetDateS"
        Me.dtpVSRec_RetDateS.Size = New System.Drawing.Size(149, 20)
        Me.dtpVSRec_RetDateS.TabIndex = 83
        '
        'dtpVSRec_ExpDateE
        '
        Me.dtpVSRec_ExpDateE.CustomFormat = "dd-MMM-yyyy"
        Me.dtpVSRec_ExpDateE.Enabled = False
        Me.dtpVSRec_ExpDateE.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpVSRec_ExpDateE.Location = New System.Drawing.Point(379, 192)
        Me.dtpVSRec_ExpDateE.MaxDate = New Date(2099, 12, 31, 0, 0, 0, 0)
        Me.dtpVSRec_ExpDateE.Name = "dtpVSRec_ExpDateE"
        Me.dtpVSRec_ExpDateE.Size = New System.Drawing.Size(149, 20)
        Me.dtpVSRec_ExpDateE.TabIndex = 82
        '
        'dtpVSRec_ExpDateS
        '
        Me.dtpVSRec_ExpDateS.CustomFormat = "dd-MMM-yyyy"
        Me.dtpVSRec_ExpDateS.Enabled = False
        Me.dtpVSRec_ExpDateS.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpVSRec_ExpDateS.Location = New System.Drawing.Point(170, 192)
        Me.dtpVSRec_ExpDateS.MaxDate = New Date(2099, 12, 31, 0, 0, 0, 0)
        Me.dtpVSRec_ExpDateS.Name = "dtpVSRec_ExpDateS"
        Me.dtpVSRec_ExpDateS.Size = New System.Drawing.Size(149, 20)
        Me.dtpVSRec_ExpDateS.TabIndex = 81
        '
        'dtpVSRec_RetTimeE
        '
        Me.dtpVSRec_RetTimeE.CustomFormat = "HH:mm"
        Me.dtpVSRec_RetTimeE.Enabled = False
        Me.dtpVSRec_RetTimeE.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpVSRec_RetTimeE.Location = New System.Drawing.Point(379, 246)
        Me.dtpVSRec_RetTimeE.Name = "dtpVSRec_RetTimeE"
        Me.dtpVSRec_RetTimeE.ShowUpDown = True
        Me.dtpVSRec_RetTimeE.Size = New System.Drawing.Size(149, 20)
        Me.dtpVSRec_RetTimeE.TabIndex = 80
        '
        'dtpVSRec_RetTimeS
        '
        Me.dtpVSRec_RetTimeS.CustomFormat = "HH:mm"
        Me.dtpVSRec_RetTimeS.Enabled = False
        Me.dtpVSRec_RetTimeS.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpVSRec_RetTimeS.Location = New System.Drawing.Point(170, 246)
        Me.dtpVSRec_RetTimeS.Name = "dtpVSRec_RetTimeS"
        Me.dtpVSRec_RetTimeS.ShowUpDown = True
        Me.dtpVSRec_RetTimeS.Size = New System.Drawing.Size(149, 20)
        Me.dtpVSRec_RetTimeS.TabIndex = 79
        '
        'chkVSRec_ReturnTime
        '
        Me.chkVSRec_ReturnTime.AutoSize = True
        Me.chkVSRec_ReturnTime.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chkVSRec_ReturnTime.Location = New System.Drawing.Point(19, 249)
        Me.chkVSRec_ReturnTime.Name = "chkVSRec_ReturnTime"
        Me.chkVSRec_ReturnTime.Size = New System.Drawing.Size(84, 17)
        Me.chkVSRec_ReturnTime.TabIndex = 78
        Me.chkVSRec_ReturnTime.Text = "Return Time"
        Me.chkVSRec_ReturnTime.UseVisualStyleBackColor = True
        '
        'ChkVSRec_ReturnDate
        '
        Me.ChkVSRec_ReturnDate.AutoSize = True
        Me.ChkVSRec_ReturnDate.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ChkVSRec_ReturnDate.Location = New System.Drawing.Point(19, 222)
        Me.ChkVSRec_ReturnDate.Name = "ChkVSRec_ReturnDate"
        Me.ChkVSRec_ReturnDate.Size = New System.Drawing.Size(84, 17)
        Me.ChkVSRec_ReturnDate.TabIndex = 75
        Me.ChkVSRec_ReturnDate.Text = "Return Date"
        Me.ChkVSRec_ReturnDate.UseVisualStyleBackColor = True
        '
        'chkVSRec_ExpDate
        '
        Me.chkVSRec_ExpDate.AutoSize = True
        Me.chkVSRec_ExpDate.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chkVSRec_ExpDate.Location = New System.Drawing.Point(19, 195)
        Me.chkVSRec_ExpDate.Name = "chkVSRec_ExpDate"
        Me.chkVSRec_ExpDate.Size = New System.Drawing.Size(80, 17)
        Me.chkVSRec_ExpDate.TabIndex = 72
        Me.chkVSRec_ExpDate.Text = "Expiry Date"
        Me.chkVSRec_ExpDate.UseVisualStyleBackColor = True
        '
        'cbbVSRec_DoorAccE
        '
        Me.cbbVSRec_DoorAccE.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbbVSRec_DoorAccE.Enabled = False
        Me.cbbVSRec_DoorAccE.FormattingEnabled = True
        Me.cbbVSRec_DoorAccE.Location = New System.Drawing.Point(379, 166)
        Me.cbbVSRec_DoorAccE.Name = "cbbVSRec_DoorAccE"
        Me.cbbVSRec_DoorAccE.Size = New System.Drawing.Size(149, 21)
        Me.cbbVSRec_DoorAccE.TabIndex = 70
        '
        'cbbVSRec_DoorAccS
        '
        Me.cbbVSRec_DoorAccS.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbbVSRec_DoorAccS.Enabled = False
        Me.cbbVSRec_DoorAccS.FormattingEnabled = True
        Me.cbbVSRec_DoorAccS.Location = New System.Drawing.Point(170, 166)
        Me.cbbVSRec_DoorAccS.Name = "cbbVSRec_DoorAccS"
        Me.cbbVSRec_DoorAccS.Size = New System.Drawing.Size(149, 21)
        Me.cbbVSRec_DoorAccS.TabIndex = 68
        '
        'chkVSRec_DoorAcc
        '
        Me.chkVSRec_DoorAcc.AutoSize = True
        Me.chkVSRec_DoorAcc.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chkVSRec_DoorAcc.Location = New System.Drawing.Point(19, 168)
        Me.chkVSRec_DoorAcc.Name = "chkVSRec_DoorAcc"
        Me.chkVSRec_DoorAcc.Size = New System.Drawing.Size(109, 17)
        Me.chkVSRec_DoorAcc.TabIndex = 69
        Me.chkVSRec_DoorAcc.Text = "Time Accessibility"
        Me.chkVSRec_DoorAcc.UseVisualStyleBackColor = True
        '
        'cbbVSRec_LiftAccE
        '
        Me.cbbVSRec_LiftAccE.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbbVSRec_LiftAccE.Enabled = False
        Me.cbbVSRec_LiftAccE.FormattingEnabled = True
        Me.cbbVSRec_LiftAccE.Location = New System.Drawing.Point(379, 139)
        Me.cbbVSRec_LiftAccE.Name = "cbbVSRec_LiftAccE"
        Me.cbbVSRec_LiftAccE.Size = New System.Drawing.Size(149, 21)
        Me.cbbVSRec_LiftAccE.TabIndex = 67
        '
        'cbbVSRec_LiftAccS
        '
        Me.cbbVSRec_LiftAccS.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbbVSRec_LiftAccS.Enabled = False
        Me.cbbVSRec_LiftAccS.FormattingEnabled = True
        Me.cbbVSRec_LiftAccS.Location = New System.Drawing.Point(170, 139)
        Me.cbbVSRec_LiftAccS.Name = "cbbVSRec_LiftAccS"
        Me.cbbVSRec_LiftAccS.Size = New System.Drawing.Size(149, 21)
        Me.cbbVSRec_LiftAccS.TabIndex = 51
        '
        'cbbVSRec_NameE
        '
        Me.cbbVSRec_NameE.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbbVSRec_NameE.Enabled = False
        Me.cbbVSRec_NameE.FormattingEnabled = True
        Me.cbbVSRec_NameE.Location = New System.Drawing.Point(379, 112)
        Me.cbbVSRec_NameE.Name = "cbbVSRec_NameE"
        Me.cbbVSRec_NameE.Size = New System.Drawing.Size(149, 21)
        Me.cbbVSRec_NameE.TabIndex = 66
        '
        'cbbVSRec_NameS
        '
        Me.cbbVSRec_NameS.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbbVSRec_NameS.Enabled = False
        Me.cbbVSRec_NameS.FormattingEnabled = True
        Me.cbbVSRec_NameS.Location = New System.Drawing.Point(170, 112)
        Me.cbbVSRec_NameS.Name = "cbbVSRec_NameS"
        Me.cbbVSRec_NameS.Size = New System.Drawing.Size(149, 21)
        Me.cbbVSRec_NameS.TabIndex = 65
        '
        'chkVSRec_Name
        '
        Me.chkVSRec_Name.AutoSize = True
        Me.chkVSRec_Name.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chkVSRec_Name.Location = New System.Drawing.Point(19, 114)
        Me.chkVSRec_Name.Name = "chkVSRec_Name"
        Me.chkVSRec_Name.Size = New System.Drawing.Size(85, 17)
        Me.chkVSRec_Name.TabIndex = 64
        Me.chkVSRec_Name.Text = "Visitor Name"
        Me.chkVSRec_Name.UseVisualStyleBackColor = True
        '
        'chkVSRec_LiftAcc
        '
        Me.chkVSRec_LiftAcc.AutoSize = True
        Me.chkVSRec_LiftAcc.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chkVSRec_LiftAcc.Location = New System.Drawing.Point(19, 141)
        Me.chkVSRec_LiftAcc.Name = "chkVSRec_LiftAcc"
        Me.chkVSRec_LiftAcc.Size = New System.Drawing.Size(100, 17)
        Me.chkVSRec_LiftAcc.TabIndex = 63
        Me.chkVSRec_LiftAcc.Text = "Lift Accessibility"
        Me.chkVSRec_LiftAcc.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label11.Location = New System.Drawing.Point(34, 39)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(78, 13)
        Me.Label11.TabIndex = 62
        Me.Label11.Text = "Check-IN Date"
        '
        'cbbVSRec_CardNoE
        '
        Me.cbbVSRec_CardNoE.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbbVSRec_CardNoE.Enabled = False
        Me.cbbVSRec_CardNoE.FormattingEnabled = True
        Me.cbbVSRec_CardNoE.Location = New System.Drawing.Point(379, 87)
        Me.cbbVSRec_CardNoE.Name = "cbbVSRec_CardNoE"
        Me.cbbVSRec_CardNoE.Size = New System.Drawing.Size(149, 21)
        Me.cbbVSRec_CardNoE.TabIndex = 61
        '
        'cbbVSRec_CardNoS
        '
        Me.cbbVSRec_CardNoS.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbbVSRec_CardNoS.Enabled = False
        Me.cbbVSRec_CardNoS.FormattingEnabled = True
        Me.cbbVSRec_CardNoS.Location = New System.Drawing.Point(170, 87)
        Me.cbbVSRec_CardNoS.Name = "cbbVSRec_CardNoS"
        Me.cbbVSRec_CardNoS.Size = New System.Drawing.Size(149, 21)
        Me.cbbVSRec_CardNoS.TabIndex = 60
        '
        'dtpVSRec_TimeE
        '
        Me.dtpVSRec_TimeE.CustomFormat = "HH:mm"
        Me.dtpVSRec_TimeE.Enabled = False
        Me.dtpVSRec_TimeE.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpVSRec_TimeE.Location = New System.Drawing.Point(379, 61)
        Me.dtpVSRec_TimeE.Name = "dtpVSRec_TimeE"
        Me.dtpVSRec_TimeE.ShowUpDown = True
        Me.dtpVSRec_TimeE.Size = New System.Drawing.Size(149, 20)
        Me.dtpVSRec_TimeE.TabIndex = 59
        '
        'dtpVSRec_TimeS
        '
        Me.dtpVSRec_TimeS.CustomFormat = "HH:mm"
        Me.dtpVSRec_TimeS.Enabled = False
        Me.dtpVSRec_TimeS.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpVSRec_TimeS.Location = New System.Drawing.Point(170, 61)
        Me.dtpVSRec_TimeS.Name = "dtpVSRec_TimeS"
        Me.dtpVSRec_TimeS.ShowUpDown = True
        Me.dtpVSRec_TimeS.Size = New System.Drawing.Size(149, 20)
        Me.dtpVSRec_TimeS.TabIndex = 58
        '
        'chkVSRec_CardNo
        '
        Me.chkVSRec_CardNo.AutoSize = True
        Me.chkVSRec_CardNo.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chkVSRec_CardNo.Location = New System.Drawing.Point(19, 89)
        Me.chkVSRec_CardNo.Name = "chkVSRec_CardNo"
        Me.chkVSRec_CardNo.Size = New System.Drawing.Size(65, 17)
        Me.chkVSRec_CardNo.TabIndex = 55
        Me.chkVSRec_CardNo.Text = "Card No"
        Me.chkVSRec_CardNo.UseVisualStyleBackColor = True
        '
        'chkVSRec_Time
        '
        Me.chkVSRec_Time.AutoSize = True
        Me.chkVSRec_Time.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chkVSRec_Time.Location = New System.Drawing.Point(19, 61)
        Me.chkVSRec_Time.Name = "chkVSRec_Time"
        Me.chkVSRec_Time.Size = New System.Drawing.Size(97, 17)
        Me.chkVSRec_Time.TabIndex = 54
        Me.chkVSRec_Time.Text = "Check-IN Time"
        Me.chkVSRec_Time.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label12.Location = New System.Drawing.Point(439, 19)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(28, 13)
        Me.Label12.TabIndex = 53
        Me.Label12.Text = "Until"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label13.Location = New System.Drawing.Point(217, 19)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(55, 13)
        Me.Label13.TabIndex = 52
        Me.Label13.Text = "Start From"
        '
        'pnlTransRpt_VS
        '
        Me.pnlTransRpt_VS.Controls.Add(Me.CbbStfName)
        Me.pnlTransRpt_VS.Controls.Add(Me.cboRptActSort_ECardNo)
        Me.pnlTransRpt_VS.Controls.Add(Me.cboRptActSort_SCardNo)
        Me.pnlTransRpt_VS.Controls.Add(Me.chkRptActSort_CardNo)
        Me.pnlTransRpt_VS.Controls.Add(Me.chkRptActSort_AllTrans)
        Me.pnlTransRpt_VS.Controls.Add(Me.ChkStaff)
        Me.pnlTransRpt_VS.Controls.Add(Me.Label9)
        Me.pnlTransRpt_VS.Controls.Add(Me.cboRptActSort_ETag)
        Me.pnlTransRpt_VS.Controls.Add(Me.cboRptActSort_STag)
        Me.pnlTransRpt_VS.Controls.Add(Me.dtpRptActSort_ETime)
        Me.pnlTransRpt_VS.Controls.Add(Me.dtpRptActSort_STime)
        Me.pnlTransRpt_VS.Controls.Add(Me.dtpRptActSort_EDate)
        Me.pnlTransRpt_VS.Controls.Add(Me.dtpRptActSort_SDate)
        Me.pnlTransRpt_VS.Controls.Add(Me.Label10)
        Me.pnlTransRpt_VS.Controls.Add(Me.clbRptActSort_Trans)
        Me.pnlTransRpt_VS.Controls.Add(Me.chkRptActSort_Tag)
        Me.pnlTransRpt_VS.Controls.Add(Me.chkRptActSort_Time)
        Me.pnlTransRpt_VS.Controls.Add(Me.Label20)
        Me.pnlTransRpt_VS.Controls.Add(Me.Label21)
        Me.pnlTransRpt_VS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlTransRpt_VS.Location = New System.Drawing.Point(160, 68)
        Me.pnlTransRpt_VS.Name = "pnlTransRpt_VS"
        Me.pnlTransRpt_VS.Size = New System.Drawing.Size(546, 337)
        Me.pnlTransRpt_VS.TabIndex = 7
        Me.pnlTransRpt_VS.Visible = False
        '
        'CbbStfName
        '
        Me.CbbStfName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbbStfName.Enabled = False
        Me.CbbStfName.FormattingEnabled = True
        Me.CbbStfName.Location = New System.Drawing.Point(170, 125)
        Me.CbbStfName.Name = "CbbStfName"
        Me.CbbStfName.Size = New System.Drawing.Size(149, 21)
        Me.CbbStfName.TabIndex = 26
        '
        'cboRptActSort_ECardNo
        '
        Me.cboRptActSort_ECardNo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRptActSort_ECardNo.Enabled = False
        Me.cboRptActSort_ECardNo.FormattingEnabled = True
        Me.cboRptActSort_ECardNo.Location = New System.Drawing.Point(379, 98)
        Me.cboRptActSort_ECardNo.Name = "cboRptActSort_ECardNo"
        Me.cboRptActSort_ECardNo.Size = New System.Drawing.Size(149, 21)
        Me.cboRptActSort_ECardNo.TabIndex = 50
        '
        'cboRptActSort_SCardNo
        '
        Me.cboRptActSort_SCardNo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRptActSort_SCardNo.Enabled = False
        Me.cboRptActSort_SCardNo.FormattingEnabled = True
        Me.cboRptActSort_SCardNo.Location = New System.Drawing.Point(170, 98)
        Me.cboRptActSort_SCardNo.Name = "cboRptActSort_SCardNo"
        Me.cboRptActSort_SCardNo.Size = New System.Drawing.Size(149, 21)
        Me.cboRptActSort_SCardNo.TabIndex = 49
        '
        'chkRptActSort_CardNo
        '
        Me.chkRptActSort_CardNo.AutoSize = True
        Me.chkRptActSort_CardNo.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chkRptActSort_CardNo.Location = New System.Drawing.Point(18, 98)
        Me.chkRptActSort_CardNo.Name = "chkRptActSort_CardNo"
        Me.chkRptActSort_CardNo.Size = New System.Drawing.Size(65, 17)
        Me.chkRptActSort_CardNo.TabIndex = 48
        Me.chkRptActSort_CardNo.Text = "Card No"
        Me.chkRptActSort_CardNo.UseVisualStyleBackColor = True
        '
        'chkRptActSort_AllTrans
        '
        Me.chkRptActSort_AllTrans.AutoSize = True
        Me.chkRptActSort_AllTrans.Checked = True
        Me.chkRptActSort_AllTrans.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkRptActSort_AllTrans.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chkRptActSort_AllTrans.Location = New System.Drawing.Point(19, 315)
        Me.chkRptActSort_AllTrans.Name = "chkRptActSort_AllTrans"
        Me.chkRptActSort_AllTrans.Size = New System.Drawing.Size(70, 17)
        Me.chkRptActSort_AllTrans.TabIndex = 38
        Me.chkRptActSort_AllTrans.Text = "Select All"
        Me.chkRptActSort_AllTrans.UseVisualStyleBackColor = True
        '
        'ChkStaff
        '
        Me.ChkStaff.AutoSize = True
        Me.ChkStaff.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ChkStaff.Location = New System.Drawing.Point(19, 125)
        Me.ChkStaff.Name = "ChkStaff"
        Me.ChkStaff.Size = New System.Drawing.Size(85, 17)
        Me.ChkStaff.TabIndex = 46
        Me.ChkStaff.Text = "Visitor Name"
        Me.ChkStaff.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label9.Location = New System.Drawing.Point(34, 25)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(30, 13)
        Me.Label9.TabIndex = 45
        Me.Label9.Text = "Date"
        '
        'cboRptActSort_ETag
        '
        Me.cboRptActSort_ETag.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRptActSort_ETag.Enabled = False
        Me.cboRptActSort_ETag.FormattingEnabled = True
        Me.cboRptActSort_ETag.Location = New System.Drawing.Point(379, 73)
        Me.cboRptActSort_ETag.Name = "cboRptActSort_ETag"
        Me.cboRptActSort_ETag.Size = New System.Drawing.Size(149, 21)
        Me.cboRptActSort_ETag.TabIndex = 44
        '
        'cboRptActSort_STag
        '
        Me.cboRptActSort_STag.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRptActSort_STag.Enabled = False
        Me.cboRptActSort_STag.FormattingEnabled = True
        Me.cboRptActSort_STag.Location = New System.Drawing.Point(170, 73)
        Me.cboRptActSort_STag.Name = "cboRptActSort_STag"
        Me.cboRptActSort_STag.Size = New System.Drawing.Size(149, 21)
        Me.cboRptActSort_STag.TabIndex = 43
        '
        'dtpRptActSort_ETime
        '
        Me.dtpRptActSort_ETime.CustomFormat = "HH:mm"
        Me.dtpRptActSort_ETime.Enabled = False
        Me.dtpRptActSort_ETime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpRptActSort_ETime.Location = New System.Drawing.Point(379, 47)
        Me.dtpRptActSort_ETime.Name = "dtpRptActSort_ETime"
        Me.dtpRptActSort_ETime.ShowUpDown = True
        Me.dtpRptActSort_ETime.Size = New System.Drawing.Size(149, 20)
        Me.dtpRptActSort_ETime.TabIndex = 42
        '
        'dtpRptActSort_STime
        '
        Me.dtpRptActSort_STime.CustomFormat = "HH:mm"
        Me.dtpRptActSort_STime.Enabled = False
        Me.dtpRptActSort_STime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpRptActSort_STime.Location = New System.Drawing.Point(170, 47)
        Me.dtpRptActSort_STime.Name = "dtpRptActSort_STime"
        Me.dtpRptActSort_STime.ShowUpDown = True
        Me.dtpRptActSort_STime.Size = New System.Drawing.Size(149, 20)
        Me.dtpRptActSort_STime.TabIndex = 41
        '
        'dtpRptActSort_EDate
        '
        Me.dtpRptActSort_EDate.CustomFormat = "dd-MMM-yyyy"
        Me.dtpRptActSort_EDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpRptActSort_EDate.Location = New System.Drawing.Point(379, 21)
        Me.dtpRptActSort_EDate.Name = "dtpRptActSort_EDate"
        Me.dtpRptActSort_EDate.Size = New System.Drawing.Size(149, 20)
        Me.dtpRptActSort_EDate.TabIndex = 40
        '
        'dtpRptActSort_SDate
        '
        Me.dtpRptActSort_SDate.CustomFormat = "dd-MMM-yyyy"
        Me.dtpRptActSort_SDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpRptActSort_SDate.Location = New System.Drawing.Point(170, 21)
        Me.dtpRptActSort_SDate.Name = "dtpRptActSort_SDate"
        Me.dtpRptActSort_SDate.Size = New System.Drawing.Size(149, 20)
        Me.dtpRptActSort_SDate.TabIndex = 39
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label10.Location = New System.Drawing.Point(15, 174)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(95, 13)
        Me.Label10.TabIndex = 37
        Me.Label10.Text = "Transaction Types"
        '
        'clbRptActSort_Trans
        '
        Me.clbRptActSort_Trans.CheckOnClick = True
        Me.clbRptActSort_Trans.ColumnWidth = 160
        Me.clbRptActSort_Trans.Enabled = False
        Me.clbRptActSort_Trans.FormattingEnabled = True
        Me.clbRptActSort_Trans.Items.AddRange(New Object() {"Valid In", "Valid Out", "Invalid In", "Invalid Out", "Valid PIN", "Invalid PIN", "Door Force Open Alarm", "Door Left Open Alarm", "Push Button", "Buffer Overwrite", "Add Card", "Delete Card", "Reset", "Cold Start", "Wrong Timezone", "Anti-Passback Error", "Wrong Customer Code", "Error Read", "Zone Alarm", "Duress Alarm", "Interlock", "Security On", "Security Off", "Zone 2 Alarm", "AC Fail", "AC Back", "Card Expired"})
        Me.clbRptActSort_Trans.Location = New System.Drawing.Point(18, 190)
        Me.clbRptActSort_Trans.MultiColumn = True
        Me.clbRptActSort_Trans.Name = "clbRptActSort_Trans"
        Me.clbRptActSort_Trans.Size = New System.Drawing.Size(502, 124)
        Me.clbRptActSort_Trans.TabIndex = 36
        '
        'chkRptActSort_Tag
        '
        Me.chkRptActSort_Tag.AutoSize = True
        Me.chkRptActSort_Tag.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chkRptActSort_Tag.Location = New System.Drawing.Point(18, 73)
        Me.chkRptActSort_Tag.Name = "chkRptActSort_Tag"
        Me.chkRptActSort_Tag.Size = New System.Drawing.Size(113, 17)
        Me.chkRptActSort_Tag.TabIndex = 35
        Me.chkRptActSort_Tag.Text = "Device Tag Name"
        Me.chkRptActSort_Tag.UseVisualStyleBackColor = True
        '
        'chkRptActSort_Time
        '
        Me.chkRptActSort_Time.AutoSize = True
        Me.chkRptActSort_Time.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chkRptActSort_Time.Location = New System.Drawing.Point(19, 47)
        Me.chkRptActSort_Time.Name = "chkRptActSort_Time"
        Me.chkRptActSort_Time.Size = New System.Drawing.Size(49, 17)
        Me.chkRptActSort_Time.TabIndex = 34
        Me.chkRptActSort_Time.Text = "Time"
        Me.chkRptActSort_Time.UseVisualStyleBackColor = True
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label20.Location = New System.Drawing.Point(439, 5)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(28, 13)
        Me.Label20.TabIndex = 33
        Me.Label20.Text = "Until"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label21.Location = New System.Drawing.Point(217, 5)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(55, 13)
        Me.Label21.TabIndex = 32
        Me.Label21.Text = "Start From"
        '
        'btnCancRpt_VS
        '
        Me.btnCancRpt_VS.Location = New System.Drawing.Point(477, 15)
        Me.btnCancRpt_VS.Name = "btnCancRpt_VS"
        Me.btnCancRpt_VS.Size = New System.Drawing.Size(127, 34)
        Me.btnCancRpt_VS.TabIndex = 1
        Me.btnCancRpt_VS.Text = "Cancel"
        Me.btnCancRpt_VS.UseVisualStyleBackColor = True
        '
        'btnViewRpt_VS
        '
        Me.btnViewRpt_VS.Location = New System.Drawing.Point(262, 15)
        Me.btnViewRpt_VS.Name = "btnViewRpt_VS"
        Me.btnViewRpt_VS.Size = New System.Drawing.Size(127, 34)
        Me.btnViewRpt_VS.TabIndex = 0
        Me.btnViewRpt_VS.Text = "View Report"
        Me.btnViewRpt_VS.UseVisualStyleBackColor = True
        '
        'Visitor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(872, 509)
        Me.Controls.Add(Me.tcVisitor)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Visitor"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Visitor Information & Settings"
        Me.tcVisitor.ResumeLayout(False)
        Me.tabLiftTZ_VS.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        CType(Me.dgvLiftTZ_VS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tsLiftTZ_VS.ResumeLayout(False)
        Me.tsLiftTZ_VS.PerformLayout()
        Me.tabTimeAcc_VS.ResumeLayout(False)
        Me.SplitContainer3.Panel1.ResumeLayout(False)
        Me.SplitContainer3.Panel1.PerformLayout()
        Me.SplitContainer3.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer3.ResumeLayout(False)
        Me.pnlTimeAcc.ResumeLayout(False)
        Me.pnlTimeAcc.PerformLayout()
        Me.tsTZ_VS.ResumeLayout(False)
        Me.tsTZ_VS.PerformLayout()
        Me.tabFlrAcc_VS.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.Panel2.PerformLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.dgvFlrAcc_VS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlCtrlBtn_VS.ResumeLayout(False)
        Me.tabViewRpt_VS.ResumeLayout(False)
        Me.SplitContainer4.Panel1.ResumeLayout(False)
        Me.SplitContainer4.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer4.ResumeLayout(False)
        Me.pnlRpt.ResumeLayout(False)
        Me.pnlRpt.PerformLayout()
        Me.PnlRegInfo_VS.ResumeLayout(False)
        Me.PnlRegInfo_VS.PerformLayout()
        Me.pnlTransRpt_VS.ResumeLayout(False)
        Me.pnlTransRpt_VS.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
