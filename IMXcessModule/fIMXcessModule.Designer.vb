Partial Class fIMXcessModule
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.tclIMXcess = New System.Windows.Forms.TabControl()
        Me.tpgCard_View = New System.Windows.Forms.TabPage()
        Me.btnClear = New System.Windows.Forms.Button()
        Me.btnView_ClearInfo = New System.Windows.Forms.Button()
        Me.btnView_Read = New System.Windows.Forms.Button()
        Me.gboView_DBInfo = New System.Windows.Forms.GroupBox()
        Me.lstView_DBInfo = New System.Windows.Forms.ListBox()
        Me.btnView_Close = New System.Windows.Forms.Button()
        Me.gboView_CardInfo = New System.Windows.Forms.GroupBox()
        Me.lstView_CardInfo = New System.Windows.Forms.ListBox()
        Me.tpgCard_User = New System.Windows.Forms.TabPage()
        Me.spcUser = New System.Windows.Forms.SplitContainer()
        Me.dgvUser = New System.Windows.Forms.DataGridView()
        Me.pnlUser_Filter = New System.Windows.Forms.Panel()
        Me.btnUser_Search = New System.Windows.Forms.Button()
        Me.txtUser_Search = New System.Windows.Forms.TextBox()
        Me.lblUser_SearchBy = New System.Windows.Forms.Label()
        Me.btnUser_Issue = New System.Windows.Forms.Button()
        Me.btnUser_Close = New System.Windows.Forms.Button()
        Me.txtUser_Name = New System.Windows.Forms.TextBox()
        Me.lblUser_StaffName = New System.Windows.Forms.Label()
        Me.txtUser_CardNo = New System.Windows.Forms.TextBox()
        Me.lblUser_SelectCardNo = New System.Windows.Forms.Label()
        Me.tpgCard_Mgmt = New System.Windows.Forms.TabPage()
        Me.spcCard_Mgmt = New System.Windows.Forms.SplitContainer()
        Me.btnMgmt_Close = New System.Windows.Forms.Button()
        Me.rbtnMgmt_UnblockAll = New System.Windows.Forms.RadioButton()
        Me.rbtnMgmt_Unblock = New System.Windows.Forms.RadioButton()
        Me.rbtnMgmt_Block = New System.Windows.Forms.RadioButton()
        Me.rbtnMgmt_Security = New System.Windows.Forms.RadioButton()
        Me.rbtnMgmt_Programming = New System.Windows.Forms.RadioButton()
        Me.rbtnMgmt_Authorization = New System.Windows.Forms.RadioButton()
        Me.gboMgmt_Unblock = New System.Windows.Forms.GroupBox()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.dgvUnblock = New System.Windows.Forms.DataGridView()
        Me.btnUnblock_SelectUser = New System.Windows.Forms.Button()
        Me.txtUnblock_IssueTo = New System.Windows.Forms.TextBox()
        Me.lblUnblock_Issue = New System.Windows.Forms.Label()
        Me.btnUnblock_IssueTo = New System.Windows.Forms.Button()
        Me.gboMgmt_System = New System.Windows.Forms.GroupBox()
        Me.lblMgmt_PrgmMins = New System.Windows.Forms.Label()
        Me.nudMgmt_Clock = New System.Windows.Forms.NumericUpDown()
        Me.lblMgmt_PrgmClock = New System.Windows.Forms.Label()
        Me.cboMgmt_PrgDev = New System.Windows.Forms.ComboBox()
        Me.lblMgmt_Prgm = New System.Windows.Forms.Label()
        Me.btnMgmt_IssueTo = New System.Windows.Forms.Button()
        Me.btnMgmt_Select = New System.Windows.Forms.Button()
        Me.txtMgmt_IssueTo = New System.Windows.Forms.TextBox()
        Me.lblMgmt_IssueTo = New System.Windows.Forms.Label()
        Me.gboMgmt_Block = New System.Windows.Forms.GroupBox()
        Me.spcMgmt_Block = New System.Windows.Forms.SplitContainer()
        Me.dgvBlock = New System.Windows.Forms.DataGridView()
        Me.btnBlock_SelectUser = New System.Windows.Forms.Button()
        Me.txtBlock_IssueTo = New System.Windows.Forms.TextBox()
        Me.lblBlock_IssueTo = New System.Windows.Forms.Label()
        Me.btnBlock_IssueTo = New System.Windows.Forms.Button()
        Me.tpgReport = New System.Windows.Forms.TabPage()
        Me.gboReport_Filter = New System.Windows.Forms.GroupBox()
        Me.cboReport_CardNoTo = New System.Windows.Forms.ComboBox()
        Me.lblReport_CardNoTo = New System.Windows.Forms.Label()
        Me.lblReport_CardNo = New System.Windows.Forms.Label()
        Me.lblReport_IssuedDateTo = New System.Windows.Forms.Label()
        Me.lblReport_IssuedDateFrom = New System.Windows.Forms.Label()
        Me.cboReport_CardType = New System.Windows.Forms.ComboBox()
        Me.dtpReport_IssuedDateTo = New System.Windows.Forms.DateTimePicker()
        Me.lblReport_CardType = New System.Windows.Forms.Label()
        Me.lblReport_IssuedDate = New System.Windows.Forms.Label()
        Me.lblReport_CardNoFrom = New System.Windows.Forms.Label()
        Me.cboReport_CardNoFrom = New System.Windows.Forms.ComboBox()
        Me.dtpReport_IssuedDateFrom = New System.Windows.Forms.DateTimePicker()
        Me.cboReport_Type = New System.Windows.Forms.ComboBox()
        Me.lblReport_Select = New System.Windows.Forms.Label()
        Me.btnReport_Close = New System.Windows.Forms.Button()
        Me.btnReport_Display = New System.Windows.Forms.Button()
        Me.tpgCard_Settings = New System.Windows.Forms.TabPage()
        Me.btnSettings_Restore = New System.Windows.Forms.Button()
        Me.btnSettings_Set = New System.Windows.Forms.Button()
        Me.txtSettings_CustCode = New System.Windows.Forms.TextBox()
        Me.lblSettings_CustCode = New System.Windows.Forms.Label()
        Me.btnSettings_Close = New System.Windows.Forms.Button()
        Me.tclIMXcess.SuspendLayout()
        Me.tpgCard_View.SuspendLayout()
        Me.gboView_DBInfo.SuspendLayout()
        Me.gboView_CardInfo.SuspendLayout()
        Me.tpgCard_User.SuspendLayout()
        CType(Me.spcUser, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.spcUser.Panel1.SuspendLayout()
        Me.spcUser.Panel2.SuspendLayout()
        Me.spcUser.SuspendLayout()
        CType(Me.dgvUser, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlUser_Filter.SuspendLayout()
        Me.tpgCard_Mgmt.SuspendLayout()
        CType(Me.spcCard_Mgmt, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.spcCard_Mgmt.Panel1.SuspendLayout()
        Me.spcCard_Mgmt.Panel2.SuspendLayout()
        Me.spcCard_Mgmt.SuspendLayout()
        Me.gboMgmt_Unblock.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.dgvUnblock, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gboMgmt_System.SuspendLayout()
        CType(Me.nudMgmt_Clock, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gboMgmt_Block.SuspendLayout()
        CType(Me.spcMgmt_Block, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.spcMgmt_Block.Panel1.SuspendLayout()
        Me.spcMgmt_Block.Panel2.SuspendLayout()
        Me.spcMgmt_Block.SuspendLayout()
        CType(Me.dgvBlock, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpgReport.SuspendLayout()
        Me.gboReport_Filter.SuspendLayout()
        Me.tpgCard_Settings.SuspendLayout()
        Me.SuspendLayout()
        '
        'tclIMXcess
        '
        Me.tclIMXcess.Controls.Add(Me.tpgCard_View)
        Me.tclIMXcess.Controls.Add(Me.tpgCard_User)
        Me.tclIMXcess.Controls.Add(Me.tpgCard_Mgmt)
        Me.tclIMXcess.Controls.Add(Me.tpgReport)
        Me.tclIMXcess.Controls.Add(Me.tpgCard_Settings)
        Me.tclIMXcess.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tclIMXcess.Location = New System.Drawing.Point(0, 0)
        Me.tclIMXcess.Name = "tclIMXcess"
        Me.tclIMXcess.SelectedIndex = 0
        Me.tclIMXcess.Size = New System.Drawing.Size(867, 535)
        Me.tclIMXcess.TabIndex = 0
        '
        'tpgCard_View
        '
        Me.tpgCard_View.Controls.Add(Me.btnClear)
        Me.tpgCard_View.Controls.Add(Me.btnView_ClearInfo)
        Me.tpgCard_View.Controls.Add(Me.btnView_Read)
        Me.tpgCard_View.Controls.Add(Me.gboView_DBInfo)
        Me.tpgCard_View.Controls.Add(Me.btnView_Close)
        Me.tpgCard_View.Controls.Add(Me.gboView_CardInfo)
        Me.tpgCard_View.Location = New System.Drawing.Point(4, 22)
        Me.tpgCard_View.Name = "tpgCard_View"
        Me.tpgCard_View.Padding = New System.Windows.Forms.Padding(3)
        Me.tpgCard_View.Size = New System.Drawing.Size(859, 509)
        Me.tpgCard_View.TabIndex = 2
        Me.tpgCard_View.Text = "Read && Recycle Card Information"
        Me.tpgCard_View.UseVisualStyleBackColor = True
        '
        'btnClear
        '
        Me.btnClear.Location = New System.Drawing.Point(185, 465)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(136, 40)
        Me.btnClear.TabIndex = 9
        Me.btnClear.Text = "Clear Screen Information"
        Me.btnClear.UseVisualStyleBackColor = True
        '
        'btnView_ClearInfo
        '
        Me.btnView_ClearInfo.Location = New System.Drawing.Point(545, 465)
        Me.btnView_ClearInfo.Name = "btnView_ClearInfo"
        Me.btnView_ClearInfo.Size = New System.Drawing.Size(136, 41)
        Me.btnView_ClearInfo.TabIndex = 8
        Me.btnView_ClearInfo.Text = "Recycle Card"
        Me.btnView_ClearInfo.UseVisualStyleBackColor = True
        '
        'btnView_Read
        '
        Me.btnView_Read.Location = New System.Drawing.Point(373, 465)
        Me.btnView_Read.Name = "btnView_Read"
        Me.btnView_Read.Size = New System.Drawing.Size(136, 41)
        Me.btnView_Read.TabIndex = 7
        Me.btnView_Read.Text = "Read Card Information"
        Me.btnView_Read.UseVisualStyleBackColor = True
        '
        'gboView_DBInfo
        '
        Me.gboView_DBInfo.Controls.Add(Me.lstView_DBInfo)
        Me.gboView_DBInfo.Location = New System.Drawing.Point(467, 6)
        Me.gboView_DBInfo.Name = "gboView_DBInfo"
        Me.gboView_DBInfo.Size = New System.Drawing.Size(409, 436)
        Me.gboView_DBInfo.TabIndex = 6
        Me.gboView_DBInfo.TabStop = False
        Me.gboView_DBInfo.Text = "Database Information"
        '
        'lstView_DBInfo
        '
        Me.lstView_DBInfo.FormattingEnabled = True
        Me.lstView_DBInfo.Location = New System.Drawing.Point(6, 19)
        Me.lstView_DBInfo.Name = "lstView_DBInfo"
        Me.lstView_DBInfo.Size = New System.Drawing.Size(397, 407)
        Me.lstView_DBInfo.TabIndex = 1
        '
        'btnView_Close
        '
        Me.btnView_Close.Location = New System.Drawing.Point(723, 465)
        Me.btnView_Close.Name = "btnView_Close"
        Me.btnView_Close.Size = New System.Drawing.Size(136, 41)
        Me.btnView_Close.TabIndex = 5
        Me.btnView_Close.Text = "Close"
        Me.btnView_Close.UseVisualStyleBackColor = True
        '
        'gboView_CardInfo
        '
        Me.gboView_CardInfo.Controls.Add(Me.lstView_CardInfo)
        Me.gboView_CardInfo.Location = New System.Drawing.Point(26, 6)
        Me.gboView_CardInfo.Name = "gboView_CardInfo"
        Me.gboView_CardInfo.Size = New System.Drawing.Size(409, 436)
        Me.gboView_CardInfo.TabIndex = 0
        Me.gboView_CardInfo.TabStop = False
        Me.gboView_CardInfo.Text = "Card Information"
        '
        'lstView_CardInfo
        '
        Me.lstView_CardInfo.FormattingEnabled = True
        Me.lstView_CardInfo.Location = New System.Drawing.Point(6, 19)
        Me.lstView_CardInfo.Name = "lstView_CardInfo"
        Me.lstView_CardInfo.Size = New System.Drawing.Size(397, 407)
        Me.lstView_CardInfo.TabIndex = 0
        '
        'tpgCard_User
        '
        Me.tpgCard_User.Controls.Add(Me.spcUser)
        Me.tpgCard_User.Location = New System.Drawing.Point(4, 22)
        Me.tpgCard_User.Name = "tpgCard_User"
        Me.tpgCard_User.Padding = New System.Windows.Forms.Padding(3)
        Me.tpgCard_User.Size = New System.Drawing.Size(859, 509)
        Me.tpgCard_User.TabIndex = 0
        Me.tpgCard_User.Text = "User Card"
        Me.tpgCard_User.UseVisualStyleBackColor = True
        '
        'spcUser
        '
        Me.spcUser.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.spcUser.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spcUser.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.spcUser.Location = New System.Drawing.Point(3, 3)
        Me.spcUser.Name = "spcUser"
        Me.spcUser.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'spcUser.Panel1
        '
        Me.spcUser.Panel1.Controls.Add(Me.dgvUser)
        Me.spcUser.Panel1.Controls.Add(Me.pnlUser_Filter)
        '
        'spcUser.Panel2
        '
        Me.spcUser.Panel2.Controls.Add(Me.btnUser_Issue)
        Me.spcUser.Panel2.Controls.Add(Me.btnUser_Close)
        Me.spcUser.Panel2.Controls.Add(Me.txtUser_Name)
        Me.spcUser.Panel2.Controls.Add(Me.lblUser_StaffName)
        Me.spcUser.Panel2.Controls.Add(Me.txtUser_CardNo)
        Me.spcUser.Panel2.Controls.Add(Me.lblUser_SelectCardNo)
        Me.spcUser.Size = New System.Drawing.Size(853, 503)
        Me.spcUser.SplitterDistance = 426
        Me.spcUser.TabIndex = 0
        '
        'dgvUser
        '
        Me.dgvUser.AllowUserToAddRows = False
        Me.dgvUser.AllowUserToDeleteRows = False
        Me.dgvUser.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvUser.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvUser.Location = New System.Drawing.Point(0, 53)
        Me.dgvUser.Name = "dgvUser"
        Me.dgvUser.ReadOnly = True
        Me.dgvUser.RowHeadersVisible = False
        Me.dgvUser.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvUser.Size = New System.Drawing.Size(851, 371)
        Me.dgvUser.TabIndex = 1
        '
        'pnlUser_Filter
        '
        Me.pnlUser_Filter.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlUser_Filter.Controls.Add(Me.btnUser_Search)
        Me.pnlUser_Filter.Controls.Add(Me.txtUser_Search)
        Me.pnlUser_Filter.Controls.Add(Me.lblUser_SearchBy)
        Me.pnlUser_Filter.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlUser_Filter.Location = New System.Drawing.Point(0, 0)
        Me.pnlUser_Filter.Name = "pnlUser_Filter"
        Me.pnlUser_Filter.Size = New System.Drawing.Size(851, 53)
        Me.pnlUser_Filter.TabIndex = 0
        '
        'btnUser_Search
        '
        Me.btnUser_Search.Location = New System.Drawing.Point(645, 14)
        Me.btnUser_Search.Name = "btnUser_Search"
        Me.btnUser_Search.Size = New System.Drawing.Size(75, 23)
        Me.btnUser_Search.TabIndex = 4
        Me.btnUser_Search.Text = "Search"
        Me.btnUser_Search.UseVisualStyleBackColor = True
        '
        'txtUser_Search
        '
        Me.txtUser_Search.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtUser_Search.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtUser_Search.Location = New System.Drawing.Point(325, 15)
        Me.txtUser_Search.Name = "txtUser_Search"
        Me.txtUser_Search.Size = New System.Drawing.Size(303, 20)
        Me.txtUser_Search.TabIndex = 3
        '
        'lblUser_SearchBy
        '
        Me.lblUser_SearchBy.AutoSize = True
        Me.lblUser_SearchBy.Location = New System.Drawing.Point(20, 19)
        Me.lblUser_SearchBy.Name = "lblUser_SearchBy"
        Me.lblUser_SearchBy.Size = New System.Drawing.Size(271, 13)
        Me.lblUser_SearchBy.TabIndex = 2
        Me.lblUser_SearchBy.Text = "Enter Search Keyword (e.g. Card number or Staff Name)"
        '
        'btnUser_Issue
        '
        Me.btnUser_Issue.Location = New System.Drawing.Point(565, 19)
        Me.btnUser_Issue.Name = "btnUser_Issue"
        Me.btnUser_Issue.Size = New System.Drawing.Size(112, 33)
        Me.btnUser_Issue.TabIndex = 5
        Me.btnUser_Issue.Text = "Issue User Card"
        Me.btnUser_Issue.UseVisualStyleBackColor = True
        '
        'btnUser_Close
        '
        Me.btnUser_Close.Location = New System.Drawing.Point(734, 19)
        Me.btnUser_Close.Name = "btnUser_Close"
        Me.btnUser_Close.Size = New System.Drawing.Size(112, 33)
        Me.btnUser_Close.TabIndex = 4
        Me.btnUser_Close.Text = "Close"
        Me.btnUser_Close.UseVisualStyleBackColor = True
        '
        'txtUser_Name
        '
        Me.txtUser_Name.BackColor = System.Drawing.SystemColors.Window
        Me.txtUser_Name.Location = New System.Drawing.Point(262, 26)
        Me.txtUser_Name.Name = "txtUser_Name"
        Me.txtUser_Name.ReadOnly = True
        Me.txtUser_Name.Size = New System.Drawing.Size(282, 20)
        Me.txtUser_Name.TabIndex = 3
        '
        'lblUser_StaffName
        '
        Me.lblUser_StaffName.AutoSize = True
        Me.lblUser_StaffName.Location = New System.Drawing.Point(196, 29)
        Me.lblUser_StaffName.Name = "lblUser_StaffName"
        Me.lblUser_StaffName.Size = New System.Drawing.Size(60, 13)
        Me.lblUser_StaffName.TabIndex = 2
        Me.lblUser_StaffName.Text = "Staff Name"
        '
        'txtUser_CardNo
        '
        Me.txtUser_CardNo.BackColor = System.Drawing.SystemColors.Window
        Me.txtUser_CardNo.Location = New System.Drawing.Point(79, 26)
        Me.txtUser_CardNo.Name = "txtUser_CardNo"
        Me.txtUser_CardNo.ReadOnly = True
        Me.txtUser_CardNo.Size = New System.Drawing.Size(100, 20)
        Me.txtUser_CardNo.TabIndex = 1
        '
        'lblUser_SelectCardNo
        '
        Me.lblUser_SelectCardNo.AutoSize = True
        Me.lblUser_SelectCardNo.Location = New System.Drawing.Point(21, 29)
        Me.lblUser_SelectCardNo.Name = "lblUser_SelectCardNo"
        Me.lblUser_SelectCardNo.Size = New System.Drawing.Size(49, 13)
        Me.lblUser_SelectCardNo.TabIndex = 0
        Me.lblUser_SelectCardNo.Text = "Card No."
        '
        'tpgCard_Mgmt
        '
        Me.tpgCard_Mgmt.Controls.Add(Me.spcCard_Mgmt)
        Me.tpgCard_Mgmt.Location = New System.Drawing.Point(4, 22)
        Me.tpgCard_Mgmt.Name = "tpgCard_Mgmt"
        Me.tpgCard_Mgmt.Padding = New System.Windows.Forms.Padding(3)
        Me.tpgCard_Mgmt.Size = New System.Drawing.Size(859, 509)
        Me.tpgCard_Mgmt.TabIndex = 1
        Me.tpgCard_Mgmt.Text = "Management Card"
        Me.tpgCard_Mgmt.UseVisualStyleBackColor = True
        '
        'spcCard_Mgmt
        '
        Me.spcCard_Mgmt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.spcCard_Mgmt.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spcCard_Mgmt.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.spcCard_Mgmt.Location = New System.Drawing.Point(3, 3)
        Me.spcCard_Mgmt.Name = "spcCard_Mgmt"
        '
        'spcCard_Mgmt.Panel1
        '
        Me.spcCard_Mgmt.Panel1.Controls.Add(Me.btnMgmt_Close)
        Me.spcCard_Mgmt.Panel1.Controls.Add(Me.rbtnMgmt_UnblockAll)
        Me.spcCard_Mgmt.Panel1.Controls.Add(Me.rbtnMgmt_Unblock)
        Me.spcCard_Mgmt.Panel1.Controls.Add(Me.rbtnMgmt_Block)
        Me.spcCard_Mgmt.Panel1.Controls.Add(Me.rbtnMgmt_Security)
        Me.spcCard_Mgmt.Panel1.Controls.Add(Me.rbtnMgmt_Programming)
        Me.spcCard_Mgmt.Panel1.Controls.Add(Me.rbtnMgmt_Authorization)
        '
        'spcCard_Mgmt.Panel2
        '
        Me.spcCard_Mgmt.Panel2.Controls.Add(Me.gboMgmt_Unblock)
        Me.spcCard_Mgmt.Panel2.Controls.Add(Me.gboMgmt_System)
        Me.spcCard_Mgmt.Panel2.Controls.Add(Me.gboMgmt_Block)
        Me.spcCard_Mgmt.Size = New System.Drawing.Size(853, 503)
        Me.spcCard_Mgmt.SplitterDistance = 122
        Me.spcCard_Mgmt.TabIndex = 0
        '
        'btnMgmt_Close
        '
        Me.btnMgmt_Close.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMgmt_Close.Location = New System.Drawing.Point(4, 464)
        Me.btnMgmt_Close.Name = "btnMgmt_Close"
        Me.btnMgmt_Close.Size = New System.Drawing.Size(113, 37)
        Me.btnMgmt_Close.TabIndex = 6
        Me.btnMgmt_Close.Text = "Close"
        Me.btnMgmt_Close.UseVisualStyleBackColor = True
        '
        'rbtnMgmt_UnblockAll
        '
        Me.rbtnMgmt_UnblockAll.Appearance = System.Windows.Forms.Appearance.Button
        Me.rbtnMgmt_UnblockAll.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rbtnMgmt_UnblockAll.Location = New System.Drawing.Point(4, 218)
        Me.rbtnMgmt_UnblockAll.Name = "rbtnMgmt_UnblockAll"
        Me.rbtnMgmt_UnblockAll.Size = New System.Drawing.Size(113, 37)
        Me.rbtnMgmt_UnblockAll.TabIndex = 5
        Me.rbtnMgmt_UnblockAll.Tag = "CUA"
        Me.rbtnMgmt_UnblockAll.Text = "Unblock All Card"
        Me.rbtnMgmt_UnblockAll.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rbtnMgmt_UnblockAll.UseVisualStyleBackColor = True
        '
        'rbtnMgmt_Unblock
        '
        Me.rbtnMgmt_Unblock.Appearance = System.Windows.Forms.Appearance.Button
        Me.rbtnMgmt_Unblock.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rbtnMgmt_Unblock.Location = New System.Drawing.Point(4, 175)
        Me.rbtnMgmt_Unblock.Name = "rbtnMgmt_Unblock"
        Me.rbtnMgmt_Unblock.Size = New System.Drawing.Size(113, 37)
        Me.rbtnMgmt_Unblock.TabIndex = 4
        Me.rbtnMgmt_Unblock.Tag = "CUB"
        Me.rbtnMgmt_Unblock.Text = "Unblock Card"
        Me.rbtnMgmt_Unblock.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rbtnMgmt_Unblock.UseVisualStyleBackColor = True
        '
        'rbtnMgmt_Block
        '
        Me.rbtnMgmt_Block.Appearance = System.Windows.Forms.Appearance.Button
        Me.rbtnMgmt_Block.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rbtnMgmt_Block.Location = New System.Drawing.Point(4, 132)
        Me.rbtnMgmt_Block.Name = "rbtnMgmt_Block"
        Me.rbtnMgmt_Block.Size = New System.Drawing.Size(113, 37)
        Me.rbtnMgmt_Block.TabIndex = 3
        Me.rbtnMgmt_Block.Tag = "CBK"
        Me.rbtnMgmt_Block.Text = "Block Card"
        Me.rbtnMgmt_Block.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rbtnMgmt_Block.UseVisualStyleBackColor = True
        '
        'rbtnMgmt_Security
        '
        Me.rbtnMgmt_Security.Appearance = System.Windows.Forms.Appearance.Button
        Me.rbtnMgmt_Security.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rbtnMgmt_Security.Location = New System.Drawing.Point(4, 89)
        Me.rbtnMgmt_Security.Name = "rbtnMgmt_Security"
        Me.rbtnMgmt_Security.Size = New System.Drawing.Size(113, 37)
        Me.rbtnMgmt_Security.TabIndex = 2
        Me.rbtnMgmt_Security.Tag = "CSE"
        Me.rbtnMgmt_Security.Text = "Security Card"
        Me.rbtnMgmt_Security.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rbtnMgmt_Security.UseVisualStyleBackColor = True
        '
        'rbtnMgmt_Programming
        '
        Me.rbtnMgmt_Programming.Appearance = System.Windows.Forms.Appearance.Button
        Me.rbtnMgmt_Programming.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rbtnMgmt_Programming.Location = New System.Drawing.Point(4, 46)
        Me.rbtnMgmt_Programming.Name = "rbtnMgmt_Programming"
        Me.rbtnMgmt_Programming.Size = New System.Drawing.Size(113, 37)
        Me.rbtnMgmt_Programming.TabIndex = 1
        Me.rbtnMgmt_Programming.Tag = "CPG"
        Me.rbtnMgmt_Programming.Text = "Programming Card"
        Me.rbtnMgmt_Programming.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rbtnMgmt_Programming.UseVisualStyleBackColor = True
        '
        'rbtnMgmt_Authorization
        '
        Me.rbtnMgmt_Authorization.Appearance = System.Windows.Forms.Appearance.Button
        Me.rbtnMgmt_Authorization.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rbtnMgmt_Authorization.Location = New System.Drawing.Point(4, 3)
        Me.rbtnMgmt_Authorization.Name = "rbtnMgmt_Authorization"
        Me.rbtnMgmt_Authorization.Size = New System.Drawing.Size(113, 37)
        Me.rbtnMgmt_Authorization.TabIndex = 0
        Me.rbtnMgmt_Authorization.Tag = "CAU"
        Me.rbtnMgmt_Authorization.Text = "Authorization Card"
        Me.rbtnMgmt_Authorization.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rbtnMgmt_Authorization.UseVisualStyleBackColor = True
        '
        'gboMgmt_Unblock
        '
        Me.gboMgmt_Unblock.Controls.Add(Me.SplitContainer1)
        Me.gboMgmt_Unblock.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gboMgmt_Unblock.Location = New System.Drawing.Point(0, 0)
        Me.gboMgmt_Unblock.Name = "gboMgmt_Unblock"
        Me.gboMgmt_Unblock.Size = New System.Drawing.Size(725, 501)
        Me.gboMgmt_Unblock.TabIndex = 2
        Me.gboMgmt_Unblock.TabStop = False
        Me.gboMgmt_Unblock.Text = "Management: Unblock Card"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.SplitContainer1.Location = New System.Drawing.Point(3, 16)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.dgvUnblock)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.btnUnblock_SelectUser)
        Me.SplitContainer1.Panel2.Controls.Add(Me.txtUnblock_IssueTo)
        Me.SplitContainer1.Panel2.Controls.Add(Me.lblUnblock_Issue)
        Me.SplitContainer1.Panel2.Controls.Add(Me.btnUnblock_IssueTo)
        Me.SplitContainer1.Size = New System.Drawing.Size(719, 482)
        Me.SplitContainer1.SplitterDistance = 426
        Me.SplitContainer1.TabIndex = 1
        '
        'dgvUnblock
        '
        Me.dgvUnblock.AllowUserToAddRows = False
        Me.dgvUnblock.AllowUserToDeleteRows = False
        Me.dgvUnblock.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvUnblock.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvUnblock.Location = New System.Drawing.Point(0, 0)
        Me.dgvUnblock.Name = "dgvUnblock"
        Me.dgvUnblock.ReadOnly = True
        Me.dgvUnblock.RowHeadersVisible = False
        Me.dgvUnblock.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvUnblock.Size = New System.Drawing.Size(717, 424)
        Me.dgvUnblock.TabIndex = 0
        '
        'btnUnblock_SelectUser
        '
        Me.btnUnblock_SelectUser.Location = New System.Drawing.Point(476, 14)
        Me.btnUnblock_SelectUser.Name = "btnUnblock_SelectUser"
        Me.btnUnblock_SelectUser.Size = New System.Drawing.Size(75, 23)
        Me.btnUnblock_SelectUser.TabIndex = 3
        Me.btnUnblock_SelectUser.Text = "Select User"
        Me.btnUnblock_SelectUser.UseVisualStyleBackColor = True
        '
        'txtUnblock_IssueTo
        '
        Me.txtUnblock_IssueTo.BackColor = System.Drawing.SystemColors.Window
        Me.txtUnblock_IssueTo.Location = New System.Drawing.Point(110, 16)
        Me.txtUnblock_IssueTo.Name = "txtUnblock_IssueTo"
        Me.txtUnblock_IssueTo.ReadOnly = True
        Me.txtUnblock_IssueTo.Size = New System.Drawing.Size(351, 20)
        Me.txtUnblock_IssueTo.TabIndex = 2
        '
        'lblUnblock_Issue
        '
        Me.lblUnblock_Issue.AutoSize = True
        Me.lblUnblock_Issue.Location = New System.Drawing.Point(6, 19)
        Me.lblUnblock_Issue.Name = "lblUnblock_Issue"
        Me.lblUnblock_Issue.Size = New System.Drawing.Size(98, 13)
        Me.lblUnblock_Issue.TabIndex = 1
        Me.lblUnblock_Issue.Text = "* Issue card to user"
        '
        'btnUnblock_IssueTo
        '
        Me.btnUnblock_IssueTo.Location = New System.Drawing.Point(612, 8)
        Me.btnUnblock_IssueTo.Name = "btnUnblock_IssueTo"
        Me.btnUnblock_IssueTo.Size = New System.Drawing.Size(105, 35)
        Me.btnUnblock_IssueTo.TabIndex = 0
        Me.btnUnblock_IssueTo.Text = "Issue Card"
        Me.btnUnblock_IssueTo.UseVisualStyleBackColor = True
        '
        'gboMgmt_System
        '
        Me.gboMgmt_System.Controls.Add(Me.lblMgmt_PrgmMins)
        Me.gboMgmt_System.Controls.Add(Me.nudMgmt_Clock)
        Me.gboMgmt_System.Controls.Add(Me.lblMgmt_PrgmClock)
        Me.gboMgmt_System.Controls.Add(Me.cboMgmt_PrgDev)
        Me.gboMgmt_System.Controls.Add(Me.lblMgmt_Prgm)
        Me.gboMgmt_System.Controls.Add(Me.btnMgmt_IssueTo)
        Me.gboMgmt_System.Controls.Add(Me.btnMgmt_Select)
        Me.gboMgmt_System.Controls.Add(Me.txtMgmt_IssueTo)
        Me.gboMgmt_System.Controls.Add(Me.lblMgmt_IssueTo)
        Me.gboMgmt_System.Location = New System.Drawing.Point(28, 500)
        Me.gboMgmt_System.Name = "gboMgmt_System"
        Me.gboMgmt_System.Size = New System.Drawing.Size(769, 545)
        Me.gboMgmt_System.TabIndex = 0
        Me.gboMgmt_System.TabStop = False
        Me.gboMgmt_System.Text = "System"
        '
        'lblMgmt_PrgmMins
        '
        Me.lblMgmt_PrgmMins.AutoSize = True
        Me.lblMgmt_PrgmMins.Location = New System.Drawing.Point(392, 176)
        Me.lblMgmt_PrgmMins.Name = "lblMgmt_PrgmMins"
        Me.lblMgmt_PrgmMins.Size = New System.Drawing.Size(37, 13)
        Me.lblMgmt_PrgmMins.TabIndex = 8
        Me.lblMgmt_PrgmMins.Text = "(mins.)"
        '
        'nudMgmt_Clock
        '
        Me.nudMgmt_Clock.Location = New System.Drawing.Point(322, 172)
        Me.nudMgmt_Clock.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.nudMgmt_Clock.Name = "nudMgmt_Clock"
        Me.nudMgmt_Clock.Size = New System.Drawing.Size(64, 20)
        Me.nudMgmt_Clock.TabIndex = 7
        '
        'lblMgmt_PrgmClock
        '
        Me.lblMgmt_PrgmClock.AutoSize = True
        Me.lblMgmt_PrgmClock.Location = New System.Drawing.Point(61, 176)
        Me.lblMgmt_PrgmClock.Name = "lblMgmt_PrgmClock"
        Me.lblMgmt_PrgmClock.Size = New System.Drawing.Size(202, 13)
        Me.lblMgmt_PrgmClock.TabIndex = 6
        Me.lblMgmt_PrgmClock.Text = "Set the clock compensation time required"
        '
        'cboMgmt_PrgDev
        '
        Me.cboMgmt_PrgDev.FormattingEnabled = True
        Me.cboMgmt_PrgDev.Location = New System.Drawing.Point(322, 129)
        Me.cboMgmt_PrgDev.Name = "cboMgmt_PrgDev"
        Me.cboMgmt_PrgDev.Size = New System.Drawing.Size(194, 21)
        Me.cboMgmt_PrgDev.TabIndex = 5
        '
        'lblMgmt_Prgm
        '
        Me.lblMgmt_Prgm.AutoSize = True
        Me.lblMgmt_Prgm.Location = New System.Drawing.Point(61, 132)
        Me.lblMgmt_Prgm.Name = "lblMgmt_Prgm"
        Me.lblMgmt_Prgm.Size = New System.Drawing.Size(231, 13)
        Me.lblMgmt_Prgm.TabIndex = 4
        Me.lblMgmt_Prgm.Text = "Select Device for Programming card to issue for"
        '
        'btnMgmt_IssueTo
        '
        Me.btnMgmt_IssueTo.Location = New System.Drawing.Point(548, 422)
        Me.btnMgmt_IssueTo.Name = "btnMgmt_IssueTo"
        Me.btnMgmt_IssueTo.Size = New System.Drawing.Size(154, 47)
        Me.btnMgmt_IssueTo.TabIndex = 3
        Me.btnMgmt_IssueTo.Text = "Issue Card"
        Me.btnMgmt_IssueTo.UseVisualStyleBackColor = True
        '
        'btnMgmt_Select
        '
        Me.btnMgmt_Select.Location = New System.Drawing.Point(627, 84)
        Me.btnMgmt_Select.Name = "btnMgmt_Select"
        Me.btnMgmt_Select.Size = New System.Drawing.Size(75, 23)
        Me.btnMgmt_Select.TabIndex = 2
        Me.btnMgmt_Select.Text = "Select User"
        Me.btnMgmt_Select.UseVisualStyleBackColor = True
        '
        'txtMgmt_IssueTo
        '
        Me.txtMgmt_IssueTo.BackColor = System.Drawing.SystemColors.Window
        Me.txtMgmt_IssueTo.Location = New System.Drawing.Point(179, 86)
        Me.txtMgmt_IssueTo.Name = "txtMgmt_IssueTo"
        Me.txtMgmt_IssueTo.ReadOnly = True
        Me.txtMgmt_IssueTo.Size = New System.Drawing.Size(442, 20)
        Me.txtMgmt_IssueTo.TabIndex = 1
        '
        'lblMgmt_IssueTo
        '
        Me.lblMgmt_IssueTo.AutoSize = True
        Me.lblMgmt_IssueTo.Location = New System.Drawing.Point(61, 89)
        Me.lblMgmt_IssueTo.Name = "lblMgmt_IssueTo"
        Me.lblMgmt_IssueTo.Size = New System.Drawing.Size(98, 13)
        Me.lblMgmt_IssueTo.TabIndex = 0
        Me.lblMgmt_IssueTo.Text = "* Issue card to user"
        '
        'gboMgmt_Block
        '
        Me.gboMgmt_Block.Controls.Add(Me.spcMgmt_Block)
        Me.gboMgmt_Block.Location = New System.Drawing.Point(420, 258)
        Me.gboMgmt_Block.Name = "gboMgmt_Block"
        Me.gboMgmt_Block.Size = New System.Drawing.Size(765, 541)
        Me.gboMgmt_Block.TabIndex = 1
        Me.gboMgmt_Block.TabStop = False
        Me.gboMgmt_Block.Text = "Management: Block Card"
        '
        'spcMgmt_Block
        '
        Me.spcMgmt_Block.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.spcMgmt_Block.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spcMgmt_Block.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.spcMgmt_Block.Location = New System.Drawing.Point(3, 16)
        Me.spcMgmt_Block.Name = "spcMgmt_Block"
        Me.spcMgmt_Block.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'spcMgmt_Block.Panel1
        '
        Me.spcMgmt_Block.Panel1.Controls.Add(Me.dgvBlock)
        '
        'spcMgmt_Block.Panel2
        '
        Me.spcMgmt_Block.Panel2.Controls.Add(Me.btnBlock_SelectUser)
        Me.spcMgmt_Block.Panel2.Controls.Add(Me.txtBlock_IssueTo)
        Me.spcMgmt_Block.Panel2.Controls.Add(Me.lblBlock_IssueTo)
        Me.spcMgmt_Block.Panel2.Controls.Add(Me.btnBlock_IssueTo)
        Me.spcMgmt_Block.Size = New System.Drawing.Size(759, 522)
        Me.spcMgmt_Block.SplitterDistance = 466
        Me.spcMgmt_Block.TabIndex = 0
        '
        'dgvBlock
        '
        Me.dgvBlock.AllowUserToAddRows = False
        Me.dgvBlock.AllowUserToDeleteRows = False
        Me.dgvBlock.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvBlock.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvBlock.Location = New System.Drawing.Point(0, 0)
        Me.dgvBlock.Name = "dgvBlock"
        Me.dgvBlock.ReadOnly = True
        Me.dgvBlock.RowHeadersVisible = False
        Me.dgvBlock.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvBlock.Size = New System.Drawing.Size(757, 464)
        Me.dgvBlock.TabIndex = 0
        '
        'btnBlock_SelectUser
        '
        Me.btnBlock_SelectUser.Location = New System.Drawing.Point(476, 14)
        Me.btnBlock_SelectUser.Name = "btnBlock_SelectUser"
        Me.btnBlock_SelectUser.Size = New System.Drawing.Size(75, 23)
        Me.btnBlock_SelectUser.TabIndex = 3
        Me.btnBlock_SelectUser.Text = "Select User"
        Me.btnBlock_SelectUser.UseVisualStyleBackColor = True
        '
        'txtBlock_IssueTo
        '
        Me.txtBlock_IssueTo.BackColor = System.Drawing.SystemColors.Window
        Me.txtBlock_IssueTo.Location = New System.Drawing.Point(110, 16)
        Me.txtBlock_IssueTo.Name = "txtBlock_IssueTo"
        Me.txtBlock_IssueTo.ReadOnly = True
        Me.txtBlock_IssueTo.Size = New System.Drawing.Size(351, 20)
        Me.txtBlock_IssueTo.TabIndex = 2
        '
        'lblBlock_IssueTo
        '
        Me.lblBlock_IssueTo.AutoSize = True
        Me.lblBlock_IssueTo.Location = New System.Drawing.Point(6, 19)
        Me.lblBlock_IssueTo.Name = "lblBlock_IssueTo"
        Me.lblBlock_IssueTo.Size = New System.Drawing.Size(98, 13)
        Me.lblBlock_IssueTo.TabIndex = 1
        Me.lblBlock_IssueTo.Text = "* Issue card to user"
        '
        'btnBlock_IssueTo
        '
        Me.btnBlock_IssueTo.Location = New System.Drawing.Point(612, 8)
        Me.btnBlock_IssueTo.Name = "btnBlock_IssueTo"
        Me.btnBlock_IssueTo.Size = New System.Drawing.Size(105, 35)
        Me.btnBlock_IssueTo.TabIndex = 0
        Me.btnBlock_IssueTo.Text = "Issue Card"
        Me.btnBlock_IssueTo.UseVisualStyleBackColor = True
        '
        'tpgReport
        '
        Me.tpgReport.Controls.Add(Me.gboReport_Filter)
        Me.tpgReport.Controls.Add(Me.cboReport_Type)
        Me.tpgReport.Controls.Add(Me.lblReport_Select)
        Me.tpgReport.Controls.Add(Me.btnReport_Close)
        Me.tpgReport.Controls.Add(Me.btnReport_Display)
        Me.tpgReport.Location = New System.Drawing.Point(4, 22)
        Me.tpgReport.Name = "tpgReport"
        Me.tpgReport.Padding = New System.Windows.Forms.Padding(3)
        Me.tpgReport.Size = New System.Drawing.Size(859, 509)
        Me.tpgReport.TabIndex = 4
        Me.tpgReport.Text = "Report"
        Me.tpgReport.UseVisualStyleBackColor = True
        '
        'gboReport_Filter
        '
        Me.gboReport_Filter.Controls.Add(Me.cboReport_CardNoTo)
        Me.gboReport_Filter.Controls.Add(Me.lblReport_CardNoTo)
        Me.gboReport_Filter.Controls.Add(Me.lblReport_CardNo)
        Me.gboReport_Filter.Controls.Add(Me.lblReport_IssuedDateTo)
        Me.gboReport_Filter.Controls.Add(Me.lblReport_IssuedDateFrom)
        Me.gboReport_Filter.Controls.Add(Me.cboReport_CardType)
        Me.gboReport_Filter.Controls.Add(Me.dtpReport_IssuedDateTo)
        Me.gboReport_Filter.Controls.Add(Me.lblReport_CardType)
        Me.gboReport_Filter.Controls.Add(Me.lblReport_IssuedDate)
        Me.gboReport_Filter.Controls.Add(Me.lblReport_CardNoFrom)
        Me.gboReport_Filter.Controls.Add(Me.cboReport_CardNoFrom)
        Me.gboReport_Filter.Controls.Add(Me.dtpReport_IssuedDateFrom)
        Me.gboReport_Filter.Location = New System.Drawing.Point(198, 124)
        Me.gboReport_Filter.Name = "gboReport_Filter"
        Me.gboReport_Filter.Size = New System.Drawing.Size(490, 282)
        Me.gboReport_Filter.TabIndex = 9
        Me.gboReport_Filter.TabStop = False
        Me.gboReport_Filter.Text = "Report Filter"
        '
        'cboReport_CardNoTo
        '
        Me.cboReport_CardNoTo.FormattingEnabled = True
        Me.cboReport_CardNoTo.Location = New System.Drawing.Point(343, 41)
        Me.cboReport_CardNoTo.Name = "cboReport_CardNoTo"
        Me.cboReport_CardNoTo.Size = New System.Drawing.Size(114, 21)
        Me.cboReport_CardNoTo.TabIndex = 15
        '
        'lblReport_CardNoTo
        '
        Me.lblReport_CardNoTo.AutoSize = True
        Me.lblReport_CardNoTo.Location = New System.Drawing.Point(317, 45)
        Me.lblReport_CardNoTo.Name = "lblReport_CardNoTo"
        Me.lblReport_CardNoTo.Size = New System.Drawing.Size(20, 13)
        Me.lblReport_CardNoTo.TabIndex = 13
        Me.lblReport_CardNoTo.Text = "To"
        '
        'lblReport_CardNo
        '
        Me.lblReport_CardNo.AutoSize = True
        Me.lblReport_CardNo.Location = New System.Drawing.Point(34, 45)
        Me.lblReport_CardNo.Name = "lblReport_CardNo"
        Me.lblReport_CardNo.Size = New System.Drawing.Size(49, 13)
        Me.lblReport_CardNo.TabIndex = 11
        Me.lblReport_CardNo.Text = "Card No."
        '
        'lblReport_IssuedDateTo
        '
        Me.lblReport_IssuedDateTo.AutoSize = True
        Me.lblReport_IssuedDateTo.Location = New System.Drawing.Point(317, 45)
        Me.lblReport_IssuedDateTo.Name = "lblReport_IssuedDateTo"
        Me.lblReport_IssuedDateTo.Size = New System.Drawing.Size(20, 13)
        Me.lblReport_IssuedDateTo.TabIndex = 10
        Me.lblReport_IssuedDateTo.Text = "To"
        '
        'lblReport_IssuedDateFrom
        '
        Me.lblReport_IssuedDateFrom.AutoSize = True
        Me.lblReport_IssuedDateFrom.Location = New System.Drawing.Point(124, 45)
        Me.lblReport_IssuedDateFrom.Name = "lblReport_IssuedDateFrom"
        Me.lblReport_IssuedDateFrom.Size = New System.Drawing.Size(30, 13)
        Me.lblReport_IssuedDateFrom.TabIndex = 9
        Me.lblReport_IssuedDateFrom.Text = "From"
        '
        'cboReport_CardType
        '
        Me.cboReport_CardType.FormattingEnabled = True
        Me.cboReport_CardType.Items.AddRange(New Object() {"All", "Authorization", "Programming", "Security", "Block", "Unblock", "Unblock All", "User"})
        Me.cboReport_CardType.Location = New System.Drawing.Point(127, 88)
        Me.cboReport_CardType.Name = "cboReport_CardType"
        Me.cboReport_CardType.Size = New System.Drawing.Size(114, 21)
        Me.cboReport_CardType.TabIndex = 5
        '
        'dtpReport_IssuedDateTo
        '
        Me.dtpReport_IssuedDateTo.CustomFormat = "dd/MM/yyyy"
        Me.dtpReport_IssuedDateTo.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpReport_IssuedDateTo.Location = New System.Drawing.Point(343, 41)
        Me.dtpReport_IssuedDateTo.Name = "dtpReport_IssuedDateTo"
        Me.dtpReport_IssuedDateTo.Size = New System.Drawing.Size(114, 20)
        Me.dtpReport_IssuedDateTo.TabIndex = 3
        '
        'lblReport_CardType
        '
        Me.lblReport_CardType.AutoSize = True
        Me.lblReport_CardType.Location = New System.Drawing.Point(34, 91)
        Me.lblReport_CardType.Name = "lblReport_CardType"
        Me.lblReport_CardType.Size = New System.Drawing.Size(56, 13)
        Me.lblReport_CardType.TabIndex = 2
        Me.lblReport_CardType.Text = "Card Type"
        '
        'lblReport_IssuedDate
        '
        Me.lblReport_IssuedDate.AutoSize = True
        Me.lblReport_IssuedDate.Location = New System.Drawing.Point(34, 45)
        Me.lblReport_IssuedDate.Name = "lblReport_IssuedDate"
        Me.lblReport_IssuedDate.Size = New System.Drawing.Size(64, 13)
        Me.lblReport_IssuedDate.TabIndex = 0
        Me.lblReport_IssuedDate.Text = "Issued Date"
        '
        'lblReport_CardNoFrom
        '
        Me.lblReport_CardNoFrom.AutoSize = True
        Me.lblReport_CardNoFrom.Location = New System.Drawing.Point(124, 45)
        Me.lblReport_CardNoFrom.Name = "lblReport_CardNoFrom"
        Me.lblReport_CardNoFrom.Size = New System.Drawing.Size(30, 13)
        Me.lblReport_CardNoFrom.TabIndex = 12
        Me.lblReport_CardNoFrom.Text = "From"
        '
        'cboReport_CardNoFrom
        '
        Me.cboReport_CardNoFrom.FormattingEnabled = True
        Me.cboReport_CardNoFrom.Location = New System.Drawing.Point(160, 41)
        Me.cboReport_CardNoFrom.Name = "cboReport_CardNoFrom"
        Me.cboReport_CardNoFrom.Size = New System.Drawing.Size(114, 21)
        Me.cboReport_CardNoFrom.TabIndex = 14
        '
        'dtpReport_IssuedDateFrom
        '
        Me.dtpReport_IssuedDateFrom.CustomFormat = "dd/MM/yyyy"
        Me.dtpReport_IssuedDateFrom.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpReport_IssuedDateFrom.Location = New System.Drawing.Point(160, 41)
        Me.dtpReport_IssuedDateFrom.Name = "dtpReport_IssuedDateFrom"
        Me.dtpReport_IssuedDateFrom.Size = New System.Drawing.Size(114, 20)
        Me.dtpReport_IssuedDateFrom.TabIndex = 6
        '
        'cboReport_Type
        '
        Me.cboReport_Type.FormattingEnabled = True
        Me.cboReport_Type.Items.AddRange(New Object() {"Cards Issued Report", "Cards Block Report", "Cards History Report", "Registered User Card Report", "Registered Management Card Report", "User Card Floor Selection Report"})
        Me.cboReport_Type.Location = New System.Drawing.Point(218, 67)
        Me.cboReport_Type.Name = "cboReport_Type"
        Me.cboReport_Type.Size = New System.Drawing.Size(284, 21)
        Me.cboReport_Type.TabIndex = 8
        '
        'lblReport_Select
        '
        Me.lblReport_Select.AutoSize = True
        Me.lblReport_Select.Location = New System.Drawing.Point(71, 70)
        Me.lblReport_Select.Name = "lblReport_Select"
        Me.lblReport_Select.Size = New System.Drawing.Size(129, 13)
        Me.lblReport_Select.TabIndex = 7
        Me.lblReport_Select.Text = "Select Report To Preview"
        '
        'btnReport_Close
        '
        Me.btnReport_Close.Location = New System.Drawing.Point(720, 467)
        Me.btnReport_Close.Name = "btnReport_Close"
        Me.btnReport_Close.Size = New System.Drawing.Size(136, 41)
        Me.btnReport_Close.TabIndex = 6
        Me.btnReport_Close.Text = "Close"
        Me.btnReport_Close.UseVisualStyleBackColor = True
        '
        'btnReport_Display
        '
        Me.btnReport_Display.Location = New System.Drawing.Point(538, 467)
        Me.btnReport_Display.Name = "btnReport_Display"
        Me.btnReport_Display.Size = New System.Drawing.Size(136, 41)
        Me.btnReport_Display.TabIndex = 10
        Me.btnReport_Display.Text = "Show Report"
        Me.btnReport_Display.UseVisualStyleBackColor = True
        '
        'tpgCard_Settings
        '
        Me.tpgCard_Settings.Controls.Add(Me.btnSettings_Restore)
        Me.tpgCard_Settings.Controls.Add(Me.btnSettings_Set)
        Me.tpgCard_Settings.Controls.Add(Me.txtSettings_CustCode)
        Me.tpgCard_Settings.Controls.Add(Me.lblSettings_CustCode)
        Me.tpgCard_Settings.Controls.Add(Me.btnSettings_Close)
        Me.tpgCard_Settings.Location = New System.Drawing.Point(4, 22)
        Me.tpgCard_Settings.Name = "tpgCard_Settings"
        Me.tpgCard_Settings.Padding = New System.Windows.Forms.Padding(3)
        Me.tpgCard_Settings.Size = New System.Drawing.Size(859, 509)
        Me.tpgCard_Settings.TabIndex = 3
        Me.tpgCard_Settings.Text = "Standalone Device Settings"
        Me.tpgCard_Settings.UseVisualStyleBackColor = True
        '
        'btnSettings_Restore
        '
        Me.btnSettings_Restore.Location = New System.Drawing.Point(515, 461)
        Me.btnSettings_Restore.Name = "btnSettings_Restore"
        Me.btnSettings_Restore.Size = New System.Drawing.Size(136, 41)
        Me.btnSettings_Restore.TabIndex = 10
        Me.btnSettings_Restore.Text = "Restore Default"
        Me.btnSettings_Restore.UseVisualStyleBackColor = True
        '
        'btnSettings_Set
        '
        Me.btnSettings_Set.Location = New System.Drawing.Point(460, 84)
        Me.btnSettings_Set.Name = "btnSettings_Set"
        Me.btnSettings_Set.Size = New System.Drawing.Size(75, 23)
        Me.btnSettings_Set.TabIndex = 9
        Me.btnSettings_Set.Text = "Update"
        Me.btnSettings_Set.UseVisualStyleBackColor = True
        '
        'txtSettings_CustCode
        '
        Me.txtSettings_CustCode.Location = New System.Drawing.Point(201, 85)
        Me.txtSettings_CustCode.MaxLength = 6
        Me.txtSettings_CustCode.Name = "txtSettings_CustCode"
        Me.txtSettings_CustCode.Size = New System.Drawing.Size(243, 20)
        Me.txtSettings_CustCode.TabIndex = 8
        '
        'lblSettings_CustCode
        '
        Me.lblSettings_CustCode.AutoSize = True
        Me.lblSettings_CustCode.Location = New System.Drawing.Point(78, 89)
        Me.lblSettings_CustCode.Name = "lblSettings_CustCode"
        Me.lblSettings_CustCode.Size = New System.Drawing.Size(79, 13)
        Me.lblSettings_CustCode.TabIndex = 7
        Me.lblSettings_CustCode.Text = "Customer Code"
        '
        'btnSettings_Close
        '
        Me.btnSettings_Close.Location = New System.Drawing.Point(720, 461)
        Me.btnSettings_Close.Name = "btnSettings_Close"
        Me.btnSettings_Close.Size = New System.Drawing.Size(136, 41)
        Me.btnSettings_Close.TabIndex = 6
        Me.btnSettings_Close.Text = "Close"
        Me.btnSettings_Close.UseVisualStyleBackColor = True
        '
        'fIMXcessModule
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(867, 535)
        Me.Controls.Add(Me.tclIMXcess)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "fIMXcessModule"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "WELBETRA Standalone Device Module"
        Me.tclIMXcess.ResumeLayout(False)
        Me.tpgCard_View.ResumeLayout(False)
        Me.gboView_DBInfo.ResumeLayout(False)
        Me.gboView_CardInfo.ResumeLayout(False)
        Me.tpgCard_User.ResumeLayout(False)
        Me.spcUser.Panel1.ResumeLayout(False)
        Me.spcUser.Panel2.ResumeLayout(False)
        Me.spcUser.Panel2.PerformLayout()
        CType(Me.spcUser, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spcUser.ResumeLayout(False)
        CType(Me.dgvUser, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlUser_Filter.ResumeLayout(False)
        Me.pnlUser_Filter.PerformLayout()
        Me.tpgCard_Mgmt.ResumeLayout(False)
        Me.spcCard_Mgmt.Panel1.ResumeLayout(False)
        Me.spcCard_Mgmt.Panel2.ResumeLayout(False)
        CType(Me.spcCard_Mgmt, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spcCard_Mgmt.ResumeLayout(False)
        Me.gboMgmt_Unblock.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.Panel2.PerformLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.dgvUnblock, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gboMgmt_System.ResumeLayout(False)
        Me.gboMgmt_System.PerformLayout()
        CType(Me.nudMgmt_Clock, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gboMgmt_Block.ResumeLayout(False)
        Me.spcMgmt_Block.Panel1.ResumeLayout(False)
        Me.spcMgmt_Block.Panel2.ResumeLayout(False)
        Me.spcMgmt_Block.Panel2.PerformLayout()
        CType(Me.spcMgmt_Block, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spcMgmt_Block.ResumeLayout(False)
        CType(Me.dgvBlock, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpgReport.ResumeLayout(False)
        Me.tpgReport.PerformLayout()
        Me.gboReport_Filter.ResumeLayout(False)
        Me.gboReport_Filter.PerformLayout()
        Me.tpgCard_Settings.ResumeLayout(False)
        Me.tpgCard_Settings.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
