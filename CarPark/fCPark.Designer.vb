Partial Class fCPark
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(fCPark))
        Me.tabCPark = New System.Windows.Forms.TabControl
        Me.tpgCP_Card = New System.Windows.Forms.TabPage
        Me.tsCarPark = New System.Windows.Forms.ToolStrip
        Me.tsddbCarPark = New System.Windows.Forms.ToolStripDropDownButton
        Me.tsmiCP_AddCard = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiCP_EditCard = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiCP_DelCard = New System.Windows.Forms.ToolStripMenuItem
        Me.tsddbCP_Advance = New System.Windows.Forms.ToolStripDropDownButton
        Me.tsmiCP_ExtExpDate = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiCP_SearchCard = New System.Windows.Forms.ToolStripMenuItem
        Me.tsbtnCP_Upload = New System.Windows.Forms.ToolStripButton
        Me.tsbtnCP_Close = New System.Windows.Forms.ToolStripButton
        Me.tsbtnCP_Canc = New System.Windows.Forms.ToolStripButton
        Me.tsbtnCP_BatchDel = New System.Windows.Forms.ToolStripButton
        Me.tsbtnCP_BatchEdit = New System.Windows.Forms.ToolStripButton
        Me.tsbtnCP_Save = New System.Windows.Forms.ToolStripButton
        Me.PnlSearch_CarPark = New System.Windows.Forms.Panel
        Me.ScSearch_CarPark = New System.Windows.Forms.SplitContainer
        Me.GrpboxSearch_CarPark = New System.Windows.Forms.GroupBox
        Me.rbtnCardNo_CP1 = New System.Windows.Forms.RadioButton
        Me.rbtnName_CP = New System.Windows.Forms.RadioButton
        Me.ChkLast_CP = New System.Windows.Forms.CheckBox
        Me.ChkMiddle_CP = New System.Windows.Forms.CheckBox
        Me.ChkFirst_CP = New System.Windows.Forms.CheckBox
        Me.LlblDesc_CarPark = New System.Windows.Forms.LinkLabel
        Me.BtnCanc_CarPark = New System.Windows.Forms.Button
        Me.BtnSearch_CarPark = New System.Windows.Forms.Button
        Me.lblSearch = New System.Windows.Forms.Label
        Me.Rbtn_CarPlate = New System.Windows.Forms.RadioButton
        Me.Rbtn_ParkingLot = New System.Windows.Forms.RadioButton
        Me.txtSearch = New System.Windows.Forms.TextBox
        Me.GrpDesc_CarPark = New System.Windows.Forms.GroupBox
        Me.lblDesc_CarPark = New System.Windows.Forms.Label
        Me.btn_Refresh = New System.Windows.Forms.Button
        Me.pnlCPCard = New System.Windows.Forms.Panel
        Me.Label9 = New System.Windows.Forms.Label
        Me.btnCards_ResetSkipAPB = New System.Windows.Forms.Button
        Me.BtnExt_CP = New System.Windows.Forms.Button
        Me.chkCP_SkipAPB = New System.Windows.Forms.CheckBox
        Me.dtpCP_EDate = New System.Windows.Forms.DateTimePicker
        Me.lblCP_EDate = New System.Windows.Forms.Label
        Me.dtpCP_SDate = New System.Windows.Forms.DateTimePicker
        Me.lblCP_SDate = New System.Windows.Forms.Label
        Me.btnCP_CardRemCar = New System.Windows.Forms.Button
        Me.btnCP_CardAddCar = New System.Windows.Forms.Button
        Me.lboCP_CarReg = New System.Windows.Forms.ListBox
        Me.txtCP_CarReg = New System.Windows.Forms.TextBox
        Me.lblCP_CarReg = New System.Windows.Forms.Label
        Me.txtCP_LotNo = New System.Windows.Forms.TextBox
        Me.lblCP_ParkNo = New System.Windows.Forms.Label
        Me.txtCP_Desc = New System.Windows.Forms.TextBox
        Me.lblCP_Desc = New System.Windows.Forms.Label
        Me.txtCP_Dept = New System.Windows.Forms.TextBox
        Me.lblCP_Dept = New System.Windows.Forms.Label
        Me.txtCP_Name = New System.Windows.Forms.TextBox
        Me.btnCP_CardSel = New System.Windows.Forms.Button
        Me.txtCP_CardNo = New System.Windows.Forms.TextBox
        Me.lblCP_Name = New System.Windows.Forms.Label
        Me.lblCP_CardNo = New System.Windows.Forms.Label
        Me.dgvCP_Info = New System.Windows.Forms.DataGridView
        Me.tpgCP_Info = New System.Windows.Forms.TabPage
        Me.btnCPInfo_Close = New System.Windows.Forms.Button
        Me.pnlCPRpt = New System.Windows.Forms.Panel
        Me.pnlCP_IncompProcData = New System.Windows.Forms.Panel
        Me.rbtnCP_IncompProcData_Incomplete_Status = New System.Windows.Forms.RadioButton
        Me.rbtnCP_IncompProcData_All_Status = New System.Windows.Forms.RadioButton
        Me.chkCP_IncompProcData_Sort_By = New System.Windows.Forms.CheckBox
        Me.cboCP_IncompProcData_Sort_By = New System.Windows.Forms.ComboBox
        Me.chkCP_IncompProcData_CardNo = New System.Windows.Forms.CheckBox
        Me.chkCP_IncompProcData_StaffNo = New System.Windows.Forms.CheckBox
        Me.lblCP_IncompProcData_SDate = New System.Windows.Forms.Label
        Me.lblCP_IncompProcData_Till = New System.Windows.Forms.Label
        Me.lblCP_IncompProcData_From = New System.Windows.Forms.Label
        Me.cboCP_IncompProcData_CardNo_T = New System.Windows.Forms.ComboBox
        Me.cboCP_IncompProcData_CardNo_F = New System.Windows.Forms.ComboBox
        Me.cboCP_IncompProcData_StaffNo_T = New System.Windows.Forms.ComboBox
        Me.cboCP_IncompProcData_StaffNo_F = New System.Windows.Forms.ComboBox
        Me.dtpCP_IncompProcData_SDate_T = New System.Windows.Forms.DateTimePicker
        Me.dtpCP_IncompProcData_SDate_F = New System.Windows.Forms.DateTimePicker
        Me.pnlCPRpt_CardSelect = New System.Windows.Forms.Panel
        Me.dtpCPRpt_CardRpt_EExpDate = New System.Windows.Forms.DateTimePicker
        Me.dtpCPRpt_CardRpt_SExpDate = New System.Windows.Forms.DateTimePicker
        Me.dtpCPRpt_CardRpt_ESDate = New System.Windows.Forms.DateTimePicker
        Me.dtpCPRpt_CardRpt_SSDate = New System.Windows.Forms.DateTimePicker
        Me.cboCPRpt_CardRpt_EDept = New System.Windows.Forms.ComboBox
        Me.cboCPRpt_CardRpt_SDept = New System.Windows.Forms.ComboBox
        Me.cboCPRpt_CardRpt_EName = New System.Windows.Forms.ComboBox
        Me.cboCPRpt_CardRpt_SName = New System.Windows.Forms.ComboBox
        Me.cboCPRpt_CardRpt_ECardNo = New System.Windows.Forms.ComboBox
        Me.cboCPRpt_CardRpt_SCardNo = New System.Windows.Forms.ComboBox
        Me.chkCPRpt_CardRpt_EDate = New System.Windows.Forms.CheckBox
        Me.chkCPRpt_CardRpt_SDate = New System.Windows.Forms.CheckBox
        Me.chkCPRpt_CardRpt_Dept = New System.Windows.Forms.CheckBox
        Me.chkCPRpt_CardRpt_Name = New System.Windows.Forms.CheckBox
        Me.chkCPRpt_CardRpt_CardNo = New System.Windows.Forms.CheckBox
        Me.lblCPRpt_CardRpt_Until = New System.Windows.Forms.Label
        Me.lblCPRpt_CardRpt_From = New System.Windows.Forms.Label
        Me.lblCP_IncompProcData = New System.Windows.Forms.Label
        Me.btnCPRpt_ViewRpt = New System.Windows.Forms.Button
        Me.btnCP_IncompProcData_Process_Data = New System.Windows.Forms.Button
        Me.cboCPRpt_RptSelect = New System.Windows.Forms.ComboBox
        Me.lblCPRpt_RptSelect = New System.Windows.Forms.Label
        Me.lblCPRpt_Title = New System.Windows.Forms.Label
        Me.pnlCPRpt_ActSelect = New System.Windows.Forms.Panel
        Me.cboCPRpt_EName = New System.Windows.Forms.ComboBox
        Me.cboCPRpt_SName = New System.Windows.Forms.ComboBox
        Me.chkCPRpt_Name = New System.Windows.Forms.CheckBox
        Me.cboCPRpt_ECardNo = New System.Windows.Forms.ComboBox
        Me.cboCPRpt_SCardNo = New System.Windows.Forms.ComboBox
        Me.chkCPRpt_CardNo = New System.Windows.Forms.CheckBox
        Me.cboCPRpt_ActSelect_ETag = New System.Windows.Forms.ComboBox
        Me.cboCPRpt_ActSelect_STag = New System.Windows.Forms.ComboBox
        Me.dtpCPRpt_ActSelect_ETime = New System.Windows.Forms.DateTimePicker
        Me.dtpCPRpt_ActSelect_STime = New System.Windows.Forms.DateTimePicker
        Me.dtpCPRpt_ActSelect_EDate = New System.Windows.Forms.DateTimePicker
        Me.dtpCPRpt_ActSelect_SDate = New System.Windows.Forms.DateTimePicker
        Me.chkCPRpt_ActSelect_Tag = New System.Windows.Forms.CheckBox
        Me.chkCPRpt_ActSelect_Time = New System.Windows.Forms.CheckBox
        Me.lblCPRpt_ActSelect_Date = New System.Windows.Forms.Label
        Me.lblCPRpt_ActSelect_Until = New System.Windows.Forms.Label
        Me.lblCPRpt_ActSelect_From = New System.Windows.Forms.Label
        Me.pnlCPInfo = New System.Windows.Forms.Panel
        Me.gboCPInfo_ParkBay = New System.Windows.Forms.GroupBox
        Me.nudCPInfo_PBayUsed = New System.Windows.Forms.NumericUpDown
        Me.nudCPInfo_ExceedPBay = New System.Windows.Forms.NumericUpDown
        Me.lblCPInfo_ExceedPBay = New System.Windows.Forms.Label
        Me.nudCPInfo_ResPBay = New System.Windows.Forms.NumericUpDown
        Me.nudCPInfo_TotalPBay = New System.Windows.Forms.NumericUpDown
        Me.btnCPInfo_CfgPB = New System.Windows.Forms.Button
        Me.lblCPInfo_ResPBar = New System.Windows.Forms.Label
        Me.btnCPInfo_Reset = New System.Windows.Forms.Button
        Me.btnCPInfo_Update = New System.Windows.Forms.Button
        Me.lblCPInfo_PBayTotal = New System.Windows.Forms.Label
        Me.txtCPInfo_PBaysLeft = New System.Windows.Forms.TextBox
        Me.lblCPInfo_PBayRemain = New System.Windows.Forms.Label
        Me.lblCPInfo_PBayUsed = New System.Windows.Forms.Label
        Me.gboCPInfo_Cards = New System.Windows.Forms.GroupBox
        Me.txtAvaiPBay = New System.Windows.Forms.TextBox
        Me.lblTotalParkingBay = New System.Windows.Forms.Label
        Me.txtCPInfo_TotalCars = New System.Windows.Forms.TextBox
        Me.txtCPInfo_TotalCards = New System.Windows.Forms.TextBox
        Me.lblCPInfo_TotalCars = New System.Windows.Forms.Label
        Me.lblCPInfo_TotalCards = New System.Windows.Forms.Label
        Me.lblCPInfo_Title = New System.Windows.Forms.Label
        Me.PnlExt_CP = New System.Windows.Forms.Panel
        Me.nudMonth_CP = New System.Windows.Forms.NumericUpDown
        Me.btnCanc_CP = New System.Windows.Forms.Button
        Me.btnOK_CP = New System.Windows.Forms.Button
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.tooltips_CP = New System.Windows.Forms.ToolTip(Me.components)
        Me.tabCPark.SuspendLayout()
        Me.tpgCP_Card.SuspendLayout()
        Me.tsCarPark.SuspendLayout()
        Me.PnlSearch_CarPark.SuspendLayout()
        CType(Me.ScSearch_CarPark, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ScSearch_CarPark.Panel1.SuspendLayout()
        Me.ScSearch_CarPark.Panel2.SuspendLayout()
        Me.ScSearch_CarPark.SuspendLayout()
        Me.GrpboxSearch_CarPark.SuspendLayout()
        Me.GrpDesc_CarPark.SuspendLayout()
        Me.pnlCPCard.SuspendLayout()
        CType(Me.dgvCP_Info, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpgCP_Info.SuspendLayout()
        Me.pnlCPRpt.SuspendLayout()
        Me.pnlCP_IncompProcData.SuspendLayout()
        Me.pnlCPRpt_CardSelect.SuspendLayout()
        Me.pnlCPRpt_ActSelect.SuspendLayout()
        Me.pnlCPInfo.SuspendLayout()
        Me.gboCPInfo_ParkBay.SuspendLayout()
        CType(Me.nudCPInfo_PBayUsed, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudCPInfo_ExceedPBay, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudCPInfo_ResPBay, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudCPInfo_TotalPBay, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gboCPInfo_Cards.SuspendLayout()
        Me.PnlExt_CP.SuspendLayout()
        CType(Me.nudMonth_CP, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tabCPark
        '
        Me.tabCPark.Controls.Add(Me.tpgCP_Card)
        Me.tabCPark.Controls.Add(Me.tpgCP_Info)
        resources.ApplyResources(Me.tabCPark, "tabCPark")
        Me.tabCPark.Name = "tabCPark"
        Me.tabCPark.SelectedIndex = 0
        '
        'tpgCP_Card
        '
        Me.tpgCP_Card.Controls.Add(Me.tsCarPark)
        Me.tpgCP_Card.Controls.Add(Me.PnlSearch_CarPark)
        Me.tpgCP_Card.Controls.Add(Me.btn_Refresh)
        Me.tpgCP_Card.Controls.Add(Me.pnlCPCard)
        Me.tpgCP_Card.Controls.Add(Me.dgvCP_Info)
        resources.ApplyResources(Me.tpgCP_Card, "tpgCP_Card")
        Me.tpgCP_Card.Name = "tpgCP_Card"
        Me.tpgCP_Card.UseVisualStyleBackColor = True
        '
        'tsCarPark
        '
        resources.ApplyResources(Me.tsCarPark, "tsCarPark")
        Me.tsCarPark.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsCarPark.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.tsCarPark.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsddbCarPark, Me.tsddbCP_Advance, Me.tsbtnCP_Upload, Me.tsbtnCP_Close, Me.tsbtnCP_Canc, Me.tsbtnCP_BatchDel, Me.tsbtnCP_BatchEdit, Me.tsbtnCP_Save})
        Me.tsCarPark.Name = "tsCarPark"
        Me.tsCarPark.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        '
        'tsddbCarPark
        '
        resources.ApplyResources(Me.tsddbCarPark, "tsddbCarPark")
        Me.tsddbCarPark.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiCP_AddCard, Me.tsmiCP_EditCard, Me.tsmiCP_DelCard})
        Me.tsddbCarPark.Name = "tsddbCarPark"
        '
        'tsmiCP_AddCard
        '
        Me.tsmiCP_AddCard.Name = "tsmiCP_AddCard"
        resources.ApplyResources(Me.tsmiCP_AddCard, "tsmiCP_AddCard")
        '
        'tsmiCP_EditCard
        '
        Me.tsmiCP_EditCard.Name = "tsmiCP_EditCard"
        resources.ApplyResources(Me.tsmiCP_EditCard, "tsmiCP_EditCard")
        '
        'tsmiCP_DelCard
        '
        Me.tsmiCP_DelCard.Name = "tsmiCP_DelCard"
        resources.ApplyResources(Me.tsmiCP_DelCard, "tsmiCP_DelCard")
        '
        'tsddbCP_Advance
        '
        resources.ApplyResources(Me.tsddbCP_Advance, "tsddbCP_Advance")
        Me.tsddbCP_Advance.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiCP_ExtExpDate, Me.tsmiCP_SearchCard})
        Me.tsddbCP_Advance.Name = "tsddbCP_Advance"
        '
        'tsmiCP_ExtExpDate
        '
        Me.tsmiCP_ExtExpDate.Name = "tsmiCP_ExtExpDate"
        resources.ApplyResources(Me.tsmiCP_ExtExpDate, "tsmiCP_ExtExpDate")
        '
        'tsmiCP_SearchCard
        '
        Me.tsmiCP_SearchCard.Name = "tsmiCP_SearchCard"
        resources.ApplyResources(Me.tsmiCP_SearchCard, "tsmiCP_SearchCard")
        '
        'tsbtnCP_Upload
        '
        resources.ApplyResources(Me.tsbtnCP_Upload, "tsbtnCP_Upload")
        Me.tsbtnCP_Upload.Name = "tsbtnCP_Upload"
        '
        'tsbtnCP_Close
        '
        Me.tsbtnCP_Close.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        resources.ApplyResources(Me.tsbtnCP_Close, "tsbtnCP_Close")
        Me.tsbtnCP_Close.Name = "tsbtnCP_Close"
        '
        'tsbtnCP_Canc
        '
        Me.tsbtnCP_Canc.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        resources.ApplyResources(Me.tsbtnCP_Canc, "tsbtnCP_Canc")
        Me.tsbtnCP_Canc.Name = "tsbtnCP_Canc"
        '
        'tsbtnCP_BatchDel
        '
        resources.ApplyResources(Me.tsbtnCP_BatchDel, "tsbtnCP_BatchDel")
        Me.tsbtnCP_BatchDel.Name = "tsbtnCP_BatchDel"
        '
        'tsbtnCP_BatchEdit
        '
        resources.ApplyResources(Me.tsbtnCP_BatchEdit, "tsbtnCP_BatchEdit")
        Me.tsbtnCP_BatchEdit.Name = "tsbtnCP_BatchEdit"
        '
        'tsbtnCP_Save
        '
        Me.tsbtnCP_Save.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        resources.ApplyResources(Me.tsbtnCP_Save, "tsbtnCP_Save")
        Me.tsbtnCP_Save.Name = "tsbtnCP_Save"
        '
        'PnlSearch_CarPark
        '
        Me.PnlSearch_CarPark.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PnlSearch_CarPark.Controls.Add(Me.ScSearch_CarPark)
        resources.ApplyResources(Me.PnlSearch_CarPark, "PnlSearch_CarPark")
        Me.PnlSearch_CarPark.Name = "PnlSearch_CarPark"
        '
        'ScSearch_CarPark
        '
        resources.ApplyResources(Me.ScSearch_CarPark, "ScSearch_CarPark")
        Me.ScSearch_CarPark.Name = "ScSearch_CarPark"
        '
        'ScSearch_CarPark.Panel1
        '
        Me.ScSearch_CarPark.Panel1.Controls.Add(Me.GrpboxSearch_CarPark)
        '
        'ScSearch_CarPark.Panel2
        '
        Me.ScSearch_CarPark.Panel2.Controls.Add(Me.GrpDesc_CarPark)
        Me.ScSearch_CarPark.Panel2Collapsed = True
        '
        'GrpboxSearch_CarPark
        '
        Me.GrpboxSearch_CarPark.Controls.Add(Me.rbtnCardNo_CP1)
        Me.GrpboxSearch_CarPark.Controls.Add(Me.rbtnName_CP)
        Me.GrpboxSearch_CarPark.Controls.Add(Me.ChkLast_CP)
        Me.GrpboxSearch_CarPark.Controls.Add(Me.ChkMiddle_CP)
        Me.GrpboxSearch_CarPark.Controls.Add(Me.ChkFirst_CP)
        Me.GrpboxSearch_CarPark.Controls.Add(Me.LlblDesc_CarPark)
        Me.GrpboxSearch_CarPark.Controls.Add(Me.BtnCanc_CarPark)
        Me.GrpboxSearch_CarPark.Controls.Add(Me.BtnSearch_CarPark)
        Me.GrpboxSearch_CarPark.Controls.Add(Me.lblSearch)
        Me.GrpboxSearch_CarPark.Controls.Add(Me.Rbtn_CarPlate)
        Me.GrpboxSearch_CarPark.Controls.Add(Me.Rbtn_ParkingLot)
        Me.GrpboxSearch_CarPark.Controls.Add(Me.txtSearch)
        resources.ApplyResources(Me.GrpboxSearch_CarPark, "GrpboxSearch_CarPark")
        Me.GrpboxSearch_CarPark.Name = "GrpboxSearch_CarPark"
        Me.GrpboxSearch_CarPark.TabStop = False
        '
        'rbtnCardNo_CP1
        '
        resources.ApplyResources(Me.rbtnCardNo_CP1, "rbtnCardNo_CP1")
        Me.rbtnCardNo_CP1.Name = "rbtnCardNo_CP1"
        Me.rbtnCardNo_CP1.TabStop = True
        Me.rbtnCardNo_CP1.UseVisualStyleBackColor = True
        '
        'rbtnName_CP
        '
        resources.ApplyResources(Me.rbtnName_CP, "rbtnName_CP")
        Me.rbtnName_CP.Name = "rbtnName_CP"
        Me.rbtnName_CP.TabStop = True
        Me.rbtnName_CP.UseVisualStyleBackColor = True
        '
        'ChkLast_CP
        '
        resources.ApplyResources(Me.ChkLast_CP, "ChkLast_CP")
        Me.ChkLast_CP.Name = "ChkLast_CP"
        Me.ChkLast_CP.UseVisualStyleBackColor = True
        '
        'ChkMiddle_CP
        '
        resources.ApplyResources(Me.ChkMiddle_CP, "ChkMiddle_CP")
        Me.ChkMiddle_CP.Name = "ChkMiddle_CP"
        Me.ChkMiddle_CP.UseVisualStyleBackColor = True
        '
        'ChkFirst_CP
        '
        resources.ApplyResources(Me.ChkFirst_CP, "ChkFirst_CP")
        Me.ChkFirst_CP.Name = "ChkFirst_CP"
        Me.ChkFirst_CP.UseVisualStyleBackColor = True
        '
        'LlblDesc_CarPark
        '
        resources.ApplyResources(Me.LlblDesc_CarPark, "LlblDesc_CarPark")
        Me.LlblDesc_CarPark.Name = "LlblDesc_CarPark"
        Me.LlblDesc_CarPark.TabStop = True
        '
        'BtnCanc_CarPark
        '
        resources.ApplyResources(Me.BtnCanc_CarPark, "BtnCanc_CarPark")
        Me.BtnCanc_CarPark.Name = "BtnCanc_CarPark"
        Me.BtnCanc_CarPark.UseVisualStyleBackColor = True
        '
        'BtnSearch_CarPark
        '
        resources.ApplyResources(Me.BtnSearch_CarPark, "BtnSearch_CarPark")
        Me.BtnSearch_CarPark.Name = "BtnSearch_CarPark"
        Me.BtnSearch_CarPark.UseVisualStyleBackColor = True
        '
        'lblSearch
        '
        resources.ApplyResources(Me.lblSearch, "lblSearch")
        Me.lblSearch.Name = "lblSearch"
        '
        'Rbtn_CarPlate
        '
        resources.ApplyResources(Me.Rbtn_CarPlate, "Rbtn_CarPlate")
        Me.Rbtn_CarPlate.Name = "Rbtn_CarPlate"
        Me.Rbtn_CarPlate.TabStop = True
        Me.Rbtn_CarPlate.UseVisualStyleBackColor = True
        '
        'Rbtn_ParkingLot
        '
        resources.ApplyResources(Me.Rbtn_ParkingLot, "Rbtn_ParkingLot")
        Me.Rbtn_ParkingLot.Name = "Rbtn_ParkingLot"
        Me.Rbtn_ParkingLot.TabStop = True
        Me.Rbtn_ParkingLot.UseVisualStyleBackColor = True
        '
        'txtSearch
        '
        Me.txtSearch.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtSearch.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        resources.ApplyResources(Me.txtSearch, "txtSearch")
        Me.txtSearch.Name = "txtSearch"
        '
        'GrpDesc_CarPark
        '
        Me.GrpDesc_CarPark.Controls.Add(Me.lblDesc_CarPark)
        resources.ApplyResources(Me.GrpDesc_CarPark, "GrpDesc_CarPark")
        Me.GrpDesc_CarPark.Name = "GrpDesc_CarPark"
        Me.GrpDesc_CarPark.TabStop = False
        '
        'lblDesc_CarPark
        '
        resources.ApplyResources(Me.lblDesc_CarPark, "lblDesc_CarPark")
        Me.lblDesc_CarPark.Name = "lblDesc_CarPark"
        '
        'btn_Refresh
        '
        resources.ApplyResources(Me.btn_Refresh, "btn_Refresh")
        Me.btn_Refresh.Name = "btn_Refresh"
        Me.btn_Refresh.UseVisualStyleBackColor = True
        '
        'pnlCPCard
        '
        Me.pnlCPCard.Controls.Add(Me.Label9)
        Me.pnlCPCard.Controls.Add(Me.btnCards_ResetSkipAPB)
        Me.pnlCPCard.Controls.Add(Me.BtnExt_CP)
        Me.pnlCPCard.Controls.Add(Me.chkCP_SkipAPB)
        Me.pnlCPCard.Controls.Add(Me.dtpCP_EDate)
        Me.pnlCPCard.Controls.Add(Me.lblCP_EDate)
        Me.pnlCPCard.Controls.Add(Me.dtpCP_SDate)
        Me.pnlCPCard.Controls.Add(Me.lblCP_SDate)
        Me.pnlCPCard.Controls.Add(Me.btnCP_CardRemCar)
        Me.pnlCPCard.Controls.Add(Me.btnCP_CardAddCar)
        Me.pnlCPCard.Controls.Add(Me.lboCP_CarReg)
        Me.pnlCPCard.Controls.Add(Me.txtCP_CarReg)
        Me.pnlCPCard.Controls.Add(Me.lblCP_CarReg)
        Me.pnlCPCard.Controls.Add(Me.txtCP_LotNo)
        Me.pnlCPCard.Controls.Add(Me.lblCP_ParkNo)
        Me.pnlCPCard.Controls.Add(Me.txtCP_Desc)
        Me.pnlCPCard.Controls.Add(Me.lblCP_Desc)
        Me.pnlCPCard.Controls.Add(Me.txtCP_Dept)
        Me.pnlCPCard.Controls.Add(Me.lblCP_Dept)
        Me.pnlCPCard.Controls.Add(Me.txtCP_Name)
        Me.pnlCPCard.Controls.Add(Me.btnCP_CardSel)
        Me.pnlCPCard.Controls.Add(Me.txtCP_CardNo)
        Me.pnlCPCard.Controls.Add(Me.lblCP_Name)
        Me.pnlCPCard.Controls.Add(Me.lblCP_CardNo)
        resources.ApplyResources(Me.pnlCPCard, "pnlCPCard")
        Me.pnlCPCard.Name = "pnlCPCard"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.ForeColor = System.Drawing.Color.Red
        Me.Label9.Name = "Label9"
        '
        'btnCards_ResetSkipAPB
        '
        resources.ApplyResources(Me.btnCards_ResetSkipAPB, "btnCards_ResetSkipAPB")
        Me.btnCards_ResetSkipAPB.Name = "btnCards_ResetSkipAPB"
        Me.btnCards_ResetSkipAPB.UseVisualStyleBackColor = True
        '
        'BtnExt_CP
        '
        resources.ApplyResources(Me.BtnExt_CP, "BtnExt_CP")
        Me.BtnExt_CP.Name = "BtnExt_CP"
        Me.tooltips_CP.SetToolTip(Me.BtnExt_CP, resources.GetString("BtnExt_CP.ToolTip"))
        Me.BtnExt_CP.UseVisualStyleBackColor = True
        '
        'chkCP_SkipAPB
        '
        resources.ApplyResources(Me.chkCP_SkipAPB, "chkCP_SkipAPB")
        Me.chkCP_SkipAPB.Name = "chkCP_SkipAPB"
        Me.chkCP_SkipAPB.UseVisualStyleBackColor = True
        '
        'dtpCP_EDate
        '
        resources.ApplyResources(Me.dtpCP_EDate, "dtpCP_EDate")
        Me.dtpCP_EDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpCP_EDate.Name = "dtpCP_EDate"
        Me.dtpCP_EDate.Value = New Date(2009, 6, 17, 0, 0, 0, 0)
        '
        'lblCP_EDate
        '
        resources.ApplyResources(Me.lblCP_EDate, "lblCP_EDate")
        Me.lblCP_EDate.Name = "lblCP_EDate"
        '
        'dtpCP_SDate
        '
        resources.ApplyResources(Me.dtpCP_SDate, "dtpCP_SDate")
        Me.dtpCP_SDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpCP_SDate.Name = "dtpCP_SDate"
        Me.dtpCP_SDate.Value = New Date(2009, 6, 3, 0, 0, 0, 0)
        '
        'lblCP_SDate
        '
        resources.ApplyResources(Me.lblCP_SDate, "lblCP_SDate")
        Me.lblCP_SDate.Name = "lblCP_SDate"
        '
        'btnCP_CardRemCar
        '
        resources.ApplyResources(Me.btnCP_CardRemCar, "btnCP_CardRemCar")
        Me.btnCP_CardRemCar.Name = "btnCP_CardRemCar"
        Me.btnCP_CardRemCar.UseVisualStyleBackColor = True
        '
        'btnCP_CardAddCar
        '
        resources.ApplyResources(Me.btnCP_CardAddCar, "btnCP_CardAddCar")
        Me.btnCP_CardAddCar.Name = "btnCP_CardAddCar"
        Me.btnCP_CardAddCar.UseVisualStyleBackColor = True
        '
        'lboCP_CarReg
        '
        Me.lboCP_CarReg.FormattingEnabled = True
        resources.ApplyResources(Me.lboCP_CarReg, "lboCP_CarReg")
        Me.lboCP_CarReg.Name = "lboCP_CarReg"
        '
        'txtCP_CarReg
        '
        resources.ApplyResources(Me.txtCP_CarReg, "txtCP_CarReg")
        Me.txtCP_CarReg.Name = "txtCP_CarReg"
        '
        'lblCP_CarReg
        '
        resources.ApplyResources(Me.lblCP_CarReg, "lblCP_CarReg")
        Me.lblCP_CarReg.Name = "lblCP_CarReg"
        '
        'txtCP_LotNo
        '
        resources.ApplyResources(Me.txtCP_LotNo, "txtCP_LotNo")
        Me.txtCP_LotNo.Name = "txtCP_LotNo"
        '
        'lblCP_ParkNo
        '
        resources.ApplyResources(Me.lblCP_ParkNo, "lblCP_ParkNo")
        Me.lblCP_ParkNo.Name = "lblCP_ParkNo"
        '
        'txtCP_Desc
        '
        resources.ApplyResources(Me.txtCP_Desc, "txtCP_Desc")
        Me.txtCP_Desc.Name = "txtCP_Desc"
        '
        'lblCP_Desc
        '
        resources.ApplyResources(Me.lblCP_Desc, "lblCP_Desc")
        Me.lblCP_Desc.Name = "lblCP_Desc"
        '
        'txtCP_Dept
        '
        resources.ApplyResources(Me.txtCP_Dept, "txtCP_Dept")
        Me.txtCP_Dept.Name = "txtCP_Dept"
        Me.txtCP_Dept.ReadOnly = True
        '
        'lblCP_Dept
        '
        resources.ApplyResources(Me.lblCP_Dept, "lblCP_Dept")
        Me.lblCP_Dept.Name = "lblCP_Dept"
        '
        'txtCP_Name
        '
        resources.ApplyResources(Me.txtCP_Name, "txtCP_Name")
        Me.txtCP_Name.Name = "txtCP_Name"
        Me.txtCP_Name.ReadOnly = True
        '
        'btnCP_CardSel
        '
        resources.ApplyResources(Me.btnCP_CardSel, "btnCP_CardSel")
        Me.btnCP_CardSel.Name = "btnCP_CardSel"
        Me.btnCP_CardSel.UseVisualStyleBackColor = True
        '
        'txtCP_CardNo
        '
        resources.ApplyResources(Me.txtCP_CardNo, "txtCP_CardNo")
        Me.txtCP_CardNo.Name = "txtCP_CardNo"
        Me.txtCP_CardNo.ReadOnly = True
        '
        'lblCP_Name
        '
        resources.ApplyResources(Me.lblCP_Name, "lblCP_Name")
        Me.lblCP_Name.Name = "lblCP_Name"
        '
        'lblCP_CardNo
        '
        resources.ApplyResources(Me.lblCP_CardNo, "lblCP_CardNo")
        Me.lblCP_CardNo.Name = "lblCP_CardNo"
        '
        'dgvCP_Info
        '
        Me.dgvCP_Info.AllowUserToAddRows = False
        Me.dgvCP_Info.AllowUserToDeleteRows = False
        Me.dgvCP_Info.AllowUserToOrderColumns = True
        Me.dgvCP_Info.AllowUserToResizeRows = False
        resources.ApplyResources(Me.dgvCP_Info, "dgvCP_Info")
        Me.dgvCP_Info.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvCP_Info.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvCP_Info.MultiSelect = False
        Me.dgvCP_Info.Name = "dgvCP_Info"
        Me.dgvCP_Info.ReadOnly = True
        Me.dgvCP_Info.RowHeadersVisible = False
        Me.dgvCP_Info.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'tpgCP_Info
        '
        Me.tpgCP_Info.Controls.Add(Me.btnCPInfo_Close)
        Me.tpgCP_Info.Controls.Add(Me.pnlCPRpt)
        Me.tpgCP_Info.Controls.Add(Me.pnlCPInfo)
        resources.ApplyResources(Me.tpgCP_Info, "tpgCP_Info")
        Me.tpgCP_Info.Name = "tpgCP_Info"
        Me.tpgCP_Info.UseVisualStyleBackColor = True
        '
        'btnCPInfo_Close
        '
        resources.ApplyResources(Me.btnCPInfo_Close, "btnCPInfo_Close")
        Me.btnCPInfo_Close.Name = "btnCPInfo_Close"
        Me.btnCPInfo_Close.UseVisualStyleBackColor = True
        '
        'pnlCPRpt
        '
        Me.pnlCPRpt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlCPRpt.Controls.Add(Me.pnlCP_IncompProcData)
        Me.pnlCPRpt.Controls.Add(Me.pnlCPRpt_CardSelect)
        Me.pnlCPRpt.Controls.Add(Me.lblCP_IncompProcData)
        Me.pnlCPRpt.Controls.Add(Me.btnCPRpt_ViewRpt)
        Me.pnlCPRpt.Controls.Add(Me.btnCP_IncompProcData_Process_Data)
        Me.pnlCPRpt.Controls.Add(Me.cboCPRpt_RptSelect)
        Me.pnlCPRpt.Controls.Add(Me.lblCPRpt_RptSelect)
        Me.pnlCPRpt.Controls.Add(Me.lblCPRpt_Title)
        Me.pnlCPRpt.Controls.Add(Me.pnlCPRpt_ActSelect)
        resources.ApplyResources(Me.pnlCPRpt, "pnlCPRpt")
        Me.pnlCPRpt.Name = "pnlCPRpt"
        '
        'pnlCP_IncompProcData
        '
        Me.pnlCP_IncompProcData.Controls.Add(Me.rbtnCP_IncompProcData_Incomplete_Status)
        Me.pnlCP_IncompProcData.Controls.Add(Me.rbtnCP_IncompProcData_All_Status)
        Me.pnlCP_IncompProcData.Controls.Add(Me.chkCP_IncompProcData_Sort_By)
        Me.pnlCP_IncompProcData.Controls.Add(Me.cboCP_IncompProcData_Sort_By)
        Me.pnlCP_IncompProcData.Controls.Add(Me.chkCP_IncompProcData_CardNo)
        Me.pnlCP_IncompProcData.Controls.Add(Me.chkCP_IncompProcData_StaffNo)
        Me.pnlCP_IncompProcData.Controls.Add(Me.lblCP_IncompProcData_SDate)
        Me.pnlCP_IncompProcData.Controls.Add(Me.lblCP_IncompProcData_Till)
        Me.pnlCP_IncompProcData.Controls.Add(Me.lblCP_IncompProcData_From)
        Me.pnlCP_IncompProcData.Controls.Add(Me.cboCP_IncompProcData_CardNo_T)
        Me.pnlCP_IncompProcData.Controls.Add(Me.cboCP_IncompProcData_CardNo_F)
        Me.pnlCP_IncompProcData.Controls.Add(Me.cboCP_IncompProcData_StaffNo_T)
        Me.pnlCP_IncompProcData.Controls.Add(Me.cboCP_IncompProcData_StaffNo_F)
        Me.pnlCP_IncompProcData.Controls.Add(Me.dtpCP_IncompProcData_SDate_T)
        Me.pnlCP_IncompProcData.Controls.Add(Me.dtpCP_IncompProcData_SDate_F)
        resources.ApplyResources(Me.pnlCP_IncompProcData, "pnlCP_IncompProcData")
        Me.pnlCP_IncompProcData.Name = "pnlCP_IncompProcData"
        '
        'rbtnCP_IncompProcData_Incomplete_Status
        '
        resources.ApplyResources(Me.rbtnCP_IncompProcData_Incomplete_Status, "rbtnCP_IncompProcData_Incomplete_Status")
        Me.rbtnCP_IncompProcData_Incomplete_Status.Checked = True
        Me.rbtnCP_IncompProcData_Incomplete_Status.Name = "rbtnCP_IncompProcData_Incomplete_Status"
        Me.rbtnCP_IncompProcData_Incomplete_Status.TabStop = True
        Me.rbtnCP_IncompProcData_Incomplete_Status.UseVisualStyleBackColor = True
        '
        'rbtnCP_IncompProcData_All_Status
        '
        resources.ApplyResources(Me.rbtnCP_IncompProcData_All_Status, "rbtnCP_IncompProcData_All_Status")
        Me.rbtnCP_IncompProcData_All_Status.Name = "rbtnCP_IncompProcData_All_Status"
        Me.rbtnCP_IncompProcData_All_Status.UseVisualStyleBackColor = True
        '
        'chkCP_IncompProcData_Sort_By
        '
        resources.ApplyResources(Me.chkCP_IncompProcData_Sort_By, "chkCP_IncompProcData_Sort_By")
        Me.chkCP_IncompProcData_Sort_By.Name = "chkCP_IncompProcData_Sort_By"
        Me.chkCP_IncompProcData_Sort_By.UseVisualStyleBackColor = True
        '
        'cboCP_IncompProcData_Sort_By
        '
        resources.ApplyResources(Me.cboCP_IncompProcData_Sort_By, "cboCP_IncompProcData_Sort_By")
        Me.cboCP_IncompProcData_Sort_By.FormattingEnabled = True
        Me.cboCP_IncompProcData_Sort_By.Items.AddRange(New Object() {resources.GetString("cboCP_IncompProcData_Sort_By.Items"), resources.GetString("cboCP_IncompProcData_Sort_By.Items1"), resources.GetString("cboCP_IncompProcData_Sort_By.Items2")})
        Me.cboCP_IncompProcData_Sort_By.Name = "cboCP_IncompProcData_Sort_By"
        '
        'chkCP_IncompProcData_CardNo
        '
        resources.ApplyResources(Me.chkCP_IncompProcData_CardNo, "chkCP_IncompProcData_CardNo")
        Me.chkCP_IncompProcData_CardNo.Name = "chkCP_IncompProcData_CardNo"
        Me.chkCP_IncompProcData_CardNo.UseVisualStyleBackColor = True
        '
        'chkCP_IncompProcData_StaffNo
        '
        resources.ApplyResources(Me.chkCP_IncompProcData_StaffNo, "chkCP_IncompProcData_StaffNo")
        Me.chkCP_IncompProcData_StaffNo.Name = "chkCP_IncompProcData_StaffNo"
        Me.chkCP_IncompProcData_StaffNo.UseVisualStyleBackColor = True
        '
        'lblCP_IncompProcData_SDate
        '
        resources.ApplyResources(Me.lblCP_IncompProcData_SDate, "lblCP_IncompProcData_SDate")
        Me.lblCP_IncompProcData_SDate.Name = "lblCP_IncompProcData_SDate"
        '
        'lblCP_IncompProcData_Till
        '
        resources.ApplyResources(Me.lblCP_IncompProcData_Till, "lblCP_IncompProcData_Till")
        Me.lblCP_IncompProcData_Till.Name = "lblCP_IncompProcData_Till"
        '
        'lblCP_IncompProcData_From
        '
        resources.ApplyResources(Me.lblCP_IncompProcData_From, "lblCP_IncompProcData_From")
        Me.lblCP_IncompProcData_From.Name = "lblCP_IncompProcData_From"
        '
        'cboCP_IncompProcData_CardNo_T
        '
        resources.ApplyResources(Me.cboCP_IncompProcData_CardNo_T, "cboCP_IncompProcData_CardNo_T")
        Me.cboCP_IncompProcData_CardNo_T.FormattingEnabled = True
        Me.cboCP_IncompProcData_CardNo_T.Name = "cboCP_IncompProcData_CardNo_T"
        '
        'cboCP_IncompProcData_CardNo_F
        '
        resources.ApplyResources(Me.cboCP_IncompProcData_CardNo_F, "cboCP_IncompProcData_CardNo_F")
        Me.cboCP_IncompProcData_CardNo_F.FormattingEnabled = True
        Me.cboCP_IncompProcData_CardNo_F.Name = "cboCP_IncompProcData_CardNo_F"
        '
        'cboCP_IncompProcData_StaffNo_T
        '
        resources.ApplyResources(Me.cboCP_IncompProcData_StaffNo_T, "cboCP_IncompProcData_StaffNo_T")
        Me.cboCP_IncompProcData_StaffNo_T.FormattingEnabled = True
        Me.cboCP_IncompProcData_StaffNo_T.Name = "cboCP_IncompProcData_StaffNo_T"
        '
        'cboCP_IncompProcData_StaffNo_F
        '
        resources.ApplyResources(Me.cboCP_IncompProcData_StaffNo_F, "cboCP_IncompProcData_StaffNo_F")
        Me.cboCP_IncompProcData_StaffNo_F.FormattingEnabled = True
        Me.cboCP_IncompProcData_StaffNo_F.Name = "cboCP_IncompProcData_StaffNo_F"
        '
        'dtpCP_IncompProcData_SDate_T
        '
        resources.ApplyResources(Me.dtpCP_IncompProcData_SDate_T, "dtpCP_IncompProcData_SDate_T")
        Me.dtpCP_IncompProcData_SDate_T.Name = "dtpCP_IncompProcData_SDate_T"
        '
        'dtpCP_IncompProcData_SDate_F
        '
        resources.ApplyResources(Me.dtpCP_IncompProcData_SDate_F, "dtpCP_IncompProcData_SDate_F")
        Me.dtpCP_IncompProcData_SDate_F.Name = "dtpCP_IncompProcData_SDate_F"
        '
        'pnlCPRpt_CardSelect
        '
        Me.pnlCPRpt_CardSelect.Controls.Add(Me.dtpCPRpt_CardRpt_EExpDate)
        Me.pnlCPRpt_CardSelect.Controls.Add(Me.dtpCPRpt_CardRpt_SExpDate)
        Me.pnlCPRpt_CardSelect.Controls.Add(Me.dtpCPRpt_CardRpt_ESDate)
        Me.pnlCPRpt_CardSelect.Controls.Add(Me.dtpCPRpt_CardRpt_SSDate)
        Me.pnlCPRpt_CardSelect.Controls.Add(Me.cboCPRpt_CardRpt_EDept)
        Me.pnlCPRpt_CardSelect.Controls.Add(Me.cboCPRpt_CardRpt_SDept)
        Me.pnlCPRpt_CardSelect.Controls.Add(Me.cboCPRpt_CardRpt_EName)
        Me.pnlCPRpt_CardSelect.Controls.Add(Me.cboCPRpt_CardRpt_SName)
        Me.pnlCPRpt_CardSelect.Controls.Add(Me.cboCPRpt_CardRpt_ECardNo)
        Me.pnlCPRpt_CardSelect.Controls.Add(Me.cboCPRpt_CardRpt_SCardNo)
        Me.pnlCPRpt_CardSelect.Controls.Add(Me.chkCPRpt_CardRpt_EDate)
        Me.pnlCPRpt_CardSelect.Controls.Add(Me.chkCPRpt_CardRpt_SDate)
        Me.pnlCPRpt_CardSelect.Controls.Add(Me.chkCPRpt_CardRpt_Dept)
        Me.pnlCPRpt_CardSelect.Controls.Add(Me.chkCPRpt_CardRpt_Name)
        Me.pnlCPRpt_CardSelect.Controls.Add(Me.chkCPRpt_CardRpt_CardNo)
        Me.pnlCPRpt_CardSelect.Controls.Add(Me.lblCPRpt_CardRpt_Until)
        Me.pnlCPRpt_CardSelect.Controls.Add(Me.lblCPRpt_CardRpt_From)
        resources.ApplyResources(Me.pnlCPRpt_CardSelect, "pnlCPRpt_CardSelect")
        Me.pnlCPRpt_CardSelect.Name = "pnlCPRpt_CardSelect"
        '
        'dtpCPRpt_CardRpt_EExpDate
        '
        resources.ApplyResources(Me.dtpCPRpt_CardRpt_EExpDate, "dtpCPRpt_CardRpt_EExpDate")
        Me.dtpCPRpt_CardRpt_EExpDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpCPRpt_CardRpt_EExpDate.Name = "dtpCPRpt_CardRpt_EExpDate"
        '
        'dtpCPRpt_CardRpt_SExpDate
        '
        resources.ApplyResources(Me.dtpCPRpt_CardRpt_SExpDate, "dtpCPRpt_CardRpt_SExpDate")
        Me.dtpCPRpt_CardRpt_SExpDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpCPRpt_CardRpt_SExpDate.Name = "dtpCPRpt_CardRpt_SExpDate"
        '
        'dtpCPRpt_CardRpt_ESDate
        '
        resources.ApplyResources(Me.dtpCPRpt_CardRpt_ESDate, "dtpCPRpt_CardRpt_ESDate")
        Me.dtpCPRpt_CardRpt_ESDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpCPRpt_CardRpt_ESDate.Name = "dtpCPRpt_CardRpt_ESDate"
        '
        'dtpCPRpt_CardRpt_SSDate
        '
        resources.ApplyResources(Me.dtpCPRpt_CardRpt_SSDate, "dtpCPRpt_CardRpt_SSDate")
        Me.dtpCPRpt_CardRpt_SSDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpCPRpt_CardRpt_SSDate.Name = "dtpCPRpt_CardRpt_SSDate"
        '
        'cboCPRpt_CardRpt_EDept
        '
        Me.cboCPRpt_CardRpt_EDept.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboCPRpt_CardRpt_EDept.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        resources.ApplyResources(Me.cboCPRpt_CardRpt_EDept, "cboCPRpt_CardRpt_EDept")
        Me.cboCPRpt_CardRpt_EDept.FormattingEnabled = True
        Me.cboCPRpt_CardRpt_EDept.Name = "cboCPRpt_CardRpt_EDept"
        '
        'cboCPRpt_CardRpt_SDept
        '
        Me.cboCPRpt_CardRpt_SDept.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboCPRpt_CardRpt_SDept.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        resources.ApplyResources(Me.cboCPRpt_CardRpt_SDept, "cboCPRpt_CardRpt_SDept")
        Me.cboCPRpt_CardRpt_SDept.FormattingEnabled = True
        Me.cboCPRpt_CardRpt_SDept.Name = "cboCPRpt_CardRpt_SDept"
        '
        'cboCPRpt_CardRpt_EName
        '
        Me.cboCPRpt_CardRpt_EName.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboCPRpt_CardRpt_EName.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        resources.ApplyResources(Me.cboCPRpt_CardRpt_EName, "cboCPRpt_CardRpt_EName")
        Me.cboCPRpt_CardRpt_EName.FormattingEnabled = True
        Me.cboCPRpt_CardRpt_EName.Name = "cboCPRpt_CardRpt_EName"
        '
        'cboCPRpt_CardRpt_SName
        '
        Me.cboCPRpt_CardRpt_SName.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboCPRpt_CardRpt_SName.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        resources.ApplyResources(Me.cboCPRpt_CardRpt_SName, "cboCPRpt_CardRpt_SName")
        Me.cboCPRpt_CardRpt_SName.FormattingEnabled = True
        Me.cboCPRpt_CardRpt_SName.Name = "cboCPRpt_CardRpt_SName"
        '
        'cboCPRpt_CardRpt_ECardNo
        '
        Me.cboCPRpt_CardRpt_ECardNo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboCPRpt_CardRpt_ECardNo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        resources.ApplyResources(Me.cboCPRpt_CardRpt_ECardNo, "cboCPRpt_CardRpt_ECardNo")
        Me.cboCPRpt_CardRpt_ECardNo.FormattingEnabled = True
        Me.cboCPRpt_CardRpt_ECardNo.Name = "cboCPRpt_CardRpt_ECardNo"
        '
        'cboCPRpt_CardRpt_SCardNo
        '
        Me.cboCPRpt_CardRpt_SCardNo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboCPRpt_CardRpt_SCardNo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        resources.ApplyResources(Me.cboCPRpt_CardRpt_SCardNo, "cboCPRpt_CardRpt_SCardNo")
        Me.cboCPRpt_CardRpt_SCardNo.FormattingEnabled = True
        Me.cboCPRpt_CardRpt_SCardNo.Name = "cboCPRpt_CardRpt_SCardNo"
        '
        'chkCPRpt_CardRpt_EDate
        '
        resources.ApplyResources(Me.chkCPRpt_CardRpt_EDate, "chkCPRpt_CardRpt_EDate")
        Me.chkCPRpt_CardRpt_EDate.Name = "chkCPRpt_CardRpt_EDate"
        Me.chkCPRpt_CardRpt_EDate.UseVisualStyleBackColor = True
        '
        'chkCPRpt_CardRpt_SDate
        '
        resources.ApplyResources(Me.chkCPRpt_CardRpt_SDate, "chkCPRpt_CardRpt_SDate")
        Me.chkCPRpt_CardRpt_SDate.Name = "chkCPRpt_CardRpt_SDate"
        Me.chkCPRpt_CardRpt_SDate.UseVisualStyleBackColor = True
        '
        'chkCPRpt_CardRpt_Dept
        '
        resources.ApplyResources(Me.chkCPRpt_CardRpt_Dept, "chkCPRpt_CardRpt_Dept")
        Me.chkCPRpt_CardRpt_Dept.Name = "chkCPRpt_CardRpt_Dept"
        Me.chkCPRpt_CardRpt_Dept.UseVisualStyleBackColor = True
        '
        'chkCPRpt_CardRpt_Name
        '
        resources.ApplyResources(Me.chkCPRpt_CardRpt_Name, "chkCPRpt_CardRpt_Name")
        Me.chkCPRpt_CardRpt_Name.Name = "chkCPRpt_CardRpt_Name"
        Me.chkCPRpt_CardRpt_Name.UseVisualStyleBackColor = True
        '
        'chkCPRpt_CardRpt_CardNo
        '
        resources.ApplyResources(Me.chkCPRpt_CardRpt_CardNo, "chkCPRpt_CardRpt_CardNo")
        Me.chkCPRpt_CardRpt_CardNo.Name = "chkCPRpt_CardRpt_CardNo"
        Me.chkCPRpt_CardRpt_CardNo.UseVisualStyleBackColor = True
        '
        'lblCPRpt_CardRpt_Until
        '
        resources.ApplyResources(Me.lblCPRpt_CardRpt_Until, "lblCPRpt_CardRpt_Until")
        Me.lblCPRpt_CardRpt_Until.Name = "lblCPRpt_CardRpt_Until"
        '
        'lblCPRpt_CardRpt_From
        '
        resources.ApplyResources(Me.lblCPRpt_CardRpt_From, "lblCPRpt_CardRpt_From")
        Me.lblCPRpt_CardRpt_From.Name = "lblCPRpt_CardRpt_From"
        '
        'lblCP_IncompProcData
        '
        resources.ApplyResources(Me.lblCP_IncompProcData, "lblCP_IncompProcData")
        Me.lblCP_IncompProcData.Name = "lblCP_IncompProcData"
        '
        'btnCPRpt_ViewRpt
        '
        resources.ApplyResources(Me.btnCPRpt_ViewRpt, "btnCPRpt_ViewRpt")
        Me.btnCPRpt_ViewRpt.Name = "btnCPRpt_ViewRpt"
        Me.btnCPRpt_ViewRpt.UseVisualStyleBackColor = True
        '
        'btnCP_IncompProcData_Process_Data
        '
        resources.ApplyResources(Me.btnCP_IncompProcData_Process_Data, "btnCP_IncompProcData_Process_Data")
        Me.btnCP_IncompProcData_Process_Data.Name = "btnCP_IncompProcData_Process_Data"
        Me.btnCP_IncompProcData_Process_Data.UseVisualStyleBackColor = True
        '
        'cboCPRpt_RptSelect
        '
        Me.cboCPRpt_RptSelect.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCPRpt_RptSelect.FormattingEnabled = True
        Me.cboCPRpt_RptSelect.Items.AddRange(New Object() {resources.GetString("cboCPRpt_RptSelect.Items"), resources.GetString("cboCPRpt_RptSelect.Items1"), resources.GetString("cboCPRpt_RptSelect.Items2")})
        resources.ApplyResources(Me.cboCPRpt_RptSelect, "cboCPRpt_RptSelect")
        Me.cboCPRpt_RptSelect.Name = "cboCPRpt_RptSelect"
        '
        'lblCPRpt_RptSelect
        '
        resources.ApplyResources(Me.lblCPRpt_RptSelect, "lblCPRpt_RptSelect")
        Me.lblCPRpt_RptSelect.Name = "lblCPRpt_RptSelect"
        '
        'lblCPRpt_Title
        '
        resources.ApplyResources(Me.lblCPRpt_Title, "lblCPRpt_Title")
        Me.lblCPRpt_Title.Name = "lblCPRpt_Title"
        '
        'pnlCPRpt_ActSelect
        '
        Me.pnlCPRpt_ActSelect.Controls.Add(Me.cboCPRpt_EName)
        Me.pnlCPRpt_ActSelect.Controls.Add(Me.cboCPRpt_SName)
        Me.pnlCPRpt_ActSelect.Controls.Add(Me.chkCPRpt_Name)
        Me.pnlCPRpt_ActSelect.Controls.Add(Me.cboCPRpt_ECardNo)
        Me.pnlCPRpt_ActSelect.Controls.Add(Me.cboCPRpt_SCardNo)
        Me.pnlCPRpt_ActSelect.Controls.Add(Me.chkCPRpt_CardNo)
        Me.pnlCPRpt_ActSelect.Controls.Add(Me.cboCPRpt_ActSelect_ETag)
        Me.pnlCPRpt_ActSelect.Controls.Add(Me.cboCPRpt_ActSelect_STag)
        Me.pnlCPRpt_ActSelect.Controls.Add(Me.dtpCPRpt_ActSelect_ETime)
        Me.pnlCPRpt_ActSelect.Controls.Add(Me.dtpCPRpt_ActSelect_STime)
        Me.pnlCPRpt_ActSelect.Controls.Add(Me.dtpCPRpt_ActSelect_EDate)
        Me.pnlCPRpt_ActSelect.Controls.Add(Me.dtpCPRpt_ActSelect_SDate)
        Me.pnlCPRpt_ActSelect.Controls.Add(Me.chkCPRpt_ActSelect_Tag)
        Me.pnlCPRpt_ActSelect.Controls.Add(Me.chkCPRpt_ActSelect_Time)
        Me.pnlCPRpt_ActSelect.Controls.Add(Me.lblCPRpt_ActSelect_Date)
        Me.pnlCPRpt_ActSelect.Controls.Add(Me.lblCPRpt_ActSelect_Until)
        Me.pnlCPRpt_ActSelect.Controls.Add(Me.lblCPRpt_ActSelect_From)
        resources.ApplyResources(Me.pnlCPRpt_ActSelect, "pnlCPRpt_ActSelect")
        Me.pnlCPRpt_ActSelect.Name = "pnlCPRpt_ActSelect"
        '
        'cboCPRpt_EName
        '
        Me.cboCPRpt_EName.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboCPRpt_EName.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        resources.ApplyResources(Me.cboCPRpt_EName, "cboCPRpt_EName")
        Me.cboCPRpt_EName.FormattingEnabled = True
        Me.cboCPRpt_EName.Name = "cboCPRpt_EName"
        '
        'cboCPRpt_SName
        '
        Me.cboCPRpt_SName.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboCPRpt_SName.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        resources.ApplyResources(Me.cboCPRpt_SName, "cboCPRpt_SName")
        Me.cboCPRpt_SName.FormattingEnabled = True
        Me.cboCPRpt_SName.Name = "cboCPRpt_SName"
        '
        'chkCPRpt_Name
        '
        resources.ApplyResources(Me.chkCPRpt_Name, "chkCPRpt_Name")
        Me.chkCPRpt_Name.Name = "chkCPRpt_Name"
        Me.chkCPRpt_Name.UseVisualStyleBackColor = True
        '
        'cboCPRpt_ECardNo
        '
        Me.cboCPRpt_ECardNo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboCPRpt_ECardNo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        resources.ApplyResources(Me.cboCPRpt_ECardNo, "cboCPRpt_ECardNo")
        Me.cboCPRpt_ECardNo.FormattingEnabled = True
        Me.cboCPRpt_ECardNo.Name = "cboCPRpt_ECardNo"
        '
        'cboCPRpt_SCardNo
        '
        Me.cboCPRpt_SCardNo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboCPRpt_SCardNo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        resources.ApplyResources(Me.cboCPRpt_SCardNo, "cboCPRpt_SCardNo")
        Me.cboCPRpt_SCardNo.FormattingEnabled = True
        Me.cboCPRpt_SCardNo.Name = "cboCPRpt_SCardNo"
        '
        'chkCPRpt_CardNo
        '
        resources.ApplyResources(Me.chkCPRpt_CardNo, "chkCPRpt_CardNo")
        Me.chkCPRpt_CardNo.Name = "chkCPRpt_CardNo"
        Me.chkCPRpt_CardNo.UseVisualStyleBackColor = True
        '
        'cboCPRpt_ActSelect_ETag
        '
        Me.cboCPRpt_ActSelect_ETag.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboCPRpt_ActSelect_ETag.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        resources.ApplyResources(Me.cboCPRpt_ActSelect_ETag, "cboCPRpt_ActSelect_ETag")
        Me.cboCPRpt_ActSelect_ETag.FormattingEnabled = True
        Me.cboCPRpt_ActSelect_ETag.Name = "cboCPRpt_ActSelect_ETag"
        '
        'cboCPRpt_ActSelect_STag
        '
        Me.cboCPRpt_ActSelect_STag.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboCPRpt_ActSelect_STag.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        resources.ApplyResources(Me.cboCPRpt_ActSelect_STag, "cboCPRpt_ActSelect_STag")
        Me.cboCPRpt_ActSelect_STag.FormattingEnabled = True
        Me.cboCPRpt_ActSelect_STag.Name = "cboCPRpt_ActSelect_STag"
        '
        'dtpCPRpt_ActSelect_ETime
        '
        resources.ApplyResources(Me.dtpCPRpt_ActSelect_ETime, "dtpCPRpt_ActSelect_ETime")
        Me.dtpCPRpt_ActSelect_ETime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpCPRpt_ActSelect_ETime.Name = "dtpCPRpt_ActSelect_ETime"
        Me.dtpCPRpt_ActSelect_ETime.ShowUpDown = True
        '
        'dtpCPRpt_ActSelect_STime
        '
        resources.ApplyResources(Me.dtpCPRpt_ActSelect_STime, "dtpCPRpt_ActSelect_STime")
        Me.dtpCPRpt_ActSelect_STime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpCPRpt_ActSelect_STime.Name = "dtpCPRpt_ActSelect_STime"
        Me.dtpCPRpt_ActSelect_STime.ShowUpDown = True
        '
        'dtpCPRpt_ActSelect_EDate
        '
        resources.ApplyResources(Me.dtpCPRpt_ActSelect_EDate, "dtpCPRpt_ActSelect_EDate")
        Me.dtpCPRpt_ActSelect_EDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpCPRpt_ActSelect_EDate.Name = "dtpCPRpt_ActSelect_EDate"
        '
        'dtpCPRpt_ActSelect_SDate
        '
        resources.ApplyResources(Me.dtpCPRpt_ActSelect_SDate, "dtpCPRpt_ActSelect_SDate")
        Me.dtpCPRpt_ActSelect_SDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpCPRpt_ActSelect_SDate.Name = "dtpCPRpt_ActSelect_SDate"
        '
        'chkCPRpt_ActSelect_Tag
        '
        resources.ApplyResources(Me.chkCPRpt_ActSelect_Tag, "chkCPRpt_ActSelect_Tag")
        Me.chkCPRpt_ActSelect_Tag.Name = "chkCPRpt_ActSelect_Tag"
        Me.chkCPRpt_ActSelect_Tag.UseVisualStyleBackColor = True
        '
        'chkCPRpt_ActSelect_Time
        '
        resources.ApplyResources(Me.chkCPRpt_ActSelect_Time, "chkCPRpt_ActSelect_Time")
        Me.chkCPRpt_ActSelect_Time.Name = "chkCPRpt_ActSelect_Time"
        Me.chkCPRpt_ActSelect_Time.UseVisualStyleBackColor = True
        '
        'lblCPRpt_ActSelect_Date
        '
        resources.ApplyResources(Me.lblCPRpt_ActSelect_Date, "lblCPRpt_ActSelect_Date")
        Me.lblCPRpt_ActSelect_Date.Name = "lblCPRpt_ActSelect_Date"
        '
        'lblCPRpt_ActSelect_Until
        '
        resources.ApplyResources(Me.lblCPRpt_ActSelect_Until, "lblCPRpt_ActSelect_Until")
        Me.lblCPRpt_ActSelect_Until.Name = "lblCPRpt_ActSelect_Until"
        '
        'lblCPRpt_ActSelect_From
        '
        resources.ApplyResources(Me.lblCPRpt_ActSelect_From, "lblCPRpt_ActSelect_From")
        Me.lblCPRpt_ActSelect_From.Name = "lblCPRpt_ActSelect_From"
        '
        'pnlCPInfo
        '
        Me.pnlCPInfo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlCPInfo.Controls.Add(Me.gboCPInfo_ParkBay)
        Me.pnlCPInfo.Controls.Add(Me.gboCPInfo_Cards)
        Me.pnlCPInfo.Controls.Add(Me.lblCPInfo_Title)
        resources.ApplyResources(Me.pnlCPInfo, "pnlCPInfo")
        Me.pnlCPInfo.Name = "pnlCPInfo"
        '
        'gboCPInfo_ParkBay
        '
        Me.gboCPInfo_ParkBay.Controls.Add(Me.nudCPInfo_PBayUsed)
        Me.gboCPInfo_ParkBay.Controls.Add(Me.nudCPInfo_ExceedPBay)
        Me.gboCPInfo_ParkBay.Controls.Add(Me.lblCPInfo_ExceedPBay)
        Me.gboCPInfo_ParkBay.Controls.Add(Me.nudCPInfo_ResPBay)
        Me.gboCPInfo_ParkBay.Controls.Add(Me.nudCPInfo_TotalPBay)
        Me.gboCPInfo_ParkBay.Controls.Add(Me.btnCPInfo_CfgPB)
        Me.gboCPInfo_ParkBay.Controls.Add(Me.lblCPInfo_ResPBar)
        Me.gboCPInfo_ParkBay.Controls.Add(Me.btnCPInfo_Reset)
        Me.gboCPInfo_ParkBay.Controls.Add(Me.btnCPInfo_Update)
        Me.gboCPInfo_ParkBay.Controls.Add(Me.lblCPInfo_PBayTotal)
        Me.gboCPInfo_ParkBay.Controls.Add(Me.txtCPInfo_PBaysLeft)
        Me.gboCPInfo_ParkBay.Controls.Add(Me.lblCPInfo_PBayRemain)
        Me.gboCPInfo_ParkBay.Controls.Add(Me.lblCPInfo_PBayUsed)
        resources.ApplyResources(Me.gboCPInfo_ParkBay, "gboCPInfo_ParkBay")
        Me.gboCPInfo_ParkBay.Name = "gboCPInfo_ParkBay"
        Me.gboCPInfo_ParkBay.TabStop = False
        '
        'nudCPInfo_PBayUsed
        '
        Me.nudCPInfo_PBayUsed.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.nudCPInfo_PBayUsed, "nudCPInfo_PBayUsed")
        Me.nudCPInfo_PBayUsed.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.nudCPInfo_PBayUsed.Name = "nudCPInfo_PBayUsed"
        '
        'nudCPInfo_ExceedPBay
        '
        Me.nudCPInfo_ExceedPBay.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.nudCPInfo_ExceedPBay, "nudCPInfo_ExceedPBay")
        Me.nudCPInfo_ExceedPBay.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.nudCPInfo_ExceedPBay.Name = "nudCPInfo_ExceedPBay"
        '
        'lblCPInfo_ExceedPBay
        '
        resources.ApplyResources(Me.lblCPInfo_ExceedPBay, "lblCPInfo_ExceedPBay")
        Me.lblCPInfo_ExceedPBay.Name = "lblCPInfo_ExceedPBay"
        '
        'nudCPInfo_ResPBay
        '
        Me.nudCPInfo_ResPBay.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.nudCPInfo_ResPBay, "nudCPInfo_ResPBay")
        Me.nudCPInfo_ResPBay.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.nudCPInfo_ResPBay.Name = "nudCPInfo_ResPBay"
        '
        'nudCPInfo_TotalPBay
        '
        Me.nudCPInfo_TotalPBay.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.nudCPInfo_TotalPBay, "nudCPInfo_TotalPBay")
        Me.nudCPInfo_TotalPBay.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.nudCPInfo_TotalPBay.Name = "nudCPInfo_TotalPBay"
        '
        'btnCPInfo_CfgPB
        '
        resources.ApplyResources(Me.btnCPInfo_CfgPB, "btnCPInfo_CfgPB")
        Me.btnCPInfo_CfgPB.Name = "btnCPInfo_CfgPB"
        Me.btnCPInfo_CfgPB.UseVisualStyleBackColor = True
        '
        'lblCPInfo_ResPBar
        '
        resources.ApplyResources(Me.lblCPInfo_ResPBar, "lblCPInfo_ResPBar")
        Me.lblCPInfo_ResPBar.Name = "lblCPInfo_ResPBar"
        '
        'btnCPInfo_Reset
        '
        resources.ApplyResources(Me.btnCPInfo_Reset, "btnCPInfo_Reset")
        Me.btnCPInfo_Reset.Name = "btnCPInfo_Reset"
        Me.btnCPInfo_Reset.UseVisualStyleBackColor = True
        '
        'btnCPInfo_Update
        '
        resources.ApplyResources(Me.btnCPInfo_Update, "btnCPInfo_Update")
        Me.btnCPInfo_Update.Name = "btnCPInfo_Update"
        Me.btnCPInfo_Update.UseVisualStyleBackColor = True
        '
        'lblCPInfo_PBayTotal
        '
        resources.ApplyResources(Me.lblCPInfo_PBayTotal, "lblCPInfo_PBayTotal")
        Me.lblCPInfo_PBayTotal.Name = "lblCPInfo_PBayTotal"
        '
        'txtCPInfo_PBaysLeft
        '
        Me.txtCPInfo_PBaysLeft.BackColor = System.Drawing.SystemColors.Window
        Me.txtCPInfo_PBaysLeft.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.txtCPInfo_PBaysLeft, "txtCPInfo_PBaysLeft")
        Me.txtCPInfo_PBaysLeft.Name = "txtCPInfo_PBaysLeft"
        Me.txtCPInfo_PBaysLeft.ReadOnly = True
        '
        'lblCPInfo_PBayRemain
        '
        resources.ApplyResources(Me.lblCPInfo_PBayRemain, "lblCPInfo_PBayRemain")
        Me.lblCPInfo_PBayRemain.Name = "lblCPInfo_PBayRemain"
        '
        'lblCPInfo_PBayUsed
        '
        resources.ApplyResources(Me.lblCPInfo_PBayUsed, "lblCPInfo_PBayUsed")
        Me.lblCPInfo_PBayUsed.Name = "lblCPInfo_PBayUsed"
        '
        'gboCPInfo_Cards
        '
        Me.gboCPInfo_Cards.Controls.Add(Me.txtAvaiPBay)
        Me.gboCPInfo_Cards.Controls.Add(Me.lblTotalParkingBay)
        Me.gboCPInfo_Cards.Controls.Add(Me.txtCPInfo_TotalCars)
        Me.gboCPInfo_Cards.Controls.Add(Me.txtCPInfo_TotalCards)
        Me.gboCPInfo_Cards.Controls.Add(Me.lblCPInfo_TotalCars)
        Me.gboCPInfo_Cards.Controls.Add(Me.lblCPInfo_TotalCards)
        resources.ApplyResources(Me.gboCPInfo_Cards, "gboCPInfo_Cards")
        Me.gboCPInfo_Cards.Name = "gboCPInfo_Cards"
        Me.gboCPInfo_Cards.TabStop = False
        '
        'txtAvaiPBay
        '
        Me.txtAvaiPBay.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtAvaiPBay, "txtAvaiPBay")
        Me.txtAvaiPBay.Name = "txtAvaiPBay"
        Me.txtAvaiPBay.ReadOnly = True
        '
        'lblTotalParkingBay
        '
        resources.ApplyResources(Me.lblTotalParkingBay, "lblTotalParkingBay")
        Me.lblTotalParkingBay.Name = "lblTotalParkingBay"
        '
        'txtCPInfo_TotalCars
        '
        Me.txtCPInfo_TotalCars.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtCPInfo_TotalCars, "txtCPInfo_TotalCars")
        Me.txtCPInfo_TotalCars.Name = "txtCPInfo_TotalCars"
        Me.txtCPInfo_TotalCars.ReadOnly = True
        '
        'txtCPInfo_TotalCards
        '
        Me.txtCPInfo_TotalCards.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtCPInfo_TotalCards, "txtCPInfo_TotalCards")
        Me.txtCPInfo_TotalCards.Name = "txtCPInfo_TotalCards"
        Me.txtCPInfo_TotalCards.ReadOnly = True
        '
        'lblCPInfo_TotalCars
        '
        resources.ApplyResources(Me.lblCPInfo_TotalCars, "lblCPInfo_TotalCars")
        Me.lblCPInfo_TotalCars.Name = "lblCPInfo_TotalCars"
        '
        'lblCPInfo_TotalCards
        '
        resources.ApplyResources(Me.lblCPInfo_TotalCards, "lblCPInfo_TotalCards")
        Me.lblCPInfo_TotalCards.Name = "lblCPInfo_TotalCards"
        '
        'lblCPInfo_Title
        '
        resources.ApplyResources(Me.lblCPInfo_Title, "lblCPInfo_Title")
        Me.lblCPInfo_Title.Name = "lblCPInfo_Title"
        '
        'PnlExt_CP
        '
        Me.PnlExt_CP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PnlExt_CP.Controls.Add(Me.nudMonth_CP)
        Me.PnlExt_CP.Controls.Add(Me.btnCanc_CP)
        Me.PnlExt_CP.Controls.Add(Me.btnOK_CP)
        Me.PnlExt_CP.Controls.Add(Me.Label6)
        Me.PnlExt_CP.Controls.Add(Me.Label4)
        resources.ApplyResources(Me.PnlExt_CP, "PnlExt_CP")
        Me.PnlExt_CP.Name = "PnlExt_CP"
        '
        'nudMonth_CP
        '
        resources.ApplyResources(Me.nudMonth_CP, "nudMonth_CP")
        Me.nudMonth_CP.Name = "nudMonth_CP"
        '
        'btnCanc_CP
        '
        resources.ApplyResources(Me.btnCanc_CP, "btnCanc_CP")
        Me.btnCanc_CP.Name = "btnCanc_CP"
        Me.btnCanc_CP.UseVisualStyleBackColor = True
        '
        'btnOK_CP
        '
        resources.ApplyResources(Me.btnOK_CP, "btnOK_CP")
        Me.btnOK_CP.Name = "btnOK_CP"
        Me.btnOK_CP.UseVisualStyleBackColor = True
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'fCPark
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.tabCPark)
        Me.Controls.Add(Me.PnlExt_CP)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "fCPark"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.tabCPark.ResumeLayout(False)
        Me.tpgCP_Card.ResumeLayout(False)
        Me.tsCarPark.ResumeLayout(False)
        Me.tsCarPark.PerformLayout()
        Me.PnlSearch_CarPark.ResumeLayout(False)
        Me.ScSearch_CarPark.Panel1.ResumeLayout(False)
        Me.ScSearch_CarPark.Panel2.ResumeLayout(False)
        CType(Me.ScSearch_CarPark, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ScSearch_CarPark.ResumeLayout(False)
        Me.GrpboxSearch_CarPark.ResumeLayout(False)
        Me.GrpboxSearch_CarPark.PerformLayout()
        Me.GrpDesc_CarPark.ResumeLayout(False)
        Me.pnlCPCard.ResumeLayout(False)
        Me.pnlCPCard.PerformLayout()
        CType(Me.dgvCP_Info, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpgCP_Info.ResumeLayout(False)
        Me.pnlCPRpt.ResumeLayout(False)
        Me.pnlCPRpt.PerformLayout()
        Me.pnlCP_IncompProcData.ResumeLayout(False)
        Me.pnlCP_IncompProcData.PerformLayout()
        Me.pnlCPRpt_CardSelect.ResumeLayout(False)
        Me.pnlCPRpt_CardSelect.PerformLayout()
        Me.pnlCPRpt_ActSelect.ResumeLayout(False)
        Me.pnlCPRpt_ActSelect.PerformLayout()
        Me.pnlCPInfo.ResumeLayout(False)
        Me.pnlCPInfo.PerformLayout()
        Me.gboCPInfo_ParkBay.ResumeLayout(False)
        Me.gboCPInfo_ParkBay.PerformLayout()
        CType(Me.nudCPInfo_PBayUsed, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudCPInfo_ExceedPBay, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudCPInfo_ResPBay, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudCPInfo_TotalPBay, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gboCPInfo_Cards.ResumeLayout(False)
        Me.gboCPInfo_Cards.PerformLayout()
        Me.PnlExt_CP.ResumeLayout(False)
        Me.PnlExt_CP.PerformLayout()
        CType(Me.nudMonth_CP, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
