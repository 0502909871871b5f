Partial Class frmDeviceSettings
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDeviceSettings))
        Dim TreeNode1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("0000                    Duress Alarm")
        Dim TreeNode2 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("PIN Code / Name", New System.Windows.Forms.TreeNode() {TreeNode1})
        Dim TreeNode3 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("FreeAcc")
        Dim TreeNode4 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Door Accessibility", New System.Windows.Forms.TreeNode() {TreeNode3})
        Dim TreeNode5 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Set 1")
        Dim TreeNode6 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Set 2")
        Dim TreeNode7 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Monday", New System.Windows.Forms.TreeNode() {TreeNode5, TreeNode6})
        Dim TreeNode8 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Set 1")
        Dim TreeNode9 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Set 2")
        Dim TreeNode10 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Tuesday", New System.Windows.Forms.TreeNode() {TreeNode8, TreeNode9})
        Dim TreeNode11 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Set 1")
        Dim TreeNode12 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Set 2")
        Dim TreeNode13 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Wednesday", New System.Windows.Forms.TreeNode() {TreeNode11, TreeNode12})
        Dim TreeNode14 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Set 1")
        Dim TreeNode15 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Set 2")
        Dim TreeNode16 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Thursday", New System.Windows.Forms.TreeNode() {TreeNode14, TreeNode15})
        Dim TreeNode17 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Set 1")
        Dim TreeNode18 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Set 2")
        Dim TreeNode19 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Friday", New System.Windows.Forms.TreeNode() {TreeNode17, TreeNode18})
        Dim TreeNode20 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Set 1")
        Dim TreeNode21 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Set 2")
        Dim TreeNode22 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Saturday", New System.Windows.Forms.TreeNode() {TreeNode20, TreeNode21})
        Dim TreeNode23 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Set 1")
        Dim TreeNode24 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Set 2")
        Dim TreeNode25 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Sunday", New System.Windows.Forms.TreeNode() {TreeNode23, TreeNode24})
        Dim TreeNode26 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Set 1")
        Dim TreeNode27 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Set 2")
        Dim TreeNode28 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Holiday", New System.Windows.Forms.TreeNode() {TreeNode26, TreeNode27})
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim TreeNode29 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Merdeka")
        Dim TreeNode30 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Hari Raya")
        Dim TreeNode31 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Holiday", New System.Windows.Forms.TreeNode() {TreeNode29, TreeNode30})
        Dim TreeNode32 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("FreeAcc")
        Dim TreeNode33 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Floor Accessibility", New System.Windows.Forms.TreeNode() {TreeNode32})
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.tabDevSet = New System.Windows.Forms.TabControl()
        Me.tbDevSet_RdrParam = New System.Windows.Forms.TabPage()
        Me.navDevSet_Param = New System.Windows.Forms.BindingNavigator(Me.components)
        Me.bnciDevInfo_RdrCountItem = New System.Windows.Forms.ToolStripLabel()
        Me.bnmfirstDevInfo_Rdr = New System.Windows.Forms.ToolStripButton()
        Me.bnmprevDevInfo_Rdr = New System.Windows.Forms.ToolStripButton()
        Me.bnsDevInfo_Rdr1 = New System.Windows.Forms.ToolStripSeparator()
        Me.bnpiDevInfo_Rdr = New System.Windows.Forms.ToolStripTextBox()
        Me.bnsDevInfo_Rdr2 = New System.Windows.Forms.ToolStripSeparator()
        Me.bnmnextDevInfo_Rdr = New System.Windows.Forms.ToolStripButton()
        Me.bnmlastDevInfo_Rdr = New System.Windows.Forms.ToolStripButton()
        Me.bnsDevInfo_Rdr3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbtnDevInfo_RdrShow = New System.Windows.Forms.ToolStripButton()
        Me.tssepDevInfo_Rdr1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbtn_RdrEdit = New System.Windows.Forms.ToolStripButton()
        Me.tsbtn_RdrCancel = New System.Windows.Forms.ToolStripButton()
        Me.tsbtn_RdrSave = New System.Windows.Forms.ToolStripButton()
        Me.tsbtn_RdrSend = New System.Windows.Forms.ToolStripButton()
        Me.tsDevSet_ClearTrans_Sep = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbtn_RdrClearTransaction = New System.Windows.Forms.ToolStripButton()
        Me.tsbtn_RdrResetCardsAPB = New System.Windows.Forms.ToolStripButton()
        Me.tsbtn_ColdStart = New System.Windows.Forms.ToolStripButton()
        Me.tssepDevInfo_Rdr2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbtnDevInfo_RdrClose = New System.Windows.Forms.ToolStripButton()
        Me.tssepDevInfo_Rdr3 = New System.Windows.Forms.ToolStripSeparator()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.nudDevSet_Param_EventDuration = New System.Windows.Forms.NumericUpDown()
        Me.nudDevSet_Param_DOT = New System.Windows.Forms.NumericUpDown()
        Me.nudDevSet_Param_LRT = New System.Windows.Forms.NumericUpDown()
        Me.lblPushButton = New System.Windows.Forms.Label()
        Me.cmbPushBtnTZ = New System.Windows.Forms.ComboBox()
        Me.cmbPushBtn = New System.Windows.Forms.ComboBox()
        Me.cbPushButton = New System.Windows.Forms.CheckBox()
        Me.chkDevSet_Param_SelAll = New System.Windows.Forms.CheckBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.chkDevSet_Param_EventDuration = New System.Windows.Forms.CheckBox()
        Me.chkDevSet_Param_DoorSensor = New System.Windows.Forms.CheckBox()
        Me.chkDevSet_Param_CardPIN = New System.Windows.Forms.CheckBox()
        Me.chkDevSet_Param_LRTZ = New System.Windows.Forms.CheckBox()
        Me.chkDevSet_Param_AutoLRTZ = New System.Windows.Forms.CheckBox()
        Me.chkDevSet_Param_DOT = New System.Windows.Forms.CheckBox()
        Me.chkDevSet_Param_EventType = New System.Windows.Forms.CheckBox()
        Me.chkDevSet_Param_LAP = New System.Windows.Forms.CheckBox()
        Me.chkDevSet_Param_DBCheck = New System.Windows.Forms.CheckBox()
        Me.chkDevSet_Param_PDTZ = New System.Windows.Forms.CheckBox()
        Me.chkDevSet_Param_LRT = New System.Windows.Forms.CheckBox()
        Me.chkDevSet_Param_KeyPType = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cboDevSet_Param_EventType = New System.Windows.Forms.ComboBox()
        Me.cboDevSet_Param_DoorSensor = New System.Windows.Forms.ComboBox()
        Me.cboDevSet_Param_LRTZ = New System.Windows.Forms.ComboBox()
        Me.cboDevSet_Param_AutoLRTZ = New System.Windows.Forms.ComboBox()
        Me.cboDevSet_Param_PDTZ = New System.Windows.Forms.ComboBox()
        Me.cboDevSet_Param_LAP = New System.Windows.Forms.ComboBox()
        Me.cboDevSet_Param_CardDB = New System.Windows.Forms.ComboBox()
        Me.cboDevSet_Param_CardPIN = New System.Windows.Forms.ComboBox()
        Me.cboDevSet_Param_Keypad = New System.Windows.Forms.ComboBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtDevSet_Param_CommType = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtDevSet_Param_TermSvr = New System.Windows.Forms.TextBox()
        Me.lblDevSet_Param_TermSvr = New System.Windows.Forms.Label()
        Me.txtDevSet_Param_AreaOut = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtDevSet_Param_AreaIn = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtDevSet_Param_Desc = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtDevSet_Param_UnitNo = New System.Windows.Forms.TextBox()
        Me.txtDevSet_Param_CType = New System.Windows.Forms.TextBox()
        Me.txtDevSet_Param_Tag = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.pnlDevInfo_Wait = New System.Windows.Forms.Panel()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.tbDevSet_Settings = New System.Windows.Forms.TabPage()
        Me.btnDevSet_Dev_Close = New System.Windows.Forms.Button()
        Me.btnDevSet_Dev_PLR = New System.Windows.Forms.Button()
        Me.btnDevSet_Dev_Send = New System.Windows.Forms.Button()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.clbDevSet_Dev_Rdr = New System.Windows.Forms.CheckedListBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.scDevSet = New System.Windows.Forms.SplitContainer()
        Me.pnlDevSet = New System.Windows.Forms.Panel()
        Me.chkDevSet_Dev_CardCount = New System.Windows.Forms.CheckBox()
        Me.chkDevSet_Dev_PushBtnTZ = New System.Windows.Forms.CheckBox()
        Me.cboDevSet_Dev_Sec_OnOff = New System.Windows.Forms.ComboBox()
        Me.chkDevSet_Dev_LiftFlrZone = New System.Windows.Forms.CheckBox()
        Me.chkDevSet_Dev_ResetAPB = New System.Windows.Forms.CheckBox()
        Me.chkDevSet_Dev_LiftFlrSel = New System.Windows.Forms.CheckBox()
        Me.chkDevSet_Dev_DoorOT = New System.Windows.Forms.CheckBox()
        Me.chkDevSet_Dev_CardPIN = New System.Windows.Forms.CheckBox()
        Me.chkDevSet_Dev_All = New System.Windows.Forms.CheckBox()
        Me.chkDevSet_Dev_Date = New System.Windows.Forms.CheckBox()
        Me.chkDevSet_Dev_DoorTmr = New System.Windows.Forms.CheckBox()
        Me.chkDevSet_Dev_Sec = New System.Windows.Forms.CheckBox()
        Me.chkDevSet_Dev_Event = New System.Windows.Forms.CheckBox()
        Me.chkDevSet_Dev_PIN = New System.Windows.Forms.CheckBox()
        Me.chkDevSet_Dev_LAP = New System.Windows.Forms.CheckBox()
        Me.chkDevSet_Dev_Holiday = New System.Windows.Forms.CheckBox()
        Me.chkDevSet_Dev_DBCheck = New System.Windows.Forms.CheckBox()
        Me.chkDevSet_Dev_ALRTZ = New System.Windows.Forms.CheckBox()
        Me.chkDevSet_Dev_LRT = New System.Windows.Forms.CheckBox()
        Me.chkDevSet_Dev_APDTZ = New System.Windows.Forms.CheckBox()
        Me.chkDevSet_Dev_Custcode = New System.Windows.Forms.CheckBox()
        Me.chkDevSet_Dev_DoorTZ = New System.Windows.Forms.CheckBox()
        Me.tbDevSet_PIN = New System.Windows.Forms.TabPage()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.btnDevSet_PIN_Clear = New System.Windows.Forms.Button()
        Me.btnDevSet_PIN_Remove = New System.Windows.Forms.Button()
        Me.btnDevSet_PIN_Delete = New System.Windows.Forms.Button()
        Me.btnDevSett_PIN_StfNoSel = New System.Windows.Forms.Button()
        Me.lblDevSet_PINCode_StaffName = New System.Windows.Forms.Label()
        Me.txtDevSet_PIN_StaffName = New System.Windows.Forms.TextBox()
        Me.btnDevSet_PIN_Add = New System.Windows.Forms.Button()
        Me.btnDevSet_PIN_Send = New System.Windows.Forms.Button()
        Me.btnDevSet_PIN_Cancel = New System.Windows.Forms.Button()
        Me.btnDevSet_PIN_Save = New System.Windows.Forms.Button()
        Me.btnDevSet_PIN_Edit = New System.Windows.Forms.Button()
        Me.txtDevSet_PIN_Code = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.clbDevSet_PIN_Rdr = New System.Windows.Forms.CheckedListBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.tvDevSet_PIN = New System.Windows.Forms.TreeView()
        Me.btnDevSet_PIN_Close = New System.Windows.Forms.Button()
        Me.tbDevSet_DoorAcc = New System.Windows.Forms.TabPage()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.tvDevSet_DoorAcc = New System.Windows.Forms.TreeView()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.btnDevSet_DoorAcc_TimerCollapseAll = New System.Windows.Forms.Button()
        Me.btnDevSet_DoorAcc_TimerExpandAll = New System.Windows.Forms.Button()
        Me.lblAcc_DefAcc = New System.Windows.Forms.Label()
        Me.btnDevSet_DoorAcc_Remove = New System.Windows.Forms.Button()
        Me.btnDevSet_DoorAcc_Insert = New System.Windows.Forms.Button()
        Me.tvDevSet_DoorAcc_Timers = New System.Windows.Forms.TreeView()
        Me.lblAcc_Timers = New System.Windows.Forms.Label()
        Me.dgvDevSet_DoorAcc_Acc = New System.Windows.Forms.DataGridView()
        Me.colAccDoor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAccTZ = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lstDevSet_DoorAcc_TZ = New System.Windows.Forms.ListBox()
        Me.lstDevSet_DoorAcc_DoorUnit = New System.Windows.Forms.ListBox()
        Me.lblAcc_Door = New System.Windows.Forms.Label()
        Me.lblAcc_TZ = New System.Windows.Forms.Label()
        Me.txtDevSet_DoorAcc_Desc = New System.Windows.Forms.TextBox()
        Me.lblAcc_Desc = New System.Windows.Forms.Label()
        Me.txtDevSet_DoorAcc_Tag = New System.Windows.Forms.TextBox()
        Me.lblAcc_Tag = New System.Windows.Forms.Label()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.btnDevSet_DoorAcc_Save = New System.Windows.Forms.Button()
        Me.btnDevSet_DoorAcc_Report = New System.Windows.Forms.Button()
        Me.btnDevSet_DoorAcc_Del = New System.Windows.Forms.Button()
        Me.btnDevSet_DoorAcc_Edit = New System.Windows.Forms.Button()
        Me.btnDevSet_DoorAcc_Add = New System.Windows.Forms.Button()
        Me.btnDevSet_DoorAcc_Cancel = New System.Windows.Forms.Button()
        Me.btnDevSet_DoorAcc_Close = New System.Windows.Forms.Button()
        Me.tbDevSet_RdrTZ = New System.Windows.Forms.TabPage()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.btnDevSet_DoorTZ_Report = New System.Windows.Forms.Button()
        Me.btnDevSet_DoorTZ_Close = New System.Windows.Forms.Button()
        Me.btnDevSet_DoorTZ_Details = New System.Windows.Forms.Button()
        Me.btnDevSet_DoorTZ_Edit = New System.Windows.Forms.Button()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.dgvDevSet_DoorTZ = New System.Windows.Forms.DataGridView()
        Me.DoorTag = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DoorTZ = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tbDevSet_Hol = New System.Windows.Forms.TabPage()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtDevSet_Hol_Desc = New System.Windows.Forms.TextBox()
        Me.dtpDevSet_Hol_Date = New System.Windows.Forms.DateTimePicker()
        Me.txtDevSet_Hol_Tag = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.tvDevSet_Hol = New System.Windows.Forms.TreeView()
        Me.btnDevSet_Hol_Report = New System.Windows.Forms.Button()
        Me.btnDevSet_Hol_Save = New System.Windows.Forms.Button()
        Me.btnDevSet_Hol_Del = New System.Windows.Forms.Button()
        Me.btnDevSet_Hol_Edit = New System.Windows.Forms.Button()
        Me.btnDevSet_Hol_Add = New System.Windows.Forms.Button()
        Me.btnDevSet_Hol_Cancel = New System.Windows.Forms.Button()
        Me.btnDevSet_Hol_Close = New System.Windows.Forms.Button()
        Me.tbDevSet_FlrAcc = New System.Windows.Forms.TabPage()
        Me.SplitContainer3 = New System.Windows.Forms.SplitContainer()
        Me.tvDevSet_FlrAcc = New System.Windows.Forms.TreeView()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.btnDevSet_FlrAcc_Remove = New System.Windows.Forms.Button()
        Me.btnDevSet_FlrAcc_Insert = New System.Windows.Forms.Button()
        Me.tvDevSet_FlrAcc_Flr = New System.Windows.Forms.TreeView()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.dgvDevSet_FlrAcc_Acc = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lstDevSet_FlrAcc_FZ = New System.Windows.Forms.ListBox()
        Me.lstDevSet_FlrAcc_Lift = New System.Windows.Forms.ListBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.txtDevSet_FlrAcc_Desc = New System.Windows.Forms.TextBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.txtDevSet_FlrAcc_Tag = New System.Windows.Forms.TextBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.btnDevSet_FlrAcc_Save = New System.Windows.Forms.Button()
        Me.btnDevSet_FlrAcc_Close = New System.Windows.Forms.Button()
        Me.btnDevSet_FlrAcc_Report = New System.Windows.Forms.Button()
        Me.btnDevSet_FlrAcc_Del = New System.Windows.Forms.Button()
        Me.btnDevSet_FlrAcc_Edit = New System.Windows.Forms.Button()
        Me.btnDevSet_FlrAcc_Add = New System.Windows.Forms.Button()
        Me.btnDevSet_FlrAcc_Cancel = New System.Windows.Forms.Button()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.numDevSet_Param_LRT = New System.Windows.Forms.NumericUpDown()
        Me.clbPinCode = New System.Windows.Forms.CheckedListBox()
        Me.tabDevSet.SuspendLayout()
        Me.tbDevSet_RdrParam.SuspendLayout()
        CType(Me.navDevSet_Param, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.navDevSet_Param.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.nudDevSet_Param_EventDuration, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudDevSet_Param_DOT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudDevSet_Param_LRT, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.pnlDevInfo_Wait.SuspendLayout()
        Me.tbDevSet_Settings.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.scDevSet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.scDevSet.Panel1.SuspendLayout()
        Me.scDevSet.SuspendLayout()
        Me.pnlDevSet.SuspendLayout()
        Me.tbDevSet_PIN.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.tbDevSet_DoorAcc.SuspendLayout()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        CType(Me.dgvDevSet_DoorAcc_Acc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel6.SuspendLayout()
        Me.tbDevSet_RdrTZ.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.dgvDevSet_DoorTZ, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbDevSet_Hol.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.tbDevSet_FlrAcc.SuspendLayout()
        CType(Me.SplitContainer3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer3.Panel1.SuspendLayout()
        Me.SplitContainer3.Panel2.SuspendLayout()
        Me.SplitContainer3.SuspendLayout()
        CType(Me.dgvDevSet_FlrAcc_Acc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel7.SuspendLayout()
        CType(Me.numDevSet_Param_LRT, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tabDevSet
        '
        Me.tabDevSet.Controls.Add(Me.tbDevSet_RdrParam)
        Me.tabDevSet.Controls.Add(Me.tbDevSet_Settings)
        Me.tabDevSet.Controls.Add(Me.tbDevSet_PIN)
        Me.tabDevSet.Controls.Add(Me.tbDevSet_DoorAcc)
        Me.tabDevSet.Controls.Add(Me.tbDevSet_RdrTZ)
        Me.tabDevSet.Controls.Add(Me.tbDevSet_Hol)
        Me.tabDevSet.Controls.Add(Me.tbDevSet_FlrAcc)
        Me.tabDevSet.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabDevSet.Location = New System.Drawing.Point(0, 0)
        Me.tabDevSet.Name = "tabDevSet"
        Me.tabDevSet.SelectedIndex = 0
        Me.tabDevSet.Size = New System.Drawing.Size(887, 492)
        Me.tabDevSet.TabIndex = 0
        '
        'tbDevSet_RdrParam
        '
        Me.tbDevSet_RdrParam.Controls.Add(Me.navDevSet_Param)
        Me.tbDevSet_RdrParam.Controls.Add(Me.GroupBox2)
        Me.tbDevSet_RdrParam.Controls.Add(Me.GroupBox1)
        Me.tbDevSet_RdrParam.Controls.Add(Me.pnlDevInfo_Wait)
        Me.tbDevSet_RdrParam.Location = New System.Drawing.Point(4, 22)
        Me.tbDevSet_RdrParam.Name = "tbDevSet_RdrParam"
        Me.tbDevSet_RdrParam.Padding = New System.Windows.Forms.Padding(3)
        Me.tbDevSet_RdrParam.Size = New System.Drawing.Size(879, 466)
        Me.tbDevSet_RdrParam.TabIndex = 0
        Me.tbDevSet_RdrParam.Text = "Door Parameters"
        Me.tbDevSet_RdrParam.UseVisualStyleBackColor = True
        '
        'navDevSet_Param
        '
        Me.navDevSet_Param.AddNewItem = Nothing
        Me.navDevSet_Param.CountItem = Me.bnciDevInfo_RdrCountItem
        Me.navDevSet_Param.DeleteItem = Nothing
        Me.navDevSet_Param.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.navDevSet_Param.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.navDevSet_Param.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.bnmfirstDevInfo_Rdr, Me.bnmprevDevInfo_Rdr, Me.bnsDevInfo_Rdr1, Me.bnpiDevInfo_Rdr, Me.bnciDevInfo_RdrCountItem, Me.bnsDevInfo_Rdr2, Me.bnmnextDevInfo_Rdr, Me.bnmlastDevInfo_Rdr, Me.bnsDevInfo_Rdr3, Me.tsbtnDevInfo_RdrShow, Me.tssepDevInfo_Rdr1, Me.tsbtn_RdrEdit, Me.tsbtn_RdrCancel, Me.tsbtn_RdrSave, Me.tsbtn_RdrSend, Me.tsDevSet_ClearTrans_Sep, Me.tsbtn_RdrClearTransaction, Me.tsbtn_RdrResetCardsAPB, Me.tsbtn_ColdStart, Me.tssepDevInfo_Rdr2, Me.tsbtnDevInfo_RdrClose, Me.tssepDevInfo_Rdr3})
        Me.navDevSet_Param.Location = New System.Drawing.Point(3, 438)
        Me.navDevSet_Param.MoveFirstItem = Me.bnmfirstDevInfo_Rdr
        Me.navDevSet_Param.MoveLastItem = Me.bnmlastDevInfo_Rdr
        Me.navDevSet_Param.MoveNextItem = Me.bnmnextDevInfo_Rdr
        Me.navDevSet_Param.MovePreviousItem = Me.bnmprevDevInfo_Rdr
        Me.navDevSet_Param.Name = "navDevSet_Param"
        Me.navDevSet_Param.PositionItem = Me.bnpiDevInfo_Rdr
        Me.navDevSet_Param.Size = New System.Drawing.Size(873, 25)
        Me.navDevSet_Param.TabIndex = 13
        Me.navDevSet_Param.Text = "BindingNavigator1"
        '
        'bnciDevInfo_RdrCountItem
        '
        Me.bnciDevInfo_RdrCountItem.Name = "bnciDevInfo_RdrCountItem"
        Me.bnciDevInfo_RdrCountItem.Size = New System.Drawing.Size(35, 22)
        Me.bnciDevInfo_RdrCountItem.Text = "of {0}"
        Me.bnciDevInfo_RdrCountItem.ToolTipText = "Total number of items"
        '
        'bnmfirstDevInfo_Rdr
        '
        Me.bnmfirstDevInfo_Rdr.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.bnmfirstDevInfo_Rdr.Image = CType(resources.GetObject("bnmfirstDevInfo_Rdr.Image"), System.Drawing.Image)
        Me.bnmfirstDevInfo_Rdr.Name = "bnmfirstDevInfo_Rdr"
        Me.bnmfirstDevInfo_Rdr.RightToLeftAutoMirrorImage = True
        Me.bnmfirstDevInfo_Rdr.Size = New System.Drawing.Size(23, 22)
        Me.bnmfirstDevInfo_Rdr.Text = "Move first"
        '
        'bnmprevDevInfo_Rdr
        '
        Me.bnmprevDevInfo_Rdr.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.bnmprevDevInfo_Rdr.Image = CType(resources.GetObject("bnmprevDevInfo_Rdr.Image"), System.Drawing.Image)
        Me.bnmprevDevInfo_Rdr.Name = "bnmprevDevInfo_Rdr"
        Me.bnmprevDevInfo_Rdr.RightToLeftAutoMirrorImage = True
        Me.bnmprevDevInfo_Rdr.Size = New System.Drawing.Size(23, 22)
        Me.bnmprevDevInfo_Rdr.Text = "Move previous"
        '
        'bnsDevInfo_Rdr1
        '
        Me.bnsDevInfo_Rdr1.Name = "bnsDevInfo_Rdr1"
        Me.bnsDevInfo_Rdr1.Size = New System.Drawing.Size(6, 25)
        '
        'bnpiDevInfo_Rdr
        '
        Me.bnpiDevInfo_Rdr.AccessibleName = "Position"
        Me.bnpiDevInfo_Rdr.AutoSize = False
        Me.bnpiDevInfo_Rdr.Name = "bnpiDevInfo_Rdr"
        Me.bnpiDevInfo_Rdr.ReadOnly = True
        Me.bnpiDevInfo_Rdr.Size = New System.Drawing.Size(50, 21)
        Me.bnpiDevInfo_Rdr.Text = "0"
        Me.bnpiDevInfo_Rdr.ToolTipText = "Current position"
        '
        'bnsDevInfo_Rdr2
        '
        Me.bnsDevInfo_Rdr2.Name = "bnsDevInfo_Rdr2"
        Me.bnsDevInfo_Rdr2.Size = New System.Drawing.Size(6, 25)
        '
        'bnmnextDevInfo_Rdr
        '
        Me.bnmnextDevInfo_Rdr.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.bnmnextDevInfo_Rdr.Image = CType(resources.GetObject("bnmnextDevInfo_Rdr.Image"), System.Drawing.Image)
        Me.bnmnextDevInfo_Rdr.Name = "bnmnextDevInfo_Rdr"
        Me.bnmnextDevInfo_Rdr.RightToLeftAutoMirrorImage = True
        Me.bnmnextDevInfo_Rdr.Size = New System.Drawing.Size(23, 22)
        Me.bnmnextDevInfo_Rdr.Text = "Move next"
        '
        'bnmlastDevInfo_Rdr
        '
        Me.bnmlastDevInfo_Rdr.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.bnmlastDevInfo_Rdr.Image = CType(resources.GetObject("bnmlastDevInfo_Rdr.Image"), System.Drawing.Image)
        Me.bnmlastDevInfo_Rdr.Name = "bnmlastDevInfo_Rdr"
        Me.bnmlastDevInfo_Rdr.RightToLeftAutoMirrorImage = True
        Me.bnmlastDevInfo_Rdr.Size = New System.Drawing.Size(23, 22)
        Me.bnmlastDevInfo_Rdr.Text = "Move last"
        '
        'bnsDevInfo_Rdr3
        '
        Me.bnsDevInfo_Rdr3.Name = "bnsDevInfo_Rdr3"
        Me.bnsDevInfo_Rdr3.Size = New System.Drawing.Size(6, 25)
        '
        'tsbtnDevInfo_RdrShow
        '
        Me.tsbtnDevInfo_RdrShow.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbtnDevInfo_RdrShow.Image = CType(resources.GetObject("tsbtnDevInfo_RdrShow.Image"), System.Drawing.Image)
        Me.tsbtnDevInfo_RdrShow.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnDevInfo_RdrShow.Name = "tsbtnDevInfo_RdrShow"
        Me.tsbtnDevInfo_RdrShow.Size = New System.Drawing.Size(84, 22)
        Me.tsbtnDevInfo_RdrShow.Text = "Map Location"
        Me.tsbtnDevInfo_RdrShow.ToolTipText = "Display reader location on map"
        '
        'tssepDevInfo_Rdr1
        '
        Me.tssepDevInfo_Rdr1.Name = "tssepDevInfo_Rdr1"
        Me.tssepDevInfo_Rdr1.Size = New System.Drawing.Size(6, 25)
        '
        'tsbtn_RdrEdit
        '
        Me.tsbtn_RdrEdit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbtn_RdrEdit.Image = CType(resources.GetObject("tsbtn_RdrEdit.Image"), System.Drawing.Image)
        Me.tsbtn_RdrEdit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtn_RdrEdit.Name = "tsbtn_RdrEdit"
        Me.tsbtn_RdrEdit.Size = New System.Drawing.Size(76, 22)
        Me.tsbtn_RdrEdit.Text = "Edit Settings"
        '
        'tsbtn_RdrCancel
        '
        Me.tsbtn_RdrCancel.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbtn_RdrCancel.Enabled = False
        Me.tsbtn_RdrCancel.Image = CType(resources.GetObject("tsbtn_RdrCancel.Image"), System.Drawing.Image)
        Me.tsbtn_RdrCancel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtn_RdrCancel.Name = "tsbtn_RdrCancel"
        Me.tsbtn_RdrCancel.Size = New System.Drawing.Size(92, 22)
        Me.tsbtn_RdrCancel.Text = "Cancel Settings"
        '
        'tsbtn_RdrSave
        '
        Me.tsbtn_RdrSave.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbtn_RdrSave.Enabled = False
        Me.tsbtn_RdrSave.Image = CType(resources.GetObject("tsbtn_RdrSave.Image"), System.Drawing.Image)
        Me.tsbtn_RdrSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtn_RdrSave.Name = "tsbtn_RdrSave"
        Me.tsbtn_RdrSave.Size = New System.Drawing.Size(80, 22)
        Me.tsbtn_RdrSave.Text = "Save Settings"
        '
        'tsbtn_RdrSend
        '
        Me.tsbtn_RdrSend.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbtn_RdrSend.Image = CType(resources.GetObject("tsbtn_RdrSend.Image"), System.Drawing.Image)
        Me.tsbtn_RdrSend.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtn_RdrSend.Name = "tsbtn_RdrSend"
        Me.tsbtn_RdrSend.Size = New System.Drawing.Size(82, 22)
        Me.tsbtn_RdrSend.Text = "Send Settings"
        '
        'tsDevSet_ClearTrans_Sep
        '
        Me.tsDevSet_ClearTrans_Sep.Name = "tsDevSet_ClearTrans_Sep"
        Me.tsDevSet_ClearTrans_Sep.Size = New System.Drawing.Size(6, 25)
        '
        'tsbtn_RdrClearTransaction
        '
        Me.tsbtn_RdrClearTransaction.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbtn_RdrClearTransaction.Image = CType(resources.GetObject("tsbtn_RdrClearTransaction.Image"), System.Drawing.Image)
        Me.tsbtn_RdrClearTransaction.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtn_RdrClearTransaction.Name = "tsbtn_RdrClearTransaction"
        Me.tsbtn_RdrClearTransaction.Size = New System.Drawing.Size(120, 22)
        Me.tsbtn_RdrClearTransaction.Text = "Clear All Transaction"
        '
        'tsbtn_RdrResetCardsAPB
        '
        Me.tsbtn_RdrResetCardsAPB.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbtn_RdrResetCardsAPB.Image = CType(resources.GetObject("tsbtn_RdrResetCardsAPB.Image"), System.Drawing.Image)
        Me.tsbtn_RdrResetCardsAPB.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtn_RdrResetCardsAPB.Name = "tsbtn_RdrResetCardsAPB"
        Me.tsbtn_RdrResetCardsAPB.Size = New System.Drawing.Size(64, 22)
        Me.tsbtn_RdrResetCardsAPB.Text = "Reset APB"
        Me.tsbtn_RdrResetCardsAPB.ToolTipText = "Reset Anti-Passback"
        '
        'tsbtn_ColdStart
        '
        Me.tsbtn_ColdStart.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbtn_ColdStart.Image = CType(resources.GetObject("tsbtn_ColdStart.Image"), System.Drawing.Image)
        Me.tsbtn_ColdStart.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtn_ColdStart.Name = "tsbtn_ColdStart"
        Me.tsbtn_ColdStart.Size = New System.Drawing.Size(63, 19)
        Me.tsbtn_ColdStart.Text = "Cold Start"
        '
        'tssepDevInfo_Rdr2
        '
        Me.tssepDevInfo_Rdr2.Name = "tssepDevInfo_Rdr2"
        Me.tssepDevInfo_Rdr2.Size = New System.Drawing.Size(6, 25)
        '
        'tsbtnDevInfo_RdrClose
        '
        Me.tsbtnDevInfo_RdrClose.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbtnDevInfo_RdrClose.Image = CType(resources.GetObject("tsbtnDevInfo_RdrClose.Image"), System.Drawing.Image)
        Me.tsbtnDevInfo_RdrClose.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnDevInfo_RdrClose.Name = "tsbtnDevInfo_RdrClose"
        Me.tsbtnDevInfo_RdrClose.Size = New System.Drawing.Size(40, 19)
        Me.tsbtnDevInfo_RdrClose.Text = "Close"
        '
        'tssepDevInfo_Rdr3
        '
        Me.tssepDevInfo_Rdr3.Name = "tssepDevInfo_Rdr3"
        Me.tssepDevInfo_Rdr3.Size = New System.Drawing.Size(6, 25)
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.nudDevSet_Param_EventDuration)
        Me.GroupBox2.Controls.Add(Me.nudDevSet_Param_DOT)
        Me.GroupBox2.Controls.Add(Me.nudDevSet_Param_LRT)
        Me.GroupBox2.Controls.Add(Me.lblPushButton)
        Me.GroupBox2.Controls.Add(Me.cmbPushBtnTZ)
        Me.GroupBox2.Controls.Add(Me.cmbPushBtn)
        Me.GroupBox2.Controls.Add(Me.cbPushButton)
        Me.GroupBox2.Controls.Add(Me.chkDevSet_Param_SelAll)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.chkDevSet_Param_EventDuration)
        Me.GroupBox2.Controls.Add(Me.chkDevSet_Param_DoorSensor)
        Me.GroupBox2.Controls.Add(Me.chkDevSet_Param_CardPIN)
        Me.GroupBox2.Controls.Add(Me.chkDevSet_Param_LRTZ)
        Me.GroupBox2.Controls.Add(Me.chkDevSet_Param_AutoLRTZ)
        Me.GroupBox2.Controls.Add(Me.chkDevSet_Param_DOT)
        Me.GroupBox2.Controls.Add(Me.chkDevSet_Param_EventType)
        Me.GroupBox2.Controls.Add(Me.chkDevSet_Param_LAP)
        Me.GroupBox2.Controls.Add(Me.chkDevSet_Param_DBCheck)
        Me.GroupBox2.Controls.Add(Me.chkDevSet_Param_PDTZ)
        Me.GroupBox2.Controls.Add(Me.chkDevSet_Param_LRT)
        Me.GroupBox2.Controls.Add(Me.chkDevSet_Param_KeyPType)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.cboDevSet_Param_EventType)
        Me.GroupBox2.Controls.Add(Me.cboDevSet_Param_DoorSensor)
        Me.GroupBox2.Controls.Add(Me.cboDevSet_Param_LRTZ)
        Me.GroupBox2.Controls.Add(Me.cboDevSet_Param_AutoLRTZ)
        Me.GroupBox2.Controls.Add(Me.cboDevSet_Param_PDTZ)
        Me.GroupBox2.Controls.Add(Me.cboDevSet_Param_LAP)
        Me.GroupBox2.Controls.Add(Me.cboDevSet_Param_CardDB)
        Me.GroupBox2.Controls.Add(Me.cboDevSet_Param_CardPIN)
        Me.GroupBox2.Controls.Add(Me.cboDevSet_Param_Keypad)
        Me.GroupBox2.Controls.Add(Me.Label14)
        Me.GroupBox2.Location = New System.Drawing.Point(20, 194)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(836, 237)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Select the send parameters"
        '
        'nudDevSet_Param_EventDuration
        '
        Me.nudDevSet_Param_EventDuration.Location = New System.Drawing.Point(653, 127)
        Me.nudDevSet_Param_EventDuration.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.nudDevSet_Param_EventDuration.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudDevSet_Param_EventDuration.Name = "nudDevSet_Param_EventDuration"
        Me.nudDevSet_Param_EventDuration.Size = New System.Drawing.Size(91, 20)
        Me.nudDevSet_Param_EventDuration.TabIndex = 50
        Me.nudDevSet_Param_EventDuration.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudDevSet_Param_EventDuration.Value = New Decimal(New Integer() {99, 0, 0, 0})
        '
        'nudDevSet_Param_DOT
        '
        Me.nudDevSet_Param_DOT.Location = New System.Drawing.Point(653, 22)
        Me.nudDevSet_Param_DOT.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.nudDevSet_Param_DOT.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudDevSet_Param_DOT.Name = "nudDevSet_Param_DOT"
        Me.nudDevSet_Param_DOT.Size = New System.Drawing.Size(91, 20)
        Me.nudDevSet_Param_DOT.TabIndex = 49
        Me.nudDevSet_Param_DOT.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudDevSet_Param_DOT.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'nudDevSet_Param_LRT
        '
        Me.nudDevSet_Param_LRT.Location = New System.Drawing.Point(234, 46)
        Me.nudDevSet_Param_LRT.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.nudDevSet_Param_LRT.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudDevSet_Param_LRT.Name = "nudDevSet_Param_LRT"
        Me.nudDevSet_Param_LRT.Size = New System.Drawing.Size(91, 20)
        Me.nudDevSet_Param_LRT.TabIndex = 45
        Me.nudDevSet_Param_LRT.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudDevSet_Param_LRT.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'lblPushButton
        '
        Me.lblPushButton.AutoSize = True
        Me.lblPushButton.Location = New System.Drawing.Point(452, 182)
        Me.lblPushButton.Name = "lblPushButton"
        Me.lblPushButton.Size = New System.Drawing.Size(114, 13)
        Me.lblPushButton.TabIndex = 48
        Me.lblPushButton.Text = "Push Button Timezone"
        '
        'cmbPushBtnTZ
        '
        Me.cmbPushBtnTZ.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPushBtnTZ.FormattingEnabled = True
        Me.cmbPushBtnTZ.Items.AddRange(New Object() {"Disable", "Enable"})
        Me.cmbPushBtnTZ.Location = New System.Drawing.Point(653, 182)
        Me.cmbPushBtnTZ.Name = "cmbPushBtnTZ"
        Me.cmbPushBtnTZ.Size = New System.Drawing.Size(137, 21)
        Me.cmbPushBtnTZ.TabIndex = 47
        '
        'cmbPushBtn
        '
        Me.cmbPushBtn.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPushBtn.FormattingEnabled = True
        Me.cmbPushBtn.Items.AddRange(New Object() {"Disable", "Enable"})
        Me.cmbPushBtn.Location = New System.Drawing.Point(653, 154)
        Me.cmbPushBtn.Name = "cmbPushBtn"
        Me.cmbPushBtn.Size = New System.Drawing.Size(137, 21)
        Me.cmbPushBtn.TabIndex = 46
        '
        'cbPushButton
        '
        Me.cbPushButton.AutoSize = True
        Me.cbPushButton.Location = New System.Drawing.Point(436, 158)
        Me.cbPushButton.Name = "cbPushButton"
        Me.cbPushButton.Size = New System.Drawing.Size(169, 17)
        Me.cbPushButton.TabIndex = 45
        Me.cbPushButton.Text = "Push Button Timezone Setting"
        Me.cbPushButton.UseVisualStyleBackColor = True
        '
        'chkDevSet_Param_SelAll
        '
        Me.chkDevSet_Param_SelAll.AutoSize = True
        Me.chkDevSet_Param_SelAll.Location = New System.Drawing.Point(22, 212)
        Me.chkDevSet_Param_SelAll.Name = "chkDevSet_Param_SelAll"
        Me.chkDevSet_Param_SelAll.Size = New System.Drawing.Size(70, 17)
        Me.chkDevSet_Param_SelAll.TabIndex = 44
        Me.chkDevSet_Param_SelAll.Text = "Select All"
        Me.chkDevSet_Param_SelAll.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(750, 22)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(40, 15)
        Me.Label9.TabIndex = 42
        Me.Label9.Text = "(secs)"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(331, 49)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(40, 15)
        Me.Label8.TabIndex = 42
        Me.Label8.Text = "(secs)"
        '
        'chkDevSet_Param_EventDuration
        '
        Me.chkDevSet_Param_EventDuration.AutoSize = True
        Me.chkDevSet_Param_EventDuration.Location = New System.Drawing.Point(437, 131)
        Me.chkDevSet_Param_EventDuration.Name = "chkDevSet_Param_EventDuration"
        Me.chkDevSet_Param_EventDuration.Size = New System.Drawing.Size(97, 17)
        Me.chkDevSet_Param_EventDuration.TabIndex = 41
        Me.chkDevSet_Param_EventDuration.Text = "Event Duration"
        Me.chkDevSet_Param_EventDuration.UseVisualStyleBackColor = True
        '
        'chkDevSet_Param_DoorSensor
        '
        Me.chkDevSet_Param_DoorSensor.AutoSize = True
        Me.chkDevSet_Param_DoorSensor.Location = New System.Drawing.Point(437, 104)
        Me.chkDevSet_Param_DoorSensor.Name = "chkDevSet_Param_DoorSensor"
        Me.chkDevSet_Param_DoorSensor.Size = New System.Drawing.Size(121, 17)
        Me.chkDevSet_Param_DoorSensor.TabIndex = 40
        Me.chkDevSet_Param_DoorSensor.Text = "Enable Door Sensor"
        Me.chkDevSet_Param_DoorSensor.UseVisualStyleBackColor = True
        '
        'chkDevSet_Param_CardPIN
        '
        Me.chkDevSet_Param_CardPIN.AutoSize = True
        Me.chkDevSet_Param_CardPIN.Location = New System.Drawing.Point(436, 77)
        Me.chkDevSet_Param_CardPIN.Name = "chkDevSet_Param_CardPIN"
        Me.chkDevSet_Param_CardPIN.Size = New System.Drawing.Size(78, 17)
        Me.chkDevSet_Param_CardPIN.TabIndex = 39
        Me.chkDevSet_Param_CardPIN.Text = "Card + PIN"
        Me.chkDevSet_Param_CardPIN.UseVisualStyleBackColor = True
        '
        'chkDevSet_Param_LRTZ
        '
        Me.chkDevSet_Param_LRTZ.AutoSize = True
        Me.chkDevSet_Param_LRTZ.Location = New System.Drawing.Point(436, 50)
        Me.chkDevSet_Param_LRTZ.Name = "chkDevSet_Param_LRTZ"
        Me.chkDevSet_Param_LRTZ.Size = New System.Drawing.Size(141, 17)
        Me.chkDevSet_Param_LRTZ.TabIndex = 38
        Me.chkDevSet_Param_LRTZ.Text = "Lock Release Timezone"
        Me.chkDevSet_Param_LRTZ.UseVisualStyleBackColor = True
        '
        'chkDevSet_Param_AutoLRTZ
        '
        Me.chkDevSet_Param_AutoLRTZ.AutoSize = True
        Me.chkDevSet_Param_AutoLRTZ.Location = New System.Drawing.Point(22, 182)
        Me.chkDevSet_Param_AutoLRTZ.Name = "chkDevSet_Param_AutoLRTZ"
        Me.chkDevSet_Param_AutoLRTZ.Size = New System.Drawing.Size(169, 17)
        Me.chkDevSet_Param_AutoLRTZ.TabIndex = 37
        Me.chkDevSet_Param_AutoLRTZ.Text = "Auto Lock Release Timezone "
        Me.chkDevSet_Param_AutoLRTZ.UseVisualStyleBackColor = True
        '
        'chkDevSet_Param_DOT
        '
        Me.chkDevSet_Param_DOT.AutoSize = True
        Me.chkDevSet_Param_DOT.Location = New System.Drawing.Point(436, 23)
        Me.chkDevSet_Param_DOT.Name = "chkDevSet_Param_DOT"
        Me.chkDevSet_Param_DOT.Size = New System.Drawing.Size(104, 17)
        Me.chkDevSet_Param_DOT.TabIndex = 36
        Me.chkDevSet_Param_DOT.Text = "Door Open Time"
        Me.chkDevSet_Param_DOT.UseVisualStyleBackColor = True
        '
        'chkDevSet_Param_EventType
        '
        Me.chkDevSet_Param_EventType.AutoSize = True
        Me.chkDevSet_Param_EventType.Location = New System.Drawing.Point(22, 158)
        Me.chkDevSet_Param_EventType.Name = "chkDevSet_Param_EventType"
        Me.chkDevSet_Param_EventType.Size = New System.Drawing.Size(81, 17)
        Me.chkDevSet_Param_EventType.TabIndex = 35
        Me.chkDevSet_Param_EventType.Text = "Event Type"
        Me.chkDevSet_Param_EventType.UseVisualStyleBackColor = True
        '
        'chkDevSet_Param_LAP
        '
        Me.chkDevSet_Param_LAP.AutoSize = True
        Me.chkDevSet_Param_LAP.Location = New System.Drawing.Point(22, 131)
        Me.chkDevSet_Param_LAP.Name = "chkDevSet_Param_LAP"
        Me.chkDevSet_Param_LAP.Size = New System.Drawing.Size(159, 17)
        Me.chkDevSet_Param_LAP.TabIndex = 34
        Me.chkDevSet_Param_LAP.Text = "Enable Local Anti Passback"
        Me.chkDevSet_Param_LAP.UseVisualStyleBackColor = True
        '
        'chkDevSet_Param_DBCheck
        '
        Me.chkDevSet_Param_DBCheck.AutoSize = True
        Me.chkDevSet_Param_DBCheck.Location = New System.Drawing.Point(22, 104)
        Me.chkDevSet_Param_DBCheck.Name = "chkDevSet_Param_DBCheck"
        Me.chkDevSet_Param_DBCheck.Size = New System.Drawing.Size(145, 17)
        Me.chkDevSet_Param_DBCheck.TabIndex = 33
        Me.chkDevSet_Param_DBCheck.Text = "Card Database Checking"
        Me.chkDevSet_Param_DBCheck.UseVisualStyleBackColor = True
        '
        'chkDevSet_Param_PDTZ
        '
        Me.chkDevSet_Param_PDTZ.AutoSize = True
        Me.chkDevSet_Param_PDTZ.Location = New System.Drawing.Point(22, 77)
        Me.chkDevSet_Param_PDTZ.Name = "chkDevSet_Param_PDTZ"
        Me.chkDevSet_Param_PDTZ.Size = New System.Drawing.Size(131, 17)
        Me.chkDevSet_Param_PDTZ.TabIndex = 32
        Me.chkDevSet_Param_PDTZ.Text = "PIN Disable Timezone"
        Me.chkDevSet_Param_PDTZ.UseVisualStyleBackColor = True
        '
        'chkDevSet_Param_LRT
        '
        Me.chkDevSet_Param_LRT.AutoSize = True
        Me.chkDevSet_Param_LRT.Location = New System.Drawing.Point(22, 50)
        Me.chkDevSet_Param_LRT.Name = "chkDevSet_Param_LRT"
        Me.chkDevSet_Param_LRT.Size = New System.Drawing.Size(118, 17)
        Me.chkDevSet_Param_LRT.TabIndex = 31
        Me.chkDevSet_Param_LRT.Text = "Lock Release Time"
        Me.chkDevSet_Param_LRT.UseVisualStyleBackColor = True
        '
        'chkDevSet_Param_KeyPType
        '
        Me.chkDevSet_Param_KeyPType.AutoSize = True
        Me.chkDevSet_Param_KeyPType.Location = New System.Drawing.Point(22, 23)
        Me.chkDevSet_Param_KeyPType.Name = "chkDevSet_Param_KeyPType"
        Me.chkDevSet_Param_KeyPType.Size = New System.Drawing.Size(89, 17)
        Me.chkDevSet_Param_KeyPType.TabIndex = 30
        Me.chkDevSet_Param_KeyPType.Text = "Keypad Type"
        Me.chkDevSet_Param_KeyPType.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(750, 124)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(40, 15)
        Me.Label5.TabIndex = 27
        Me.Label5.Text = "(secs)"
        '
        'cboDevSet_Param_EventType
        '
        Me.cboDevSet_Param_EventType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDevSet_Param_EventType.FormattingEnabled = True
        Me.cboDevSet_Param_EventType.Items.AddRange(New Object() {"Default", "Valid In", "Valid Out", "Invalid In", "Invalid Out", "Valid PIN", "Invalid PIN", "Door Force Open Alarm", "Door Left Open Alarm", "Push Button", "Buffer Overwrite", "Add Card", "Delete Card", "Reset", "Cold Start", "Wrong Timezone", "Anti-passback Error", "Wrong Customer Code", "Error Read", "Zone Alarm", "Duress Alarm", "Security ON", "Security OFF", "Zone 2", "AC Fail"})
        Me.cboDevSet_Param_EventType.Location = New System.Drawing.Point(234, 154)
        Me.cboDevSet_Param_EventType.Name = "cboDevSet_Param_EventType"
        Me.cboDevSet_Param_EventType.Size = New System.Drawing.Size(137, 21)
        Me.cboDevSet_Param_EventType.TabIndex = 25
        '
        'cboDevSet_Param_DoorSensor
        '
        Me.cboDevSet_Param_DoorSensor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDevSet_Param_DoorSensor.FormattingEnabled = True
        Me.cboDevSet_Param_DoorSensor.Items.AddRange(New Object() {"Enable", "Disable"})
        Me.cboDevSet_Param_DoorSensor.Location = New System.Drawing.Point(653, 100)
        Me.cboDevSet_Param_DoorSensor.Name = "cboDevSet_Param_DoorSensor"
        Me.cboDevSet_Param_DoorSensor.Size = New System.Drawing.Size(137, 21)
        Me.cboDevSet_Param_DoorSensor.TabIndex = 24
        '
        'cboDevSet_Param_LRTZ
        '
        Me.cboDevSet_Param_LRTZ.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDevSet_Param_LRTZ.FormattingEnabled = True
        Me.cboDevSet_Param_LRTZ.Location = New System.Drawing.Point(653, 48)
        Me.cboDevSet_Param_LRTZ.Name = "cboDevSet_Param_LRTZ"
        Me.cboDevSet_Param_LRTZ.Size = New System.Drawing.Size(137, 21)
        Me.cboDevSet_Param_LRTZ.TabIndex = 23
        '
        'cboDevSet_Param_AutoLRTZ
        '
        Me.cboDevSet_Param_AutoLRTZ.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDevSet_Param_AutoLRTZ.FormattingEnabled = True
        Me.cboDevSet_Param_AutoLRTZ.Items.AddRange(New Object() {"Disable", "Enable"})
        Me.cboDevSet_Param_AutoLRTZ.Location = New System.Drawing.Point(234, 180)
        Me.cboDevSet_Param_AutoLRTZ.Name = "cboDevSet_Param_AutoLRTZ"
        Me.cboDevSet_Param_AutoLRTZ.Size = New System.Drawing.Size(137, 21)
        Me.cboDevSet_Param_AutoLRTZ.TabIndex = 22
        '
        'cboDevSet_Param_PDTZ
        '
        Me.cboDevSet_Param_PDTZ.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDevSet_Param_PDTZ.FormattingEnabled = True
        Me.cboDevSet_Param_PDTZ.Location = New System.Drawing.Point(234, 73)
        Me.cboDevSet_Param_PDTZ.Name = "cboDevSet_Param_PDTZ"
        Me.cboDevSet_Param_PDTZ.Size = New System.Drawing.Size(137, 21)
        Me.cboDevSet_Param_PDTZ.TabIndex = 21
        '
        'cboDevSet_Param_LAP
        '
        Me.cboDevSet_Param_LAP.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDevSet_Param_LAP.FormattingEnabled = True
        Me.cboDevSet_Param_LAP.Items.AddRange(New Object() {"Disable", "Enable"})
        Me.cboDevSet_Param_LAP.Location = New System.Drawing.Point(234, 127)
        Me.cboDevSet_Param_LAP.Name = "cboDevSet_Param_LAP"
        Me.cboDevSet_Param_LAP.Size = New System.Drawing.Size(137, 21)
        Me.cboDevSet_Param_LAP.TabIndex = 20
        '
        'cboDevSet_Param_CardDB
        '
        Me.cboDevSet_Param_CardDB.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDevSet_Param_CardDB.FormattingEnabled = True
        Me.cboDevSet_Param_CardDB.Items.AddRange(New Object() {"Enable", "Disable"})
        Me.cboDevSet_Param_CardDB.Location = New System.Drawing.Point(234, 100)
        Me.cboDevSet_Param_CardDB.Name = "cboDevSet_Param_CardDB"
        Me.cboDevSet_Param_CardDB.Size = New System.Drawing.Size(137, 21)
        Me.cboDevSet_Param_CardDB.TabIndex = 19
        '
        'cboDevSet_Param_CardPIN
        '
        Me.cboDevSet_Param_CardPIN.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDevSet_Param_CardPIN.FormattingEnabled = True
        Me.cboDevSet_Param_CardPIN.Items.AddRange(New Object() {"Disable", "Enable"})
        Me.cboDevSet_Param_CardPIN.Location = New System.Drawing.Point(653, 73)
        Me.cboDevSet_Param_CardPIN.Name = "cboDevSet_Param_CardPIN"
        Me.cboDevSet_Param_CardPIN.Size = New System.Drawing.Size(137, 21)
        Me.cboDevSet_Param_CardPIN.TabIndex = 18
        '
        'cboDevSet_Param_Keypad
        '
        Me.cboDevSet_Param_Keypad.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDevSet_Param_Keypad.FormattingEnabled = True
        Me.cboDevSet_Param_Keypad.Items.AddRange(New Object() {"Default(Pellarex)", "Rosslare AY-D19M"})
        Me.cboDevSet_Param_Keypad.Location = New System.Drawing.Point(234, 19)
        Me.cboDevSet_Param_Keypad.Name = "cboDevSet_Param_Keypad"
        Me.cboDevSet_Param_Keypad.Size = New System.Drawing.Size(137, 21)
        Me.cboDevSet_Param_Keypad.TabIndex = 12
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(331, 22)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(40, 15)
        Me.Label14.TabIndex = 11
        Me.Label14.Text = "(secs)"
        Me.Label14.Visible = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtDevSet_Param_CommType)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.txtDevSet_Param_TermSvr)
        Me.GroupBox1.Controls.Add(Me.lblDevSet_Param_TermSvr)
        Me.GroupBox1.Controls.Add(Me.txtDevSet_Param_AreaOut)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.txtDevSet_Param_AreaIn)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.txtDevSet_Param_Desc)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.txtDevSet_Param_UnitNo)
        Me.GroupBox1.Controls.Add(Me.txtDevSet_Param_CType)
        Me.GroupBox1.Controls.Add(Me.txtDevSet_Param_Tag)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(20, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(836, 182)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Door Information"
        '
        'txtDevSet_Param_CommType
        '
        Me.txtDevSet_Param_CommType.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDevSet_Param_CommType.Location = New System.Drawing.Point(610, 126)
        Me.txtDevSet_Param_CommType.Name = "txtDevSet_Param_CommType"
        Me.txtDevSet_Param_CommType.ReadOnly = True
        Me.txtDevSet_Param_CommType.Size = New System.Drawing.Size(100, 21)
        Me.txtDevSet_Param_CommType.TabIndex = 16
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(467, 129)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(123, 15)
        Me.Label11.TabIndex = 15
        Me.Label11.Text = "Communication Type"
        '
        'txtDevSet_Param_TermSvr
        '
        Me.txtDevSet_Param_TermSvr.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDevSet_Param_TermSvr.Location = New System.Drawing.Point(610, 153)
        Me.txtDevSet_Param_TermSvr.Name = "txtDevSet_Param_TermSvr"
        Me.txtDevSet_Param_TermSvr.ReadOnly = True
        Me.txtDevSet_Param_TermSvr.Size = New System.Drawing.Size(183, 21)
        Me.txtDevSet_Param_TermSvr.TabIndex = 14
        '
        'lblDevSet_Param_TermSvr
        '
        Me.lblDevSet_Param_TermSvr.AutoSize = True
        Me.lblDevSet_Param_TermSvr.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDevSet_Param_TermSvr.Location = New System.Drawing.Point(467, 156)
        Me.lblDevSet_Param_TermSvr.Name = "lblDevSet_Param_TermSvr"
        Me.lblDevSet_Param_TermSvr.Size = New System.Drawing.Size(65, 15)
        Me.lblDevSet_Param_TermSvr.TabIndex = 13
        Me.lblDevSet_Param_TermSvr.Text = "IP Address"
        '
        'txtDevSet_Param_AreaOut
        '
        Me.txtDevSet_Param_AreaOut.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDevSet_Param_AreaOut.Location = New System.Drawing.Point(610, 99)
        Me.txtDevSet_Param_AreaOut.Name = "txtDevSet_Param_AreaOut"
        Me.txtDevSet_Param_AreaOut.ReadOnly = True
        Me.txtDevSet_Param_AreaOut.Size = New System.Drawing.Size(183, 21)
        Me.txtDevSet_Param_AreaOut.TabIndex = 12
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(467, 102)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(54, 15)
        Me.Label7.TabIndex = 11
        Me.Label7.Text = "Area Out"
        '
        'txtDevSet_Param_AreaIn
        '
        Me.txtDevSet_Param_AreaIn.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDevSet_Param_AreaIn.Location = New System.Drawing.Point(610, 72)
        Me.txtDevSet_Param_AreaIn.Name = "txtDevSet_Param_AreaIn"
        Me.txtDevSet_Param_AreaIn.ReadOnly = True
        Me.txtDevSet_Param_AreaIn.Size = New System.Drawing.Size(183, 21)
        Me.txtDevSet_Param_AreaIn.TabIndex = 10
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(467, 75)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(45, 15)
        Me.Label6.TabIndex = 9
        Me.Label6.Text = "Area In"
        '
        'txtDevSet_Param_Desc
        '
        Me.txtDevSet_Param_Desc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDevSet_Param_Desc.Location = New System.Drawing.Point(91, 48)
        Me.txtDevSet_Param_Desc.Multiline = True
        Me.txtDevSet_Param_Desc.Name = "txtDevSet_Param_Desc"
        Me.txtDevSet_Param_Desc.ReadOnly = True
        Me.txtDevSet_Param_Desc.Size = New System.Drawing.Size(327, 123)
        Me.txtDevSet_Param_Desc.TabIndex = 6
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(19, 51)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(69, 15)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "Description"
        '
        'txtDevSet_Param_UnitNo
        '
        Me.txtDevSet_Param_UnitNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDevSet_Param_UnitNo.Location = New System.Drawing.Point(610, 18)
        Me.txtDevSet_Param_UnitNo.Name = "txtDevSet_Param_UnitNo"
        Me.txtDevSet_Param_UnitNo.ReadOnly = True
        Me.txtDevSet_Param_UnitNo.Size = New System.Drawing.Size(100, 21)
        Me.txtDevSet_Param_UnitNo.TabIndex = 4
        '
        'txtDevSet_Param_CType
        '
        Me.txtDevSet_Param_CType.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDevSet_Param_CType.Location = New System.Drawing.Point(610, 45)
        Me.txtDevSet_Param_CType.Name = "txtDevSet_Param_CType"
        Me.txtDevSet_Param_CType.ReadOnly = True
        Me.txtDevSet_Param_CType.Size = New System.Drawing.Size(100, 21)
        Me.txtDevSet_Param_CType.TabIndex = 3
        '
        'txtDevSet_Param_Tag
        '
        Me.txtDevSet_Param_Tag.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDevSet_Param_Tag.Location = New System.Drawing.Point(91, 18)
        Me.txtDevSet_Param_Tag.Name = "txtDevSet_Param_Tag"
        Me.txtDevSet_Param_Tag.ReadOnly = True
        Me.txtDevSet_Param_Tag.Size = New System.Drawing.Size(234, 21)
        Me.txtDevSet_Param_Tag.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(467, 21)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(51, 15)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Unit No."
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(467, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(89, 15)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Controller Type"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(19, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Tag Name"
        '
        'pnlDevInfo_Wait
        '
        Me.pnlDevInfo_Wait.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlDevInfo_Wait.Controls.Add(Me.Label40)
        Me.pnlDevInfo_Wait.Location = New System.Drawing.Point(349, 166)
        Me.pnlDevInfo_Wait.Name = "pnlDevInfo_Wait"
        Me.pnlDevInfo_Wait.Size = New System.Drawing.Size(175, 64)
        Me.pnlDevInfo_Wait.TabIndex = 44
        Me.pnlDevInfo_Wait.Visible = False
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label40.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label40.Location = New System.Drawing.Point(41, 25)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(92, 16)
        Me.Label40.TabIndex = 0
        Me.Label40.Text = "Please Wait"
        '
        'tbDevSet_Settings
        '
        Me.tbDevSet_Settings.Controls.Add(Me.btnDevSet_Dev_Close)
        Me.tbDevSet_Settings.Controls.Add(Me.btnDevSet_Dev_PLR)
        Me.tbDevSet_Settings.Controls.Add(Me.btnDevSet_Dev_Send)
        Me.tbDevSet_Settings.Controls.Add(Me.GroupBox4)
        Me.tbDevSet_Settings.Controls.Add(Me.GroupBox3)
        Me.tbDevSet_Settings.Controls.Add(Me.chkDevSet_Dev_DoorTZ)
        Me.tbDevSet_Settings.Location = New System.Drawing.Point(4, 22)
        Me.tbDevSet_Settings.Name = "tbDevSet_Settings"
        Me.tbDevSet_Settings.Padding = New System.Windows.Forms.Padding(3)
        Me.tbDevSet_Settings.Size = New System.Drawing.Size(879, 466)
        Me.tbDevSet_Settings.TabIndex = 1
        Me.tbDevSet_Settings.Text = "Device Settings"
        Me.tbDevSet_Settings.UseVisualStyleBackColor = True
        '
        'btnDevSet_Dev_Close
        '
        Me.btnDevSet_Dev_Close.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnDevSet_Dev_Close.Location = New System.Drawing.Point(652, 436)
        Me.btnDevSet_Dev_Close.Name = "btnDevSet_Dev_Close"
        Me.btnDevSet_Dev_Close.Size = New System.Drawing.Size(143, 23)
        Me.btnDevSet_Dev_Close.TabIndex = 14
        Me.btnDevSet_Dev_Close.Text = "Close"
        Me.btnDevSet_Dev_Close.UseVisualStyleBackColor = True
        '
        'btnDevSet_Dev_PLR
        '
        Me.btnDevSet_Dev_PLR.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnDevSet_Dev_PLR.Location = New System.Drawing.Point(383, 436)
        Me.btnDevSet_Dev_PLR.Name = "btnDevSet_Dev_PLR"
        Me.btnDevSet_Dev_PLR.Size = New System.Drawing.Size(143, 23)
        Me.btnDevSet_Dev_PLR.TabIndex = 13
        Me.btnDevSet_Dev_PLR.Text = "Pulse Lock Release"
        Me.btnDevSet_Dev_PLR.UseVisualStyleBackColor = True
        '
        'btnDevSet_Dev_Send
        '
        Me.btnDevSet_Dev_Send.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnDevSet_Dev_Send.Location = New System.Drawing.Point(103, 436)
        Me.btnDevSet_Dev_Send.Name = "btnDevSet_Dev_Send"
        Me.btnDevSet_Dev_Send.Size = New System.Drawing.Size(143, 23)
        Me.btnDevSet_Dev_Send.TabIndex = 12
        Me.btnDevSet_Dev_Send.Text = "Send Settings"
        Me.btnDevSet_Dev_Send.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.clbDevSet_Dev_Rdr)
        Me.GroupBox4.Location = New System.Drawing.Point(302, 6)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(574, 423)
        Me.GroupBox4.TabIndex = 11
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Doors"
        '
        'clbDevSet_Dev_Rdr
        '
        Me.clbDevSet_Dev_Rdr.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.clbDevSet_Dev_Rdr.CheckOnClick = True
        Me.clbDevSet_Dev_Rdr.FormattingEnabled = True
        Me.clbDevSet_Dev_Rdr.Items.AddRange(New Object() {"All"})
        Me.clbDevSet_Dev_Rdr.Location = New System.Drawing.Point(6, 19)
        Me.clbDevSet_Dev_Rdr.Name = "clbDevSet_Dev_Rdr"
        Me.clbDevSet_Dev_Rdr.Size = New System.Drawing.Size(565, 390)
        Me.clbDevSet_Dev_Rdr.TabIndex = 0
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.scDevSet)
        Me.GroupBox3.Location = New System.Drawing.Point(8, 6)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(288, 423)
        Me.GroupBox3.TabIndex = 10
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Settings"
        '
        'scDevSet
        '
        Me.scDevSet.Location = New System.Drawing.Point(6, 14)
        Me.scDevSet.Name = "scDevSet"
        '
        'scDevSet.Panel1
        '
        Me.scDevSet.Panel1.AutoScroll = True
        Me.scDevSet.Panel1.Controls.Add(Me.pnlDevSet)
        Me.scDevSet.Panel2Collapsed = True
        Me.scDevSet.Size = New System.Drawing.Size(276, 403)
        Me.scDevSet.TabIndex = 21
        '
        'pnlDevSet
        '
        Me.pnlDevSet.Controls.Add(Me.chkDevSet_Dev_CardCount)
        Me.pnlDevSet.Controls.Add(Me.chkDevSet_Dev_PushBtnTZ)
        Me.pnlDevSet.Controls.Add(Me.cboDevSet_Dev_Sec_OnOff)
        Me.pnlDevSet.Controls.Add(Me.chkDevSet_Dev_LiftFlrZone)
        Me.pnlDevSet.Controls.Add(Me.chkDevSet_Dev_ResetAPB)
        Me.pnlDevSet.Controls.Add(Me.chkDevSet_Dev_LiftFlrSel)
        Me.pnlDevSet.Controls.Add(Me.chkDevSet_Dev_DoorOT)
        Me.pnlDevSet.Controls.Add(Me.chkDevSet_Dev_CardPIN)
        Me.pnlDevSet.Controls.Add(Me.chkDevSet_Dev_All)
        Me.pnlDevSet.Controls.Add(Me.chkDevSet_Dev_Date)
        Me.pnlDevSet.Controls.Add(Me.chkDevSet_Dev_DoorTmr)
        Me.pnlDevSet.Controls.Add(Me.chkDevSet_Dev_Sec)
        Me.pnlDevSet.Controls.Add(Me.chkDevSet_Dev_Event)
        Me.pnlDevSet.Controls.Add(Me.chkDevSet_Dev_PIN)
        Me.pnlDevSet.Controls.Add(Me.chkDevSet_Dev_LAP)
        Me.pnlDevSet.Controls.Add(Me.chkDevSet_Dev_Holiday)
        Me.pnlDevSet.Controls.Add(Me.chkDevSet_Dev_DBCheck)
        Me.pnlDevSet.Controls.Add(Me.chkDevSet_Dev_ALRTZ)
        Me.pnlDevSet.Controls.Add(Me.chkDevSet_Dev_LRT)
        Me.pnlDevSet.Controls.Add(Me.chkDevSet_Dev_APDTZ)
        Me.pnlDevSet.Controls.Add(Me.chkDevSet_Dev_Custcode)
        Me.pnlDevSet.Location = New System.Drawing.Point(0, 0)
        Me.pnlDevSet.Name = "pnlDevSet"
        Me.pnlDevSet.Size = New System.Drawing.Size(260, 469)
        Me.pnlDevSet.TabIndex = 19
        '
        'chkDevSet_Dev_CardCount
        '
        Me.chkDevSet_Dev_CardCount.AutoSize = True
        Me.chkDevSet_Dev_CardCount.Location = New System.Drawing.Point(3, 392)
        Me.chkDevSet_Dev_CardCount.Name = "chkDevSet_Dev_CardCount"
        Me.chkDevSet_Dev_CardCount.Size = New System.Drawing.Size(116, 17)
        Me.chkDevSet_Dev_CardCount.TabIndex = 1
        Me.chkDevSet_Dev_CardCount.Text = "Device Card Count"
        Me.chkDevSet_Dev_CardCount.UseVisualStyleBackColor = True
        '
        'chkDevSet_Dev_PushBtnTZ
        '
        Me.chkDevSet_Dev_PushBtnTZ.AutoSize = True
        Me.chkDevSet_Dev_PushBtnTZ.Location = New System.Drawing.Point(3, 369)
        Me.chkDevSet_Dev_PushBtnTZ.Name = "chkDevSet_Dev_PushBtnTZ"
        Me.chkDevSet_Dev_PushBtnTZ.Size = New System.Drawing.Size(133, 17)
        Me.chkDevSet_Dev_PushBtnTZ.TabIndex = 1
        Me.chkDevSet_Dev_PushBtnTZ.Text = "Push Button Timezone"
        Me.chkDevSet_Dev_PushBtnTZ.UseVisualStyleBackColor = True
        '
        'cboDevSet_Dev_Sec_OnOff
        '
        Me.cboDevSet_Dev_Sec_OnOff.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDevSet_Dev_Sec_OnOff.Enabled = False
        Me.cboDevSet_Dev_Sec_OnOff.FormattingEnabled = True
        Me.cboDevSet_Dev_Sec_OnOff.Items.AddRange(New Object() {"On", "Off"})
        Me.cboDevSet_Dev_Sec_OnOff.Location = New System.Drawing.Point(180, 137)
        Me.cboDevSet_Dev_Sec_OnOff.Name = "cboDevSet_Dev_Sec_OnOff"
        Me.cboDevSet_Dev_Sec_OnOff.Size = New System.Drawing.Size(77, 21)
        Me.cboDevSet_Dev_Sec_OnOff.TabIndex = 9
        '
        'chkDevSet_Dev_LiftFlrZone
        '
        Me.chkDevSet_Dev_LiftFlrZone.AutoSize = True
        Me.chkDevSet_Dev_LiftFlrZone.Location = New System.Drawing.Point(3, 438)
        Me.chkDevSet_Dev_LiftFlrZone.Name = "chkDevSet_Dev_LiftFlrZone"
        Me.chkDevSet_Dev_LiftFlrZone.Size = New System.Drawing.Size(94, 17)
        Me.chkDevSet_Dev_LiftFlrZone.TabIndex = 19
        Me.chkDevSet_Dev_LiftFlrZone.Text = "Lift Floor Zone"
        Me.chkDevSet_Dev_LiftFlrZone.UseVisualStyleBackColor = True
        '
        'chkDevSet_Dev_ResetAPB
        '
        Me.chkDevSet_Dev_ResetAPB.AutoSize = True
        Me.chkDevSet_Dev_ResetAPB.Location = New System.Drawing.Point(3, 346)
        Me.chkDevSet_Dev_ResetAPB.Name = "chkDevSet_Dev_ResetAPB"
        Me.chkDevSet_Dev_ResetAPB.Size = New System.Drawing.Size(125, 17)
        Me.chkDevSet_Dev_ResetAPB.TabIndex = 18
        Me.chkDevSet_Dev_ResetAPB.Text = "Reset Anti-Passback"
        Me.chkDevSet_Dev_ResetAPB.UseVisualStyleBackColor = True
        '
        'chkDevSet_Dev_LiftFlrSel
        '
        Me.chkDevSet_Dev_LiftFlrSel.AutoSize = True
        Me.chkDevSet_Dev_LiftFlrSel.Location = New System.Drawing.Point(3, 415)
        Me.chkDevSet_Dev_LiftFlrSel.Name = "chkDevSet_Dev_LiftFlrSel"
        Me.chkDevSet_Dev_LiftFlrSel.Size = New System.Drawing.Size(113, 17)
        Me.chkDevSet_Dev_LiftFlrSel.TabIndex = 19
        Me.chkDevSet_Dev_LiftFlrSel.Text = "Lift Floor Selection"
        Me.chkDevSet_Dev_LiftFlrSel.UseVisualStyleBackColor = True
        '
        'chkDevSet_Dev_DoorOT
        '
        Me.chkDevSet_Dev_DoorOT.AutoSize = True
        Me.chkDevSet_Dev_DoorOT.Location = New System.Drawing.Point(3, 323)
        Me.chkDevSet_Dev_DoorOT.Name = "chkDevSet_Dev_DoorOT"
        Me.chkDevSet_Dev_DoorOT.Size = New System.Drawing.Size(104, 17)
        Me.chkDevSet_Dev_DoorOT.TabIndex = 17
        Me.chkDevSet_Dev_DoorOT.Text = "Door Open Time"
        Me.chkDevSet_Dev_DoorOT.UseVisualStyleBackColor = True
        '
        'chkDevSet_Dev_CardPIN
        '
        Me.chkDevSet_Dev_CardPIN.AutoSize = True
        Me.chkDevSet_Dev_CardPIN.Location = New System.Drawing.Point(3, 231)
        Me.chkDevSet_Dev_CardPIN.Name = "chkDevSet_Dev_CardPIN"
        Me.chkDevSet_Dev_CardPIN.Size = New System.Drawing.Size(78, 17)
        Me.chkDevSet_Dev_CardPIN.TabIndex = 16
        Me.chkDevSet_Dev_CardPIN.Text = "Card + PIN"
        Me.chkDevSet_Dev_CardPIN.UseVisualStyleBackColor = True
        '
        'chkDevSet_Dev_All
        '
        Me.chkDevSet_Dev_All.AutoSize = True
        Me.chkDevSet_Dev_All.Location = New System.Drawing.Point(3, 1)
        Me.chkDevSet_Dev_All.Name = "chkDevSet_Dev_All"
        Me.chkDevSet_Dev_All.Size = New System.Drawing.Size(37, 17)
        Me.chkDevSet_Dev_All.TabIndex = 0
        Me.chkDevSet_Dev_All.Text = "All"
        Me.chkDevSet_Dev_All.UseVisualStyleBackColor = True
        '
        'chkDevSet_Dev_Date
        '
        Me.chkDevSet_Dev_Date.AutoSize = True
        Me.chkDevSet_Dev_Date.Location = New System.Drawing.Point(3, 24)
        Me.chkDevSet_Dev_Date.Name = "chkDevSet_Dev_Date"
        Me.chkDevSet_Dev_Date.Size = New System.Drawing.Size(77, 17)
        Me.chkDevSet_Dev_Date.TabIndex = 1
        Me.chkDevSet_Dev_Date.Text = "Date/Time"
        Me.chkDevSet_Dev_Date.UseVisualStyleBackColor = True
        '
        'chkDevSet_Dev_DoorTmr
        '
        Me.chkDevSet_Dev_DoorTmr.AutoSize = True
        Me.chkDevSet_Dev_DoorTmr.Location = New System.Drawing.Point(3, 300)
        Me.chkDevSet_Dev_DoorTmr.Name = "chkDevSet_Dev_DoorTmr"
        Me.chkDevSet_Dev_DoorTmr.Size = New System.Drawing.Size(174, 17)
        Me.chkDevSet_Dev_DoorTmr.TabIndex = 14
        Me.chkDevSet_Dev_DoorTmr.Text = "Door Timer and Door Timezone"
        Me.chkDevSet_Dev_DoorTmr.UseVisualStyleBackColor = True
        '
        'chkDevSet_Dev_Sec
        '
        Me.chkDevSet_Dev_Sec.AutoSize = True
        Me.chkDevSet_Dev_Sec.Location = New System.Drawing.Point(3, 139)
        Me.chkDevSet_Dev_Sec.Name = "chkDevSet_Dev_Sec"
        Me.chkDevSet_Dev_Sec.Size = New System.Drawing.Size(64, 17)
        Me.chkDevSet_Dev_Sec.TabIndex = 6
        Me.chkDevSet_Dev_Sec.Text = "Security"
        Me.chkDevSet_Dev_Sec.UseVisualStyleBackColor = True
        '
        'chkDevSet_Dev_Event
        '
        Me.chkDevSet_Dev_Event.AutoSize = True
        Me.chkDevSet_Dev_Event.Location = New System.Drawing.Point(3, 277)
        Me.chkDevSet_Dev_Event.Name = "chkDevSet_Dev_Event"
        Me.chkDevSet_Dev_Event.Size = New System.Drawing.Size(54, 17)
        Me.chkDevSet_Dev_Event.TabIndex = 12
        Me.chkDevSet_Dev_Event.Text = "Event"
        Me.chkDevSet_Dev_Event.UseVisualStyleBackColor = True
        '
        'chkDevSet_Dev_PIN
        '
        Me.chkDevSet_Dev_PIN.AutoSize = True
        Me.chkDevSet_Dev_PIN.Location = New System.Drawing.Point(3, 116)
        Me.chkDevSet_Dev_PIN.Name = "chkDevSet_Dev_PIN"
        Me.chkDevSet_Dev_PIN.Size = New System.Drawing.Size(72, 17)
        Me.chkDevSet_Dev_PIN.TabIndex = 5
        Me.chkDevSet_Dev_PIN.Text = "PIN Code"
        Me.chkDevSet_Dev_PIN.UseVisualStyleBackColor = True
        '
        'chkDevSet_Dev_LAP
        '
        Me.chkDevSet_Dev_LAP.AutoSize = True
        Me.chkDevSet_Dev_LAP.Location = New System.Drawing.Point(3, 254)
        Me.chkDevSet_Dev_LAP.Name = "chkDevSet_Dev_LAP"
        Me.chkDevSet_Dev_LAP.Size = New System.Drawing.Size(123, 17)
        Me.chkDevSet_Dev_LAP.TabIndex = 11
        Me.chkDevSet_Dev_LAP.Text = "Local Anti Passback"
        Me.chkDevSet_Dev_LAP.UseVisualStyleBackColor = True
        '
        'chkDevSet_Dev_Holiday
        '
        Me.chkDevSet_Dev_Holiday.AutoSize = True
        Me.chkDevSet_Dev_Holiday.Location = New System.Drawing.Point(3, 47)
        Me.chkDevSet_Dev_Holiday.Name = "chkDevSet_Dev_Holiday"
        Me.chkDevSet_Dev_Holiday.Size = New System.Drawing.Size(66, 17)
        Me.chkDevSet_Dev_Holiday.TabIndex = 2
        Me.chkDevSet_Dev_Holiday.Text = "Holidays"
        Me.chkDevSet_Dev_Holiday.UseVisualStyleBackColor = True
        '
        'chkDevSet_Dev_DBCheck
        '
        Me.chkDevSet_Dev_DBCheck.AutoSize = True
        Me.chkDevSet_Dev_DBCheck.Location = New System.Drawing.Point(3, 208)
        Me.chkDevSet_Dev_DBCheck.Name = "chkDevSet_Dev_DBCheck"
        Me.chkDevSet_Dev_DBCheck.Size = New System.Drawing.Size(145, 17)
        Me.chkDevSet_Dev_DBCheck.TabIndex = 10
        Me.chkDevSet_Dev_DBCheck.Text = "Card Database Checking"
        Me.chkDevSet_Dev_DBCheck.UseVisualStyleBackColor = True
        '
        'chkDevSet_Dev_ALRTZ
        '
        Me.chkDevSet_Dev_ALRTZ.AutoSize = True
        Me.chkDevSet_Dev_ALRTZ.Location = New System.Drawing.Point(3, 162)
        Me.chkDevSet_Dev_ALRTZ.Name = "chkDevSet_Dev_ALRTZ"
        Me.chkDevSet_Dev_ALRTZ.Size = New System.Drawing.Size(166, 17)
        Me.chkDevSet_Dev_ALRTZ.TabIndex = 7
        Me.chkDevSet_Dev_ALRTZ.Text = "Auto Lock Release Timezone"
        Me.chkDevSet_Dev_ALRTZ.UseVisualStyleBackColor = True
        '
        'chkDevSet_Dev_LRT
        '
        Me.chkDevSet_Dev_LRT.AutoSize = True
        Me.chkDevSet_Dev_LRT.Location = New System.Drawing.Point(3, 93)
        Me.chkDevSet_Dev_LRT.Name = "chkDevSet_Dev_LRT"
        Me.chkDevSet_Dev_LRT.Size = New System.Drawing.Size(118, 17)
        Me.chkDevSet_Dev_LRT.TabIndex = 4
        Me.chkDevSet_Dev_LRT.Text = "Lock Release Time"
        Me.chkDevSet_Dev_LRT.UseVisualStyleBackColor = True
        '
        'chkDevSet_Dev_APDTZ
        '
        Me.chkDevSet_Dev_APDTZ.AutoSize = True
        Me.chkDevSet_Dev_APDTZ.Location = New System.Drawing.Point(3, 185)
        Me.chkDevSet_Dev_APDTZ.Name = "chkDevSet_Dev_APDTZ"
        Me.chkDevSet_Dev_APDTZ.Size = New System.Drawing.Size(156, 17)
        Me.chkDevSet_Dev_APDTZ.TabIndex = 8
        Me.chkDevSet_Dev_APDTZ.Text = "Auto PIN Disable Timezone"
        Me.chkDevSet_Dev_APDTZ.UseVisualStyleBackColor = True
        '
        'chkDevSet_Dev_Custcode
        '
        Me.chkDevSet_Dev_Custcode.AutoSize = True
        Me.chkDevSet_Dev_Custcode.Location = New System.Drawing.Point(3, 70)
        Me.chkDevSet_Dev_Custcode.Name = "chkDevSet_Dev_Custcode"
        Me.chkDevSet_Dev_Custcode.Size = New System.Drawing.Size(98, 17)
        Me.chkDevSet_Dev_Custcode.TabIndex = 3
        Me.chkDevSet_Dev_Custcode.Text = "Customer Code"
        Me.chkDevSet_Dev_Custcode.UseVisualStyleBackColor = True
        '
        'chkDevSet_Dev_DoorTZ
        '
        Me.chkDevSet_Dev_DoorTZ.AutoSize = True
        Me.chkDevSet_Dev_DoorTZ.Location = New System.Drawing.Point(252, 442)
        Me.chkDevSet_Dev_DoorTZ.Name = "chkDevSet_Dev_DoorTZ"
        Me.chkDevSet_Dev_DoorTZ.Size = New System.Drawing.Size(98, 17)
        Me.chkDevSet_Dev_DoorTZ.TabIndex = 15
        Me.chkDevSet_Dev_DoorTZ.Text = "Door Timezone"
        Me.chkDevSet_Dev_DoorTZ.UseVisualStyleBackColor = True
        Me.chkDevSet_Dev_DoorTZ.Visible = False
        '
        'tbDevSet_PIN
        '
        Me.tbDevSet_PIN.Controls.Add(Me.Label16)
        Me.tbDevSet_PIN.Controls.Add(Me.Label15)
        Me.tbDevSet_PIN.Controls.Add(Me.btnDevSet_PIN_Clear)
        Me.tbDevSet_PIN.Controls.Add(Me.btnDevSet_PIN_Remove)
        Me.tbDevSet_PIN.Controls.Add(Me.btnDevSet_PIN_Delete)
        Me.tbDevSet_PIN.Controls.Add(Me.btnDevSett_PIN_StfNoSel)
        Me.tbDevSet_PIN.Controls.Add(Me.lblDevSet_PINCode_StaffName)
        Me.tbDevSet_PIN.Controls.Add(Me.txtDevSet_PIN_StaffName)
        Me.tbDevSet_PIN.Controls.Add(Me.btnDevSet_PIN_Add)
        Me.tbDevSet_PIN.Controls.Add(Me.btnDevSet_PIN_Send)
        Me.tbDevSet_PIN.Controls.Add(Me.btnDevSet_PIN_Cancel)
        Me.tbDevSet_PIN.Controls.Add(Me.btnDevSet_PIN_Save)
        Me.tbDevSet_PIN.Controls.Add(Me.btnDevSet_PIN_Edit)
        Me.tbDevSet_PIN.Controls.Add(Me.txtDevSet_PIN_Code)
        Me.tbDevSet_PIN.Controls.Add(Me.Label20)
        Me.tbDevSet_PIN.Controls.Add(Me.GroupBox6)
        Me.tbDevSet_PIN.Controls.Add(Me.GroupBox5)
        Me.tbDevSet_PIN.Controls.Add(Me.btnDevSet_PIN_Close)
        Me.tbDevSet_PIN.Location = New System.Drawing.Point(4, 22)
        Me.tbDevSet_PIN.Name = "tbDevSet_PIN"
        Me.tbDevSet_PIN.Padding = New System.Windows.Forms.Padding(3)
        Me.tbDevSet_PIN.Size = New System.Drawing.Size(879, 466)
        Me.tbDevSet_PIN.TabIndex = 2
        Me.tbDevSet_PIN.Text = "PIN Codes"
        Me.tbDevSet_PIN.UseVisualStyleBackColor = True
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.ForeColor = System.Drawing.Color.Red
        Me.Label16.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label16.Location = New System.Drawing.Point(113, 378)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(11, 13)
        Me.Label16.TabIndex = 82
        Me.Label16.Text = "*"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.ForeColor = System.Drawing.Color.Red
        Me.Label15.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label15.Location = New System.Drawing.Point(412, 377)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(11, 13)
        Me.Label15.TabIndex = 81
        Me.Label15.Text = "*"
        '
        'btnDevSet_PIN_Clear
        '
        Me.btnDevSet_PIN_Clear.Location = New System.Drawing.Point(625, 407)
        Me.btnDevSet_PIN_Clear.Name = "btnDevSet_PIN_Clear"
        Me.btnDevSet_PIN_Clear.Size = New System.Drawing.Size(76, 23)
        Me.btnDevSet_PIN_Clear.TabIndex = 80
        Me.btnDevSet_PIN_Clear.Text = "Clear PIN"
        Me.btnDevSet_PIN_Clear.UseVisualStyleBackColor = True
        '
        'btnDevSet_PIN_Remove
        '
        Me.btnDevSet_PIN_Remove.Location = New System.Drawing.Point(538, 407)
        Me.btnDevSet_PIN_Remove.Name = "btnDevSet_PIN_Remove"
        Me.btnDevSet_PIN_Remove.Size = New System.Drawing.Size(76, 23)
        Me.btnDevSet_PIN_Remove.TabIndex = 79
        Me.btnDevSet_PIN_Remove.Text = "Remove PIN"
        Me.btnDevSet_PIN_Remove.UseVisualStyleBackColor = True
        '
        'btnDevSet_PIN_Delete
        '
        Me.btnDevSet_PIN_Delete.Location = New System.Drawing.Point(290, 407)
        Me.btnDevSet_PIN_Delete.Name = "btnDevSet_PIN_Delete"
        Me.btnDevSet_PIN_Delete.Size = New System.Drawing.Size(76, 23)
        Me.btnDevSet_PIN_Delete.TabIndex = 78
        Me.btnDevSet_PIN_Delete.Text = "Delete"
        Me.btnDevSet_PIN_Delete.UseVisualStyleBackColor = True
        '
        'btnDevSett_PIN_StfNoSel
        '
        Me.btnDevSett_PIN_StfNoSel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnDevSett_PIN_StfNoSel.Location = New System.Drawing.Point(723, 373)
        Me.btnDevSett_PIN_StfNoSel.Name = "btnDevSett_PIN_StfNoSel"
        Me.btnDevSett_PIN_StfNoSel.Size = New System.Drawing.Size(27, 23)
        Me.btnDevSett_PIN_StfNoSel.TabIndex = 77
        Me.btnDevSett_PIN_StfNoSel.Text = "..."
        Me.btnDevSett_PIN_StfNoSel.UseVisualStyleBackColor = True
        '
        'lblDevSet_PINCode_StaffName
        '
        Me.lblDevSet_PINCode_StaffName.AutoSize = True
        Me.lblDevSet_PINCode_StaffName.Location = New System.Drawing.Point(419, 377)
        Me.lblDevSet_PINCode_StaffName.Name = "lblDevSet_PINCode_StaffName"
        Me.lblDevSet_PINCode_StaffName.Size = New System.Drawing.Size(60, 13)
        Me.lblDevSet_PINCode_StaffName.TabIndex = 22
        Me.lblDevSet_PINCode_StaffName.Text = "Staff Name"
        '
        'txtDevSet_PIN_StaffName
        '
        Me.txtDevSet_PIN_StaffName.BackColor = System.Drawing.SystemColors.Window
        Me.txtDevSet_PIN_StaffName.Location = New System.Drawing.Point(502, 375)
        Me.txtDevSet_PIN_StaffName.MaxLength = 255
        Me.txtDevSet_PIN_StaffName.Name = "txtDevSet_PIN_StaffName"
        Me.txtDevSet_PIN_StaffName.ReadOnly = True
        Me.txtDevSet_PIN_StaffName.Size = New System.Drawing.Size(215, 20)
        Me.txtDevSet_PIN_StaffName.TabIndex = 21
        '
        'btnDevSet_PIN_Add
        '
        Me.btnDevSet_PIN_Add.Location = New System.Drawing.Point(29, 407)
        Me.btnDevSet_PIN_Add.Name = "btnDevSet_PIN_Add"
        Me.btnDevSet_PIN_Add.Size = New System.Drawing.Size(76, 23)
        Me.btnDevSet_PIN_Add.TabIndex = 20
        Me.btnDevSet_PIN_Add.Text = "Add"
        Me.btnDevSet_PIN_Add.UseVisualStyleBackColor = True
        '
        'btnDevSet_PIN_Send
        '
        Me.btnDevSet_PIN_Send.Location = New System.Drawing.Point(449, 407)
        Me.btnDevSet_PIN_Send.Name = "btnDevSet_PIN_Send"
        Me.btnDevSet_PIN_Send.Size = New System.Drawing.Size(76, 23)
        Me.btnDevSet_PIN_Send.TabIndex = 18
        Me.btnDevSet_PIN_Send.Text = "Upload PIN"
        Me.btnDevSet_PIN_Send.UseVisualStyleBackColor = True
        '
        'btnDevSet_PIN_Cancel
        '
        Me.btnDevSet_PIN_Cancel.Location = New System.Drawing.Point(788, 407)
        Me.btnDevSet_PIN_Cancel.Name = "btnDevSet_PIN_Cancel"
        Me.btnDevSet_PIN_Cancel.Size = New System.Drawing.Size(76, 23)
        Me.btnDevSet_PIN_Cancel.TabIndex = 17
        Me.btnDevSet_PIN_Cancel.Text = "Cancel"
        Me.btnDevSet_PIN_Cancel.UseVisualStyleBackColor = True
        '
        'btnDevSet_PIN_Save
        '
        Me.btnDevSet_PIN_Save.Location = New System.Drawing.Point(203, 407)
        Me.btnDevSet_PIN_Save.Name = "btnDevSet_PIN_Save"
        Me.btnDevSet_PIN_Save.Size = New System.Drawing.Size(76, 23)
        Me.btnDevSet_PIN_Save.TabIndex = 16
        Me.btnDevSet_PIN_Save.Text = "Save"
        Me.btnDevSet_PIN_Save.UseVisualStyleBackColor = True
        '
        'btnDevSet_PIN_Edit
        '
        Me.btnDevSet_PIN_Edit.Location = New System.Drawing.Point(116, 407)
        Me.btnDevSet_PIN_Edit.Name = "btnDevSet_PIN_Edit"
        Me.btnDevSet_PIN_Edit.Size = New System.Drawing.Size(76, 23)
        Me.btnDevSet_PIN_Edit.TabIndex = 15
        Me.btnDevSet_PIN_Edit.Text = "Edit"
        Me.btnDevSet_PIN_Edit.UseVisualStyleBackColor = True
        '
        'txtDevSet_PIN_Code
        '
        Me.txtDevSet_PIN_Code.Location = New System.Drawing.Point(164, 374)
        Me.txtDevSet_PIN_Code.MaxLength = 4
        Me.txtDevSet_PIN_Code.Name = "txtDevSet_PIN_Code"
        Me.txtDevSet_PIN_Code.Size = New System.Drawing.Size(100, 20)
        Me.txtDevSet_PIN_Code.TabIndex = 14
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(120, 378)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(25, 13)
        Me.Label20.TabIndex = 13
        Me.Label20.Text = "PIN"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.clbDevSet_PIN_Rdr)
        Me.GroupBox6.Location = New System.Drawing.Point(433, 6)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(443, 361)
        Me.GroupBox6.TabIndex = 12
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Doors"
        '
        'clbDevSet_PIN_Rdr
        '
        Me.clbDevSet_PIN_Rdr.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.clbDevSet_PIN_Rdr.CheckOnClick = True
        Me.clbDevSet_PIN_Rdr.FormattingEnabled = True
        Me.clbDevSet_PIN_Rdr.Items.AddRange(New Object() {"All"})
        Me.clbDevSet_PIN_Rdr.Location = New System.Drawing.Point(6, 16)
        Me.clbDevSet_PIN_Rdr.MultiColumn = True
        Me.clbDevSet_PIN_Rdr.Name = "clbDevSet_PIN_Rdr"
        Me.clbDevSet_PIN_Rdr.Size = New System.Drawing.Size(425, 330)
        Me.clbDevSet_PIN_Rdr.TabIndex = 0
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.clbPinCode)
        Me.GroupBox5.Controls.Add(Me.tvDevSet_PIN)
        Me.GroupBox5.Location = New System.Drawing.Point(8, 6)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(419, 361)
        Me.GroupBox5.TabIndex = 0
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "PINs"
        '
        'tvDevSet_PIN
        '
        Me.tvDevSet_PIN.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.tvDevSet_PIN.CheckBoxes = True
        Me.tvDevSet_PIN.Location = New System.Drawing.Point(6, 16)
        Me.tvDevSet_PIN.Name = "tvDevSet_PIN"
        TreeNode1.Name = "Node53"
        TreeNode1.Text = "0000                    Duress Alarm"
        TreeNode2.Name = "PINCode"
        TreeNode2.Text = "PIN Code / Name"
        Me.tvDevSet_PIN.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode2})
        Me.tvDevSet_PIN.Size = New System.Drawing.Size(407, 330)
        Me.tvDevSet_PIN.TabIndex = 0
        '
        'btnDevSet_PIN_Close
        '
        Me.btnDevSet_PIN_Close.Location = New System.Drawing.Point(788, 407)
        Me.btnDevSet_PIN_Close.Name = "btnDevSet_PIN_Close"
        Me.btnDevSet_PIN_Close.Size = New System.Drawing.Size(76, 23)
        Me.btnDevSet_PIN_Close.TabIndex = 19
        Me.btnDevSet_PIN_Close.Text = "Close"
        Me.btnDevSet_PIN_Close.UseVisualStyleBackColor = True
        '
        'tbDevSet_DoorAcc
        '
        Me.tbDevSet_DoorAcc.Controls.Add(Me.SplitContainer2)
        Me.tbDevSet_DoorAcc.Controls.Add(Me.Panel6)
        Me.tbDevSet_DoorAcc.Location = New System.Drawing.Point(4, 22)
        Me.tbDevSet_DoorAcc.Name = "tbDevSet_DoorAcc"
        Me.tbDevSet_DoorAcc.Padding = New System.Windows.Forms.Padding(3)
        Me.tbDevSet_DoorAcc.Size = New System.Drawing.Size(879, 466)
        Me.tbDevSet_DoorAcc.TabIndex = 6
        Me.tbDevSet_DoorAcc.Text = "Door Accessibility"
        Me.tbDevSet_DoorAcc.UseVisualStyleBackColor = True
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.IsSplitterFixed = True
        Me.SplitContainer2.Location = New System.Drawing.Point(3, 3)
        Me.SplitContainer2.Name = "SplitContainer2"
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.tvDevSet_DoorAcc)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.Label10)
        Me.SplitContainer2.Panel2.Controls.Add(Me.btnDevSet_DoorAcc_TimerCollapseAll)
        Me.SplitContainer2.Panel2.Controls.Add(Me.btnDevSet_DoorAcc_TimerExpandAll)
        Me.SplitContainer2.Panel2.Controls.Add(Me.lblAcc_DefAcc)
        Me.SplitContainer2.Panel2.Controls.Add(Me.btnDevSet_DoorAcc_Remove)
        Me.SplitContainer2.Panel2.Controls.Add(Me.btnDevSet_DoorAcc_Insert)
        Me.SplitContainer2.Panel2.Controls.Add(Me.tvDevSet_DoorAcc_Timers)
        Me.SplitContainer2.Panel2.Controls.Add(Me.lblAcc_Timers)
        Me.SplitContainer2.Panel2.Controls.Add(Me.dgvDevSet_DoorAcc_Acc)
        Me.SplitContainer2.Panel2.Controls.Add(Me.lstDevSet_DoorAcc_TZ)
        Me.SplitContainer2.Panel2.Controls.Add(Me.lstDevSet_DoorAcc_DoorUnit)
        Me.SplitContainer2.Panel2.Controls.Add(Me.lblAcc_Door)
        Me.SplitContainer2.Panel2.Controls.Add(Me.lblAcc_TZ)
        Me.SplitContainer2.Panel2.Controls.Add(Me.txtDevSet_DoorAcc_Desc)
        Me.SplitContainer2.Panel2.Controls.Add(Me.lblAcc_Desc)
        Me.SplitContainer2.Panel2.Controls.Add(Me.txtDevSet_DoorAcc_Tag)
        Me.SplitContainer2.Panel2.Controls.Add(Me.lblAcc_Tag)
        Me.SplitContainer2.Size = New System.Drawing.Size(873, 418)
        Me.SplitContainer2.SplitterDistance = 200
        Me.SplitContainer2.SplitterWidth = 1
        Me.SplitContainer2.TabIndex = 1
        '
        'tvDevSet_DoorAcc
        '
        Me.tvDevSet_DoorAcc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tvDevSet_DoorAcc.Location = New System.Drawing.Point(0, 0)
        Me.tvDevSet_DoorAcc.Name = "tvDevSet_DoorAcc"
        TreeNode3.Name = "Node2"
        TreeNode3.Text = "FreeAcc"
        TreeNode4.Name = "Node0"
        TreeNode4.Text = "Door Accessibility"
        Me.tvDevSet_DoorAcc.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode4})
        Me.tvDevSet_DoorAcc.Size = New System.Drawing.Size(200, 418)
        Me.tvDevSet_DoorAcc.TabIndex = 0
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.ForeColor = System.Drawing.Color.Red
        Me.Label10.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label10.Location = New System.Drawing.Point(13, 9)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(11, 13)
        Me.Label10.TabIndex = 63
        Me.Label10.Text = "*"
        '
        'btnDevSet_DoorAcc_TimerCollapseAll
        '
        Me.btnDevSet_DoorAcc_TimerCollapseAll.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDevSet_DoorAcc_TimerCollapseAll.Location = New System.Drawing.Point(345, 379)
        Me.btnDevSet_DoorAcc_TimerCollapseAll.Name = "btnDevSet_DoorAcc_TimerCollapseAll"
        Me.btnDevSet_DoorAcc_TimerCollapseAll.Size = New System.Drawing.Size(69, 23)
        Me.btnDevSet_DoorAcc_TimerCollapseAll.TabIndex = 62
        Me.btnDevSet_DoorAcc_TimerCollapseAll.Text = "Collapse All"
        Me.btnDevSet_DoorAcc_TimerCollapseAll.UseVisualStyleBackColor = True
        '
        'btnDevSet_DoorAcc_TimerExpandAll
        '
        Me.btnDevSet_DoorAcc_TimerExpandAll.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDevSet_DoorAcc_TimerExpandAll.Location = New System.Drawing.Point(266, 379)
        Me.btnDevSet_DoorAcc_TimerExpandAll.Name = "btnDevSet_DoorAcc_TimerExpandAll"
        Me.btnDevSet_DoorAcc_TimerExpandAll.Size = New System.Drawing.Size(69, 23)
        Me.btnDevSet_DoorAcc_TimerExpandAll.TabIndex = 62
        Me.btnDevSet_DoorAcc_TimerExpandAll.Text = "Expand All"
        Me.btnDevSet_DoorAcc_TimerExpandAll.UseVisualStyleBackColor = True
        '
        'lblAcc_DefAcc
        '
        Me.lblAcc_DefAcc.AutoSize = True
        Me.lblAcc_DefAcc.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblAcc_DefAcc.Location = New System.Drawing.Point(444, 96)
        Me.lblAcc_DefAcc.Name = "lblAcc_DefAcc"
        Me.lblAcc_DefAcc.Size = New System.Drawing.Size(64, 13)
        Me.lblAcc_DefAcc.TabIndex = 60
        Me.lblAcc_DefAcc.Text = "Accessibility"
        '
        'btnDevSet_DoorAcc_Remove
        '
        Me.btnDevSet_DoorAcc_Remove.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnDevSet_DoorAcc_Remove.Location = New System.Drawing.Point(419, 246)
        Me.btnDevSet_DoorAcc_Remove.Name = "btnDevSet_DoorAcc_Remove"
        Me.btnDevSet_DoorAcc_Remove.Size = New System.Drawing.Size(23, 23)
        Me.btnDevSet_DoorAcc_Remove.TabIndex = 59
        Me.btnDevSet_DoorAcc_Remove.Text = "<"
        Me.btnDevSet_DoorAcc_Remove.UseVisualStyleBackColor = True
        '
        'btnDevSet_DoorAcc_Insert
        '
        Me.btnDevSet_DoorAcc_Insert.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnDevSet_DoorAcc_Insert.Location = New System.Drawing.Point(419, 204)
        Me.btnDevSet_DoorAcc_Insert.Name = "btnDevSet_DoorAcc_Insert"
        Me.btnDevSet_DoorAcc_Insert.Size = New System.Drawing.Size(23, 23)
        Me.btnDevSet_DoorAcc_Insert.TabIndex = 58
        Me.btnDevSet_DoorAcc_Insert.Text = ">"
        Me.btnDevSet_DoorAcc_Insert.UseVisualStyleBackColor = True
        '
        'tvDevSet_DoorAcc_Timers
        '
        Me.tvDevSet_DoorAcc_Timers.BackColor = System.Drawing.SystemColors.Control
        Me.tvDevSet_DoorAcc_Timers.Location = New System.Drawing.Point(266, 112)
        Me.tvDevSet_DoorAcc_Timers.Name = "tvDevSet_DoorAcc_Timers"
        TreeNode5.Name = "Node0"
        TreeNode5.Text = "Set 1"
        TreeNode6.Name = "Node1"
        TreeNode6.Text = "Set 2"
        TreeNode7.Name = "Node0"
        TreeNode7.Text = "Monday"
        TreeNode8.Name = "Node2"
        TreeNode8.Text = "Set 1"
        TreeNode9.Name = "Node3"
        TreeNode9.Text = "Set 2"
        TreeNode10.Name = "Node1"
        TreeNode10.Text = "Tuesday"
        TreeNode11.Name = "Node4"
        TreeNode11.Text = "Set 1"
        TreeNode12.Name = "Node5"
        TreeNode12.Text = "Set 2"
        TreeNode13.Name = "Node2"
        TreeNode13.Text = "Wednesday"
        TreeNode14.Name = "Node6"
        TreeNode14.Text = "Set 1"
        TreeNode15.Name = "Node7"
        TreeNode15.Text = "Set 2"
        TreeNode16.Name = "Node3"
        TreeNode16.Text = "Thursday"
        TreeNode17.Name = "Node8"
        TreeNode17.Text = "Set 1"
        TreeNode18.Name = "Node9"
        TreeNode18.Text = "Set 2"
        TreeNode19.Name = "Node4"
        TreeNode19.Text = "Friday"
        TreeNode20.Name = "Node10"
        TreeNode20.Text = "Set 1"
        TreeNode21.Name = "Node11"
        TreeNode21.Text = "Set 2"
        TreeNode22.Name = "Node7"
        TreeNode22.Text = "Saturday"
        TreeNode23.Name = "Node12"
        TreeNode23.Text = "Set 1"
        TreeNode24.Name = "Node13"
        TreeNode24.Text = "Set 2"
        TreeNode25.Name = "Node5"
        TreeNode25.Text = "Sunday"
        TreeNode26.Name = "Node14"
        TreeNode26.Text = "Set 1"
        TreeNode27.Name = "Node15"
        TreeNode27.Text = "Set 2"
        TreeNode28.Name = "Node6"
        TreeNode28.Text = "Holiday"
        Me.tvDevSet_DoorAcc_Timers.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode7, TreeNode10, TreeNode13, TreeNode16, TreeNode19, TreeNode22, TreeNode25, TreeNode28})
        Me.tvDevSet_DoorAcc_Timers.Size = New System.Drawing.Size(148, 261)
        Me.tvDevSet_DoorAcc_Timers.TabIndex = 57
        '
        'lblAcc_Timers
        '
        Me.lblAcc_Timers.AutoSize = True
        Me.lblAcc_Timers.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblAcc_Timers.Location = New System.Drawing.Point(263, 96)
        Me.lblAcc_Timers.Name = "lblAcc_Timers"
        Me.lblAcc_Timers.Size = New System.Drawing.Size(38, 13)
        Me.lblAcc_Timers.TabIndex = 56
        Me.lblAcc_Timers.Text = "Timers"
        '
        'dgvDevSet_DoorAcc_Acc
        '
        Me.dgvDevSet_DoorAcc_Acc.AllowUserToAddRows = False
        Me.dgvDevSet_DoorAcc_Acc.AllowUserToDeleteRows = False
        Me.dgvDevSet_DoorAcc_Acc.AllowUserToOrderColumns = True
        Me.dgvDevSet_DoorAcc_Acc.AllowUserToResizeColumns = False
        Me.dgvDevSet_DoorAcc_Acc.AllowUserToResizeRows = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvDevSet_DoorAcc_Acc.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvDevSet_DoorAcc_Acc.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colAccDoor, Me.colAccTZ})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvDevSet_DoorAcc_Acc.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgvDevSet_DoorAcc_Acc.Location = New System.Drawing.Point(447, 112)
        Me.dgvDevSet_DoorAcc_Acc.MultiSelect = False
        Me.dgvDevSet_DoorAcc_Acc.Name = "dgvDevSet_DoorAcc_Acc"
        Me.dgvDevSet_DoorAcc_Acc.ReadOnly = True
        Me.dgvDevSet_DoorAcc_Acc.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Single
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvDevSet_DoorAcc_Acc.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvDevSet_DoorAcc_Acc.RowHeadersVisible = False
        Me.dgvDevSet_DoorAcc_Acc.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvDevSet_DoorAcc_Acc.Size = New System.Drawing.Size(212, 290)
        Me.dgvDevSet_DoorAcc_Acc.TabIndex = 61
        '
        'colAccDoor
        '
        Me.colAccDoor.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colAccDoor.HeaderText = "Door"
        Me.colAccDoor.Name = "colAccDoor"
        Me.colAccDoor.ReadOnly = True
        '
        'colAccTZ
        '
        Me.colAccTZ.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colAccTZ.HeaderText = "Timezone"
        Me.colAccTZ.Name = "colAccTZ"
        Me.colAccTZ.ReadOnly = True
        '
        'lstDevSet_DoorAcc_TZ
        '
        Me.lstDevSet_DoorAcc_TZ.FormattingEnabled = True
        Me.lstDevSet_DoorAcc_TZ.Location = New System.Drawing.Point(140, 112)
        Me.lstDevSet_DoorAcc_TZ.Name = "lstDevSet_DoorAcc_TZ"
        Me.lstDevSet_DoorAcc_TZ.Size = New System.Drawing.Size(120, 290)
        Me.lstDevSet_DoorAcc_TZ.TabIndex = 55
        '
        'lstDevSet_DoorAcc_DoorUnit
        '
        Me.lstDevSet_DoorAcc_DoorUnit.FormattingEnabled = True
        Me.lstDevSet_DoorAcc_DoorUnit.Location = New System.Drawing.Point(14, 112)
        Me.lstDevSet_DoorAcc_DoorUnit.Name = "lstDevSet_DoorAcc_DoorUnit"
        Me.lstDevSet_DoorAcc_DoorUnit.Size = New System.Drawing.Size(120, 290)
        Me.lstDevSet_DoorAcc_DoorUnit.Sorted = True
        Me.lstDevSet_DoorAcc_DoorUnit.TabIndex = 54
        '
        'lblAcc_Door
        '
        Me.lblAcc_Door.AutoSize = True
        Me.lblAcc_Door.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblAcc_Door.Location = New System.Drawing.Point(11, 96)
        Me.lblAcc_Door.Name = "lblAcc_Door"
        Me.lblAcc_Door.Size = New System.Drawing.Size(75, 13)
        Me.lblAcc_Door.TabIndex = 53
        Me.lblAcc_Door.Text = "Door (Unit No)"
        '
        'lblAcc_TZ
        '
        Me.lblAcc_TZ.AutoSize = True
        Me.lblAcc_TZ.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblAcc_TZ.Location = New System.Drawing.Point(137, 96)
        Me.lblAcc_TZ.Name = "lblAcc_TZ"
        Me.lblAcc_TZ.Size = New System.Drawing.Size(53, 13)
        Me.lblAcc_TZ.TabIndex = 52
        Me.lblAcc_TZ.Text = "Timezone"
        '
        'txtDevSet_DoorAcc_Desc
        '
        Me.txtDevSet_DoorAcc_Desc.Location = New System.Drawing.Point(119, 32)
        Me.txtDevSet_DoorAcc_Desc.MaxLength = 255
        Me.txtDevSet_DoorAcc_Desc.Multiline = True
        Me.txtDevSet_DoorAcc_Desc.Name = "txtDevSet_DoorAcc_Desc"
        Me.txtDevSet_DoorAcc_Desc.Size = New System.Drawing.Size(540, 51)
        Me.txtDevSet_DoorAcc_Desc.TabIndex = 50
        '
        'lblAcc_Desc
        '
        Me.lblAcc_Desc.AutoSize = True
        Me.lblAcc_Desc.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblAcc_Desc.Location = New System.Drawing.Point(22, 32)
        Me.lblAcc_Desc.Name = "lblAcc_Desc"
        Me.lblAcc_Desc.Size = New System.Drawing.Size(60, 13)
        Me.lblAcc_Desc.TabIndex = 51
        Me.lblAcc_Desc.Text = "Description"
        '
        'txtDevSet_DoorAcc_Tag
        '
        Me.txtDevSet_DoorAcc_Tag.Location = New System.Drawing.Point(119, 6)
        Me.txtDevSet_DoorAcc_Tag.MaxLength = 20
        Me.txtDevSet_DoorAcc_Tag.Name = "txtDevSet_DoorAcc_Tag"
        Me.txtDevSet_DoorAcc_Tag.Size = New System.Drawing.Size(295, 20)
        Me.txtDevSet_DoorAcc_Tag.TabIndex = 49
        '
        'lblAcc_Tag
        '
        Me.lblAcc_Tag.AutoSize = True
        Me.lblAcc_Tag.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblAcc_Tag.Location = New System.Drawing.Point(22, 9)
        Me.lblAcc_Tag.Name = "lblAcc_Tag"
        Me.lblAcc_Tag.Size = New System.Drawing.Size(86, 13)
        Me.lblAcc_Tag.TabIndex = 48
        Me.lblAcc_Tag.Text = "Accessibility Tag"
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.btnDevSet_DoorAcc_Save)
        Me.Panel6.Controls.Add(Me.btnDevSet_DoorAcc_Report)
        Me.Panel6.Controls.Add(Me.btnDevSet_DoorAcc_Del)
        Me.Panel6.Controls.Add(Me.btnDevSet_DoorAcc_Edit)
        Me.Panel6.Controls.Add(Me.btnDevSet_DoorAcc_Add)
        Me.Panel6.Controls.Add(Me.btnDevSet_DoorAcc_Cancel)
        Me.Panel6.Controls.Add(Me.btnDevSet_DoorAcc_Close)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel6.Location = New System.Drawing.Point(3, 421)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(873, 42)
        Me.Panel6.TabIndex = 0
        '
        'btnDevSet_DoorAcc_Save
        '
        Me.btnDevSet_DoorAcc_Save.Location = New System.Drawing.Point(640, 9)
        Me.btnDevSet_DoorAcc_Save.Name = "btnDevSet_DoorAcc_Save"
        Me.btnDevSet_DoorAcc_Save.Size = New System.Drawing.Size(100, 30)
        Me.btnDevSet_DoorAcc_Save.TabIndex = 6
        Me.btnDevSet_DoorAcc_Save.Text = "Save"
        Me.btnDevSet_DoorAcc_Save.UseVisualStyleBackColor = True
        '
        'btnDevSet_DoorAcc_Report
        '
        Me.btnDevSet_DoorAcc_Report.Location = New System.Drawing.Point(362, 9)
        Me.btnDevSet_DoorAcc_Report.Name = "btnDevSet_DoorAcc_Report"
        Me.btnDevSet_DoorAcc_Report.Size = New System.Drawing.Size(100, 30)
        Me.btnDevSet_DoorAcc_Report.TabIndex = 4
        Me.btnDevSet_DoorAcc_Report.Text = "Door Acc. Report"
        Me.btnDevSet_DoorAcc_Report.UseVisualStyleBackColor = True
        '
        'btnDevSet_DoorAcc_Del
        '
        Me.btnDevSet_DoorAcc_Del.Location = New System.Drawing.Point(244, 9)
        Me.btnDevSet_DoorAcc_Del.Name = "btnDevSet_DoorAcc_Del"
        Me.btnDevSet_DoorAcc_Del.Size = New System.Drawing.Size(100, 30)
        Me.btnDevSet_DoorAcc_Del.TabIndex = 3
        Me.btnDevSet_DoorAcc_Del.Text = "Delete Door Acc."
        Me.btnDevSet_DoorAcc_Del.UseVisualStyleBackColor = True
        '
        'btnDevSet_DoorAcc_Edit
        '
        Me.btnDevSet_DoorAcc_Edit.Location = New System.Drawing.Point(125, 9)
        Me.btnDevSet_DoorAcc_Edit.Name = "btnDevSet_DoorAcc_Edit"
        Me.btnDevSet_DoorAcc_Edit.Size = New System.Drawing.Size(100, 30)
        Me.btnDevSet_DoorAcc_Edit.TabIndex = 2
        Me.btnDevSet_DoorAcc_Edit.Text = "Edit Door Acc."
        Me.btnDevSet_DoorAcc_Edit.UseVisualStyleBackColor = True
        '
        'btnDevSet_DoorAcc_Add
        '
        Me.btnDevSet_DoorAcc_Add.Location = New System.Drawing.Point(6, 9)
        Me.btnDevSet_DoorAcc_Add.Name = "btnDevSet_DoorAcc_Add"
        Me.btnDevSet_DoorAcc_Add.Size = New System.Drawing.Size(100, 30)
        Me.btnDevSet_DoorAcc_Add.TabIndex = 1
        Me.btnDevSet_DoorAcc_Add.Text = "New Door Acc."
        Me.btnDevSet_DoorAcc_Add.UseVisualStyleBackColor = True
        '
        'btnDevSet_DoorAcc_Cancel
        '
        Me.btnDevSet_DoorAcc_Cancel.Location = New System.Drawing.Point(760, 9)
        Me.btnDevSet_DoorAcc_Cancel.Name = "btnDevSet_DoorAcc_Cancel"
        Me.btnDevSet_DoorAcc_Cancel.Size = New System.Drawing.Size(100, 30)
        Me.btnDevSet_DoorAcc_Cancel.TabIndex = 7
        Me.btnDevSet_DoorAcc_Cancel.Text = "Cancel"
        Me.btnDevSet_DoorAcc_Cancel.UseVisualStyleBackColor = True
        '
        'btnDevSet_DoorAcc_Close
        '
        Me.btnDevSet_DoorAcc_Close.Location = New System.Drawing.Point(760, 9)
        Me.btnDevSet_DoorAcc_Close.Name = "btnDevSet_DoorAcc_Close"
        Me.btnDevSet_DoorAcc_Close.Size = New System.Drawing.Size(100, 30)
        Me.btnDevSet_DoorAcc_Close.TabIndex = 5
        Me.btnDevSet_DoorAcc_Close.Text = "Close"
        Me.btnDevSet_DoorAcc_Close.UseVisualStyleBackColor = True
        '
        'tbDevSet_RdrTZ
        '
        Me.tbDevSet_RdrTZ.Controls.Add(Me.Panel1)
        Me.tbDevSet_RdrTZ.Location = New System.Drawing.Point(4, 22)
        Me.tbDevSet_RdrTZ.Name = "tbDevSet_RdrTZ"
        Me.tbDevSet_RdrTZ.Padding = New System.Windows.Forms.Padding(3)
        Me.tbDevSet_RdrTZ.Size = New System.Drawing.Size(879, 466)
        Me.tbDevSet_RdrTZ.TabIndex = 4
        Me.tbDevSet_RdrTZ.Text = "Door Timezone"
        Me.tbDevSet_RdrTZ.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(873, 460)
        Me.Panel1.TabIndex = 2
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.btnDevSet_DoorTZ_Report)
        Me.Panel2.Controls.Add(Me.btnDevSet_DoorTZ_Close)
        Me.Panel2.Controls.Add(Me.btnDevSet_DoorTZ_Details)
        Me.Panel2.Controls.Add(Me.btnDevSet_DoorTZ_Edit)
        Me.Panel2.Controls.Add(Me.Panel3)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(873, 460)
        Me.Panel2.TabIndex = 1
        '
        'btnDevSet_DoorTZ_Report
        '
        Me.btnDevSet_DoorTZ_Report.Location = New System.Drawing.Point(467, 411)
        Me.btnDevSet_DoorTZ_Report.Name = "btnDevSet_DoorTZ_Report"
        Me.btnDevSet_DoorTZ_Report.Size = New System.Drawing.Size(100, 30)
        Me.btnDevSet_DoorTZ_Report.TabIndex = 2
        Me.btnDevSet_DoorTZ_Report.Text = "Report"
        Me.btnDevSet_DoorTZ_Report.UseVisualStyleBackColor = True
        '
        'btnDevSet_DoorTZ_Close
        '
        Me.btnDevSet_DoorTZ_Close.Location = New System.Drawing.Point(759, 411)
        Me.btnDevSet_DoorTZ_Close.Name = "btnDevSet_DoorTZ_Close"
        Me.btnDevSet_DoorTZ_Close.Size = New System.Drawing.Size(100, 30)
        Me.btnDevSet_DoorTZ_Close.TabIndex = 1
        Me.btnDevSet_DoorTZ_Close.Text = "Close"
        Me.btnDevSet_DoorTZ_Close.UseVisualStyleBackColor = True
        '
        'btnDevSet_DoorTZ_Details
        '
        Me.btnDevSet_DoorTZ_Details.Location = New System.Drawing.Point(125, 411)
        Me.btnDevSet_DoorTZ_Details.Name = "btnDevSet_DoorTZ_Details"
        Me.btnDevSet_DoorTZ_Details.Size = New System.Drawing.Size(100, 30)
        Me.btnDevSet_DoorTZ_Details.TabIndex = 1
        Me.btnDevSet_DoorTZ_Details.Text = "Details"
        Me.btnDevSet_DoorTZ_Details.UseVisualStyleBackColor = True
        '
        'btnDevSet_DoorTZ_Edit
        '
        Me.btnDevSet_DoorTZ_Edit.Location = New System.Drawing.Point(6, 411)
        Me.btnDevSet_DoorTZ_Edit.Name = "btnDevSet_DoorTZ_Edit"
        Me.btnDevSet_DoorTZ_Edit.Size = New System.Drawing.Size(100, 30)
        Me.btnDevSet_DoorTZ_Edit.TabIndex = 1
        Me.btnDevSet_DoorTZ_Edit.Text = "Edit"
        Me.btnDevSet_DoorTZ_Edit.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.dgvDevSet_DoorTZ)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(873, 403)
        Me.Panel3.TabIndex = 0
        '
        'dgvDevSet_DoorTZ
        '
        Me.dgvDevSet_DoorTZ.AllowUserToAddRows = False
        Me.dgvDevSet_DoorTZ.AllowUserToDeleteRows = False
        Me.dgvDevSet_DoorTZ.AllowUserToResizeColumns = False
        Me.dgvDevSet_DoorTZ.AllowUserToResizeRows = False
        Me.dgvDevSet_DoorTZ.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvDevSet_DoorTZ.ColumnHeadersHeight = 25
        Me.dgvDevSet_DoorTZ.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DoorTag, Me.DoorTZ})
        Me.dgvDevSet_DoorTZ.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvDevSet_DoorTZ.Location = New System.Drawing.Point(0, 0)
        Me.dgvDevSet_DoorTZ.Name = "dgvDevSet_DoorTZ"
        Me.dgvDevSet_DoorTZ.ReadOnly = True
        Me.dgvDevSet_DoorTZ.RowHeadersVisible = False
        Me.dgvDevSet_DoorTZ.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvDevSet_DoorTZ.Size = New System.Drawing.Size(873, 403)
        Me.dgvDevSet_DoorTZ.TabIndex = 0
        '
        'DoorTag
        '
        Me.DoorTag.FillWeight = 20.0!
        Me.DoorTag.HeaderText = "Door"
        Me.DoorTag.Name = "DoorTag"
        Me.DoorTag.ReadOnly = True
        '
        'DoorTZ
        '
        Me.DoorTZ.HeaderText = "Door Timezone"
        Me.DoorTZ.Name = "DoorTZ"
        Me.DoorTZ.ReadOnly = True
        '
        'tbDevSet_Hol
        '
        Me.tbDevSet_Hol.Controls.Add(Me.SplitContainer1)
        Me.tbDevSet_Hol.Location = New System.Drawing.Point(4, 22)
        Me.tbDevSet_Hol.Name = "tbDevSet_Hol"
        Me.tbDevSet_Hol.Padding = New System.Windows.Forms.Padding(3)
        Me.tbDevSet_Hol.Size = New System.Drawing.Size(879, 466)
        Me.tbDevSet_Hol.TabIndex = 5
        Me.tbDevSet_Hol.Text = "Holiday"
        Me.tbDevSet_Hol.UseVisualStyleBackColor = True
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.IsSplitterFixed = True
        Me.SplitContainer1.Location = New System.Drawing.Point(3, 3)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.Panel5)
        Me.SplitContainer1.Panel1.Controls.Add(Me.tvDevSet_Hol)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.btnDevSet_Hol_Report)
        Me.SplitContainer1.Panel2.Controls.Add(Me.btnDevSet_Hol_Save)
        Me.SplitContainer1.Panel2.Controls.Add(Me.btnDevSet_Hol_Del)
        Me.SplitContainer1.Panel2.Controls.Add(Me.btnDevSet_Hol_Edit)
        Me.SplitContainer1.Panel2.Controls.Add(Me.btnDevSet_Hol_Add)
        Me.SplitContainer1.Panel2.Controls.Add(Me.btnDevSet_Hol_Cancel)
        Me.SplitContainer1.Panel2.Controls.Add(Me.btnDevSet_Hol_Close)
        Me.SplitContainer1.Panel2MinSize = 30
        Me.SplitContainer1.Size = New System.Drawing.Size(873, 460)
        Me.SplitContainer1.SplitterDistance = 412
        Me.SplitContainer1.SplitterWidth = 1
        Me.SplitContainer1.TabIndex = 0
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.Label13)
        Me.Panel5.Controls.Add(Me.Label12)
        Me.Panel5.Controls.Add(Me.txtDevSet_Hol_Desc)
        Me.Panel5.Controls.Add(Me.dtpDevSet_Hol_Date)
        Me.Panel5.Controls.Add(Me.txtDevSet_Hol_Tag)
        Me.Panel5.Controls.Add(Me.Label32)
        Me.Panel5.Controls.Add(Me.Label31)
        Me.Panel5.Controls.Add(Me.Label30)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel5.Location = New System.Drawing.Point(185, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(688, 412)
        Me.Panel5.TabIndex = 1
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.ForeColor = System.Drawing.Color.Red
        Me.Label13.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label13.Location = New System.Drawing.Point(76, 125)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(11, 13)
        Me.Label13.TabIndex = 65
        Me.Label13.Text = "*"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.ForeColor = System.Drawing.Color.Red
        Me.Label12.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label12.Location = New System.Drawing.Point(76, 55)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(11, 13)
        Me.Label12.TabIndex = 64
        Me.Label12.Text = "*"
        '
        'txtDevSet_Hol_Desc
        '
        Me.txtDevSet_Hol_Desc.Location = New System.Drawing.Point(208, 125)
        Me.txtDevSet_Hol_Desc.MaxLength = 255
        Me.txtDevSet_Hol_Desc.Multiline = True
        Me.txtDevSet_Hol_Desc.Name = "txtDevSet_Hol_Desc"
        Me.txtDevSet_Hol_Desc.Size = New System.Drawing.Size(302, 148)
        Me.txtDevSet_Hol_Desc.TabIndex = 5
        '
        'dtpDevSet_Hol_Date
        '
        Me.dtpDevSet_Hol_Date.CustomFormat = "dd/MM"
        Me.dtpDevSet_Hol_Date.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDevSet_Hol_Date.Location = New System.Drawing.Point(208, 86)
        Me.dtpDevSet_Hol_Date.Name = "dtpDevSet_Hol_Date"
        Me.dtpDevSet_Hol_Date.Size = New System.Drawing.Size(78, 20)
        Me.dtpDevSet_Hol_Date.TabIndex = 4
        '
        'txtDevSet_Hol_Tag
        '
        Me.txtDevSet_Hol_Tag.Location = New System.Drawing.Point(208, 51)
        Me.txtDevSet_Hol_Tag.MaxLength = 25
        Me.txtDevSet_Hol_Tag.Name = "txtDevSet_Hol_Tag"
        Me.txtDevSet_Hol_Tag.Size = New System.Drawing.Size(302, 20)
        Me.txtDevSet_Hol_Tag.TabIndex = 3
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(83, 90)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(68, 13)
        Me.Label32.TabIndex = 2
        Me.Label32.Text = "Holiday Date"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(83, 125)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(98, 13)
        Me.Label31.TabIndex = 1
        Me.Label31.Text = "Holiday Description"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(83, 55)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(73, 13)
        Me.Label30.TabIndex = 0
        Me.Label30.Text = "Holiday Name"
        '
        'tvDevSet_Hol
        '
        Me.tvDevSet_Hol.Dock = System.Windows.Forms.DockStyle.Left
        Me.tvDevSet_Hol.Location = New System.Drawing.Point(0, 0)
        Me.tvDevSet_Hol.Name = "tvDevSet_Hol"
        TreeNode29.Name = "Node1"
        TreeNode29.Text = "Merdeka"
        TreeNode30.Name = "Node2"
        TreeNode30.Text = "Hari Raya"
        TreeNode31.Name = "Node0"
        TreeNode31.Text = "Holiday"
        Me.tvDevSet_Hol.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode31})
        Me.tvDevSet_Hol.Size = New System.Drawing.Size(185, 412)
        Me.tvDevSet_Hol.TabIndex = 0
        '
        'btnDevSet_Hol_Report
        '
        Me.btnDevSet_Hol_Report.Location = New System.Drawing.Point(371, 11)
        Me.btnDevSet_Hol_Report.Name = "btnDevSet_Hol_Report"
        Me.btnDevSet_Hol_Report.Size = New System.Drawing.Size(100, 30)
        Me.btnDevSet_Hol_Report.TabIndex = 5
        Me.btnDevSet_Hol_Report.Text = "Holiday Report"
        Me.btnDevSet_Hol_Report.UseVisualStyleBackColor = True
        '
        'btnDevSet_Hol_Save
        '
        Me.btnDevSet_Hol_Save.Location = New System.Drawing.Point(638, 11)
        Me.btnDevSet_Hol_Save.Name = "btnDevSet_Hol_Save"
        Me.btnDevSet_Hol_Save.Size = New System.Drawing.Size(100, 30)
        Me.btnDevSet_Hol_Save.TabIndex = 3
        Me.btnDevSet_Hol_Save.Text = "Save"
        Me.btnDevSet_Hol_Save.UseVisualStyleBackColor = True
        '
        'btnDevSet_Hol_Del
        '
        Me.btnDevSet_Hol_Del.Location = New System.Drawing.Point(252, 11)
        Me.btnDevSet_Hol_Del.Name = "btnDevSet_Hol_Del"
        Me.btnDevSet_Hol_Del.Size = New System.Drawing.Size(100, 30)
        Me.btnDevSet_Hol_Del.TabIndex = 2
        Me.btnDevSet_Hol_Del.Text = "Delete Holiday"
        Me.btnDevSet_Hol_Del.UseVisualStyleBackColor = True
        '
        'btnDevSet_Hol_Edit
        '
        Me.btnDevSet_Hol_Edit.Location = New System.Drawing.Point(133, 11)
        Me.btnDevSet_Hol_Edit.Name = "btnDevSet_Hol_Edit"
        Me.btnDevSet_Hol_Edit.Size = New System.Drawing.Size(100, 30)
        Me.btnDevSet_Hol_Edit.TabIndex = 1
        Me.btnDevSet_Hol_Edit.Text = "Edit Holiday"
        Me.btnDevSet_Hol_Edit.UseVisualStyleBackColor = True
        '
        'btnDevSet_Hol_Add
        '
        Me.btnDevSet_Hol_Add.Location = New System.Drawing.Point(5, 11)
        Me.btnDevSet_Hol_Add.Name = "btnDevSet_Hol_Add"
        Me.btnDevSet_Hol_Add.Size = New System.Drawing.Size(100, 30)
        Me.btnDevSet_Hol_Add.TabIndex = 0
        Me.btnDevSet_Hol_Add.Text = "New Holiday"
        Me.btnDevSet_Hol_Add.UseVisualStyleBackColor = True
        '
        'btnDevSet_Hol_Cancel
        '
        Me.btnDevSet_Hol_Cancel.Location = New System.Drawing.Point(758, 11)
        Me.btnDevSet_Hol_Cancel.Name = "btnDevSet_Hol_Cancel"
        Me.btnDevSet_Hol_Cancel.Size = New System.Drawing.Size(100, 30)
        Me.btnDevSet_Hol_Cancel.TabIndex = 6
        Me.btnDevSet_Hol_Cancel.Text = "Cancel"
        Me.btnDevSet_Hol_Cancel.UseVisualStyleBackColor = True
        '
        'btnDevSet_Hol_Close
        '
        Me.btnDevSet_Hol_Close.Location = New System.Drawing.Point(758, 11)
        Me.btnDevSet_Hol_Close.Name = "btnDevSet_Hol_Close"
        Me.btnDevSet_Hol_Close.Size = New System.Drawing.Size(100, 30)
        Me.btnDevSet_Hol_Close.TabIndex = 4
        Me.btnDevSet_Hol_Close.Text = "Close"
        Me.btnDevSet_Hol_Close.UseVisualStyleBackColor = True
        '
        'tbDevSet_FlrAcc
        '
        Me.tbDevSet_FlrAcc.Controls.Add(Me.SplitContainer3)
        Me.tbDevSet_FlrAcc.Controls.Add(Me.Panel7)
        Me.tbDevSet_FlrAcc.Location = New System.Drawing.Point(4, 22)
        Me.tbDevSet_FlrAcc.Name = "tbDevSet_FlrAcc"
        Me.tbDevSet_FlrAcc.Padding = New System.Windows.Forms.Padding(3)
        Me.tbDevSet_FlrAcc.Size = New System.Drawing.Size(879, 466)
        Me.tbDevSet_FlrAcc.TabIndex = 7
        Me.tbDevSet_FlrAcc.Text = "Floor Accessibility"
        Me.tbDevSet_FlrAcc.UseVisualStyleBackColor = True
        '
        'SplitContainer3
        '
        Me.SplitContainer3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer3.IsSplitterFixed = True
        Me.SplitContainer3.Location = New System.Drawing.Point(3, 3)
        Me.SplitContainer3.Name = "SplitContainer3"
        '
        'SplitContainer3.Panel1
        '
        Me.SplitContainer3.Panel1.Controls.Add(Me.tvDevSet_FlrAcc)
        '
        'SplitContainer3.Panel2
        '
        Me.SplitContainer3.Panel2.Controls.Add(Me.Label34)
        Me.SplitContainer3.Panel2.Controls.Add(Me.btnDevSet_FlrAcc_Remove)
        Me.SplitContainer3.Panel2.Controls.Add(Me.btnDevSet_FlrAcc_Insert)
        Me.SplitContainer3.Panel2.Controls.Add(Me.tvDevSet_FlrAcc_Flr)
        Me.SplitContainer3.Panel2.Controls.Add(Me.Label35)
        Me.SplitContainer3.Panel2.Controls.Add(Me.dgvDevSet_FlrAcc_Acc)
        Me.SplitContainer3.Panel2.Controls.Add(Me.lstDevSet_FlrAcc_FZ)
        Me.SplitContainer3.Panel2.Controls.Add(Me.lstDevSet_FlrAcc_Lift)
        Me.SplitContainer3.Panel2.Controls.Add(Me.Label36)
        Me.SplitContainer3.Panel2.Controls.Add(Me.Label37)
        Me.SplitContainer3.Panel2.Controls.Add(Me.txtDevSet_FlrAcc_Desc)
        Me.SplitContainer3.Panel2.Controls.Add(Me.Label38)
        Me.SplitContainer3.Panel2.Controls.Add(Me.txtDevSet_FlrAcc_Tag)
        Me.SplitContainer3.Panel2.Controls.Add(Me.Label39)
        Me.SplitContainer3.Size = New System.Drawing.Size(873, 418)
        Me.SplitContainer3.SplitterDistance = 200
        Me.SplitContainer3.TabIndex = 2
        '
        'tvDevSet_FlrAcc
        '
        Me.tvDevSet_FlrAcc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tvDevSet_FlrAcc.Location = New System.Drawing.Point(0, 0)
        Me.tvDevSet_FlrAcc.Name = "tvDevSet_FlrAcc"
        TreeNode32.Name = "Node1"
        TreeNode32.Text = "FreeAcc"
        TreeNode33.Name = "Node0"
        TreeNode33.Text = "Floor Accessibility"
        Me.tvDevSet_FlrAcc.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode33})
        Me.tvDevSet_FlrAcc.Size = New System.Drawing.Size(200, 418)
        Me.tvDevSet_FlrAcc.TabIndex = 1
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label34.Location = New System.Drawing.Point(414, 97)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(81, 13)
        Me.Label34.TabIndex = 74
        Me.Label34.Text = "Lift Accessibility"
        '
        'btnDevSet_FlrAcc_Remove
        '
        Me.btnDevSet_FlrAcc_Remove.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnDevSet_FlrAcc_Remove.Location = New System.Drawing.Point(416, 246)
        Me.btnDevSet_FlrAcc_Remove.Name = "btnDevSet_FlrAcc_Remove"
        Me.btnDevSet_FlrAcc_Remove.Size = New System.Drawing.Size(23, 23)
        Me.btnDevSet_FlrAcc_Remove.TabIndex = 73
        Me.btnDevSet_FlrAcc_Remove.Text = "<"
        Me.btnDevSet_FlrAcc_Remove.UseVisualStyleBackColor = True
        '
        'btnDevSet_FlrAcc_Insert
        '
        Me.btnDevSet_FlrAcc_Insert.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnDevSet_FlrAcc_Insert.Location = New System.Drawing.Point(416, 204)
        Me.btnDevSet_FlrAcc_Insert.Name = "btnDevSet_FlrAcc_Insert"
        Me.btnDevSet_FlrAcc_Insert.Size = New System.Drawing.Size(23, 23)
        Me.btnDevSet_FlrAcc_Insert.TabIndex = 72
        Me.btnDevSet_FlrAcc_Insert.Text = ">"
        Me.btnDevSet_FlrAcc_Insert.UseVisualStyleBackColor = True
        '
        'tvDevSet_FlrAcc_Flr
        '
        Me.tvDevSet_FlrAcc_Flr.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.tvDevSet_FlrAcc_Flr.Location = New System.Drawing.Point(263, 113)
        Me.tvDevSet_FlrAcc_Flr.Name = "tvDevSet_FlrAcc_Flr"
        Me.tvDevSet_FlrAcc_Flr.Size = New System.Drawing.Size(148, 290)
        Me.tvDevSet_FlrAcc_Flr.TabIndex = 71
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label35.Location = New System.Drawing.Point(260, 97)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(35, 13)
        Me.Label35.TabIndex = 70
        Me.Label35.Text = "Floors"
        '
        'dgvDevSet_FlrAcc_Acc
        '
        Me.dgvDevSet_FlrAcc_Acc.AllowUserToAddRows = False
        Me.dgvDevSet_FlrAcc_Acc.AllowUserToDeleteRows = False
        Me.dgvDevSet_FlrAcc_Acc.AllowUserToOrderColumns = True
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvDevSet_FlrAcc_Acc.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvDevSet_FlrAcc_Acc.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2})
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvDevSet_FlrAcc_Acc.DefaultCellStyle = DataGridViewCellStyle5
        Me.dgvDevSet_FlrAcc_Acc.Location = New System.Drawing.Point(444, 112)
        Me.dgvDevSet_FlrAcc_Acc.MultiSelect = False
        Me.dgvDevSet_FlrAcc_Acc.Name = "dgvDevSet_FlrAcc_Acc"
        Me.dgvDevSet_FlrAcc_Acc.ReadOnly = True
        Me.dgvDevSet_FlrAcc_Acc.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Single
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvDevSet_FlrAcc_Acc.RowHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.dgvDevSet_FlrAcc_Acc.RowHeadersVisible = False
        Me.dgvDevSet_FlrAcc_Acc.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvDevSet_FlrAcc_Acc.Size = New System.Drawing.Size(212, 290)
        Me.dgvDevSet_FlrAcc_Acc.TabIndex = 75
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn1.HeaderText = "Door"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn2.HeaderText = "Timezone"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        '
        'lstDevSet_FlrAcc_FZ
        '
        Me.lstDevSet_FlrAcc_FZ.FormattingEnabled = True
        Me.lstDevSet_FlrAcc_FZ.Location = New System.Drawing.Point(137, 113)
        Me.lstDevSet_FlrAcc_FZ.Name = "lstDevSet_FlrAcc_FZ"
        Me.lstDevSet_FlrAcc_FZ.Size = New System.Drawing.Size(120, 290)
        Me.lstDevSet_FlrAcc_FZ.TabIndex = 69
        '
        'lstDevSet_FlrAcc_Lift
        '
        Me.lstDevSet_FlrAcc_Lift.FormattingEnabled = True
        Me.lstDevSet_FlrAcc_Lift.Location = New System.Drawing.Point(11, 113)
        Me.lstDevSet_FlrAcc_Lift.Name = "lstDevSet_FlrAcc_Lift"
        Me.lstDevSet_FlrAcc_Lift.Size = New System.Drawing.Size(120, 290)
        Me.lstDevSet_FlrAcc_Lift.TabIndex = 68
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label36.Location = New System.Drawing.Point(8, 97)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(21, 13)
        Me.Label36.TabIndex = 67
        Me.Label36.Text = "Lift"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label37.Location = New System.Drawing.Point(134, 97)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(53, 13)
        Me.Label37.TabIndex = 66
        Me.Label37.Text = "Floorzone"
        '
        'txtDevSet_FlrAcc_Desc
        '
        Me.txtDevSet_FlrAcc_Desc.Location = New System.Drawing.Point(116, 31)
        Me.txtDevSet_FlrAcc_Desc.MaxLength = 255
        Me.txtDevSet_FlrAcc_Desc.Multiline = True
        Me.txtDevSet_FlrAcc_Desc.Name = "txtDevSet_FlrAcc_Desc"
        Me.txtDevSet_FlrAcc_Desc.Size = New System.Drawing.Size(540, 55)
        Me.txtDevSet_FlrAcc_Desc.TabIndex = 64
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label38.Location = New System.Drawing.Point(8, 31)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(60, 13)
        Me.Label38.TabIndex = 65
        Me.Label38.Text = "Description"
        '
        'txtDevSet_FlrAcc_Tag
        '
        Me.txtDevSet_FlrAcc_Tag.Location = New System.Drawing.Point(116, 5)
        Me.txtDevSet_FlrAcc_Tag.MaxLength = 20
        Me.txtDevSet_FlrAcc_Tag.Name = "txtDevSet_FlrAcc_Tag"
        Me.txtDevSet_FlrAcc_Tag.Size = New System.Drawing.Size(295, 20)
        Me.txtDevSet_FlrAcc_Tag.TabIndex = 63
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label39.Location = New System.Drawing.Point(8, 8)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(103, 13)
        Me.Label39.TabIndex = 62
        Me.Label39.Text = "Lift Accessibility Tag"
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.btnDevSet_FlrAcc_Save)
        Me.Panel7.Controls.Add(Me.btnDevSet_FlrAcc_Close)
        Me.Panel7.Controls.Add(Me.btnDevSet_FlrAcc_Report)
        Me.Panel7.Controls.Add(Me.btnDevSet_FlrAcc_Del)
        Me.Panel7.Controls.Add(Me.btnDevSet_FlrAcc_Edit)
        Me.Panel7.Controls.Add(Me.btnDevSet_FlrAcc_Add)
        Me.Panel7.Controls.Add(Me.btnDevSet_FlrAcc_Cancel)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel7.Location = New System.Drawing.Point(3, 421)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(873, 42)
        Me.Panel7.TabIndex = 1
        '
        'btnDevSet_FlrAcc_Save
        '
        Me.btnDevSet_FlrAcc_Save.Location = New System.Drawing.Point(640, 7)
        Me.btnDevSet_FlrAcc_Save.Name = "btnDevSet_FlrAcc_Save"
        Me.btnDevSet_FlrAcc_Save.Size = New System.Drawing.Size(100, 30)
        Me.btnDevSet_FlrAcc_Save.TabIndex = 6
        Me.btnDevSet_FlrAcc_Save.Text = "Save"
        Me.btnDevSet_FlrAcc_Save.UseVisualStyleBackColor = True
        '
        'btnDevSet_FlrAcc_Close
        '
        Me.btnDevSet_FlrAcc_Close.Location = New System.Drawing.Point(760, 7)
        Me.btnDevSet_FlrAcc_Close.Name = "btnDevSet_FlrAcc_Close"
        Me.btnDevSet_FlrAcc_Close.Size = New System.Drawing.Size(100, 30)
        Me.btnDevSet_FlrAcc_Close.TabIndex = 5
        Me.btnDevSet_FlrAcc_Close.Text = "Close"
        Me.btnDevSet_FlrAcc_Close.UseVisualStyleBackColor = True
        '
        'btnDevSet_FlrAcc_Report
        '
        Me.btnDevSet_FlrAcc_Report.Location = New System.Drawing.Point(379, 9)
        Me.btnDevSet_FlrAcc_Report.Name = "btnDevSet_FlrAcc_Report"
        Me.btnDevSet_FlrAcc_Report.Size = New System.Drawing.Size(100, 30)
        Me.btnDevSet_FlrAcc_Report.TabIndex = 4
        Me.btnDevSet_FlrAcc_Report.Text = "Floor Acc. Report"
        Me.btnDevSet_FlrAcc_Report.UseVisualStyleBackColor = True
        '
        'btnDevSet_FlrAcc_Del
        '
        Me.btnDevSet_FlrAcc_Del.Location = New System.Drawing.Point(253, 9)
        Me.btnDevSet_FlrAcc_Del.Name = "btnDevSet_FlrAcc_Del"
        Me.btnDevSet_FlrAcc_Del.Size = New System.Drawing.Size(100, 30)
        Me.btnDevSet_FlrAcc_Del.TabIndex = 3
        Me.btnDevSet_FlrAcc_Del.Text = "Delete Floor Acc."
        Me.btnDevSet_FlrAcc_Del.UseVisualStyleBackColor = True
        '
        'btnDevSet_FlrAcc_Edit
        '
        Me.btnDevSet_FlrAcc_Edit.Location = New System.Drawing.Point(133, 9)
        Me.btnDevSet_FlrAcc_Edit.Name = "btnDevSet_FlrAcc_Edit"
        Me.btnDevSet_FlrAcc_Edit.Size = New System.Drawing.Size(100, 30)
        Me.btnDevSet_FlrAcc_Edit.TabIndex = 2
        Me.btnDevSet_FlrAcc_Edit.Text = "Edit Floor Acc."
        Me.btnDevSet_FlrAcc_Edit.UseVisualStyleBackColor = True
        '
        'btnDevSet_FlrAcc_Add
        '
        Me.btnDevSet_FlrAcc_Add.Location = New System.Drawing.Point(6, 9)
        Me.btnDevSet_FlrAcc_Add.Name = "btnDevSet_FlrAcc_Add"
        Me.btnDevSet_FlrAcc_Add.Size = New System.Drawing.Size(100, 30)
        Me.btnDevSet_FlrAcc_Add.TabIndex = 1
        Me.btnDevSet_FlrAcc_Add.Text = "New Floor Acc."
        Me.btnDevSet_FlrAcc_Add.UseVisualStyleBackColor = True
        '
        'btnDevSet_FlrAcc_Cancel
        '
        Me.btnDevSet_FlrAcc_Cancel.Location = New System.Drawing.Point(760, 7)
        Me.btnDevSet_FlrAcc_Cancel.Name = "btnDevSet_FlrAcc_Cancel"
        Me.btnDevSet_FlrAcc_Cancel.Size = New System.Drawing.Size(100, 30)
        Me.btnDevSet_FlrAcc_Cancel.TabIndex = 7
        Me.btnDevSet_FlrAcc_Cancel.Text = "Cancel"
        Me.btnDevSet_FlrAcc_Cancel.UseVisualStyleBackColor = True
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.FillWeight = 20.0!
        Me.DataGridViewTextBoxColumn3.HeaderText = "Door"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.Width = 145
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.HeaderText = "Door Timezone"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.Width = 725
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn5.HeaderText = "Door"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn6.HeaderText = "Timezone"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        '
        'numDevSet_Param_LRT
        '
        Me.numDevSet_Param_LRT.Location = New System.Drawing.Point(234, 46)
        Me.numDevSet_Param_LRT.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.numDevSet_Param_LRT.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numDevSet_Param_LRT.Name = "numDevSet_Param_LRT"
        Me.numDevSet_Param_LRT.Size = New System.Drawing.Size(91, 20)
        Me.numDevSet_Param_LRT.TabIndex = 45
        Me.numDevSet_Param_LRT.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numDevSet_Param_LRT.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'clbPinCode
        '
        Me.clbPinCode.BackColor = System.Drawing.SystemColors.Control
        Me.clbPinCode.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.clbPinCode.CheckOnClick = True
        Me.clbPinCode.ColumnWidth = 250
        Me.clbPinCode.FormattingEnabled = True
        Me.clbPinCode.Items.AddRange(New Object() {"All"})
        Me.clbPinCode.Location = New System.Drawing.Point(6, 14)
        Me.clbPinCode.MultiColumn = True
        Me.clbPinCode.Name = "clbPinCode"
        Me.clbPinCode.Size = New System.Drawing.Size(407, 330)
        Me.clbPinCode.TabIndex = 3
        '
        'frmDeviceSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(887, 492)
        Me.Controls.Add(Me.tabDevSet)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDeviceSettings"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Device Information & Settings"
        Me.tabDevSet.ResumeLayout(False)
        Me.tbDevSet_RdrParam.ResumeLayout(False)
        Me.tbDevSet_RdrParam.PerformLayout()
        CType(Me.navDevSet_Param, System.ComponentModel.ISupportInitialize).EndInit()
        Me.navDevSet_Param.ResumeLayout(False)
        Me.navDevSet_Param.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.nudDevSet_Param_EventDuration, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDevSet_Param_DOT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDevSet_Param_LRT, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.pnlDevInfo_Wait.ResumeLayout(False)
        Me.pnlDevInfo_Wait.PerformLayout()
        Me.tbDevSet_Settings.ResumeLayout(False)
        Me.tbDevSet_Settings.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.scDevSet.Panel1.ResumeLayout(False)
        CType(Me.scDevSet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.scDevSet.ResumeLayout(False)
        Me.pnlDevSet.ResumeLayout(False)
        Me.pnlDevSet.PerformLayout()
        Me.tbDevSet_PIN.ResumeLayout(False)
        Me.tbDevSet_PIN.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.tbDevSet_DoorAcc.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        Me.SplitContainer2.Panel2.PerformLayout()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        CType(Me.dgvDevSet_DoorAcc_Acc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel6.ResumeLayout(False)
        Me.tbDevSet_RdrTZ.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        CType(Me.dgvDevSet_DoorTZ, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbDevSet_Hol.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.tbDevSet_FlrAcc.ResumeLayout(False)
        Me.SplitContainer3.Panel1.ResumeLayout(False)
        Me.SplitContainer3.Panel2.ResumeLayout(False)
        Me.SplitContainer3.Panel2.PerformLayout()
        CType(Me.SplitContainer3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer3.ResumeLayout(False)
        CType(Me.dgvDevSet_FlrAcc_Acc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel7.ResumeLayout(False)
        CType(Me.numDevSet_Param_LRT, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
