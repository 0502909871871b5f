Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim TreeNode1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Door01")
        Dim TreeNode2 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Main", New System.Windows.Forms.TreeNode() {TreeNode1})
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.msMain = New System.Windows.Forms.MenuStrip
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmMain_Logout = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmMain_ShutDown = New System.Windows.Forms.ToolStripMenuItem
        Me.SettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmMain_Trans = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmMain_TransMap = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmMain_TransList = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmMap = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmMain_Area = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmMain_MapDesign = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmDevice = New System.Windows.Forms.ToolStripMenuItem
        Me.DoorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmMain_DoorParam = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmMain_DevSettings = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmMain_PINCode = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmMain_DoorAcc = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmMain_DoorTZ = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmMain_Holiday = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmMain_EventSetup = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmDevLiftSep = New System.Windows.Forms.ToolStripSeparator
        Me.tsmMain_ModuleLift = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmMain_FlrAcc = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmMain_LiftFlrZone = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmMain_IndFlrRelease = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator
        Me.tsmMain_FlrSel = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmMain_Flrzone = New System.Windows.Forms.ToolStripMenuItem
        Me.ttssMAIN_Timer = New System.Windows.Forms.ToolStripSeparator
        Me.tsmMain_Timer = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmMain_Timezone = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmDevGAPB = New System.Windows.Forms.ToolStripSeparator
        Me.tsmMain_GAPB = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmCard = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmMain_Position = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmMain_Department = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmMain_Personnel = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmMain_Card = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmCardUpload_Rem = New System.Windows.Forms.ToolStripSeparator
        Me.tsmMain_UploadRemove = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.tsmMain_CardType = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmMain_TempCard = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmMain_LocateCard = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmMain_BlockExt = New System.Windows.Forms.ToolStripMenuItem
        Me.SendCommandManuallyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ProcessUnregisteredCardsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmTimeAttd = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmMain_WorkSchd = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmMain_ProcData = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmMain_AttdReport = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmMain_AttdEditor = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmMain_AttdReader = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmReport = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmMain_ReportGen = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiFireEvacuation = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmMain_ModuleCarPark = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmMain_ModuleVisitor = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiVisitor = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiLiftTZ_VS = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmTimeAcc_VS = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiLiftAcc_VS = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiVisitorRpt_VS = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiAlarm = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmMain_AlmAck = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmMain_AlmTriggList = New System.Windows.Forms.ToolStripMenuItem
        Me.AlarmArchiveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TerminalServerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmUserDevice = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmMain_Action = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmMain_Reaction = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmSystem = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmMain_SysConfig = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.tsmMain_SysUser = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmMain_SysGroup = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator
        Me.tsmMain_TransColor = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ImportExportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmMain_Help = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmMain_About = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripContainer1 = New System.Windows.Forms.ToolStripContainer
        Me.scMain_TransList = New System.Windows.Forms.SplitContainer
        Me.scMain_TransMap = New System.Windows.Forms.SplitContainer
        Me.scMain_TV = New System.Windows.Forms.SplitContainer
        Me.tvMain_Map = New System.Windows.Forms.TreeView
        Me.Label4 = New System.Windows.Forms.Label
        Me.btnMain_TV_Edit = New System.Windows.Forms.Button
        Me.btnMain_TV_Del = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtMain_TV_MapDesc = New System.Windows.Forms.TextBox
        Me.btnMain_TV_SelImg = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtMain_TV_MapID = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnMain_TV_Add = New System.Windows.Forms.Button
        Me.btnMain_TV_Save = New System.Windows.Forms.Button
        Me.btnMain_TV_Cancel = New System.Windows.Forms.Button
        Me.pnlMain_PicBox = New System.Windows.Forms.Panel
        Me.picboxMain_Here = New System.Windows.Forms.PictureBox
        Me.picboxMain = New System.Windows.Forms.PictureBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.btnMain_TV_Exit = New System.Windows.Forms.Button
        Me.btnMain_Map_NewDoor = New System.Windows.Forms.Button
        Me.btnMain_Map_DesignMap = New System.Windows.Forms.Button
        Me.btnMain_Map_Refresh = New System.Windows.Forms.Button
        Me.btnMain_Map_Home = New System.Windows.Forms.Button
        Me.tsbtnHistory = New System.Windows.Forms.ToolStrip
        Me.tsddbtn_History = New System.Windows.Forms.ToolStripDropDownButton
        Me.wsckClient = New AxMSWinsockLib.AxWinsock
        Me.picMain_Map_Back = New System.Windows.Forms.Button
        Me.picMain_Map_Forward = New System.Windows.Forms.Button
        Me.tabMain_Trans = New System.Windows.Forms.TabControl
        Me.tbMain_Trans_All = New System.Windows.Forms.TabPage
        Me.pnlTransAll = New System.Windows.Forms.Panel
        Me.dgvMain_Trans_All = New System.Windows.Forms.DataGridView
        Me.colTransDate = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colTransTime = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colCard = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colStaffNo = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colStfNo = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colDept = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colFlrAcc = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colTrans = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colDevice = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colRemarks = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.tbMain_Trans_Door = New System.Windows.Forms.TabPage
        Me.pnlTransDoor = New System.Windows.Forms.Panel
        Me.dgvMain_Trans_Door = New System.Windows.Forms.DataGridView
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colstaffNo_Door = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colDept_Door = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colFlrAcc_Door = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colRemarks_Door = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.tbMain_Trans_System = New System.Windows.Forms.TabPage
        Me.pnlTransSystem = New System.Windows.Forms.Panel
        Me.dgvMain_Trans_System = New System.Windows.Forms.DataGridView
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colStaffNo_Sys = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colDept_Sys = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colFlrAcc_Sys = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colRemarks_Sys = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.tbMain_Trans_Alert = New System.Windows.Forms.TabPage
        Me.pnlTransAlert = New System.Windows.Forms.Panel
        Me.dgvMain_Trans_Alert = New System.Windows.Forms.DataGridView
        Me.DataGridViewTextBoxColumn13 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn14 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn15 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colStaffNo_Alert = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn16 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colDept_Alert = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colFlrAcc_Alert = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn17 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn18 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colRemarks_Alert = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.tsMain = New System.Windows.Forms.ToolStrip
        Me.tslblView = New System.Windows.Forms.ToolStripLabel
        Me.tscboTrans = New System.Windows.Forms.ToolStripComboBox
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbtnArea = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbtnCard = New System.Windows.Forms.ToolStripButton
        Me.tsbtnPersonnel = New System.Windows.Forms.ToolStripButton
        Me.tsbtnUpDownLoad = New System.Windows.Forms.ToolStripButton
        Me.tsbtnTempCard = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbtnDoorParam = New System.Windows.Forms.ToolStripButton
        Me.tsbtnDevSet = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbtnRpt = New System.Windows.Forms.ToolStripButton
        Me.tssFireEvacualtion = New System.Windows.Forms.ToolStripSeparator
        Me.tsbtnFireEva = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator19 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbtnLogout = New System.Windows.Forms.ToolStripButton
        Me.tsbtnShutdown = New System.Windows.Forms.ToolStripButton
        Me.stMain = New System.Windows.Forms.StatusStrip
        Me.tsslMain_NetworkStatus = New System.Windows.Forms.ToolStripStatusLabel
        Me.tsslMain_Key = New System.Windows.Forms.ToolStripStatusLabel
        Me.tsslMain_Alarm = New System.Windows.Forms.ToolStripStatusLabel
        Me.tsslMain_StatusMsg = New System.Windows.Forms.ToolStripStatusLabel
        Me.tsslMain_CountMsgInQ = New System.Windows.Forms.ToolStripStatusLabel
        Me.tsslMain_UnregCards = New System.Windows.Forms.ToolStripStatusLabel
        Me.ttMain = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmsMain_ConfigDev = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsmiMain_EditRdr = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiMain_DelRdr = New System.Windows.Forms.ToolStripMenuItem
        Me.cmsMain_Trans = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsmiMain_PLRelease = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiMain_DisableOrEnable = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiMain_SendDT = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator18 = New System.Windows.Forms.ToolStripSeparator
        Me.tsmiMain_DevParameter = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator17 = New System.Windows.Forms.ToolStripSeparator
        Me.tsmiMain_Properties = New System.Windows.Forms.ToolStripMenuItem
        Me.imglstMain_Door = New System.Windows.Forms.ImageList(Me.components)
        Me.cmsMain_AddDevice = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsmiMain_AddDoor = New System.Windows.Forms.ToolStripMenuItem
        Me.ofdMain_Map = New System.Windows.Forms.OpenFileDialog
        Me.cmsMain_TransColor = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsmiMain_TransColor = New System.Windows.Forms.ToolStripMenuItem
        Me.ImgLstMain_Network = New System.Windows.Forms.ImageList(Me.components)
        Me.tmrMain_Reconnect = New System.Windows.Forms.Timer(Me.components)
        Me.tmrRKey = New System.Windows.Forms.Timer(Me.components)
        Me.cmsMain_Trans2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsmiMain2_PLRelease = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiMain2_PLRelease2 = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiMain2_DisableOrEnable = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiMain_CPSendDT = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.tsmiMain_CPDevParameter = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.tsmiMain_CPProperties = New System.Windows.Forms.ToolStripMenuItem
        Me.cmsNoMod = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmsMain_Trans3 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsmiMain3_DisableOrEnable = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiMain_LiftSendDT = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator
        Me.tsmiMain_LiftDevParameter = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator
        Me.tsmiMain_LiftProperties = New System.Windows.Forms.ToolStripMenuItem
        Me.cmsMain_Trans4 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsmiMain4_DelRdr = New System.Windows.Forms.ToolStripMenuItem
        Me.tmrShowHere = New System.Windows.Forms.Timer(Me.components)
        Me.tmrAlarmAlert = New System.Windows.Forms.Timer(Me.components)
        Me.cmsFlrPlanDoor = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsmShowDoorLocation = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmProperties = New System.Windows.Forms.ToolStripMenuItem
        Me.FlrPlanImage = New System.Windows.Forms.ImageList(Me.components)
        Me.tmrGetPBInfo = New System.Windows.Forms.Timer(Me.components)
        Me.tmrMsgBox = New System.Windows.Forms.Timer(Me.components)
        Me.UserLoginTimer = New System.Windows.Forms.Timer(Me.components)
        Me.ttpUnregCard = New System.Windows.Forms.ToolTip(Me.components)
        Me.tmrUnregCards = New System.Windows.Forms.Timer(Me.components)
        Me.DataGridViewTextBoxColumn19 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn20 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn21 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn22 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn23 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn24 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn25 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn26 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn27 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn28 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn29 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn30 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn31 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn32 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn33 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn34 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn35 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn36 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn37 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn38 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn39 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn40 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.msMain.SuspendLayout()
        Me.ToolStripContainer1.ContentPanel.SuspendLayout()
        Me.ToolStripContainer1.TopToolStripPanel.SuspendLayout()
        Me.ToolStripContainer1.SuspendLayout()
        CType(Me.scMain_TransList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.scMain_TransList.Panel1.SuspendLayout()
        Me.scMain_TransList.Panel2.SuspendLayout()
        Me.scMain_TransList.SuspendLayout()
        CType(Me.scMain_TransMap, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.scMain_TransMap.Panel1.SuspendLayout()
        Me.scMain_TransMap.Panel2.SuspendLayout()
        Me.scMain_TransMap.SuspendLayout()
        CType(Me.scMain_TV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.scMain_TV.Panel1.SuspendLayout()
        Me.scMain_TV.Panel2.SuspendLayout()
        Me.scMain_TV.SuspendLayout()
        Me.pnlMain_PicBox.SuspendLayout()
        CType(Me.picboxMain_Here, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picboxMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.tsbtnHistory.SuspendLayout()
        CType(Me.wsckClient, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabMain_Trans.SuspendLayout()
        Me.tbMain_Trans_All.SuspendLayout()
        Me.pnlTransAll.SuspendLayout()
        CType(Me.dgvMain_Trans_All, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbMain_Trans_Door.SuspendLayout()
        Me.pnlTransDoor.SuspendLayout()
        CType(Me.dgvMain_Trans_Door, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbMain_Trans_System.SuspendLayout()
        Me.pnlTransSystem.SuspendLayout()
        CType(Me.dgvMain_Trans_System, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbMain_Trans_Alert.SuspendLayout()
        Me.pnlTransAlert.SuspendLayout()
        CType(Me.dgvMain_Trans_Alert, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tsMain.SuspendLayout()
        Me.stMain.SuspendLayout()
        Me.cmsMain_ConfigDev.SuspendLayout()
        Me.cmsMain_Trans.SuspendLayout()
        Me.cmsMain_AddDevice.SuspendLayout()
        Me.cmsMain_TransColor.SuspendLayout()
        Me.cmsMain_Trans2.SuspendLayout()
        Me.cmsMain_Trans3.SuspendLayout()
        Me.cmsMain_Trans4.SuspendLayout()
        Me.cmsFlrPlanDoor.SuspendLayout()
        Me.SuspendLayout()
        '
        'msMain
        '
        Me.msMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.SettingsToolStripMenuItem, Me.tsmMap, Me.tsmDevice, Me.tsmCard, Me.tsmTimeAttd, Me.tsmReport, Me.tsmiFireEvacuation, Me.tsmMain_ModuleCarPark, Me.tsmMain_ModuleVisitor, Me.tsmiAlarm, Me.TerminalServerToolStripMenuItem, Me.tsmUserDevice, Me.tsmSystem, Me.ToolsToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.msMain.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.msMain.Location = New System.Drawing.Point(0, 0)
        Me.msMain.Name = "msMain"
        Me.msMain.Size = New System.Drawing.Size(1014, 24)
        Me.msMain.TabIndex = 0
        Me.msMain.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmMain_Logout, Me.tsmMain_ShutDown})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(82, 20)
        Me.FileToolStripMenuItem.Text = "Exit Options"
        '
        'tsmMain_Logout
        '
        Me.tsmMain_Logout.Name = "tsmMain_Logout"
        Me.tsmMain_Logout.Size = New System.Drawing.Size(138, 22)
        Me.tsmMain_Logout.Text = "User Logout"
        '
        'tsmMain_ShutDown
        '
        Me.tsmMain_ShutDown.Name = "tsmMain_ShutDown"
        Me.tsmMain_ShutDown.Size = New System.Drawing.Size(138, 22)
        Me.tsmMain_ShutDown.Text = "Shut Down"
        '
        'SettingsToolStripMenuItem
        '
        Me.SettingsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmMain_Trans, Me.tsmMain_TransMap, Me.tsmMain_TransList})
        Me.SettingsToolStripMenuItem.Name = "SettingsToolStripMenuItem"
        Me.SettingsToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.SettingsToolStripMenuItem.Text = "View"
        '
        'tsmMain_Trans
        '
        Me.tsmMain_Trans.Name = "tsmMain_Trans"
        Me.tsmMain_Trans.Size = New System.Drawing.Size(199, 22)
        Me.tsmMain_Trans.Text = "Transaction"
        '
        'tsmMain_TransMap
        '
        Me.tsmMain_TransMap.Name = "tsmMain_TransMap"
        Me.tsmMain_TransMap.Size = New System.Drawing.Size(199, 22)
        Me.tsmMain_TransMap.Text = "Transaction (Map Only)"
        '
        'tsmMain_TransList
        '
        Me.tsmMain_TransList.Name = "tsmMain_TransList"
        Me.tsmMain_TransList.Size = New System.Drawing.Size(199, 22)
        Me.tsmMain_TransList.Text = "Transaction (List Only)"
        '
        'tsmMap
        '
        Me.tsmMap.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmMain_Area, Me.tsmMain_MapDesign})
        Me.tsmMap.Name = "tsmMap"
        Me.tsmMap.Size = New System.Drawing.Size(43, 20)
        Me.tsmMap.Text = "Map"
        '
        'tsmMain_Area
        '
        Me.tsmMain_Area.Name = "tsmMain_Area"
        Me.tsmMain_Area.Size = New System.Drawing.Size(137, 22)
        Me.tsmMain_Area.Text = "Area"
        '
        'tsmMain_MapDesign
        '
        Me.tsmMain_MapDesign.Name = "tsmMain_MapDesign"
        Me.tsmMain_MapDesign.Size = New System.Drawing.Size(137, 22)
        Me.tsmMain_MapDesign.Text = "Map Design"
        '
        'tsmDevice
        '
        Me.tsmDevice.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DoorToolStripMenuItem, Me.tsmDevLiftSep, Me.tsmMain_ModuleLift, Me.ttssMAIN_Timer, Me.tsmMain_Timer, Me.tsmMain_Timezone, Me.tsmDevGAPB, Me.tsmMain_GAPB})
        Me.tsmDevice.Name = "tsmDevice"
        Me.tsmDevice.Size = New System.Drawing.Size(54, 20)
        Me.tsmDevice.Text = "Device"
        '
        'DoorToolStripMenuItem
        '
        Me.DoorToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmMain_DoorParam, Me.tsmMain_DevSettings, Me.tsmMain_PINCode, Me.tsmMain_DoorAcc, Me.tsmMain_DoorTZ, Me.tsmMain_Holiday, Me.tsmMain_EventSetup})
        Me.DoorToolStripMenuItem.Name = "DoorToolStripMenuItem"
        Me.DoorToolStripMenuItem.Size = New System.Drawing.Size(186, 22)
        Me.DoorToolStripMenuItem.Text = "Door"
        '
        'tsmMain_DoorParam
        '
        Me.tsmMain_DoorParam.Name = "tsmMain_DoorParam"
        Me.tsmMain_DoorParam.Size = New System.Drawing.Size(168, 22)
        Me.tsmMain_DoorParam.Text = "Door Parameters"
        '
        'tsmMain_DevSettings
        '
        Me.tsmMain_DevSettings.Name = "tsmMain_DevSettings"
        Me.tsmMain_DevSettings.Size = New System.Drawing.Size(168, 22)
        Me.tsmMain_DevSettings.Text = "Device Settings"
        '
        'tsmMain_PINCode
        '
        Me.tsmMain_PINCode.Name = "tsmMain_PINCode"
        Me.tsmMain_PINCode.Size = New System.Drawing.Size(168, 22)
        Me.tsmMain_PINCode.Text = "PIN Codes"
        '
        'tsmMain_DoorAcc
        '
        Me.tsmMain_DoorAcc.Name = "tsmMain_DoorAcc"
        Me.tsmMain_DoorAcc.Size = New System.Drawing.Size(168, 22)
        Me.tsmMain_DoorAcc.Text = "Door Accessibility"
        '
        'tsmMain_DoorTZ
        '
        Me.tsmMain_DoorTZ.Name = "tsmMain_DoorTZ"
        Me.tsmMain_DoorTZ.Size = New System.Drawing.Size(168, 22)
        Me.tsmMain_DoorTZ.Text = "Door Timezone"
        '
        'tsmMain_Holiday
        '
        Me.tsmMain_Holiday.Name = "tsmMain_Holiday"
        Me.tsmMain_Holiday.Size = New System.Drawing.Size(168, 22)
        Me.tsmMain_Holiday.Text = "Holiday"
        '
        'tsmMain_EventSetup
        '
        Me.tsmMain_EventSetup.Name = "tsmMain_EventSetup"
        Me.tsmMain_EventSetup.Size = New System.Drawing.Size(168, 22)
        Me.tsmMain_EventSetup.Text = "Event Setup"
        '
        'tsmDevLiftSep
        '
        Me.tsmDevLiftSep.Name = "tsmDevLiftSep"
        Me.tsmDevLiftSep.Size = New System.Drawing.Size(183, 6)
        Me.tsmDevLiftSep.Visible = False
        '
        'tsmMain_ModuleLift
        '
        Me.tsmMain_ModuleLift.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmMain_FlrAcc, Me.tsmMain_LiftFlrZone, Me.tsmMain_IndFlrRelease, Me.ToolStripSeparator14, Me.tsmMain_FlrSel, Me.tsmMain_Flrzone})
        Me.tsmMain_ModuleLift.Name = "tsmMain_ModuleLift"
        Me.tsmMain_ModuleLift.Size = New System.Drawing.Size(186, 22)
        Me.tsmMain_ModuleLift.Text = "Lift"
        Me.tsmMain_ModuleLift.Visible = False
        '
        'tsmMain_FlrAcc
        '
        Me.tsmMain_FlrAcc.Name = "tsmMain_FlrAcc"
        Me.tsmMain_FlrAcc.Size = New System.Drawing.Size(198, 22)
        Me.tsmMain_FlrAcc.Text = "Lift Accessibility"
        '
        'tsmMain_LiftFlrZone
        '
        Me.tsmMain_LiftFlrZone.Name = "tsmMain_LiftFlrZone"
        Me.tsmMain_LiftFlrZone.Size = New System.Drawing.Size(198, 22)
        Me.tsmMain_LiftFlrZone.Text = "Lift Floor Zone"
        '
        'tsmMain_IndFlrRelease
        '
        Me.tsmMain_IndFlrRelease.Name = "tsmMain_IndFlrRelease"
        Me.tsmMain_IndFlrRelease.Size = New System.Drawing.Size(198, 22)
        Me.tsmMain_IndFlrRelease.Text = "Individual Floor Release"
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(195, 6)
        '
        'tsmMain_FlrSel
        '
        Me.tsmMain_FlrSel.Name = "tsmMain_FlrSel"
        Me.tsmMain_FlrSel.Size = New System.Drawing.Size(198, 22)
        Me.tsmMain_FlrSel.Text = "Floor Selection"
        '
        'tsmMain_Flrzone
        '
        Me.tsmMain_Flrzone.Name = "tsmMain_Flrzone"
        Me.tsmMain_Flrzone.Size = New System.Drawing.Size(198, 22)
        Me.tsmMain_Flrzone.Text = "Floor Zone"
        '
        'ttssMAIN_Timer
        '
        Me.ttssMAIN_Timer.Name = "ttssMAIN_Timer"
        Me.ttssMAIN_Timer.Size = New System.Drawing.Size(183, 6)
        '
        'tsmMain_Timer
        '
        Me.tsmMain_Timer.Name = "tsmMain_Timer"
        Me.tsmMain_Timer.Size = New System.Drawing.Size(186, 22)
        Me.tsmMain_Timer.Text = "Timer"
        '
        'tsmMain_Timezone
        '
        Me.tsmMain_Timezone.Name = "tsmMain_Timezone"
        Me.tsmMain_Timezone.Size = New System.Drawing.Size(186, 22)
        Me.tsmMain_Timezone.Text = "Timezone"
        '
        'tsmDevGAPB
        '
        Me.tsmDevGAPB.Name = "tsmDevGAPB"
        Me.tsmDevGAPB.Size = New System.Drawing.Size(183, 6)
        '
        'tsmMain_GAPB
        '
        Me.tsmMain_GAPB.Name = "tsmMain_GAPB"
        Me.tsmMain_GAPB.Size = New System.Drawing.Size(186, 22)
        Me.tsmMain_GAPB.Text = "Global Anti-Passback"
        '
        'tsmCard
        '
        Me.tsmCard.Checked = True
        Me.tsmCard.CheckState = System.Windows.Forms.CheckState.Checked
        Me.tsmCard.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmMain_Position, Me.tsmMain_Department, Me.tsmMain_Personnel, Me.tsmMain_Card, Me.tsmCardUpload_Rem, Me.tsmMain_UploadRemove, Me.ToolStripSeparator5, Me.tsmMain_CardType, Me.tsmMain_TempCard, Me.tsmMain_LocateCard, Me.tsmMain_BlockExt, Me.SendCommandManuallyToolStripMenuItem, Me.ProcessUnregisteredCardsToolStripMenuItem})
        Me.tsmCard.Name = "tsmCard"
        Me.tsmCard.Size = New System.Drawing.Size(49, 20)
        Me.tsmCard.Text = "Cards"
        '
        'tsmMain_Position
        '
        Me.tsmMain_Position.Name = "tsmMain_Position"
        Me.tsmMain_Position.Size = New System.Drawing.Size(235, 22)
        Me.tsmMain_Position.Text = "Position"
        '
        'tsmMain_Department
        '
        Me.tsmMain_Department.Name = "tsmMain_Department"
        Me.tsmMain_Department.Size = New System.Drawing.Size(235, 22)
        Me.tsmMain_Department.Text = "Department"
        '
        'tsmMain_Personnel
        '
        Me.tsmMain_Personnel.Name = "tsmMain_Personnel"
        Me.tsmMain_Personnel.Size = New System.Drawing.Size(235, 22)
        Me.tsmMain_Personnel.Text = "Personnel"
        '
        'tsmMain_Card
        '
        Me.tsmMain_Card.Name = "tsmMain_Card"
        Me.tsmMain_Card.Size = New System.Drawing.Size(235, 22)
        Me.tsmMain_Card.Text = "Card"
        '
        'tsmCardUpload_Rem
        '
        Me.tsmCardUpload_Rem.Name = "tsmCardUpload_Rem"
        Me.tsmCardUpload_Rem.Size = New System.Drawing.Size(232, 6)
        '
        'tsmMain_UploadRemove
        '
        Me.tsmMain_UploadRemove.Name = "tsmMain_UploadRemove"
        Me.tsmMain_UploadRemove.Size = New System.Drawing.Size(235, 22)
        Me.tsmMain_UploadRemove.Text = "Upload/Remove Cards"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(232, 6)
        '
        'tsmMain_CardType
        '
        Me.tsmMain_CardType.Name = "tsmMain_CardType"
        Me.tsmMain_CardType.Size = New System.Drawing.Size(235, 22)
        Me.tsmMain_CardType.Text = "Card Category"
        '
        'tsmMain_TempCard
        '
        Me.tsmMain_TempCard.Name = "tsmMain_TempCard"
        Me.tsmMain_TempCard.Size = New System.Drawing.Size(235, 22)
        Me.tsmMain_TempCard.Text = "Temporary Card Management"
        '
        'tsmMain_LocateCard
        '
        Me.tsmMain_LocateCard.Name = "tsmMain_LocateCard"
        Me.tsmMain_LocateCard.Size = New System.Drawing.Size(235, 22)
        Me.tsmMain_LocateCard.Text = "Locate Card"
        '
        'tsmMain_BlockExt
        '
        Me.tsmMain_BlockExt.Name = "tsmMain_BlockExt"
        Me.tsmMain_BlockExt.Size = New System.Drawing.Size(235, 22)
        Me.tsmMain_BlockExt.Text = "Block/Extend Cards"
        '
        'SendCommandManuallyToolStripMenuItem
        '
        Me.SendCommandManuallyToolStripMenuItem.Name = "SendCommandManuallyToolStripMenuItem"
        Me.SendCommandManuallyToolStripMenuItem.Size = New System.Drawing.Size(235, 22)
        Me.SendCommandManuallyToolStripMenuItem.Text = "Process Expired Card Manually"
        '
        'ProcessUnregisteredCardsToolStripMenuItem
        '
        Me.ProcessUnregisteredCardsToolStripMenuItem.Name = "ProcessUnregisteredCardsToolStripMenuItem"
        Me.ProcessUnregisteredCardsToolStripMenuItem.Size = New System.Drawing.Size(235, 22)
        Me.ProcessUnregisteredCardsToolStripMenuItem.Text = "Process Unregistered Cards"
        '
        'tsmTimeAttd
        '
        Me.tsmTimeAttd.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmMain_WorkSchd, Me.tsmMain_ProcData, Me.tsmMain_AttdReport, Me.tsmMain_AttdEditor, Me.tsmMain_AttdReader})
        Me.tsmTimeAttd.Name = "tsmTimeAttd"
        Me.tsmTimeAttd.Size = New System.Drawing.Size(110, 20)
        Me.tsmTimeAttd.Text = "Time Attendance"
        '
        'tsmMain_WorkSchd
        '
        Me.tsmMain_WorkSchd.Name = "tsmMain_WorkSchd"
        Me.tsmMain_WorkSchd.Size = New System.Drawing.Size(174, 22)
        Me.tsmMain_WorkSchd.Text = "Work Schedule"
        '
        'tsmMain_ProcData
        '
        Me.tsmMain_ProcData.Name = "tsmMain_ProcData"
        Me.tsmMain_ProcData.Size = New System.Drawing.Size(174, 22)
        Me.tsmMain_ProcData.Text = "Process Data"
        '
        'tsmMain_AttdReport
        '
        Me.tsmMain_AttdReport.Name = "tsmMain_AttdReport"
        Me.tsmMain_AttdReport.Size = New System.Drawing.Size(174, 22)
        Me.tsmMain_AttdReport.Text = "Attendance Report"
        '
        'tsmMain_AttdEditor
        '
        Me.tsmMain_AttdEditor.Name = "tsmMain_AttdEditor"
        Me.tsmMain_AttdEditor.Size = New System.Drawing.Size(174, 22)
        Me.tsmMain_AttdEditor.Text = "Attendance Editor"
        '
        'tsmMain_AttdReader
        '
        Me.tsmMain_AttdReader.Name = "tsmMain_AttdReader"
        Me.tsmMain_AttdReader.Size = New System.Drawing.Size(174, 22)
        Me.tsmMain_AttdReader.Text = "Attendance Reader"
        '
        'tsmReport
        '
        Me.tsmReport.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmMain_ReportGen})
        Me.tsmReport.Name = "tsmReport"
        Me.tsmReport.Size = New System.Drawing.Size(59, 20)
        Me.tsmReport.Text = "Reports"
        '
        'tsmMain_ReportGen
        '
        Me.tsmMain_ReportGen.Name = "tsmMain_ReportGen"
        Me.tsmMain_ReportGen.Size = New System.Drawing.Size(152, 22)
        Me.tsmMain_ReportGen.Text = "Reports Viewer"
        '
        'tsmiFireEvacuation
        '
        Me.tsmiFireEvacuation.Name = "tsmiFireEvacuation"
        Me.tsmiFireEvacuation.Size = New System.Drawing.Size(99, 20)
        Me.tsmiFireEvacuation.Text = "Fire Evacuation"
        '
        'tsmMain_ModuleCarPark
        '
        Me.tsmMain_ModuleCarPark.Name = "tsmMain_ModuleCarPark"
        Me.tsmMain_ModuleCarPark.Size = New System.Drawing.Size(63, 20)
        Me.tsmMain_ModuleCarPark.Text = "Car Park"
        Me.tsmMain_ModuleCarPark.Visible = False
        '
        'tsmMain_ModuleVisitor
        '
        Me.tsmMain_ModuleVisitor.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiVisitor})
        Me.tsmMain_ModuleVisitor.Name = "tsmMain_ModuleVisitor"
        Me.tsmMain_ModuleVisitor.Size = New System.Drawing.Size(52, 20)
        Me.tsmMain_ModuleVisitor.Text = "Visitor"
        Me.tsmMain_ModuleVisitor.Visible = False
        '
        'tsmiVisitor
        '
        Me.tsmiVisitor.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiLiftTZ_VS, Me.tsmTimeAcc_VS, Me.tsmiLiftAcc_VS, Me.tsmiVisitorRpt_VS})
        Me.tsmiVisitor.Name = "tsmiVisitor"
        Me.tsmiVisitor.Size = New System.Drawing.Size(107, 22)
        Me.tsmiVisitor.Text = "Visitor"
        '
        'tsmiLiftTZ_VS
        '
        Me.tsmiLiftTZ_VS.Name = "tsmiLiftTZ_VS"
        Me.tsmiLiftTZ_VS.Size = New System.Drawing.Size(169, 22)
        Me.tsmiLiftTZ_VS.Text = "Lift Timezone"
        '
        'tsmTimeAcc_VS
        '
        Me.tsmTimeAcc_VS.Name = "tsmTimeAcc_VS"
        Me.tsmTimeAcc_VS.Size = New System.Drawing.Size(169, 22)
        Me.tsmTimeAcc_VS.Text = "Time Accessibility"
        '
        'tsmiLiftAcc_VS
        '
        Me.tsmiLiftAcc_VS.Name = "tsmiLiftAcc_VS"
        Me.tsmiLiftAcc_VS.Size = New System.Drawing.Size(169, 22)
        Me.tsmiLiftAcc_VS.Text = "Lift Accessibility"
        '
        'tsmiVisitorRpt_VS
        '
        Me.tsmiVisitorRpt_VS.Name = "tsmiVisitorRpt_VS"
        Me.tsmiVisitorRpt_VS.Size = New System.Drawing.Size(169, 22)
        Me.tsmiVisitorRpt_VS.Text = "Visitor Report"
        '
        'tsmiAlarm
        '
        Me.tsmiAlarm.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmMain_AlmAck, Me.tsmMain_AlmTriggList, Me.AlarmArchiveToolStripMenuItem})
        Me.tsmiAlarm.Name = "tsmiAlarm"
        Me.tsmiAlarm.Size = New System.Drawing.Size(51, 20)
        Me.tsmiAlarm.Text = "Alarm"
        '
        'tsmMain_AlmAck
        '
        Me.tsmMain_AlmAck.Name = "tsmMain_AlmAck"
        Me.tsmMain_AlmAck.Size = New System.Drawing.Size(203, 22)
        Me.tsmMain_AlmAck.Text = "Alarm Acknowledgment"
        '
        'tsmMain_AlmTriggList
        '
        Me.tsmMain_AlmTriggList.Name = "tsmMain_AlmTriggList"
        Me.tsmMain_AlmTriggList.Size = New System.Drawing.Size(203, 22)
        Me.tsmMain_AlmTriggList.Text = "Alarm Triggered List"
        '
        'AlarmArchiveToolStripMenuItem
        '
        Me.AlarmArchiveToolStripMenuItem.Name = "AlarmArchiveToolStripMenuItem"
        Me.AlarmArchiveToolStripMenuItem.Size = New System.Drawing.Size(203, 22)
        Me.AlarmArchiveToolStripMenuItem.Text = "Alarm Archive"
        '
        'TerminalServerToolStripMenuItem
        '
        Me.TerminalServerToolStripMenuItem.Name = "TerminalServerToolStripMenuItem"
        Me.TerminalServerToolStripMenuItem.Size = New System.Drawing.Size(101, 20)
        Me.TerminalServerToolStripMenuItem.Text = "Terminal Server"
        '
        'tsmUserDevice
        '
        Me.tsmUserDevice.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmMain_Action, Me.tsmMain_Reaction})
        Me.tsmUserDevice.Name = "tsmUserDevice"
        Me.tsmUserDevice.Size = New System.Drawing.Size(80, 20)
        Me.tsmUserDevice.Text = "User Device"
        Me.tsmUserDevice.Visible = False
        '
        'tsmMain_Action
        '
        Me.tsmMain_Action.Name = "tsmMain_Action"
        Me.tsmMain_Action.Size = New System.Drawing.Size(120, 22)
        Me.tsmMain_Action.Text = "Action"
        '
        'tsmMain_Reaction
        '
        Me.tsmMain_Reaction.Name = "tsmMain_Reaction"
        Me.tsmMain_Reaction.Size = New System.Drawing.Size(120, 22)
        Me.tsmMain_Reaction.Text = "Reaction"
        '
        'tsmSystem
        '
        Me.tsmSystem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmMain_SysConfig, Me.ToolStripSeparator6, Me.tsmMain_SysUser, Me.tsmMain_SysGroup, Me.ToolStripSeparator7, Me.tsmMain_TransColor})
        Me.tsmSystem.Name = "tsmSystem"
        Me.tsmSystem.Size = New System.Drawing.Size(61, 20)
        Me.tsmSystem.Text = "Settings"
        '
        'tsmMain_SysConfig
        '
        Me.tsmMain_SysConfig.Name = "tsmMain_SysConfig"
        Me.tsmMain_SysConfig.Size = New System.Drawing.Size(208, 22)
        Me.tsmMain_SysConfig.Text = "System Configuration"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(205, 6)
        '
        'tsmMain_SysUser
        '
        Me.tsmMain_SysUser.Name = "tsmMain_SysUser"
        Me.tsmMain_SysUser.Size = New System.Drawing.Size(208, 22)
        Me.tsmMain_SysUser.Text = "System User"
        '
        'tsmMain_SysGroup
        '
        Me.tsmMain_SysGroup.Name = "tsmMain_SysGroup"
        Me.tsmMain_SysGroup.Size = New System.Drawing.Size(208, 22)
        Me.tsmMain_SysGroup.Text = "System Group Settings"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(205, 6)
        '
        'tsmMain_TransColor
        '
        Me.tsmMain_TransColor.Name = "tsmMain_TransColor"
        Me.tsmMain_TransColor.Size = New System.Drawing.Size(208, 22)
        Me.tsmMain_TransColor.Text = "Transaction Color Setting"
        '
        'ToolsToolStripMenuItem
        '
        Me.ToolsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ImportExportToolStripMenuItem})
        Me.ToolsToolStripMenuItem.Name = "ToolsToolStripMenuItem"
        Me.ToolsToolStripMenuItem.Size = New System.Drawing.Size(48, 20)
        Me.ToolsToolStripMenuItem.Text = "Tools"
        '
        'ImportExportToolStripMenuItem
        '
        Me.ImportExportToolStripMenuItem.Name = "ImportExportToolStripMenuItem"
        Me.ImportExportToolStripMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.ImportExportToolStripMenuItem.Text = "Import/Export"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmMain_Help, Me.tsmMain_About})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.HelpToolStripMenuItem.Text = "Help"
        '
        'tsmMain_Help
        '
        Me.tsmMain_Help.Enabled = False
        Me.tsmMain_Help.Name = "tsmMain_Help"
        Me.tsmMain_Help.Size = New System.Drawing.Size(107, 22)
        Me.tsmMain_Help.Text = "Help"
        '
        'tsmMain_About
        '
        Me.tsmMain_About.Name = "tsmMain_About"
        Me.tsmMain_About.Size = New System.Drawing.Size(107, 22)
        Me.tsmMain_About.Text = "About"
        '
        'ToolStripContainer1
        '
        Me.ToolStripContainer1.BottomToolStripPanelVisible = False
        '
        'ToolStripContainer1.ContentPanel
        '
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.scMain_TransList)
        Me.ToolStripContainer1.ContentPanel.Size = New System.Drawing.Size(1014, 638)
        Me.ToolStripContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStripContainer1.LeftToolStripPanelVisible = False
        Me.ToolStripContainer1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStripContainer1.Name = "ToolStripContainer1"
        Me.ToolStripContainer1.RightToolStripPanelVisible = False
        Me.ToolStripContainer1.Size = New System.Drawing.Size(1014, 669)
        Me.ToolStripContainer1.TabIndex = 1
        Me.ToolStripContainer1.Text = "ToolStripContainer1"
        '
        'ToolStripContainer1.TopToolStripPanel
        '
        Me.ToolStripContainer1.TopToolStripPanel.Controls.Add(Me.tsMain)
        '
        'scMain_TransList
        '
        Me.scMain_TransList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.scMain_TransList.Location = New System.Drawing.Point(0, 0)
        Me.scMain_TransList.Name = "scMain_TransList"
        Me.scMain_TransList.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'scMain_TransList.Panel1
        '
        Me.scMain_TransList.Panel1.Controls.Add(Me.scMain_TransMap)
        '
        'scMain_TransList.Panel2
        '
        Me.scMain_TransList.Panel2.Controls.Add(Me.tabMain_Trans)
        Me.scMain_TransList.Size = New System.Drawing.Size(1014, 638)
        Me.scMain_TransList.SplitterDistance = 416
        Me.scMain_TransList.SplitterWidth = 1
        Me.scMain_TransList.TabIndex = 0
        '
        'scMain_TransMap
        '
        Me.scMain_TransMap.Dock = System.Windows.Forms.DockStyle.Fill
        Me.scMain_TransMap.Location = New System.Drawing.Point(0, 0)
        Me.scMain_TransMap.Name = "scMain_TransMap"
        '
        'scMain_TransMap.Panel1
        '
        Me.scMain_TransMap.Panel1.Controls.Add(Me.scMain_TV)
        '
        'scMain_TransMap.Panel2
        '
        Me.scMain_TransMap.Panel2.Controls.Add(Me.pnlMain_PicBox)
        Me.scMain_TransMap.Panel2.Controls.Add(Me.Panel1)
        Me.scMain_TransMap.Size = New System.Drawing.Size(1014, 416)
        Me.scMain_TransMap.SplitterDistance = 195
        Me.scMain_TransMap.SplitterWidth = 1
        Me.scMain_TransMap.TabIndex = 0
        '
        'scMain_TV
        '
        Me.scMain_TV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.scMain_TV.Location = New System.Drawing.Point(0, 0)
        Me.scMain_TV.Name = "scMain_TV"
        Me.scMain_TV.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'scMain_TV.Panel1
        '
        Me.scMain_TV.Panel1.Controls.Add(Me.tvMain_Map)
        '
        'scMain_TV.Panel2
        '
        Me.scMain_TV.Panel2.Controls.Add(Me.Label4)
        Me.scMain_TV.Panel2.Controls.Add(Me.btnMain_TV_Edit)
        Me.scMain_TV.Panel2.Controls.Add(Me.btnMain_TV_Del)
        Me.scMain_TV.Panel2.Controls.Add(Me.Label3)
        Me.scMain_TV.Panel2.Controls.Add(Me.txtMain_TV_MapDesc)
        Me.scMain_TV.Panel2.Controls.Add(Me.btnMain_TV_SelImg)
        Me.scMain_TV.Panel2.Controls.Add(Me.Label2)
        Me.scMain_TV.Panel2.Controls.Add(Me.txtMain_TV_MapID)
        Me.scMain_TV.Panel2.Controls.Add(Me.Label1)
        Me.scMain_TV.Panel2.Controls.Add(Me.btnMain_TV_Add)
        Me.scMain_TV.Panel2.Controls.Add(Me.btnMain_TV_Save)
        Me.scMain_TV.Panel2.Controls.Add(Me.btnMain_TV_Cancel)
        Me.scMain_TV.Panel2Collapsed = True
        Me.scMain_TV.Size = New System.Drawing.Size(195, 416)
        Me.scMain_TV.SplitterDistance = 234
        Me.scMain_TV.SplitterWidth = 1
        Me.scMain_TV.TabIndex = 1
        '
        'tvMain_Map
        '
        Me.tvMain_Map.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tvMain_Map.HideSelection = False
        Me.tvMain_Map.Location = New System.Drawing.Point(0, 0)
        Me.tvMain_Map.Name = "tvMain_Map"
        TreeNode1.Name = "Node0"
        TreeNode1.Text = "Door01"
        TreeNode2.Name = "Node0"
        TreeNode2.Text = "Main"
        Me.tvMain_Map.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode2})
        Me.tvMain_Map.Size = New System.Drawing.Size(195, 416)
        Me.tvMain_Map.TabIndex = 0
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(7, 10)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(83, 13)
        Me.Label4.TabIndex = 14
        Me.Label4.Text = "Map Information"
        '
        'btnMain_TV_Edit
        '
        Me.btnMain_TV_Edit.Location = New System.Drawing.Point(101, 187)
        Me.btnMain_TV_Edit.Name = "btnMain_TV_Edit"
        Me.btnMain_TV_Edit.Size = New System.Drawing.Size(82, 23)
        Me.btnMain_TV_Edit.TabIndex = 11
        Me.btnMain_TV_Edit.Text = "Edit"
        Me.btnMain_TV_Edit.UseVisualStyleBackColor = True
        '
        'btnMain_TV_Del
        '
        Me.btnMain_TV_Del.Location = New System.Drawing.Point(10, 216)
        Me.btnMain_TV_Del.Name = "btnMain_TV_Del"
        Me.btnMain_TV_Del.Size = New System.Drawing.Size(82, 23)
        Me.btnMain_TV_Del.TabIndex = 10
        Me.btnMain_TV_Del.Text = "Delete"
        Me.btnMain_TV_Del.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(7, 125)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(60, 13)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "Description"
        '
        'txtMain_TV_MapDesc
        '
        Me.txtMain_TV_MapDesc.Location = New System.Drawing.Point(10, 141)
        Me.txtMain_TV_MapDesc.MaxLength = 25
        Me.txtMain_TV_MapDesc.Multiline = True
        Me.txtMain_TV_MapDesc.Name = "txtMain_TV_MapDesc"
        Me.txtMain_TV_MapDesc.Size = New System.Drawing.Size(173, 40)
        Me.txtMain_TV_MapDesc.TabIndex = 7
        '
        'btnMain_TV_SelImg
        '
        Me.btnMain_TV_SelImg.Location = New System.Drawing.Point(10, 96)
        Me.btnMain_TV_SelImg.Name = "btnMain_TV_SelImg"
        Me.btnMain_TV_SelImg.Size = New System.Drawing.Size(173, 23)
        Me.btnMain_TV_SelImg.TabIndex = 6
        Me.btnMain_TV_SelImg.Text = "Select Plan Map Image"
        Me.btnMain_TV_SelImg.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(7, 80)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(60, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Map Image"
        '
        'txtMain_TV_MapID
        '
        Me.txtMain_TV_MapID.Location = New System.Drawing.Point(10, 48)
        Me.txtMain_TV_MapID.MaxLength = 25
        Me.txtMain_TV_MapID.Name = "txtMain_TV_MapID"
        Me.txtMain_TV_MapID.Size = New System.Drawing.Size(133, 20)
        Me.txtMain_TV_MapID.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(7, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(42, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Map ID"
        '
        'btnMain_TV_Add
        '
        Me.btnMain_TV_Add.Location = New System.Drawing.Point(10, 187)
        Me.btnMain_TV_Add.Name = "btnMain_TV_Add"
        Me.btnMain_TV_Add.Size = New System.Drawing.Size(82, 23)
        Me.btnMain_TV_Add.TabIndex = 1
        Me.btnMain_TV_Add.Text = "Add"
        Me.btnMain_TV_Add.UseVisualStyleBackColor = True
        '
        'btnMain_TV_Save
        '
        Me.btnMain_TV_Save.Location = New System.Drawing.Point(101, 216)
        Me.btnMain_TV_Save.Name = "btnMain_TV_Save"
        Me.btnMain_TV_Save.Size = New System.Drawing.Size(82, 23)
        Me.btnMain_TV_Save.TabIndex = 12
        Me.btnMain_TV_Save.Text = "Save"
        Me.btnMain_TV_Save.UseVisualStyleBackColor = True
        '
        'btnMain_TV_Cancel
        '
        Me.btnMain_TV_Cancel.Location = New System.Drawing.Point(54, 245)
        Me.btnMain_TV_Cancel.Name = "btnMain_TV_Cancel"
        Me.btnMain_TV_Cancel.Size = New System.Drawing.Size(82, 23)
        Me.btnMain_TV_Cancel.TabIndex = 13
        Me.btnMain_TV_Cancel.Text = "Cancel"
        Me.btnMain_TV_Cancel.UseVisualStyleBackColor = True
        '
        'pnlMain_PicBox
        '
        Me.pnlMain_PicBox.AutoScroll = True
        Me.pnlMain_PicBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlMain_PicBox.Controls.Add(Me.picboxMain_Here)
        Me.pnlMain_PicBox.Controls.Add(Me.picboxMain)
        Me.pnlMain_PicBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlMain_PicBox.Location = New System.Drawing.Point(0, 44)
        Me.pnlMain_PicBox.Name = "pnlMain_PicBox"
        Me.pnlMain_PicBox.Size = New System.Drawing.Size(818, 372)
        Me.pnlMain_PicBox.TabIndex = 2
        '
        'picboxMain_Here
        '
        Me.picboxMain_Here.BackColor = System.Drawing.Color.Transparent
        Me.picboxMain_Here.Image = CType(resources.GetObject("picboxMain_Here.Image"), System.Drawing.Image)
        Me.picboxMain_Here.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.picboxMain_Here.Location = New System.Drawing.Point(620, 14)
        Me.picboxMain_Here.Name = "picboxMain_Here"
        Me.picboxMain_Here.Size = New System.Drawing.Size(28, 28)
        Me.picboxMain_Here.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picboxMain_Here.TabIndex = 2
        Me.picboxMain_Here.TabStop = False
        Me.picboxMain_Here.Visible = False
        '
        'picboxMain
        '
        Me.picboxMain.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.picboxMain.BackColor = System.Drawing.Color.Aqua
        Me.picboxMain.Image = CType(resources.GetObject("picboxMain.Image"), System.Drawing.Image)
        Me.picboxMain.Location = New System.Drawing.Point(-403, -1)
        Me.picboxMain.MaximumSize = New System.Drawing.Size(800, 600)
        Me.picboxMain.Name = "picboxMain"
        Me.picboxMain.Size = New System.Drawing.Size(800, 600)
        Me.picboxMain.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picboxMain.TabIndex = 0
        Me.picboxMain.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.btnMain_TV_Exit)
        Me.Panel1.Controls.Add(Me.btnMain_Map_NewDoor)
        Me.Panel1.Controls.Add(Me.btnMain_Map_DesignMap)
        Me.Panel1.Controls.Add(Me.btnMain_Map_Refresh)
        Me.Panel1.Controls.Add(Me.btnMain_Map_Home)
        Me.Panel1.Controls.Add(Me.tsbtnHistory)
        Me.Panel1.Controls.Add(Me.wsckClient)
        Me.Panel1.Controls.Add(Me.picMain_Map_Back)
        Me.Panel1.Controls.Add(Me.picMain_Map_Forward)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(818, 44)
        Me.Panel1.TabIndex = 1
        '
        'btnMain_TV_Exit
        '
        Me.btnMain_TV_Exit.BackgroundImage = CType(resources.GetObject("btnMain_TV_Exit.BackgroundImage"), System.Drawing.Image)
        Me.btnMain_TV_Exit.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnMain_TV_Exit.FlatAppearance.BorderSize = 0
        Me.btnMain_TV_Exit.Location = New System.Drawing.Point(676, 3)
        Me.btnMain_TV_Exit.Name = "btnMain_TV_Exit"
        Me.btnMain_TV_Exit.Size = New System.Drawing.Size(75, 35)
        Me.btnMain_TV_Exit.TabIndex = 21
        Me.ttMain.SetToolTip(Me.btnMain_TV_Exit, "Exit")
        Me.btnMain_TV_Exit.UseVisualStyleBackColor = True
        Me.btnMain_TV_Exit.Visible = False
        '
        'btnMain_Map_NewDoor
        '
        Me.btnMain_Map_NewDoor.BackgroundImage = CType(resources.GetObject("btnMain_Map_NewDoor.BackgroundImage"), System.Drawing.Image)
        Me.btnMain_Map_NewDoor.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnMain_Map_NewDoor.FlatAppearance.BorderSize = 0
        Me.btnMain_Map_NewDoor.Location = New System.Drawing.Point(558, 3)
        Me.btnMain_Map_NewDoor.Name = "btnMain_Map_NewDoor"
        Me.btnMain_Map_NewDoor.Size = New System.Drawing.Size(75, 35)
        Me.btnMain_Map_NewDoor.TabIndex = 20
        Me.ttMain.SetToolTip(Me.btnMain_Map_NewDoor, "New Door")
        Me.btnMain_Map_NewDoor.UseVisualStyleBackColor = True
        Me.btnMain_Map_NewDoor.Visible = False
        '
        'btnMain_Map_DesignMap
        '
        Me.btnMain_Map_DesignMap.BackgroundImage = CType(resources.GetObject("btnMain_Map_DesignMap.BackgroundImage"), System.Drawing.Image)
        Me.btnMain_Map_DesignMap.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnMain_Map_DesignMap.FlatAppearance.BorderSize = 0
        Me.btnMain_Map_DesignMap.Location = New System.Drawing.Point(426, 3)
        Me.btnMain_Map_DesignMap.Name = "btnMain_Map_DesignMap"
        Me.btnMain_Map_DesignMap.Size = New System.Drawing.Size(75, 35)
        Me.btnMain_Map_DesignMap.TabIndex = 19
        Me.ttMain.SetToolTip(Me.btnMain_Map_DesignMap, "Map Design")
        Me.btnMain_Map_DesignMap.UseVisualStyleBackColor = True
        '
        'btnMain_Map_Refresh
        '
        Me.btnMain_Map_Refresh.BackgroundImage = CType(resources.GetObject("btnMain_Map_Refresh.BackgroundImage"), System.Drawing.Image)
        Me.btnMain_Map_Refresh.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnMain_Map_Refresh.FlatAppearance.BorderSize = 0
        Me.btnMain_Map_Refresh.Location = New System.Drawing.Point(299, 3)
        Me.btnMain_Map_Refresh.Name = "btnMain_Map_Refresh"
        Me.btnMain_Map_Refresh.Size = New System.Drawing.Size(75, 35)
        Me.btnMain_Map_Refresh.TabIndex = 18
        Me.ttMain.SetToolTip(Me.btnMain_Map_Refresh, "Refresh")
        Me.btnMain_Map_Refresh.UseVisualStyleBackColor = True
        '
        'btnMain_Map_Home
        '
        Me.btnMain_Map_Home.BackgroundImage = CType(resources.GetObject("btnMain_Map_Home.BackgroundImage"), System.Drawing.Image)
        Me.btnMain_Map_Home.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnMain_Map_Home.FlatAppearance.BorderSize = 0
        Me.btnMain_Map_Home.Location = New System.Drawing.Point(176, 3)
        Me.btnMain_Map_Home.Name = "btnMain_Map_Home"
        Me.btnMain_Map_Home.Size = New System.Drawing.Size(75, 35)
        Me.btnMain_Map_Home.TabIndex = 17
        Me.ttMain.SetToolTip(Me.btnMain_Map_Home, "Go to Home Page")
        Me.btnMain_Map_Home.UseVisualStyleBackColor = True
        '
        'tsbtnHistory
        '
        Me.tsbtnHistory.AutoSize = False
        Me.tsbtnHistory.BackColor = System.Drawing.Color.Transparent
        Me.tsbtnHistory.Dock = System.Windows.Forms.DockStyle.None
        Me.tsbtnHistory.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsbtnHistory.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.tsbtnHistory.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsddbtn_History})
        Me.tsbtnHistory.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.Flow
        Me.tsbtnHistory.Location = New System.Drawing.Point(138, 8)
        Me.tsbtnHistory.Name = "tsbtnHistory"
        Me.tsbtnHistory.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.tsbtnHistory.Size = New System.Drawing.Size(20, 27)
        Me.tsbtnHistory.TabIndex = 9
        '
        'tsddbtn_History
        '
        Me.tsddbtn_History.AutoSize = False
        Me.tsddbtn_History.BackgroundImage = CType(resources.GetObject("tsddbtn_History.BackgroundImage"), System.Drawing.Image)
        Me.tsddbtn_History.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.tsddbtn_History.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsddbtn_History.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsddbtn_History.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsddbtn_History.Name = "tsddbtn_History"
        Me.tsddbtn_History.ShowDropDownArrow = False
        Me.tsddbtn_History.Size = New System.Drawing.Size(20, 20)
        Me.tsddbtn_History.ToolTipText = "Show the History List"
        '
        'wsckClient
        '
        Me.wsckClient.Enabled = True
        Me.wsckClient.Location = New System.Drawing.Point(772, 4)
        Me.wsckClient.Name = "wsckClient"
        Me.wsckClient.OcxState = CType(resources.GetObject("wsckClient.OcxState"), System.Windows.Forms.AxHost.State)
        Me.wsckClient.Size = New System.Drawing.Size(28, 28)
        Me.wsckClient.TabIndex = 5
        '
        'picMain_Map_Back
        '
        Me.picMain_Map_Back.BackgroundImage = My.Resources.Resources.BackDis
        Me.picMain_Map_Back.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picMain_Map_Back.FlatAppearance.BorderSize = 0
        Me.picMain_Map_Back.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.picMain_Map_Back.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.picMain_Map_Back.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.picMain_Map_Back.Location = New System.Drawing.Point(57, 3)
        Me.picMain_Map_Back.Name = "picMain_Map_Back"
        Me.picMain_Map_Back.Size = New System.Drawing.Size(40, 33)
        Me.picMain_Map_Back.TabIndex = 22
        Me.ttMain.SetToolTip(Me.picMain_Map_Back, "Back")
        Me.picMain_Map_Back.UseVisualStyleBackColor = True
        '
        'picMain_Map_Forward
        '
        Me.picMain_Map_Forward.BackgroundImage = My.Resources.Resources.ForwardDis
        Me.picMain_Map_Forward.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picMain_Map_Forward.FlatAppearance.BorderSize = 0
        Me.picMain_Map_Forward.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.picMain_Map_Forward.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.picMain_Map_Forward.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.picMain_Map_Forward.Location = New System.Drawing.Point(97, 3)
        Me.picMain_Map_Forward.Name = "picMain_Map_Forward"
        Me.picMain_Map_Forward.Size = New System.Drawing.Size(40, 33)
        Me.picMain_Map_Forward.TabIndex = 23
        Me.ttMain.SetToolTip(Me.picMain_Map_Forward, "Forward")
        Me.picMain_Map_Forward.UseVisualStyleBackColor = True
        '
        'tabMain_Trans
        '
        Me.tabMain_Trans.Controls.Add(Me.tbMain_Trans_All)
        Me.tabMain_Trans.Controls.Add(Me.tbMain_Trans_Door)
        Me.tabMain_Trans.Controls.Add(Me.tbMain_Trans_System)
        Me.tabMain_Trans.Controls.Add(Me.tbMain_Trans_Alert)
        Me.tabMain_Trans.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabMain_Trans.Location = New System.Drawing.Point(0, 0)
        Me.tabMain_Trans.Multiline = True
        Me.tabMain_Trans.Name = "tabMain_Trans"
        Me.tabMain_Trans.SelectedIndex = 0
        Me.tabMain_Trans.ShowToolTips = True
        Me.tabMain_Trans.Size = New System.Drawing.Size(1014, 221)
        Me.tabMain_Trans.TabIndex = 2
        '
        'tbMain_Trans_All
        '
        Me.tbMain_Trans_All.Controls.Add(Me.pnlTransAll)
        Me.tbMain_Trans_All.Location = New System.Drawing.Point(4, 22)
        Me.tbMain_Trans_All.Name = "tbMain_Trans_All"
        Me.tbMain_Trans_All.Size = New System.Drawing.Size(1006, 195)
        Me.tbMain_Trans_All.TabIndex = 0
        Me.tbMain_Trans_All.Text = "All"
        Me.tbMain_Trans_All.ToolTipText = "Display all transaction type"
        Me.tbMain_Trans_All.UseVisualStyleBackColor = True
        '
        'pnlTransAll
        '
        Me.pnlTransAll.AutoScroll = True
        Me.pnlTransAll.Controls.Add(Me.dgvMain_Trans_All)
        Me.pnlTransAll.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlTransAll.Location = New System.Drawing.Point(0, 0)
        Me.pnlTransAll.Name = "pnlTransAll"
        Me.pnlTransAll.Size = New System.Drawing.Size(1006, 195)
        Me.pnlTransAll.TabIndex = 1
        '
        'dgvMain_Trans_All
        '
        Me.dgvMain_Trans_All.AllowUserToAddRows = False
        Me.dgvMain_Trans_All.AllowUserToDeleteRows = False
        Me.dgvMain_Trans_All.AllowUserToOrderColumns = True
        Me.dgvMain_Trans_All.AllowUserToResizeColumns = False
        Me.dgvMain_Trans_All.AllowUserToResizeRows = False
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvMain_Trans_All.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvMain_Trans_All.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvMain_Trans_All.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colTransDate, Me.colTransTime, Me.colCard, Me.colStaffNo, Me.colStfNo, Me.colDept, Me.colFlrAcc, Me.colTrans, Me.colDevice, Me.colRemarks})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvMain_Trans_All.DefaultCellStyle = DataGridViewCellStyle3
        Me.dgvMain_Trans_All.Location = New System.Drawing.Point(0, 0)
        Me.dgvMain_Trans_All.MultiSelect = False
        Me.dgvMain_Trans_All.Name = "dgvMain_Trans_All"
        Me.dgvMain_Trans_All.ReadOnly = True
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvMain_Trans_All.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvMain_Trans_All.RowHeadersVisible = False
        Me.dgvMain_Trans_All.ScrollBars = System.Windows.Forms.ScrollBars.Horizontal
        Me.dgvMain_Trans_All.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvMain_Trans_All.Size = New System.Drawing.Size(990, 196)
        Me.dgvMain_Trans_All.TabIndex = 0
        '
        'colTransDate
        '
        Me.colTransDate.HeaderText = "Date"
        Me.colTransDate.MaxInputLength = 10
        Me.colTransDate.Name = "colTransDate"
        Me.colTransDate.ReadOnly = True
        Me.colTransDate.Width = 68
        '
        'colTransTime
        '
        Me.colTransTime.HeaderText = "Time"
        Me.colTransTime.MaxInputLength = 8
        Me.colTransTime.Name = "colTransTime"
        Me.colTransTime.ReadOnly = True
        Me.colTransTime.Width = 55
        '
        'colCard
        '
        Me.colCard.HeaderText = "Card_No"
        Me.colCard.MaxInputLength = 10
        Me.colCard.Name = "colCard"
        Me.colCard.ReadOnly = True
        Me.colCard.Width = 80
        '
        'colStaffNo
        '
        Me.colStaffNo.HeaderText = "Staff_No"
        Me.colStaffNo.MaxInputLength = 255
        Me.colStaffNo.Name = "colStaffNo"
        Me.colStaffNo.ReadOnly = True
        Me.colStaffNo.Width = 78
        '
        'colStfNo
        '
        Me.colStfNo.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colStfNo.FillWeight = 160.0!
        Me.colStfNo.HeaderText = "Staff Name"
        Me.colStfNo.MaxInputLength = 255
        Me.colStfNo.Name = "colStfNo"
        Me.colStfNo.ReadOnly = True
        '
        'colDept
        '
        Me.colDept.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colDept.HeaderText = "Department"
        Me.colDept.MaxInputLength = 255
        Me.colDept.Name = "colDept"
        Me.colDept.ReadOnly = True
        '
        'colFlrAcc
        '
        Me.colFlrAcc.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colFlrAcc.HeaderText = "Floor_Accessibility"
        Me.colFlrAcc.MaxInputLength = 255
        Me.colFlrAcc.Name = "colFlrAcc"
        Me.colFlrAcc.ReadOnly = True
        '
        'colTrans
        '
        Me.colTrans.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colTrans.FillWeight = 140.0!
        Me.colTrans.HeaderText = "Transaction"
        Me.colTrans.MaxInputLength = 255
        Me.colTrans.Name = "colTrans"
        Me.colTrans.ReadOnly = True
        '
        'colDevice
        '
        Me.colDevice.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colDevice.FillWeight = 70.0!
        Me.colDevice.HeaderText = "Device"
        Me.colDevice.MaxInputLength = 50
        Me.colDevice.Name = "colDevice"
        Me.colDevice.ReadOnly = True
        '
        'colRemarks
        '
        Me.colRemarks.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colRemarks.FillWeight = 90.0!
        Me.colRemarks.HeaderText = "Remarks"
        Me.colRemarks.MaxInputLength = 255
        Me.colRemarks.Name = "colRemarks"
        Me.colRemarks.ReadOnly = True
        '
        'tbMain_Trans_Door
        '
        Me.tbMain_Trans_Door.Controls.Add(Me.pnlTransDoor)
        Me.tbMain_Trans_Door.Location = New System.Drawing.Point(4, 22)
        Me.tbMain_Trans_Door.Name = "tbMain_Trans_Door"
        Me.tbMain_Trans_Door.Size = New System.Drawing.Size(1006, 195)
        Me.tbMain_Trans_Door.TabIndex = 1
        Me.tbMain_Trans_Door.Text = "Door"
        Me.tbMain_Trans_Door.ToolTipText = "Display all Door transaction only"
        Me.tbMain_Trans_Door.UseVisualStyleBackColor = True
        '
        'pnlTransDoor
        '
        Me.pnlTransDoor.AutoScroll = True
        Me.pnlTransDoor.Controls.Add(Me.dgvMain_Trans_Door)
        Me.pnlTransDoor.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlTransDoor.Location = New System.Drawing.Point(0, 0)
        Me.pnlTransDoor.Name = "pnlTransDoor"
        Me.pnlTransDoor.Size = New System.Drawing.Size(1006, 195)
        Me.pnlTransDoor.TabIndex = 2
        '
        'dgvMain_Trans_Door
        '
        Me.dgvMain_Trans_Door.AllowUserToAddRows = False
        Me.dgvMain_Trans_Door.AllowUserToDeleteRows = False
        Me.dgvMain_Trans_Door.AllowUserToResizeRows = False
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle17.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle17.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle17.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle17.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle17.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvMain_Trans_Door.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle17
        Me.dgvMain_Trans_Door.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvMain_Trans_Door.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3, Me.colstaffNo_Door, Me.DataGridViewTextBoxColumn4, Me.colDept_Door, Me.colFlrAcc_Door, Me.DataGridViewTextBoxColumn5, Me.DataGridViewTextBoxColumn6, Me.colRemarks_Door})
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle18.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle18.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle18.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle18.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle18.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvMain_Trans_Door.DefaultCellStyle = DataGridViewCellStyle18
        Me.dgvMain_Trans_Door.Location = New System.Drawing.Point(0, 0)
        Me.dgvMain_Trans_Door.Name = "dgvMain_Trans_Door"
        Me.dgvMain_Trans_Door.ReadOnly = True
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle19.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle19.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle19.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle19.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle19.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvMain_Trans_Door.RowHeadersDefaultCellStyle = DataGridViewCellStyle19
        Me.dgvMain_Trans_Door.RowHeadersVisible = False
        Me.dgvMain_Trans_Door.ScrollBars = System.Windows.Forms.ScrollBars.Horizontal
        Me.dgvMain_Trans_Door.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvMain_Trans_Door.Size = New System.Drawing.Size(990, 196)
        Me.dgvMain_Trans_Door.TabIndex = 1
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "Date"
        Me.DataGridViewTextBoxColumn1.MaxInputLength = 10
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Width = 68
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = "Time"
        Me.DataGridViewTextBoxColumn2.MaxInputLength = 5
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.Width = 55
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.HeaderText = "Card_No"
        Me.DataGridViewTextBoxColumn3.MaxInputLength = 10
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.Width = 53
        '
        'colstaffNo_Door
        '
        Me.colstaffNo_Door.HeaderText = "Staff_No"
        Me.colstaffNo_Door.MaxInputLength = 255
        Me.colstaffNo_Door.Name = "colstaffNo_Door"
        Me.colstaffNo_Door.ReadOnly = True
        Me.colstaffNo_Door.Width = 78
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn4.FillWeight = 160.0!
        Me.DataGridViewTextBoxColumn4.HeaderText = "Staff Name"
        Me.DataGridViewTextBoxColumn4.MaxInputLength = 255
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        '
        'colDept_Door
        '
        Me.colDept_Door.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colDept_Door.HeaderText = "Department"
        Me.colDept_Door.MaxInputLength = 255
        Me.colDept_Door.Name = "colDept_Door"
        Me.colDept_Door.ReadOnly = True
        '
        'colFlrAcc_Door
        '
        Me.colFlrAcc_Door.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colFlrAcc_Door.HeaderText = "Floor_Accessibility"
        Me.colFlrAcc_Door.MaxInputLength = 255
        Me.colFlrAcc_Door.Name = "colFlrAcc_Door"
        Me.colFlrAcc_Door.ReadOnly = True
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn5.FillWeight = 140.0!
        Me.DataGridViewTextBoxColumn5.HeaderText = "Transaction"
        Me.DataGridViewTextBoxColumn5.MaxInputLength = 255
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn6.FillWeight = 70.0!
        Me.DataGridViewTextBoxColumn6.HeaderText = "Device"
        Me.DataGridViewTextBoxColumn6.MaxInputLength = 50
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        '
        'colRemarks_Door
        '
        Me.colRemarks_Door.FillWeight = 90.0!
        Me.colRemarks_Door.HeaderText = "Remarks"
        Me.colRemarks_Door.MaxInputLength = 255
        Me.colRemarks_Door.Name = "colRemarks_Door"
        Me.colRemarks_Door.ReadOnly = True
        Me.colRemarks_Door.Width = 101
        '
        'tbMain_Trans_System
        '
        Me.tbMain_Trans_System.Controls.Add(Me.pnlTransSystem)
        Me.tbMain_Trans_System.Location = New System.Drawing.Point(4, 22)
        Me.tbMain_Trans_System.Name = "tbMain_Trans_System"
        Me.tbMain_Trans_System.Size = New System.Drawing.Size(1006, 195)
        Me.tbMain_Trans_System.TabIndex = 2
        Me.tbMain_Trans_System.Text = "System"
        Me.tbMain_Trans_System.ToolTipText = "Display System transaction only"
        Me.tbMain_Trans_System.UseVisualStyleBackColor = True
        '
        'pnlTransSystem
        '
        Me.pnlTransSystem.Controls.Add(Me.dgvMain_Trans_System)
        Me.pnlTransSystem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlTransSystem.Location = New System.Drawing.Point(0, 0)
        Me.pnlTransSystem.Name = "pnlTransSystem"
        Me.pnlTransSystem.Size = New System.Drawing.Size(1006, 195)
        Me.pnlTransSystem.TabIndex = 3
        '
        'dgvMain_Trans_System
        '
        Me.dgvMain_Trans_System.AllowUserToAddRows = False
        Me.dgvMain_Trans_System.AllowUserToDeleteRows = False
        Me.dgvMain_Trans_System.AllowUserToResizeRows = False
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle20.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle20.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle20.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle20.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle20.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvMain_Trans_System.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle20
        Me.dgvMain_Trans_System.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvMain_Trans_System.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn7, Me.DataGridViewTextBoxColumn8, Me.DataGridViewTextBoxColumn9, Me.colStaffNo_Sys, Me.DataGridViewTextBoxColumn10, Me.colDept_Sys, Me.colFlrAcc_Sys, Me.DataGridViewTextBoxColumn11, Me.DataGridViewTextBoxColumn12, Me.colRemarks_Sys})
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle21.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle21.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle21.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle21.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle21.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvMain_Trans_System.DefaultCellStyle = DataGridViewCellStyle21
        Me.dgvMain_Trans_System.Location = New System.Drawing.Point(0, 0)
        Me.dgvMain_Trans_System.Name = "dgvMain_Trans_System"
        Me.dgvMain_Trans_System.ReadOnly = True
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle22.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle22.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle22.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle22.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle22.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvMain_Trans_System.RowHeadersDefaultCellStyle = DataGridViewCellStyle22
        Me.dgvMain_Trans_System.RowHeadersVisible = False
        Me.dgvMain_Trans_System.ScrollBars = System.Windows.Forms.ScrollBars.Horizontal
        Me.dgvMain_Trans_System.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvMain_Trans_System.Size = New System.Drawing.Size(990, 196)
        Me.dgvMain_Trans_System.TabIndex = 2
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn7.HeaderText = "Date"
        Me.DataGridViewTextBoxColumn7.MaxInputLength = 10
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn8.FillWeight = 140.0!
        Me.DataGridViewTextBoxColumn8.HeaderText = "Time"
        Me.DataGridViewTextBoxColumn8.MaxInputLength = 5
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.ReadOnly = True
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn9.FillWeight = 70.0!
        Me.DataGridViewTextBoxColumn9.HeaderText = "Card_No"
        Me.DataGridViewTextBoxColumn9.MaxInputLength = 10
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.ReadOnly = True
        '
        'colStaffNo_Sys
        '
        Me.colStaffNo_Sys.HeaderText = "Staff_No"
        Me.colStaffNo_Sys.MaxInputLength = 255
        Me.colStaffNo_Sys.Name = "colStaffNo_Sys"
        Me.colStaffNo_Sys.ReadOnly = True
        Me.colStaffNo_Sys.Width = 78
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn10.FillWeight = 160.0!
        Me.DataGridViewTextBoxColumn10.HeaderText = "Staff Name"
        Me.DataGridViewTextBoxColumn10.MaxInputLength = 255
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.ReadOnly = True
        '
        'colDept_Sys
        '
        Me.colDept_Sys.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colDept_Sys.HeaderText = "Department"
        Me.colDept_Sys.MaxInputLength = 255
        Me.colDept_Sys.Name = "colDept_Sys"
        Me.colDept_Sys.ReadOnly = True
        '
        'colFlrAcc_Sys
        '
        Me.colFlrAcc_Sys.HeaderText = "Floor_Accessibility"
        Me.colFlrAcc_Sys.MaxInputLength = 255
        Me.colFlrAcc_Sys.Name = "colFlrAcc_Sys"
        Me.colFlrAcc_Sys.ReadOnly = True
        Me.colFlrAcc_Sys.Width = 113
        '
        'DataGridViewTextBoxColumn11
        '
        Me.DataGridViewTextBoxColumn11.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn11.FillWeight = 140.0!
        Me.DataGridViewTextBoxColumn11.HeaderText = "Transaction"
        Me.DataGridViewTextBoxColumn11.MaxInputLength = 255
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        Me.DataGridViewTextBoxColumn11.ReadOnly = True
        '
        'DataGridViewTextBoxColumn12
        '
        Me.DataGridViewTextBoxColumn12.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn12.FillWeight = 70.0!
        Me.DataGridViewTextBoxColumn12.HeaderText = "Device"
        Me.DataGridViewTextBoxColumn12.MaxInputLength = 50
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        Me.DataGridViewTextBoxColumn12.ReadOnly = True
        '
        'colRemarks_Sys
        '
        Me.colRemarks_Sys.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colRemarks_Sys.FillWeight = 90.0!
        Me.colRemarks_Sys.HeaderText = "Remarks"
        Me.colRemarks_Sys.MaxInputLength = 255
        Me.colRemarks_Sys.Name = "colRemarks_Sys"
        Me.colRemarks_Sys.ReadOnly = True
        '
        'tbMain_Trans_Alert
        '
        Me.tbMain_Trans_Alert.Controls.Add(Me.pnlTransAlert)
        Me.tbMain_Trans_Alert.Location = New System.Drawing.Point(4, 22)
        Me.tbMain_Trans_Alert.Name = "tbMain_Trans_Alert"
        Me.tbMain_Trans_Alert.Size = New System.Drawing.Size(1006, 195)
        Me.tbMain_Trans_Alert.TabIndex = 3
        Me.tbMain_Trans_Alert.Text = "Alert"
        Me.tbMain_Trans_Alert.ToolTipText = "Display Alert transaction only"
        Me.tbMain_Trans_Alert.UseVisualStyleBackColor = True
        '
        'pnlTransAlert
        '
        Me.pnlTransAlert.Controls.Add(Me.dgvMain_Trans_Alert)
        Me.pnlTransAlert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlTransAlert.Location = New System.Drawing.Point(0, 0)
        Me.pnlTransAlert.Name = "pnlTransAlert"
        Me.pnlTransAlert.Size = New System.Drawing.Size(1006, 195)
        Me.pnlTransAlert.TabIndex = 3
        '
        'dgvMain_Trans_Alert
        '
        Me.dgvMain_Trans_Alert.AllowUserToAddRows = False
        Me.dgvMain_Trans_Alert.AllowUserToDeleteRows = False
        Me.dgvMain_Trans_Alert.AllowUserToResizeRows = False
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle23.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle23.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle23.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle23.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle23.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvMain_Trans_Alert.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle23
        Me.dgvMain_Trans_Alert.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvMain_Trans_Alert.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn13, Me.DataGridViewTextBoxColumn14, Me.DataGridViewTextBoxColumn15, Me.colStaffNo_Alert, Me.DataGridViewTextBoxColumn16, Me.colDept_Alert, Me.colFlrAcc_Alert, Me.DataGridViewTextBoxColumn17, Me.DataGridViewTextBoxColumn18, Me.colRemarks_Alert})
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvMain_Trans_Alert.DefaultCellStyle = DataGridViewCellStyle1
        Me.dgvMain_Trans_Alert.Location = New System.Drawing.Point(0, 0)
        Me.dgvMain_Trans_Alert.Name = "dgvMain_Trans_Alert"
        Me.dgvMain_Trans_Alert.ReadOnly = True
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvMain_Trans_Alert.RowHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.dgvMain_Trans_Alert.RowHeadersVisible = False
        Me.dgvMain_Trans_Alert.ScrollBars = System.Windows.Forms.ScrollBars.Horizontal
        Me.dgvMain_Trans_Alert.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvMain_Trans_Alert.Size = New System.Drawing.Size(990, 196)
        Me.dgvMain_Trans_Alert.TabIndex = 2
        '
        'DataGridViewTextBoxColumn13
        '
        Me.DataGridViewTextBoxColumn13.HeaderText = "Date"
        Me.DataGridViewTextBoxColumn13.MaxInputLength = 10
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        Me.DataGridViewTextBoxColumn13.ReadOnly = True
        Me.DataGridViewTextBoxColumn13.Width = 68
        '
        'DataGridViewTextBoxColumn14
        '
        Me.DataGridViewTextBoxColumn14.HeaderText = "Time"
        Me.DataGridViewTextBoxColumn14.MaxInputLength = 5
        Me.DataGridViewTextBoxColumn14.Name = "DataGridViewTextBoxColumn14"
        Me.DataGridViewTextBoxColumn14.ReadOnly = True
        Me.DataGridViewTextBoxColumn14.Width = 55
        '
        'DataGridViewTextBoxColumn15
        '
        Me.DataGridViewTextBoxColumn15.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn15.FillWeight = 160.0!
        Me.DataGridViewTextBoxColumn15.HeaderText = "Card_No"
        Me.DataGridViewTextBoxColumn15.MaxInputLength = 10
        Me.DataGridViewTextBoxColumn15.Name = "DataGridViewTextBoxColumn15"
        Me.DataGridViewTextBoxColumn15.ReadOnly = True
        '
        'colStaffNo_Alert
        '
        Me.colStaffNo_Alert.HeaderText = "Staff_No"
        Me.colStaffNo_Alert.MaxInputLength = 255
        Me.colStaffNo_Alert.Name = "colStaffNo_Alert"
        Me.colStaffNo_Alert.ReadOnly = True
        Me.colStaffNo_Alert.Width = 78
        '
        'DataGridViewTextBoxColumn16
        '
        Me.DataGridViewTextBoxColumn16.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn16.FillWeight = 160.0!
        Me.DataGridViewTextBoxColumn16.HeaderText = "Staff Name"
        Me.DataGridViewTextBoxColumn16.MaxInputLength = 255
        Me.DataGridViewTextBoxColumn16.Name = "DataGridViewTextBoxColumn16"
        Me.DataGridViewTextBoxColumn16.ReadOnly = True
        '
        'colDept_Alert
        '
        Me.colDept_Alert.HeaderText = "Department"
        Me.colDept_Alert.MaxInputLength = 255
        Me.colDept_Alert.Name = "colDept_Alert"
        Me.colDept_Alert.ReadOnly = True
        '
        'colFlrAcc_Alert
        '
        Me.colFlrAcc_Alert.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colFlrAcc_Alert.HeaderText = "Floor_Accessibility"
        Me.colFlrAcc_Alert.MaxInputLength = 255
        Me.colFlrAcc_Alert.Name = "colFlrAcc_Alert"
        Me.colFlrAcc_Alert.ReadOnly = True
        '
        'DataGridViewTextBoxColumn17
        '
        Me.DataGridViewTextBoxColumn17.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn17.FillWeight = 140.0!
        Me.DataGridViewTextBoxColumn17.HeaderText = "Transaction"
        Me.DataGridViewTextBoxColumn17.MaxInputLength = 255
        Me.DataGridViewTextBoxColumn17.Name = "DataGridViewTextBoxColumn17"
        Me.DataGridViewTextBoxColumn17.ReadOnly = True
        '
        'DataGridViewTextBoxColumn18
        '
        Me.DataGridViewTextBoxColumn18.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn18.FillWeight = 70.0!
        Me.DataGridViewTextBoxColumn18.HeaderText = "Device"
        Me.DataGridViewTextBoxColumn18.MaxInputLength = 50
        Me.DataGridViewTextBoxColumn18.Name = "DataGridViewTextBoxColumn18"
        Me.DataGridViewTextBoxColumn18.ReadOnly = True
        '
        'colRemarks_Alert
        '
        Me.colRemarks_Alert.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colRemarks_Alert.FillWeight = 90.0!
        Me.colRemarks_Alert.HeaderText = "Remarks"
        Me.colRemarks_Alert.MaxInputLength = 255
        Me.colRemarks_Alert.Name = "colRemarks_Alert"
        Me.colRemarks_Alert.ReadOnly = True
        '
        'tsMain
        '
        Me.tsMain.Dock = System.Windows.Forms.DockStyle.None
        Me.tsMain.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsMain.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.tsMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tslblView, Me.tscboTrans, Me.ToolStripSeparator8, Me.tsbtnArea, Me.ToolStripSeparator10, Me.tsbtnCard, Me.tsbtnPersonnel, Me.tsbtnUpDownLoad, Me.tsbtnTempCard, Me.ToolStripSeparator9, Me.tsbtnDoorParam, Me.tsbtnDevSet, Me.ToolStripSeparator11, Me.tsbtnRpt, Me.tssFireEvacualtion, Me.tsbtnFireEva, Me.ToolStripSeparator19, Me.tsbtnLogout, Me.tsbtnShutdown})
        Me.tsMain.Location = New System.Drawing.Point(3, 0)
        Me.tsMain.Name = "tsMain"
        Me.tsMain.Size = New System.Drawing.Size(606, 31)
        Me.tsMain.TabIndex = 1
        '
        'tslblView
        '
        Me.tslblView.Name = "tslblView"
        Me.tslblView.Size = New System.Drawing.Size(97, 28)
        Me.tslblView.Text = "Transaction View"
        '
        'tscboTrans
        '
        Me.tscboTrans.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.tscboTrans.Items.AddRange(New Object() {"Map and Transaction", "Map Only", "Transaction Only"})
        Me.tscboTrans.Name = "tscboTrans"
        Me.tscboTrans.Size = New System.Drawing.Size(160, 31)
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 31)
        '
        'tsbtnArea
        '
        Me.tsbtnArea.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnArea.Image = CType(resources.GetObject("tsbtnArea.Image"), System.Drawing.Image)
        Me.tsbtnArea.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnArea.Name = "tsbtnArea"
        Me.tsbtnArea.Size = New System.Drawing.Size(28, 28)
        Me.tsbtnArea.Text = "ToolStripButton1"
        Me.tsbtnArea.ToolTipText = "Map"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(6, 31)
        '
        'tsbtnCard
        '
        Me.tsbtnCard.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnCard.Image = CType(resources.GetObject("tsbtnCard.Image"), System.Drawing.Image)
        Me.tsbtnCard.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnCard.Name = "tsbtnCard"
        Me.tsbtnCard.Size = New System.Drawing.Size(28, 28)
        Me.tsbtnCard.Text = "ToolStripButton2"
        Me.tsbtnCard.ToolTipText = "Cards"
        '
        'tsbtnPersonnel
        '
        Me.tsbtnPersonnel.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnPersonnel.Image = CType(resources.GetObject("tsbtnPersonnel.Image"), System.Drawing.Image)
        Me.tsbtnPersonnel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnPersonnel.Name = "tsbtnPersonnel"
        Me.tsbtnPersonnel.Size = New System.Drawing.Size(28, 28)
        Me.tsbtnPersonnel.Text = "ToolStripButton3"
        Me.tsbtnPersonnel.ToolTipText = "Personnel"
        '
        'tsbtnUpDownLoad
        '
        Me.tsbtnUpDownLoad.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnUpDownLoad.Image = CType(resources.GetObject("tsbtnUpDownLoad.Image"), System.Drawing.Image)
        Me.tsbtnUpDownLoad.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnUpDownLoad.Name = "tsbtnUpDownLoad"
        Me.tsbtnUpDownLoad.Size = New System.Drawing.Size(28, 28)
        Me.tsbtnUpDownLoad.Text = "ToolStripButton4"
        Me.tsbtnUpDownLoad.ToolTipText = "Upload or Remove Cards"
        '
        'tsbtnTempCard
        '
        Me.tsbtnTempCard.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnTempCard.Image = CType(resources.GetObject("tsbtnTempCard.Image"), System.Drawing.Image)
        Me.tsbtnTempCard.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnTempCard.Name = "tsbtnTempCard"
        Me.tsbtnTempCard.Size = New System.Drawing.Size(28, 28)
        Me.tsbtnTempCard.Text = "ToolStripButton1"
        Me.tsbtnTempCard.ToolTipText = "Temporary Cards Management"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(6, 31)
        '
        'tsbtnDoorParam
        '
        Me.tsbtnDoorParam.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnDoorParam.Image = CType(resources.GetObject("tsbtnDoorParam.Image"), System.Drawing.Image)
        Me.tsbtnDoorParam.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnDoorParam.Name = "tsbtnDoorParam"
        Me.tsbtnDoorParam.Size = New System.Drawing.Size(28, 28)
        Me.tsbtnDoorParam.Text = "ToolStripButton1"
        Me.tsbtnDoorParam.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.tsbtnDoorParam.ToolTipText = "Door Parameters"
        '
        'tsbtnDevSet
        '
        Me.tsbtnDevSet.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnDevSet.Image = CType(resources.GetObject("tsbtnDevSet.Image"), System.Drawing.Image)
        Me.tsbtnDevSet.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnDevSet.Name = "tsbtnDevSet"
        Me.tsbtnDevSet.Size = New System.Drawing.Size(28, 28)
        Me.tsbtnDevSet.Text = "ToolStripButton2"
        Me.tsbtnDevSet.ToolTipText = "Device Settings"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(6, 31)
        '
        'tsbtnRpt
        '
        Me.tsbtnRpt.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnRpt.Image = CType(resources.GetObject("tsbtnRpt.Image"), System.Drawing.Image)
        Me.tsbtnRpt.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnRpt.Name = "tsbtnRpt"
        Me.tsbtnRpt.Size = New System.Drawing.Size(28, 28)
        Me.tsbtnRpt.Text = "ToolStripButton1"
        Me.tsbtnRpt.ToolTipText = "Report Viewer"
        '
        'tssFireEvacualtion
        '
        Me.tssFireEvacualtion.Name = "tssFireEvacualtion"
        Me.tssFireEvacualtion.Size = New System.Drawing.Size(6, 31)
        '
        'tsbtnFireEva
        '
        Me.tsbtnFireEva.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnFireEva.Image = CType(resources.GetObject("tsbtnFireEva.Image"), System.Drawing.Image)
        Me.tsbtnFireEva.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnFireEva.Name = "tsbtnFireEva"
        Me.tsbtnFireEva.Size = New System.Drawing.Size(28, 28)
        Me.tsbtnFireEva.Text = "ToolStripButton2"
        Me.tsbtnFireEva.ToolTipText = "Fire Evacuation"
        '
        'ToolStripSeparator19
        '
        Me.ToolStripSeparator19.Name = "ToolStripSeparator19"
        Me.ToolStripSeparator19.Size = New System.Drawing.Size(6, 31)
        '
        'tsbtnLogout
        '
        Me.tsbtnLogout.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnLogout.Image = CType(resources.GetObject("tsbtnLogout.Image"), System.Drawing.Image)
        Me.tsbtnLogout.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnLogout.Name = "tsbtnLogout"
        Me.tsbtnLogout.Size = New System.Drawing.Size(28, 28)
        Me.tsbtnLogout.Text = "ToolStripButton1"
        Me.tsbtnLogout.ToolTipText = "Logout"
        '
        'tsbtnShutdown
        '
        Me.tsbtnShutdown.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnShutdown.Image = CType(resources.GetObject("tsbtnShutdown.Image"), System.Drawing.Image)
        Me.tsbtnShutdown.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnShutdown.Name = "tsbtnShutdown"
        Me.tsbtnShutdown.Size = New System.Drawing.Size(28, 28)
        Me.tsbtnShutdown.Text = "ToolStripButton2"
        Me.tsbtnShutdown.ToolTipText = "Shutdown"
        '
        'stMain
        '
        Me.stMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsslMain_NetworkStatus, Me.tsslMain_Key, Me.tsslMain_Alarm, Me.tsslMain_StatusMsg, Me.tsslMain_CountMsgInQ, Me.tsslMain_UnregCards})
        Me.stMain.Location = New System.Drawing.Point(0, 693)
        Me.stMain.Name = "stMain"
        Me.stMain.Size = New System.Drawing.Size(1014, 22)
        Me.stMain.SizingGrip = False
        Me.stMain.TabIndex = 2
        Me.stMain.Text = "StatusStrip1"
        '
        'tsslMain_NetworkStatus
        '
        Me.tsslMain_NetworkStatus.AutoToolTip = True
        Me.tsslMain_NetworkStatus.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsslMain_NetworkStatus.Image = CType(resources.GetObject("tsslMain_NetworkStatus.Image"), System.Drawing.Image)
        Me.tsslMain_NetworkStatus.Margin = New System.Windows.Forms.Padding(6, 3, 0, 2)
        Me.tsslMain_NetworkStatus.Name = "tsslMain_NetworkStatus"
        Me.tsslMain_NetworkStatus.Size = New System.Drawing.Size(16, 17)
        '
        'tsslMain_Key
        '
        Me.tsslMain_Key.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsslMain_Key.Image = My.Resources.Resources.Key
        Me.tsslMain_Key.Name = "tsslMain_Key"
        Me.tsslMain_Key.Size = New System.Drawing.Size(16, 17)
        '
        'tsslMain_Alarm
        '
        Me.tsslMain_Alarm.Name = "tsslMain_Alarm"
        Me.tsslMain_Alarm.Size = New System.Drawing.Size(39, 17)
        Me.tsslMain_Alarm.Text = "Alarm"
        '
        'tsslMain_StatusMsg
        '
        Me.tsslMain_StatusMsg.Margin = New System.Windows.Forms.Padding(100, 3, 0, 2)
        Me.tsslMain_StatusMsg.Name = "tsslMain_StatusMsg"
        Me.tsslMain_StatusMsg.Size = New System.Drawing.Size(65, 17)
        Me.tsslMain_StatusMsg.Text = "Status Msg"
        Me.tsslMain_StatusMsg.Visible = False
        '
        'tsslMain_CountMsgInQ
        '
        Me.tsslMain_CountMsgInQ.Name = "tsslMain_CountMsgInQ"
        Me.tsslMain_CountMsgInQ.Size = New System.Drawing.Size(201, 17)
        Me.tsslMain_CountMsgInQ.Text = "Count the rest command in queue: 0"
        '
        'tsslMain_UnregCards
        '
        Me.tsslMain_UnregCards.Image = My.Resources.Resources.Card
        Me.tsslMain_UnregCards.Name = "tsslMain_UnregCards"
        Me.tsslMain_UnregCards.Size = New System.Drawing.Size(16, 17)
        Me.tsslMain_UnregCards.Visible = False
        '
        'ttMain
        '
        Me.ttMain.AutoPopDelay = 5000
        Me.ttMain.InitialDelay = 500
        Me.ttMain.IsBalloon = True
        Me.ttMain.ReshowDelay = 100
        Me.ttMain.ShowAlways = True
        '
        'cmsMain_ConfigDev
        '
        Me.cmsMain_ConfigDev.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiMain_EditRdr, Me.tsmiMain_DelRdr})
        Me.cmsMain_ConfigDev.Name = "cmsMain_ConfigDev"
        Me.cmsMain_ConfigDev.ShowImageMargin = False
        Me.cmsMain_ConfigDev.Size = New System.Drawing.Size(122, 48)
        '
        'tsmiMain_EditRdr
        '
        Me.tsmiMain_EditRdr.Name = "tsmiMain_EditRdr"
        Me.tsmiMain_EditRdr.Size = New System.Drawing.Size(121, 22)
        Me.tsmiMain_EditRdr.Text = "Edit Reader"
        '
        'tsmiMain_DelRdr
        '
        Me.tsmiMain_DelRdr.Name = "tsmiMain_DelRdr"
        Me.tsmiMain_DelRdr.Size = New System.Drawing.Size(121, 22)
        Me.tsmiMain_DelRdr.Text = "Delete Reader"
        '
        'cmsMain_Trans
        '
        Me.cmsMain_Trans.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiMain_PLRelease, Me.tsmiMain_DisableOrEnable, Me.tsmiMain_SendDT, Me.ToolStripSeparator18, Me.tsmiMain_DevParameter, Me.ToolStripSeparator17, Me.tsmiMain_Properties})
        Me.cmsMain_Trans.Name = "cmsMain_AddDevice"
        Me.cmsMain_Trans.ShowImageMargin = False
        Me.cmsMain_Trans.Size = New System.Drawing.Size(178, 126)
        '
        'tsmiMain_PLRelease
        '
        Me.tsmiMain_PLRelease.Name = "tsmiMain_PLRelease"
        Me.tsmiMain_PLRelease.Size = New System.Drawing.Size(177, 22)
        Me.tsmiMain_PLRelease.Text = "Pulse Lock Release"
        '
        'tsmiMain_DisableOrEnable
        '
        Me.tsmiMain_DisableOrEnable.Name = "tsmiMain_DisableOrEnable"
        Me.tsmiMain_DisableOrEnable.Size = New System.Drawing.Size(177, 22)
        Me.tsmiMain_DisableOrEnable.Text = "Disable Device"
        '
        'tsmiMain_SendDT
        '
        Me.tsmiMain_SendDT.Name = "tsmiMain_SendDT"
        Me.tsmiMain_SendDT.Size = New System.Drawing.Size(177, 22)
        Me.tsmiMain_SendDT.Text = "Send Current Date/Time"
        '
        'ToolStripSeparator18
        '
        Me.ToolStripSeparator18.Name = "ToolStripSeparator18"
        Me.ToolStripSeparator18.Size = New System.Drawing.Size(174, 6)
        '
        'tsmiMain_DevParameter
        '
        Me.tsmiMain_DevParameter.Name = "tsmiMain_DevParameter"
        Me.tsmiMain_DevParameter.Size = New System.Drawing.Size(177, 22)
        Me.tsmiMain_DevParameter.Text = "Device Parameter"
        '
        'ToolStripSeparator17
        '
        Me.ToolStripSeparator17.Name = "ToolStripSeparator17"
        Me.ToolStripSeparator17.Size = New System.Drawing.Size(174, 6)
        '
        'tsmiMain_Properties
        '
        Me.tsmiMain_Properties.Name = "tsmiMain_Properties"
        Me.tsmiMain_Properties.Size = New System.Drawing.Size(177, 22)
        Me.tsmiMain_Properties.Text = "Properties"
        Me.tsmiMain_Properties.ToolTipText = "Show the properties of a door"
        '
        'imglstMain_Door
        '
        Me.imglstMain_Door.ImageStream = CType(resources.GetObject("imglstMain_Door.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imglstMain_Door.TransparentColor = System.Drawing.Color.Transparent
        Me.imglstMain_Door.Images.SetKeyName(0, "DoorEnable.png")
        Me.imglstMain_Door.Images.SetKeyName(1, "DoorOpen.png")
        Me.imglstMain_Door.Images.SetKeyName(2, "DoorAlarm.png")
        Me.imglstMain_Door.Images.SetKeyName(3, "DoorDisable.png")
        Me.imglstMain_Door.Images.SetKeyName(4, "DoorDown.png")
        Me.imglstMain_Door.Images.SetKeyName(5, "Door_Left_Open.png")
        Me.imglstMain_Door.Images.SetKeyName(6, "")
        Me.imglstMain_Door.Images.SetKeyName(7, "FlrPlan.png")
        '
        'cmsMain_AddDevice
        '
        Me.cmsMain_AddDevice.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiMain_AddDoor})
        Me.cmsMain_AddDevice.Name = "cmsMain_AddDevice"
        Me.cmsMain_AddDevice.ShowImageMargin = False
        Me.cmsMain_AddDevice.Size = New System.Drawing.Size(101, 26)
        '
        'tsmiMain_AddDoor
        '
        Me.tsmiMain_AddDoor.Name = "tsmiMain_AddDoor"
        Me.tsmiMain_AddDoor.Size = New System.Drawing.Size(100, 22)
        Me.tsmiMain_AddDoor.Text = "Add Door"
        '
        'ofdMain_Map
        '
        Me.ofdMain_Map.Filter = "JPEG|*.jpg|Bitmap|*.bmp"
        Me.ofdMain_Map.Title = "Load Floor Plan Map"
        '
        'cmsMain_TransColor
        '
        Me.cmsMain_TransColor.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiMain_TransColor})
        Me.cmsMain_TransColor.Name = "cmsTransColor"
        Me.cmsMain_TransColor.Size = New System.Drawing.Size(213, 26)
        '
        'tsmiMain_TransColor
        '
        Me.tsmiMain_TransColor.Name = "tsmiMain_TransColor"
        Me.tsmiMain_TransColor.Size = New System.Drawing.Size(212, 22)
        Me.tsmiMain_TransColor.Text = "Change Transaction Color"
        '
        'ImgLstMain_Network
        '
        Me.ImgLstMain_Network.ImageStream = CType(resources.GetObject("ImgLstMain_Network.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgLstMain_Network.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgLstMain_Network.Images.SetKeyName(0, "netshell_dll_Ico113_ico_Ico1.ico")
        Me.ImgLstMain_Network.Images.SetKeyName(1, "netshell_dll_Ico131_ico_Ico1.ico")
        Me.ImgLstMain_Network.Images.SetKeyName(2, "Key.png")
        Me.ImgLstMain_Network.Images.SetKeyName(3, "Key_Disable.png")
        '
        'tmrMain_Reconnect
        '
        Me.tmrMain_Reconnect.Enabled = True
        Me.tmrMain_Reconnect.Interval = 1000
        '
        'tmrRKey
        '
        Me.tmrRKey.Interval = 10000
        '
        'cmsMain_Trans2
        '
        Me.cmsMain_Trans2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiMain2_PLRelease, Me.tsmiMain2_PLRelease2, Me.tsmiMain2_DisableOrEnable, Me.tsmiMain_CPSendDT, Me.ToolStripSeparator1, Me.tsmiMain_CPDevParameter, Me.ToolStripSeparator3, Me.tsmiMain_CPProperties})
        Me.cmsMain_Trans2.Name = "cmsMain_AddDevice"
        Me.cmsMain_Trans2.Size = New System.Drawing.Size(203, 148)
        '
        'tsmiMain2_PLRelease
        '
        Me.tsmiMain2_PLRelease.Name = "tsmiMain2_PLRelease"
        Me.tsmiMain2_PLRelease.Size = New System.Drawing.Size(202, 22)
        Me.tsmiMain2_PLRelease.Text = "Pulse Lock Release"
        '
        'tsmiMain2_PLRelease2
        '
        Me.tsmiMain2_PLRelease2.Name = "tsmiMain2_PLRelease2"
        Me.tsmiMain2_PLRelease2.Size = New System.Drawing.Size(202, 22)
        Me.tsmiMain2_PLRelease2.Text = "Pulse Lock Release 2"
        '
        'tsmiMain2_DisableOrEnable
        '
        Me.tsmiMain2_DisableOrEnable.Name = "tsmiMain2_DisableOrEnable"
        Me.tsmiMain2_DisableOrEnable.Size = New System.Drawing.Size(202, 22)
        Me.tsmiMain2_DisableOrEnable.Text = "Disable Device"
        '
        'tsmiMain_CPSendDT
        '
        Me.tsmiMain_CPSendDT.Name = "tsmiMain_CPSendDT"
        Me.tsmiMain_CPSendDT.Size = New System.Drawing.Size(202, 22)
        Me.tsmiMain_CPSendDT.Text = "Send Current Date/Time"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(199, 6)
        '
        'tsmiMain_CPDevParameter
        '
        Me.tsmiMain_CPDevParameter.Name = "tsmiMain_CPDevParameter"
        Me.tsmiMain_CPDevParameter.Size = New System.Drawing.Size(202, 22)
        Me.tsmiMain_CPDevParameter.Text = "Device Parameter"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(199, 6)
        '
        'tsmiMain_CPProperties
        '
        Me.tsmiMain_CPProperties.Name = "tsmiMain_CPProperties"
        Me.tsmiMain_CPProperties.Size = New System.Drawing.Size(202, 22)
        Me.tsmiMain_CPProperties.Text = "Properties"
        '
        'cmsNoMod
        '
        Me.cmsNoMod.Name = "cmsNoMod"
        Me.cmsNoMod.ShowImageMargin = False
        Me.cmsNoMod.Size = New System.Drawing.Size(36, 4)
        '
        'cmsMain_Trans3
        '
        Me.cmsMain_Trans3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiMain3_DisableOrEnable, Me.tsmiMain_LiftSendDT, Me.ToolStripSeparator13, Me.tsmiMain_LiftDevParameter, Me.ToolStripSeparator16, Me.tsmiMain_LiftProperties})
        Me.cmsMain_Trans3.Name = "cmsMain_AddDevice"
        Me.cmsMain_Trans3.Size = New System.Drawing.Size(203, 104)
        '
        'tsmiMain3_DisableOrEnable
        '
        Me.tsmiMain3_DisableOrEnable.Name = "tsmiMain3_DisableOrEnable"
        Me.tsmiMain3_DisableOrEnable.Size = New System.Drawing.Size(202, 22)
        Me.tsmiMain3_DisableOrEnable.Text = "Disable Device"
        '
        'tsmiMain_LiftSendDT
        '
        Me.tsmiMain_LiftSendDT.Name = "tsmiMain_LiftSendDT"
        Me.tsmiMain_LiftSendDT.Size = New System.Drawing.Size(202, 22)
        Me.tsmiMain_LiftSendDT.Text = "Send Current Date/Time"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(199, 6)
        '
        'tsmiMain_LiftDevParameter
        '
        Me.tsmiMain_LiftDevParameter.Name = "tsmiMain_LiftDevParameter"
        Me.tsmiMain_LiftDevParameter.Size = New System.Drawing.Size(202, 22)
        Me.tsmiMain_LiftDevParameter.Text = "Device Parameter"
        '
        'ToolStripSeparator16
        '
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        Me.ToolStripSeparator16.Size = New System.Drawing.Size(199, 6)
        '
        'tsmiMain_LiftProperties
        '
        Me.tsmiMain_LiftProperties.Name = "tsmiMain_LiftProperties"
        Me.tsmiMain_LiftProperties.Size = New System.Drawing.Size(202, 22)
        Me.tsmiMain_LiftProperties.Text = "Properties"
        '
        'cmsMain_Trans4
        '
        Me.cmsMain_Trans4.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiMain4_DelRdr})
        Me.cmsMain_Trans4.Name = "cmsMain_Trans4"
        Me.cmsMain_Trans4.ShowImageMargin = False
        Me.cmsMain_Trans4.Size = New System.Drawing.Size(122, 26)
        '
        'tsmiMain4_DelRdr
        '
        Me.tsmiMain4_DelRdr.Name = "tsmiMain4_DelRdr"
        Me.tsmiMain4_DelRdr.Size = New System.Drawing.Size(121, 22)
        Me.tsmiMain4_DelRdr.Text = "Delete Reader"
        '
        'tmrShowHere
        '
        Me.tmrShowHere.Interval = 5000
        '
        'tmrAlarmAlert
        '
        Me.tmrAlarmAlert.Interval = 1000
        '
        'cmsFlrPlanDoor
        '
        Me.cmsFlrPlanDoor.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmShowDoorLocation, Me.tsmProperties})
        Me.cmsFlrPlanDoor.Name = "cmsMain_AddDevice"
        Me.cmsFlrPlanDoor.ShowImageMargin = False
        Me.cmsFlrPlanDoor.Size = New System.Drawing.Size(128, 48)
        '
        'tsmShowDoorLocation
        '
        Me.tsmShowDoorLocation.Name = "tsmShowDoorLocation"
        Me.tsmShowDoorLocation.Size = New System.Drawing.Size(127, 22)
        Me.tsmShowDoorLocation.Text = "Show Location"
        '
        'tsmProperties
        '
        Me.tsmProperties.Name = "tsmProperties"
        Me.tsmProperties.Size = New System.Drawing.Size(127, 22)
        Me.tsmProperties.Text = "Properties"
        '
        'FlrPlanImage
        '
        Me.FlrPlanImage.ImageStream = CType(resources.GetObject("FlrPlanImage.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.FlrPlanImage.TransparentColor = System.Drawing.Color.Transparent
        Me.FlrPlanImage.Images.SetKeyName(0, "FlrPlan.png")
        Me.FlrPlanImage.Images.SetKeyName(1, "")
        '
        'tmrGetPBInfo
        '
        Me.tmrGetPBInfo.Interval = 300000
        '
        'tmrMsgBox
        '
        Me.tmrMsgBox.Interval = 5000
        '
        'UserLoginTimer
        '
        Me.UserLoginTimer.Interval = 50000
        '
        'ttpUnregCard
        '
        Me.ttpUnregCard.IsBalloon = True
        Me.ttpUnregCard.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.ttpUnregCard.ToolTipTitle = "Unregistered Cards Found"
        '
        'tmrUnregCards
        '
        Me.tmrUnregCards.Interval = 1500
        '
        'DataGridViewTextBoxColumn19
        '
        Me.DataGridViewTextBoxColumn19.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn19.FillWeight = 70.0!
        Me.DataGridViewTextBoxColumn19.HeaderText = "Device"
        Me.DataGridViewTextBoxColumn19.MaxInputLength = 50
        Me.DataGridViewTextBoxColumn19.Name = "DataGridViewTextBoxColumn19"
        Me.DataGridViewTextBoxColumn19.ReadOnly = True
        '
        'DataGridViewTextBoxColumn20
        '
        Me.DataGridViewTextBoxColumn20.FillWeight = 90.0!
        Me.DataGridViewTextBoxColumn20.HeaderText = "Remarks"
        Me.DataGridViewTextBoxColumn20.MaxInputLength = 255
        Me.DataGridViewTextBoxColumn20.Name = "DataGridViewTextBoxColumn20"
        Me.DataGridViewTextBoxColumn20.ReadOnly = True
        Me.DataGridViewTextBoxColumn20.Width = 101
        '
        'DataGridViewTextBoxColumn21
        '
        Me.DataGridViewTextBoxColumn21.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn21.HeaderText = "Date"
        Me.DataGridViewTextBoxColumn21.MaxInputLength = 10
        Me.DataGridViewTextBoxColumn21.Name = "DataGridViewTextBoxColumn21"
        Me.DataGridViewTextBoxColumn21.ReadOnly = True
        '
        'DataGridViewTextBoxColumn22
        '
        Me.DataGridViewTextBoxColumn22.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn22.FillWeight = 140.0!
        Me.DataGridViewTextBoxColumn22.HeaderText = "Time"
        Me.DataGridViewTextBoxColumn22.MaxInputLength = 5
        Me.DataGridViewTextBoxColumn22.Name = "DataGridViewTextBoxColumn22"
        Me.DataGridViewTextBoxColumn22.ReadOnly = True
        '
        'DataGridViewTextBoxColumn23
        '
        Me.DataGridViewTextBoxColumn23.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn23.FillWeight = 70.0!
        Me.DataGridViewTextBoxColumn23.HeaderText = "Card_No"
        Me.DataGridViewTextBoxColumn23.MaxInputLength = 10
        Me.DataGridViewTextBoxColumn23.Name = "DataGridViewTextBoxColumn23"
        Me.DataGridViewTextBoxColumn23.ReadOnly = True
        '
        'DataGridViewTextBoxColumn24
        '
        Me.DataGridViewTextBoxColumn24.HeaderText = "Staff_No"
        Me.DataGridViewTextBoxColumn24.MaxInputLength = 255
        Me.DataGridViewTextBoxColumn24.Name = "DataGridViewTextBoxColumn24"
        Me.DataGridViewTextBoxColumn24.ReadOnly = True
        Me.DataGridViewTextBoxColumn24.Width = 78
        '
        'DataGridViewTextBoxColumn25
        '
        Me.DataGridViewTextBoxColumn25.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn25.FillWeight = 160.0!
        Me.DataGridViewTextBoxColumn25.HeaderText = "Staff Name"
        Me.DataGridViewTextBoxColumn25.MaxInputLength = 255
        Me.DataGridViewTextBoxColumn25.Name = "DataGridViewTextBoxColumn25"
        Me.DataGridViewTextBoxColumn25.ReadOnly = True
        '
        'DataGridViewTextBoxColumn26
        '
        Me.DataGridViewTextBoxColumn26.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn26.HeaderText = "Department"
        Me.DataGridViewTextBoxColumn26.MaxInputLength = 255
        Me.DataGridViewTextBoxColumn26.Name = "DataGridViewTextBoxColumn26"
        Me.DataGridViewTextBoxColumn26.ReadOnly = True
        '
        'DataGridViewTextBoxColumn27
        '
        Me.DataGridViewTextBoxColumn27.HeaderText = "Floor_Accessibility"
        Me.DataGridViewTextBoxColumn27.MaxInputLength = 255
        Me.DataGridViewTextBoxColumn27.Name = "DataGridViewTextBoxColumn27"
        Me.DataGridViewTextBoxColumn27.ReadOnly = True
        Me.DataGridViewTextBoxColumn27.Width = 113
        '
        'DataGridViewTextBoxColumn28
        '
        Me.DataGridViewTextBoxColumn28.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn28.FillWeight = 140.0!
        Me.DataGridViewTextBoxColumn28.HeaderText = "Transaction"
        Me.DataGridViewTextBoxColumn28.MaxInputLength = 255
        Me.DataGridViewTextBoxColumn28.Name = "DataGridViewTextBoxColumn28"
        Me.DataGridViewTextBoxColumn28.ReadOnly = True
        '
        'DataGridViewTextBoxColumn29
        '
        Me.DataGridViewTextBoxColumn29.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn29.FillWeight = 70.0!
        Me.DataGridViewTextBoxColumn29.HeaderText = "Device"
        Me.DataGridViewTextBoxColumn29.MaxInputLength = 50
        Me.DataGridViewTextBoxColumn29.Name = "DataGridViewTextBoxColumn29"
        Me.DataGridViewTextBoxColumn29.ReadOnly = True
        '
        'DataGridViewTextBoxColumn30
        '
        Me.DataGridViewTextBoxColumn30.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn30.FillWeight = 90.0!
        Me.DataGridViewTextBoxColumn30.HeaderText = "Remarks"
        Me.DataGridViewTextBoxColumn30.MaxInputLength = 255
        Me.DataGridViewTextBoxColumn30.Name = "DataGridViewTextBoxColumn30"
        Me.DataGridViewTextBoxColumn30.ReadOnly = True
        '
        'DataGridViewTextBoxColumn31
        '
        Me.DataGridViewTextBoxColumn31.HeaderText = "Date"
        Me.DataGridViewTextBoxColumn31.MaxInputLength = 10
        Me.DataGridViewTextBoxColumn31.Name = "DataGridViewTextBoxColumn31"
        Me.DataGridViewTextBoxColumn31.ReadOnly = True
        Me.DataGridViewTextBoxColumn31.Width = 68
        '
        'DataGridViewTextBoxColumn32
        '
        Me.DataGridViewTextBoxColumn32.HeaderText = "Time"
        Me.DataGridViewTextBoxColumn32.MaxInputLength = 5
        Me.DataGridViewTextBoxColumn32.Name = "DataGridViewTextBoxColumn32"
        Me.DataGridViewTextBoxColumn32.ReadOnly = True
        Me.DataGridViewTextBoxColumn32.Width = 55
        '
        'DataGridViewTextBoxColumn33
        '
        Me.DataGridViewTextBoxColumn33.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn33.FillWeight = 160.0!
        Me.DataGridViewTextBoxColumn33.HeaderText = "Card_No"
        Me.DataGridViewTextBoxColumn33.MaxInputLength = 10
        Me.DataGridViewTextBoxColumn33.Name = "DataGridViewTextBoxColumn33"
        Me.DataGridViewTextBoxColumn33.ReadOnly = True
        '
        'DataGridViewTextBoxColumn34
        '
        Me.DataGridViewTextBoxColumn34.HeaderText = "Staff_No"
        Me.DataGridViewTextBoxColumn34.MaxInputLength = 255
        Me.DataGridViewTextBoxColumn34.Name = "DataGridViewTextBoxColumn34"
        Me.DataGridViewTextBoxColumn34.ReadOnly = True
        Me.DataGridViewTextBoxColumn34.Width = 78
        '
        'DataGridViewTextBoxColumn35
        '
        Me.DataGridViewTextBoxColumn35.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn35.FillWeight = 160.0!
        Me.DataGridViewTextBoxColumn35.HeaderText = "Staff Name"
        Me.DataGridViewTextBoxColumn35.MaxInputLength = 255
        Me.DataGridViewTextBoxColumn35.Name = "DataGridViewTextBoxColumn35"
        Me.DataGridViewTextBoxColumn35.ReadOnly = True
        '
        'DataGridViewTextBoxColumn36
        '
        Me.DataGridViewTextBoxColumn36.HeaderText = "Department"
        Me.DataGridViewTextBoxColumn36.MaxInputLength = 255
        Me.DataGridViewTextBoxColumn36.Name = "DataGridViewTextBoxColumn36"
        Me.DataGridViewTextBoxColumn36.ReadOnly = True
        '
        'DataGridViewTextBoxColumn37
        '
        Me.DataGridViewTextBoxColumn37.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn37.HeaderText = "Floor_Accessibility"
        Me.DataGridViewTextBoxColumn37.MaxInputLength = 255
        Me.DataGridViewTextBoxColumn37.Name = "DataGridViewTextBoxColumn37"
        Me.DataGridViewTextBoxColumn37.ReadOnly = True
        '
        'DataGridViewTextBoxColumn38
        '
        Me.DataGridViewTextBoxColumn38.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn38.FillWeight = 140.0!
        Me.DataGridViewTextBoxColumn38.HeaderText = "Transaction"
        Me.DataGridViewTextBoxColumn38.MaxInputLength = 255
        Me.DataGridViewTextBoxColumn38.Name = "DataGridViewTextBoxColumn38"
        Me.DataGridViewTextBoxColumn38.ReadOnly = True
        '
        'DataGridViewTextBoxColumn39
        '
        Me.DataGridViewTextBoxColumn39.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn39.FillWeight = 70.0!
        Me.DataGridViewTextBoxColumn39.HeaderText = "Device"
        Me.DataGridViewTextBoxColumn39.MaxInputLength = 50
        Me.DataGridViewTextBoxColumn39.Name = "DataGridViewTextBoxColumn39"
        Me.DataGridViewTextBoxColumn39.ReadOnly = True
        '
        'DataGridViewTextBoxColumn40
        '
        Me.DataGridViewTextBoxColumn40.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn40.FillWeight = 90.0!
        Me.DataGridViewTextBoxColumn40.HeaderText = "Remarks"
        Me.DataGridViewTextBoxColumn40.MaxInputLength = 255
        Me.DataGridViewTextBoxColumn40.Name = "DataGridViewTextBoxColumn40"
        Me.DataGridViewTextBoxColumn40.ReadOnly = True
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1014, 715)
        Me.Controls.Add(Me.ToolStripContainer1)
        Me.Controls.Add(Me.msMain)
        Me.Controls.Add(Me.stMain)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.msMain
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "MAIS Client"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.msMain.ResumeLayout(False)
        Me.msMain.PerformLayout()
        Me.ToolStripContainer1.ContentPanel.ResumeLayout(False)
        Me.ToolStripContainer1.TopToolStripPanel.ResumeLayout(False)
        Me.ToolStripContainer1.TopToolStripPanel.PerformLayout()
        Me.ToolStripContainer1.ResumeLayout(False)
        Me.ToolStripContainer1.PerformLayout()
        Me.scMain_TransList.Panel1.ResumeLayout(False)
        Me.scMain_TransList.Panel2.ResumeLayout(False)
        CType(Me.scMain_TransList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.scMain_TransList.ResumeLayout(False)
        Me.scMain_TransMap.Panel1.ResumeLayout(False)
        Me.scMain_TransMap.Panel2.ResumeLayout(False)
        CType(Me.scMain_TransMap, System.ComponentModel.ISupportInitialize).EndInit()
        Me.scMain_TransMap.ResumeLayout(False)
        Me.scMain_TV.Panel1.ResumeLayout(False)
        Me.scMain_TV.Panel2.ResumeLayout(False)
        Me.scMain_TV.Panel2.PerformLayout()
        CType(Me.scMain_TV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.scMain_TV.ResumeLayout(False)
        Me.pnlMain_PicBox.ResumeLayout(False)
        CType(Me.picboxMain_Here, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picboxMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.tsbtnHistory.ResumeLayout(False)
        Me.tsbtnHistory.PerformLayout()
        CType(Me.wsckClient, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabMain_Trans.ResumeLayout(False)
        Me.tbMain_Trans_All.ResumeLayout(False)
        Me.pnlTransAll.ResumeLayout(False)
        CType(Me.dgvMain_Trans_All, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbMain_Trans_Door.ResumeLayout(False)
        Me.pnlTransDoor.ResumeLayout(False)
        CType(Me.dgvMain_Trans_Door, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbMain_Trans_System.ResumeLayout(False)
        Me.pnlTransSystem.ResumeLayout(False)
        CType(Me.dgvMain_Trans_System, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbMain_Trans_Alert.ResumeLayout(False)
        Me.pnlTransAlert.ResumeLayout(False)
        CType(Me.dgvMain_Trans_Alert, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tsMain.ResumeLayout(False)
        Me.tsMain.PerformLayout()
        Me.stMain.ResumeLayout(False)
        Me.stMain.PerformLayout()
        Me.cmsMain_ConfigDev.ResumeLayout(False)
        Me.cmsMain_Trans.ResumeLayout(False)
        Me.cmsMain_AddDevice.ResumeLayout(False)
        Me.cmsMain_TransColor.ResumeLayout(False)
        Me.cmsMain_Trans2.ResumeLayout(False)
        Me.cmsMain_Trans3.ResumeLayout(False)
        Me.cmsMain_Trans4.ResumeLayout(False)
        Me.cmsFlrPlanDoor.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
