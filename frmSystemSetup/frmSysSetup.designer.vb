Partial Class frmSysSetup
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSysSetup))
        Me.tabSystemSetup = New System.Windows.Forms.TabControl()
        Me.TabSerNDatabase = New System.Windows.Forms.TabPage()
        Me.Search_Msg = New System.Windows.Forms.Panel()
        Me.lbl_Busy = New System.Windows.Forms.Label()
        Me.cboConfig_SQLSvr = New System.Windows.Forms.ComboBox()
        Me.btnSlctDataLoc = New System.Windows.Forms.Button()
        Me.lblDataLoc = New System.Windows.Forms.Label()
        Me.txtServerLoc = New System.Windows.Forms.TextBox()
        Me.lblServerLoc = New System.Windows.Forms.Label()
        Me.btnCancel_SvrData = New System.Windows.Forms.Button()
        Me.btnUpdate_SvrData = New System.Windows.Forms.Button()
        Me.btnClose_SvrData = New System.Windows.Forms.Button()
        Me.btnEdit_SvrData = New System.Windows.Forms.Button()
        Me.TabCompConf = New System.Windows.Forms.TabPage()
        Me.panelCustCode = New System.Windows.Forms.TableLayoutPanel()
        Me.Code08 = New System.Windows.Forms.TextBox()
        Me.Code07 = New System.Windows.Forms.TextBox()
        Me.Code06 = New System.Windows.Forms.TextBox()
        Me.Code05 = New System.Windows.Forms.TextBox()
        Me.Code04 = New System.Windows.Forms.TextBox()
        Me.Code03 = New System.Windows.Forms.TextBox()
        Me.Code02 = New System.Windows.Forms.TextBox()
        Me.Code01 = New System.Windows.Forms.TextBox()
        Me.lblCode07 = New System.Windows.Forms.Label()
        Me.lblCode05 = New System.Windows.Forms.Label()
        Me.lblCode03 = New System.Windows.Forms.Label()
        Me.lblCode01 = New System.Windows.Forms.Label()
        Me.lblCode02 = New System.Windows.Forms.Label()
        Me.lblCode04 = New System.Windows.Forms.Label()
        Me.lblCode06 = New System.Windows.Forms.Label()
        Me.lblCode08 = New System.Windows.Forms.Label()
        Me.lblCustCode = New System.Windows.Forms.Label()
        Me.txtCompName = New System.Windows.Forms.TextBox()
        Me.lblCompName = New System.Windows.Forms.Label()
        Me.btnEdit_CompConfig = New System.Windows.Forms.Button()
        Me.btnCancelComp = New System.Windows.Forms.Button()
        Me.btnupdate_CompConfig = New System.Windows.Forms.Button()
        Me.btnCloseComp = New System.Windows.Forms.Button()
        Me.TabsysConf = New System.Windows.Forms.TabPage()
        Me.lnkLabelSettings = New System.Windows.Forms.LinkLabel()
        Me.btnSysConfig_Default = New System.Windows.Forms.Button()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.cboEncType = New System.Windows.Forms.ComboBox()
        Me.lblEncType = New System.Windows.Forms.Label()
        Me.cboCardDigit = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.chkFireEvacEn = New System.Windows.Forms.CheckBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.nudTotalFlr_VS = New System.Windows.Forms.NumericUpDown()
        Me.lblMaxFlr = New System.Windows.Forms.Label()
        Me.lblConfigMaxFlr = New System.Windows.Forms.Label()
        Me.chkEnableCPBoard = New System.Windows.Forms.CheckBox()
        Me.chkAlarmMsg = New System.Windows.Forms.CheckBox()
        Me.btnSysConfig_Test = New System.Windows.Forms.Button()
        Me.rbtnSysConfig_Off = New System.Windows.Forms.RadioButton()
        Me.rbtnSysConfig_ON = New System.Windows.Forms.RadioButton()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.checkExpiry = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.chkCfg_APB = New System.Windows.Forms.CheckBox()
        Me.CheckUpdate_DateTime = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtMaxConnRetry = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.chkAutoLogoutTime = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtAutoLogoutTime = New System.Windows.Forms.TextBox()
        Me.txtConnRetryDelay = New System.Windows.Forms.TextBox()
        Me.nudUpdate_Duration = New System.Windows.Forms.NumericUpDown()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtUpdate_LastUpdate = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.checkAlarm = New System.Windows.Forms.CheckBox()
        Me.btnClose_SysConfig = New System.Windows.Forms.Button()
        Me.btnUpdate = New System.Windows.Forms.Button()
        Me.pnlSysConfig_Testing = New System.Windows.Forms.Panel()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.AxWinsock1 = New AxMSWinsockLib.AxWinsock()
        Me.tabSystemSetup.SuspendLayout()
        Me.TabSerNDatabase.SuspendLayout()
        Me.Search_Msg.SuspendLayout()
        Me.TabCompConf.SuspendLayout()
        Me.panelCustCode.SuspendLayout()
        Me.TabsysConf.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.nudTotalFlr_VS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudUpdate_Duration, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlSysConfig_Testing.SuspendLayout()
        CType(Me.AxWinsock1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tabSystemSetup
        '
        Me.tabSystemSetup.Controls.Add(Me.TabSerNDatabase)
        Me.tabSystemSetup.Controls.Add(Me.TabCompConf)
        Me.tabSystemSetup.Controls.Add(Me.TabsysConf)
        Me.tabSystemSetup.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabSystemSetup.Location = New System.Drawing.Point(0, 0)
        Me.tabSystemSetup.Name = "tabSystemSetup"
        Me.tabSystemSetup.SelectedIndex = 0
        Me.tabSystemSetup.Size = New System.Drawing.Size(384, 394)
        Me.tabSystemSetup.TabIndex = 0
        '
        'TabSerNDatabase
        '
        Me.TabSerNDatabase.Controls.Add(Me.AxWinsock1)
        Me.TabSerNDatabase.Controls.Add(Me.Search_Msg)
        Me.TabSerNDatabase.Controls.Add(Me.cboConfig_SQLSvr)
        Me.TabSerNDatabase.Controls.Add(Me.btnSlctDataLoc)
        Me.TabSerNDatabase.Controls.Add(Me.lblDataLoc)
        Me.TabSerNDatabase.Controls.Add(Me.txtServerLoc)
        Me.TabSerNDatabase.Controls.Add(Me.lblServerLoc)
        Me.TabSerNDatabase.Controls.Add(Me.btnCancel_SvrData)
        Me.TabSerNDatabase.Controls.Add(Me.btnUpdate_SvrData)
        Me.TabSerNDatabase.Controls.Add(Me.btnClose_SvrData)
        Me.TabSerNDatabase.Controls.Add(Me.btnEdit_SvrData)
        Me.TabSerNDatabase.Location = New System.Drawing.Point(4, 22)
        Me.TabSerNDatabase.Name = "TabSerNDatabase"
        Me.TabSerNDatabase.Padding = New System.Windows.Forms.Padding(3)
        Me.TabSerNDatabase.Size = New System.Drawing.Size(376, 368)
        Me.TabSerNDatabase.TabIndex = 1
        Me.TabSerNDatabase.Text = "Server & Database"
        Me.TabSerNDatabase.UseVisualStyleBackColor = True
        '
        'Search_Msg
        '
        Me.Search_Msg.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Search_Msg.Controls.Add(Me.lbl_Busy)
        Me.Search_Msg.Location = New System.Drawing.Point(92, 86)
        Me.Search_Msg.Name = "Search_Msg"
        Me.Search_Msg.Size = New System.Drawing.Size(202, 73)
        Me.Search_Msg.TabIndex = 30
        Me.Search_Msg.Visible = False
        '
        'lbl_Busy
        '
        Me.lbl_Busy.AutoSize = True
        Me.lbl_Busy.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl_Busy.Location = New System.Drawing.Point(40, 28)
        Me.lbl_Busy.Name = "lbl_Busy"
        Me.lbl_Busy.Size = New System.Drawing.Size(122, 13)
        Me.lbl_Busy.TabIndex = 0
        Me.lbl_Busy.Text = "Searching SQL Server..."
        '
        'cboConfig_SQLSvr
        '
        Me.cboConfig_SQLSvr.FormattingEnabled = True
        Me.cboConfig_SQLSvr.Location = New System.Drawing.Point(129, 116)
        Me.cboConfig_SQLSvr.Name = "cboConfig_SQLSvr"
        Me.cboConfig_SQLSvr.Size = New System.Drawing.Size(186, 21)
        Me.cboConfig_SQLSvr.TabIndex = 9
        '
        'btnSlctDataLoc
        '
        Me.btnSlctDataLoc.Location = New System.Drawing.Point(321, 118)
        Me.btnSlctDataLoc.Name = "btnSlctDataLoc"
        Me.btnSlctDataLoc.Size = New System.Drawing.Size(25, 19)
        Me.btnSlctDataLoc.TabIndex = 4
        Me.btnSlctDataLoc.Text = "..."
        Me.btnSlctDataLoc.UseVisualStyleBackColor = True
        '
        'lblDataLoc
        '
        Me.lblDataLoc.AutoSize = True
        Me.lblDataLoc.Location = New System.Drawing.Point(13, 116)
        Me.lblDataLoc.Name = "lblDataLoc"
        Me.lblDataLoc.Size = New System.Drawing.Size(97, 13)
        Me.lblDataLoc.TabIndex = 2
        Me.lblDataLoc.Text = "Database Location"
        '
        'txtServerLoc
        '
        Me.txtServerLoc.Location = New System.Drawing.Point(129, 49)
        Me.txtServerLoc.Name = "txtServerLoc"
        Me.txtServerLoc.Size = New System.Drawing.Size(188, 20)
        Me.txtServerLoc.TabIndex = 1
        Me.txtServerLoc.Text = "127.0.0.1"
        '
        'lblServerLoc
        '
        Me.lblServerLoc.AutoSize = True
        Me.lblServerLoc.Location = New System.Drawing.Point(13, 49)
        Me.lblServerLoc.Name = "lblServerLoc"
        Me.lblServerLoc.Size = New System.Drawing.Size(82, 13)
        Me.lblServerLoc.TabIndex = 0
        Me.lblServerLoc.Text = "Server Location"
        '
        'btnCancel_SvrData
        '
        Me.btnCancel_SvrData.Location = New System.Drawing.Point(228, 199)
        Me.btnCancel_SvrData.Name = "btnCancel_SvrData"
        Me.btnCancel_SvrData.Size = New System.Drawing.Size(85, 37)
        Me.btnCancel_SvrData.TabIndex = 6
        Me.btnCancel_SvrData.Text = "Cancel"
        Me.btnCancel_SvrData.UseVisualStyleBackColor = True
        '
        'btnUpdate_SvrData
        '
        Me.btnUpdate_SvrData.Location = New System.Drawing.Point(60, 199)
        Me.btnUpdate_SvrData.Name = "btnUpdate_SvrData"
        Me.btnUpdate_SvrData.Size = New System.Drawing.Size(85, 37)
        Me.btnUpdate_SvrData.TabIndex = 5
        Me.btnUpdate_SvrData.Text = "Update"
        Me.btnUpdate_SvrData.UseVisualStyleBackColor = True
        '
        'btnClose_SvrData
        '
        Me.btnClose_SvrData.Location = New System.Drawing.Point(228, 199)
        Me.btnClose_SvrData.Name = "btnClose_SvrData"
        Me.btnClose_SvrData.Size = New System.Drawing.Size(85, 37)
        Me.btnClose_SvrData.TabIndex = 8
        Me.btnClose_SvrData.Text = "Close"
        Me.btnClose_SvrData.UseVisualStyleBackColor = True
        '
        'btnEdit_SvrData
        '
        Me.btnEdit_SvrData.Location = New System.Drawing.Point(60, 199)
        Me.btnEdit_SvrData.Name = "btnEdit_SvrData"
        Me.btnEdit_SvrData.Size = New System.Drawing.Size(85, 37)
        Me.btnEdit_SvrData.TabIndex = 7
        Me.btnEdit_SvrData.Text = "Edit"
        Me.btnEdit_SvrData.UseVisualStyleBackColor = True
        '
        'TabCompConf
        '
        Me.TabCompConf.Controls.Add(Me.panelCustCode)
        Me.TabCompConf.Controls.Add(Me.lblCustCode)
        Me.TabCompConf.Controls.Add(Me.txtCompName)
        Me.TabCompConf.Controls.Add(Me.lblCompName)
        Me.TabCompConf.Controls.Add(Me.btnEdit_CompConfig)
        Me.TabCompConf.Controls.Add(Me.btnCancelComp)
        Me.TabCompConf.Controls.Add(Me.btnupdate_CompConfig)
        Me.TabCompConf.Controls.Add(Me.btnCloseComp)
        Me.TabCompConf.Location = New System.Drawing.Point(4, 22)
        Me.TabCompConf.Name = "TabCompConf"
        Me.TabCompConf.Padding = New System.Windows.Forms.Padding(3)
        Me.TabCompConf.Size = New System.Drawing.Size(376, 368)
        Me.TabCompConf.TabIndex = 0
        Me.TabCompConf.Text = "Company Configuration"
        Me.TabCompConf.UseVisualStyleBackColor = True
        '
        'panelCustCode
        '
        Me.panelCustCode.ColumnCount = 4
        Me.panelCustCode.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.panelCustCode.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.panelCustCode.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.panelCustCode.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.panelCustCode.Controls.Add(Me.Code08, 3, 3)
        Me.panelCustCode.Controls.Add(Me.Code07, 1, 3)
        Me.panelCustCode.Controls.Add(Me.Code06, 3, 2)
        Me.panelCustCode.Controls.Add(Me.Code05, 1, 2)
        Me.panelCustCode.Controls.Add(Me.Code04, 3, 1)
        Me.panelCustCode.Controls.Add(Me.Code03, 1, 1)
        Me.panelCustCode.Controls.Add(Me.Code02, 3, 0)
        Me.panelCustCode.Controls.Add(Me.Code01, 1, 0)
        Me.panelCustCode.Controls.Add(Me.lblCode07, 0, 3)
        Me.panelCustCode.Controls.Add(Me.lblCode05, 0, 2)
        Me.panelCustCode.Controls.Add(Me.lblCode03, 0, 1)
        Me.panelCustCode.Controls.Add(Me.lblCode01, 0, 0)
        Me.panelCustCode.Controls.Add(Me.lblCode02, 2, 0)
        Me.panelCustCode.Controls.Add(Me.lblCode04, 2, 1)
        Me.panelCustCode.Controls.Add(Me.lblCode06, 2, 2)
        Me.panelCustCode.Controls.Add(Me.lblCode08, 2, 3)
        Me.panelCustCode.Location = New System.Drawing.Point(119, 70)
        Me.panelCustCode.Name = "panelCustCode"
        Me.panelCustCode.RowCount = 4
        Me.panelCustCode.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.panelCustCode.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.panelCustCode.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.panelCustCode.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.panelCustCode.Size = New System.Drawing.Size(229, 100)
        Me.panelCustCode.TabIndex = 4
        '
        'Code08
        '
        Me.Code08.Location = New System.Drawing.Point(174, 78)
        Me.Code08.MaxLength = 3
        Me.Code08.Name = "Code08"
        Me.Code08.Size = New System.Drawing.Size(52, 20)
        Me.Code08.TabIndex = 14
        Me.Code08.Text = "000"
        Me.Code08.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Code07
        '
        Me.Code07.Location = New System.Drawing.Point(60, 78)
        Me.Code07.MaxLength = 3
        Me.Code07.Name = "Code07"
        Me.Code07.Size = New System.Drawing.Size(51, 20)
        Me.Code07.TabIndex = 13
        Me.Code07.Text = "000"
        Me.Code07.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Code06
        '
        Me.Code06.Location = New System.Drawing.Point(174, 53)
        Me.Code06.MaxLength = 3
        Me.Code06.Name = "Code06"
        Me.Code06.Size = New System.Drawing.Size(52, 20)
        Me.Code06.TabIndex = 12
        Me.Code06.Text = "000"
        Me.Code06.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Code05
        '
        Me.Code05.Location = New System.Drawing.Point(60, 53)
        Me.Code05.MaxLength = 3
        Me.Code05.Name = "Code05"
        Me.Code05.Size = New System.Drawing.Size(51, 20)
        Me.Code05.TabIndex = 11
        Me.Code05.Text = "000"
        Me.Code05.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Code04
        '
        Me.Code04.Location = New System.Drawing.Point(174, 28)
        Me.Code04.MaxLength = 3
        Me.Code04.Name = "Code04"
        Me.Code04.Size = New System.Drawing.Size(52, 20)
        Me.Code04.TabIndex = 10
        Me.Code04.Text = "000"
        Me.Code04.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Code03
        '
        Me.Code03.Location = New System.Drawing.Point(60, 28)
        Me.Code03.MaxLength = 3
        Me.Code03.Name = "Code03"
        Me.Code03.Size = New System.Drawing.Size(51, 20)
        Me.Code03.TabIndex = 9
        Me.Code03.Text = "000"
        Me.Code03.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Code02
        '
        Me.Code02.Location = New System.Drawing.Point(174, 3)
        Me.Code02.MaxLength = 3
        Me.Code02.Name = "Code02"
        Me.Code02.Size = New System.Drawing.Size(52, 20)
        Me.Code02.TabIndex = 8
        Me.Code02.Text = "000"
        Me.Code02.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Code01
        '
        Me.Code01.Location = New System.Drawing.Point(60, 3)
        Me.Code01.MaxLength = 3
        Me.Code01.Name = "Code01"
        Me.Code01.Size = New System.Drawing.Size(51, 20)
        Me.Code01.TabIndex = 5
        Me.Code01.Text = "000"
        Me.Code01.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblCode07
        '
        Me.lblCode07.AutoSize = True
        Me.lblCode07.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblCode07.Location = New System.Drawing.Point(3, 75)
        Me.lblCode07.Name = "lblCode07"
        Me.lblCode07.Size = New System.Drawing.Size(51, 25)
        Me.lblCode07.TabIndex = 6
        Me.lblCode07.Text = "Code 07"
        Me.lblCode07.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCode05
        '
        Me.lblCode05.AutoSize = True
        Me.lblCode05.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblCode05.Location = New System.Drawing.Point(3, 50)
        Me.lblCode05.Name = "lblCode05"
        Me.lblCode05.Size = New System.Drawing.Size(51, 25)
        Me.lblCode05.TabIndex = 4
        Me.lblCode05.Text = "Code 05"
        Me.lblCode05.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCode03
        '
        Me.lblCode03.AutoSize = True
        Me.lblCode03.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblCode03.Location = New System.Drawing.Point(3, 25)
        Me.lblCode03.Name = "lblCode03"
        Me.lblCode03.Size = New System.Drawing.Size(51, 25)
        Me.lblCode03.TabIndex = 2
        Me.lblCode03.Text = "Code 03"
        Me.lblCode03.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCode01
        '
        Me.lblCode01.AutoSize = True
        Me.lblCode01.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblCode01.Location = New System.Drawing.Point(3, 0)
        Me.lblCode01.Name = "lblCode01"
        Me.lblCode01.Size = New System.Drawing.Size(51, 25)
        Me.lblCode01.TabIndex = 0
        Me.lblCode01.Text = "Code 01"
        Me.lblCode01.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCode02
        '
        Me.lblCode02.AutoSize = True
        Me.lblCode02.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblCode02.Location = New System.Drawing.Point(117, 0)
        Me.lblCode02.Name = "lblCode02"
        Me.lblCode02.Size = New System.Drawing.Size(51, 25)
        Me.lblCode02.TabIndex = 1
        Me.lblCode02.Text = "Code 02"
        Me.lblCode02.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCode04
        '
        Me.lblCode04.AutoSize = True
        Me.lblCode04.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblCode04.Location = New System.Drawing.Point(117, 25)
        Me.lblCode04.Name = "lblCode04"
        Me.lblCode04.Size = New System.Drawing.Size(51, 25)
        Me.lblCode04.TabIndex = 3
        Me.lblCode04.Text = "Code 04"
        Me.lblCode04.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCode06
        '
        Me.lblCode06.AutoSize = True
        Me.lblCode06.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblCode06.Location = New System.Drawing.Point(117, 50)
        Me.lblCode06.Name = "lblCode06"
        Me.lblCode06.Size = New System.Drawing.Size(51, 25)
        Me.lblCode06.TabIndex = 5
        Me.lblCode06.Text = "Code 06"
        Me.lblCode06.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCode08
        '
        Me.lblCode08.AutoSize = True
        Me.lblCode08.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblCode08.Location = New System.Drawing.Point(117, 75)
        Me.lblCode08.Name = "lblCode08"
        Me.lblCode08.Size = New System.Drawing.Size(51, 25)
        Me.lblCode08.TabIndex = 7
        Me.lblCode08.Text = "Code 08"
        Me.lblCode08.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCustCode
        '
        Me.lblCustCode.AutoSize = True
        Me.lblCustCode.Location = New System.Drawing.Point(21, 70)
        Me.lblCustCode.Name = "lblCustCode"
        Me.lblCustCode.Size = New System.Drawing.Size(79, 13)
        Me.lblCustCode.TabIndex = 3
        Me.lblCustCode.Text = "Customer Code"
        '
        'txtCompName
        '
        Me.txtCompName.Location = New System.Drawing.Point(119, 27)
        Me.txtCompName.Name = "txtCompName"
        Me.txtCompName.Size = New System.Drawing.Size(226, 20)
        Me.txtCompName.TabIndex = 2
        '
        'lblCompName
        '
        Me.lblCompName.AutoSize = True
        Me.lblCompName.Location = New System.Drawing.Point(21, 30)
        Me.lblCompName.Name = "lblCompName"
        Me.lblCompName.Size = New System.Drawing.Size(82, 13)
        Me.lblCompName.TabIndex = 1
        Me.lblCompName.Text = "Company Name"
        '
        'btnEdit_CompConfig
        '
        Me.btnEdit_CompConfig.Location = New System.Drawing.Point(60, 199)
        Me.btnEdit_CompConfig.Name = "btnEdit_CompConfig"
        Me.btnEdit_CompConfig.Size = New System.Drawing.Size(85, 37)
        Me.btnEdit_CompConfig.TabIndex = 11
        Me.btnEdit_CompConfig.Text = "Edit"
        Me.btnEdit_CompConfig.UseVisualStyleBackColor = True
        '
        'btnCancelComp
        '
        Me.btnCancelComp.Location = New System.Drawing.Point(228, 199)
        Me.btnCancelComp.Name = "btnCancelComp"
        Me.btnCancelComp.Size = New System.Drawing.Size(85, 37)
        Me.btnCancelComp.TabIndex = 10
        Me.btnCancelComp.Text = "Cancel"
        Me.btnCancelComp.UseVisualStyleBackColor = True
        '
        'btnupdate_CompConfig
        '
        Me.btnupdate_CompConfig.Location = New System.Drawing.Point(60, 199)
        Me.btnupdate_CompConfig.Name = "btnupdate_CompConfig"
        Me.btnupdate_CompConfig.Size = New System.Drawing.Size(85, 37)
        Me.btnupdate_CompConfig.TabIndex = 9
        Me.btnupdate_CompConfig.Text = "Update"
        Me.btnupdate_CompConfig.UseVisualStyleBackColor = True
        '
        'btnCloseComp
        '
        Me.btnCloseComp.Location = New System.Drawing.Point(228, 199)
        Me.btnCloseComp.Name = "btnCloseComp"
        Me.btnCloseComp.Size = New System.Drawing.Size(85, 37)
        Me.btnCloseComp.TabIndex = 12
        Me.btnCloseComp.Text = "Close"
        Me.btnCloseComp.UseVisualStyleBackColor = True
        '
        'TabsysConf
        '
        Me.TabsysConf.Controls.Add(Me.lnkLabelSettings)
        Me.TabsysConf.Controls.Add(Me.btnSysConfig_Default)
        Me.TabsysConf.Controls.Add(Me.SplitContainer1)
        Me.TabsysConf.Controls.Add(Me.Label6)
        Me.TabsysConf.Controls.Add(Me.checkAlarm)
        Me.TabsysConf.Controls.Add(Me.btnClose_SysConfig)
        Me.TabsysConf.Controls.Add(Me.btnUpdate)
        Me.TabsysConf.Controls.Add(Me.pnlSysConfig_Testing)
        Me.TabsysConf.Location = New System.Drawing.Point(4, 22)
        Me.TabsysConf.Name = "TabsysConf"
        Me.TabsysConf.Padding = New System.Windows.Forms.Padding(3)
        Me.TabsysConf.Size = New System.Drawing.Size(376, 368)
        Me.TabsysConf.TabIndex = 2
        Me.TabsysConf.Text = "System Configuration"
        Me.TabsysConf.UseVisualStyleBackColor = True
        '
        'lnkLabelSettings
        '
        Me.lnkLabelSettings.AutoSize = True
        Me.lnkLabelSettings.Location = New System.Drawing.Point(29, 342)
        Me.lnkLabelSettings.Name = "lnkLabelSettings"
        Me.lnkLabelSettings.Size = New System.Drawing.Size(74, 13)
        Me.lnkLabelSettings.TabIndex = 64
        Me.lnkLabelSettings.TabStop = True
        Me.lnkLabelSettings.Text = "Label Settings"
        '
        'btnSysConfig_Default
        '
        Me.btnSysConfig_Default.Location = New System.Drawing.Point(196, 337)
        Me.btnSysConfig_Default.Name = "btnSysConfig_Default"
        Me.btnSysConfig_Default.Size = New System.Drawing.Size(75, 23)
        Me.btnSysConfig_Default.TabIndex = 33
        Me.btnSysConfig_Default.Text = "Default"
        Me.btnSysConfig_Default.UseVisualStyleBackColor = True
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Location = New System.Drawing.Point(3, 6)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.cboEncType)
        Me.SplitContainer1.Panel1.Controls.Add(Me.lblEncType)
        Me.SplitContainer1.Panel1.Controls.Add(Me.cboCardDigit)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label13)
        Me.SplitContainer1.Panel1.Controls.Add(Me.chkFireEvacEn)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label12)
        Me.SplitContainer1.Panel1.Controls.Add(Me.nudTotalFlr_VS)
        Me.SplitContainer1.Panel1.Controls.Add(Me.lblMaxFlr)
        Me.SplitContainer1.Panel1.Controls.Add(Me.lblConfigMaxFlr)
        Me.SplitContainer1.Panel1.Controls.Add(Me.chkEnableCPBoard)
        Me.SplitContainer1.Panel1.Controls.Add(Me.chkAlarmMsg)
        Me.SplitContainer1.Panel1.Controls.Add(Me.btnSysConfig_Test)
        Me.SplitContainer1.Panel1.Controls.Add(Me.rbtnSysConfig_Off)
        Me.SplitContainer1.Panel1.Controls.Add(Me.rbtnSysConfig_ON)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label10)
        Me.SplitContainer1.Panel1.Controls.Add(Me.checkExpiry)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label5)
        Me.SplitContainer1.Panel1.Controls.Add(Me.chkCfg_APB)
        Me.SplitContainer1.Panel1.Controls.Add(Me.CheckUpdate_DateTime)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label3)
        Me.SplitContainer1.Panel1.Controls.Add(Me.txtMaxConnRetry)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label4)
        Me.SplitContainer1.Panel1.Controls.Add(Me.chkAutoLogoutTime)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label2)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.txtAutoLogoutTime)
        Me.SplitContainer1.Panel1.Controls.Add(Me.txtConnRetryDelay)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.nudUpdate_Duration)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label7)
        Me.SplitContainer1.Panel2.Controls.Add(Me.txtUpdate_LastUpdate)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label8)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label9)
        Me.SplitContainer1.Size = New System.Drawing.Size(370, 325)
        Me.SplitContainer1.SplitterDistance = 257
        Me.SplitContainer1.TabIndex = 32
        '
        'cboEncType
        '
        Me.cboEncType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboEncType.FormattingEnabled = True
        Me.cboEncType.Items.AddRange(New Object() {"None", "RF50 Encoder", "PNP Encoder"})
        Me.cboEncType.Location = New System.Drawing.Point(164, 180)
        Me.cboEncType.Name = "cboEncType"
        Me.cboEncType.Size = New System.Drawing.Size(121, 21)
        Me.cboEncType.TabIndex = 81
        Me.cboEncType.Visible = False
        '
        'lblEncType
        '
        Me.lblEncType.AutoSize = True
        Me.lblEncType.Location = New System.Drawing.Point(26, 183)
        Me.lblEncType.Name = "lblEncType"
        Me.lblEncType.Size = New System.Drawing.Size(74, 13)
        Me.lblEncType.TabIndex = 80
        Me.lblEncType.Text = "Encoder Type"
        Me.lblEncType.Visible = False
        '
        'cboCardDigit
        '
        Me.cboCardDigit.BackColor = System.Drawing.SystemColors.Window
        Me.cboCardDigit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCardDigit.FormattingEnabled = True
        Me.cboCardDigit.Items.AddRange(New Object() {"6 Digit", "10 Digit", "6 Digit (Mifare)"})
        Me.cboCardDigit.Location = New System.Drawing.Point(164, 154)
        Me.cboCardDigit.Name = "cboCardDigit"
        Me.cboCardDigit.Size = New System.Drawing.Size(121, 21)
        Me.cboCardDigit.TabIndex = 79
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(26, 161)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(69, 13)
        Me.Label13.TabIndex = 78
        Me.Label13.Text = "Card Number"
        '
        'chkFireEvacEn
        '
        Me.chkFireEvacEn.AutoSize = True
        Me.chkFireEvacEn.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chkFireEvacEn.Location = New System.Drawing.Point(198, 4)
        Me.chkFireEvacEn.Name = "chkFireEvacEn"
        Me.chkFireEvacEn.Size = New System.Drawing.Size(136, 17)
        Me.chkFireEvacEn.TabIndex = 77
        Me.chkFireEvacEn.Text = "Enable Fire Evacuation"
        Me.chkFireEvacEn.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label12.Location = New System.Drawing.Point(220, 216)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(44, 13)
        Me.Label12.TabIndex = 76
        Me.Label12.Text = "Minutes"
        '
        'nudTotalFlr_VS
        '
        Me.nudTotalFlr_VS.Location = New System.Drawing.Point(164, 66)
        Me.nudTotalFlr_VS.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.nudTotalFlr_VS.Name = "nudTotalFlr_VS"
        Me.nudTotalFlr_VS.Size = New System.Drawing.Size(51, 20)
        Me.nudTotalFlr_VS.TabIndex = 75
        '
        'lblMaxFlr
        '
        Me.lblMaxFlr.AutoSize = True
        Me.lblMaxFlr.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblMaxFlr.Location = New System.Drawing.Point(220, 68)
        Me.lblMaxFlr.Name = "lblMaxFlr"
        Me.lblMaxFlr.Size = New System.Drawing.Size(74, 13)
        Me.lblMaxFlr.TabIndex = 74
        Me.lblMaxFlr.Text = "Floor (Max 30)"
        '
        'lblConfigMaxFlr
        '
        Me.lblConfigMaxFlr.AutoSize = True
        Me.lblConfigMaxFlr.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblConfigMaxFlr.Location = New System.Drawing.Point(26, 68)
        Me.lblConfigMaxFlr.Name = "lblConfigMaxFlr"
        Me.lblConfigMaxFlr.Size = New System.Drawing.Size(105, 13)
        Me.lblConfigMaxFlr.TabIndex = 73
        Me.lblConfigMaxFlr.Text = "Configure Total Floor"
        '
        'chkEnableCPBoard
        '
        Me.chkEnableCPBoard.AutoSize = True
        Me.chkEnableCPBoard.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chkEnableCPBoard.Location = New System.Drawing.Point(198, 24)
        Me.chkEnableCPBoard.Name = "chkEnableCPBoard"
        Me.chkEnableCPBoard.Size = New System.Drawing.Size(134, 17)
        Me.chkEnableCPBoard.TabIndex = 72
        Me.chkEnableCPBoard.Text = "Enable Car Park Board"
        Me.chkEnableCPBoard.UseVisualStyleBackColor = True
        Me.chkEnableCPBoard.Visible = False
        '
        'chkAlarmMsg
        '
        Me.chkAlarmMsg.AutoSize = True
        Me.chkAlarmMsg.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chkAlarmMsg.Location = New System.Drawing.Point(8, 24)
        Me.chkAlarmMsg.Name = "chkAlarmMsg"
        Me.chkAlarmMsg.Size = New System.Drawing.Size(158, 17)
        Me.chkAlarmMsg.TabIndex = 71
        Me.chkAlarmMsg.Text = "Enable Alarm Message Alert"
        Me.chkAlarmMsg.UseVisualStyleBackColor = True
        '
        'btnSysConfig_Test
        '
        Me.btnSysConfig_Test.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnSysConfig_Test.Location = New System.Drawing.Point(324, 132)
        Me.btnSysConfig_Test.Name = "btnSysConfig_Test"
        Me.btnSysConfig_Test.Size = New System.Drawing.Size(41, 23)
        Me.btnSysConfig_Test.TabIndex = 70
        Me.btnSysConfig_Test.Text = "Test"
        Me.btnSysConfig_Test.UseVisualStyleBackColor = True
        '
        'rbtnSysConfig_Off
        '
        Me.rbtnSysConfig_Off.AutoSize = True
        Me.rbtnSysConfig_Off.Checked = True
        Me.rbtnSysConfig_Off.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.rbtnSysConfig_Off.Location = New System.Drawing.Point(224, 135)
        Me.rbtnSysConfig_Off.Name = "rbtnSysConfig_Off"
        Me.rbtnSysConfig_Off.Size = New System.Drawing.Size(45, 17)
        Me.rbtnSysConfig_Off.TabIndex = 69
        Me.rbtnSysConfig_Off.TabStop = True
        Me.rbtnSysConfig_Off.Text = "OFF"
        Me.rbtnSysConfig_Off.UseVisualStyleBackColor = True
        '
        'rbtnSysConfig_ON
        '
        Me.rbtnSysConfig_ON.AutoSize = True
        Me.rbtnSysConfig_ON.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.rbtnSysConfig_ON.Location = New System.Drawing.Point(164, 135)
        Me.rbtnSysConfig_ON.Name = "rbtnSysConfig_ON"
        Me.rbtnSysConfig_ON.Size = New System.Drawing.Size(41, 17)
        Me.rbtnSysConfig_ON.TabIndex = 68
        Me.rbtnSysConfig_ON.Text = "ON"
        Me.rbtnSysConfig_ON.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label10.Location = New System.Drawing.Point(26, 137)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(114, 13)
        Me.Label10.TabIndex = 67
        Me.Label10.Text = "Enable MyKad Reader"
        '
        'checkExpiry
        '
        Me.checkExpiry.AutoSize = True
        Me.checkExpiry.Location = New System.Drawing.Point(8, 4)
        Me.checkExpiry.Name = "checkExpiry"
        Me.checkExpiry.Size = New System.Drawing.Size(189, 17)
        Me.checkExpiry.TabIndex = 0
        Me.checkExpiry.Text = "Enable Card Expiry Date Checking"
        Me.checkExpiry.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(60, 236)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(162, 13)
        Me.Label5.TabIndex = 26
        Me.Label5.Text = "Auto Update Date/Time Settings"
        '
        'chkCfg_APB
        '
        Me.chkCfg_APB.AutoSize = True
        Me.chkCfg_APB.Location = New System.Drawing.Point(8, 43)
        Me.chkCfg_APB.Name = "chkCfg_APB"
        Me.chkCfg_APB.Size = New System.Drawing.Size(167, 17)
        Me.chkCfg_APB.TabIndex = 3
        Me.chkCfg_APB.Text = "Enable Global Anti Pass Back"
        Me.chkCfg_APB.UseVisualStyleBackColor = True
        Me.chkCfg_APB.Visible = False
        '
        'CheckUpdate_DateTime
        '
        Me.CheckUpdate_DateTime.AutoSize = True
        Me.CheckUpdate_DateTime.Location = New System.Drawing.Point(8, 235)
        Me.CheckUpdate_DateTime.Name = "CheckUpdate_DateTime"
        Me.CheckUpdate_DateTime.Size = New System.Drawing.Size(59, 17)
        Me.CheckUpdate_DateTime.TabIndex = 25
        Me.CheckUpdate_DateTime.Text = "Enable"
        Me.CheckUpdate_DateTime.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(220, 115)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(62, 13)
        Me.Label3.TabIndex = 19
        Me.Label3.Text = "(5 - 60) Sec"
        '
        'txtMaxConnRetry
        '
        Me.txtMaxConnRetry.Location = New System.Drawing.Point(164, 89)
        Me.txtMaxConnRetry.Name = "txtMaxConnRetry"
        Me.txtMaxConnRetry.Size = New System.Drawing.Size(50, 20)
        Me.txtMaxConnRetry.TabIndex = 15
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(220, 92)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(40, 13)
        Me.Label4.TabIndex = 20
        Me.Label4.Text = "(1 - 10)"
        '
        'chkAutoLogoutTime
        '
        Me.chkAutoLogoutTime.AutoSize = True
        Me.chkAutoLogoutTime.Location = New System.Drawing.Point(8, 215)
        Me.chkAutoLogoutTime.Name = "chkAutoLogoutTime"
        Me.chkAutoLogoutTime.Size = New System.Drawing.Size(109, 17)
        Me.chkAutoLogoutTime.TabIndex = 24
        Me.chkAutoLogoutTime.Text = "Auto Logout After"
        Me.chkAutoLogoutTime.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(26, 115)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(119, 13)
        Me.Label2.TabIndex = 18
        Me.Label2.Text = "Connection Retry Delay"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(26, 92)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(109, 13)
        Me.Label1.TabIndex = 16
        Me.Label1.Text = "Max Connection Rety"
        '
        'txtAutoLogoutTime
        '
        Me.txtAutoLogoutTime.Location = New System.Drawing.Point(164, 213)
        Me.txtAutoLogoutTime.Name = "txtAutoLogoutTime"
        Me.txtAutoLogoutTime.Size = New System.Drawing.Size(50, 20)
        Me.txtAutoLogoutTime.TabIndex = 21
        '
        'txtConnRetryDelay
        '
        Me.txtConnRetryDelay.Location = New System.Drawing.Point(164, 112)
        Me.txtConnRetryDelay.Name = "txtConnRetryDelay"
        Me.txtConnRetryDelay.Size = New System.Drawing.Size(50, 20)
        Me.txtConnRetryDelay.TabIndex = 17
        '
        'nudUpdate_Duration
        '
        Me.nudUpdate_Duration.Location = New System.Drawing.Point(189, 11)
        Me.nudUpdate_Duration.Maximum = New Decimal(New Integer() {90, 0, 0, 0})
        Me.nudUpdate_Duration.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudUpdate_Duration.Name = "nudUpdate_Duration"
        Me.nudUpdate_Duration.Size = New System.Drawing.Size(50, 20)
        Me.nudUpdate_Duration.TabIndex = 38
        Me.nudUpdate_Duration.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(29, 13)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(50, 13)
        Me.Label7.TabIndex = 33
        Me.Label7.Text = "Duration "
        '
        'txtUpdate_LastUpdate
        '
        Me.txtUpdate_LastUpdate.Enabled = False
        Me.txtUpdate_LastUpdate.Location = New System.Drawing.Point(189, 34)
        Me.txtUpdate_LastUpdate.MaxLength = 10
        Me.txtUpdate_LastUpdate.Name = "txtUpdate_LastUpdate"
        Me.txtUpdate_LastUpdate.Size = New System.Drawing.Size(80, 20)
        Me.txtUpdate_LastUpdate.TabIndex = 37
        Me.txtUpdate_LastUpdate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtUpdate_LastUpdate.Visible = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(245, 13)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(67, 13)
        Me.Label8.TabIndex = 35
        Me.Label8.Text = "(1 - 90) Days"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(29, 37)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(158, 13)
        Me.Label9.TabIndex = 36
        Me.Label9.Text = "Last Update Date (dd/mm/yyyy)"
        Me.Label9.Visible = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(550, 46)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(60, 13)
        Me.Label6.TabIndex = 23
        Me.Label6.Text = "(1 - 60) Min"
        '
        'checkAlarm
        '
        Me.checkAlarm.AutoSize = True
        Me.checkAlarm.Location = New System.Drawing.Point(494, 22)
        Me.checkAlarm.Name = "checkAlarm"
        Me.checkAlarm.Size = New System.Drawing.Size(122, 17)
        Me.checkAlarm.TabIndex = 2
        Me.checkAlarm.Text = "Alarm Message Alert"
        Me.checkAlarm.UseVisualStyleBackColor = True
        '
        'btnClose_SysConfig
        '
        Me.btnClose_SysConfig.Location = New System.Drawing.Point(277, 337)
        Me.btnClose_SysConfig.Name = "btnClose_SysConfig"
        Me.btnClose_SysConfig.Size = New System.Drawing.Size(75, 23)
        Me.btnClose_SysConfig.TabIndex = 14
        Me.btnClose_SysConfig.Text = "Close"
        Me.btnClose_SysConfig.UseVisualStyleBackColor = True
        '
        'btnUpdate
        '
        Me.btnUpdate.Location = New System.Drawing.Point(115, 337)
        Me.btnUpdate.Name = "btnUpdate"
        Me.btnUpdate.Size = New System.Drawing.Size(75, 23)
        Me.btnUpdate.TabIndex = 13
        Me.btnUpdate.Text = "Update"
        Me.btnUpdate.UseVisualStyleBackColor = True
        '
        'pnlSysConfig_Testing
        '
        Me.pnlSysConfig_Testing.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlSysConfig_Testing.Controls.Add(Me.Label11)
        Me.pnlSysConfig_Testing.Location = New System.Drawing.Point(106, 104)
        Me.pnlSysConfig_Testing.Name = "pnlSysConfig_Testing"
        Me.pnlSysConfig_Testing.Size = New System.Drawing.Size(179, 36)
        Me.pnlSysConfig_Testing.TabIndex = 68
        Me.pnlSysConfig_Testing.Visible = False
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(12, 7)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(155, 23)
        Me.Label11.TabIndex = 0
        Me.Label11.Text = "Please wait 4 sec"
        '
        'AxWinsock1
        '
        Me.AxWinsock1.Enabled = True
        Me.AxWinsock1.Location = New System.Drawing.Point(8, 8)
        Me.AxWinsock1.Name = "AxWinsock1"
        Me.AxWinsock1.OcxState = CType(resources.GetObject("AxWinsock1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxWinsock1.Size = New System.Drawing.Size(28, 28)
        Me.AxWinsock1.TabIndex = 31
        '
        'frmSysSetup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(384, 394)
        Me.Controls.Add(Me.tabSystemSetup)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSysSetup"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Configuration"
        Me.tabSystemSetup.ResumeLayout(False)
        Me.TabSerNDatabase.ResumeLayout(False)
        Me.TabSerNDatabase.PerformLayout()
        Me.Search_Msg.ResumeLayout(False)
        Me.Search_Msg.PerformLayout()
        Me.TabCompConf.ResumeLayout(False)
        Me.TabCompConf.PerformLayout()
        Me.panelCustCode.ResumeLayout(False)
        Me.panelCustCode.PerformLayout()
        Me.TabsysConf.ResumeLayout(False)
        Me.TabsysConf.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.Panel2.PerformLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.nudTotalFlr_VS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudUpdate_Duration, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlSysConfig_Testing.ResumeLayout(False)
        CType(Me.AxWinsock1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
