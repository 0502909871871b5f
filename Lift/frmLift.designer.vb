Partial Class frmLift
  Inherits System.Windows.Forms.Form

  'NOTE: THE FOLLOWING PROCEDURE IS REQUIRED BY THE WINDOWS FORM DESIGNER
  'IT CAN BE MODIFIED USING THE WINDOWS FORM DESIGNER.  
  'DO NOT MODIFY IT USING THE CODE EDITOR.
  <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitializeComponent()
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLift))
    Me.tabLift = New System.Windows.Forms.TabControl()
    Me.tpgLift_LiftZone = New System.Windows.Forms.TabPage()
    Me.spcLiftZone = New System.Windows.Forms.SplitContainer()
    Me.dgvLiftzone = New System.Windows.Forms.DataGridView()
    Me.colLiftzoneTag = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.colLiftzone_FlrZone = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.btnFloorzone_Close = New System.Windows.Forms.Button()
    Me.btnFloorzone_Report = New System.Windows.Forms.Button()
    Me.btnFloorzone_Details = New System.Windows.Forms.Button()
    Me.btnFloorzone_Edit = New System.Windows.Forms.Button()
    Me.tpgLift_Acc = New System.Windows.Forms.TabPage()
    Me.spcLiftAcc_Ctrl = New System.Windows.Forms.SplitContainer()
    Me.spcLiftAcc_Data = New System.Windows.Forms.SplitContainer()
    Me.tvLiftAcc = New System.Windows.Forms.TreeView()
    Me.Label15 = New System.Windows.Forms.Label()
    Me.btnLiftAcc_Rem = New System.Windows.Forms.Button()
    Me.btnLiftAcc_Add = New System.Windows.Forms.Button()
    Me.dgvLiftAcc_Info = New System.Windows.Forms.DataGridView()
    Me.colLift = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.colLiftZone = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.lblLiftAcc_LAcc = New System.Windows.Forms.Label()
    Me.tvLiftAcc_FlrSel = New System.Windows.Forms.TreeView()
    Me.lstLiftAcc_LZone = New System.Windows.Forms.ListBox()
    Me.lblLiftAcc_FlrSel = New System.Windows.Forms.Label()
    Me.lblLiftAcc_Liftzone = New System.Windows.Forms.Label()
    Me.lstLiftAcc_Lift = New System.Windows.Forms.ListBox()
    Me.lblLiftAcc_Lift = New System.Windows.Forms.Label()
    Me.txtLiftAcc_Desc = New System.Windows.Forms.TextBox()
    Me.txtLiftAcc_Tag = New System.Windows.Forms.TextBox()
    Me.lblLiftAcc_Desc = New System.Windows.Forms.Label()
    Me.lblLiftAcc_Tag = New System.Windows.Forms.Label()
    Me.btnLiftAcc_Save = New System.Windows.Forms.Button()
    Me.btnLiftAcc_Report = New System.Windows.Forms.Button()
    Me.btnLiftAcc_Del = New System.Windows.Forms.Button()
    Me.btnLiftAcc_Edit = New System.Windows.Forms.Button()
    Me.btnLiftAcc_New = New System.Windows.Forms.Button()
    Me.btnLiftAcc_Cancel = New System.Windows.Forms.Button()
    Me.btnLiftAcc_Close = New System.Windows.Forms.Button()
    Me.tpgLift_FlrRelease = New System.Windows.Forms.TabPage()
    Me.btnFlrRel_Close = New System.Windows.Forms.Button()
    Me.btnFlrRel_Send = New System.Windows.Forms.Button()
    Me.GroupBox8 = New System.Windows.Forms.GroupBox()
    Me.clbFlrRel_LiftTag = New System.Windows.Forms.CheckedListBox()
    Me.GroupBox7 = New System.Windows.Forms.GroupBox()
    Me.clbFlrRel_Floor = New System.Windows.Forms.CheckedListBox()
    Me.Label17 = New System.Windows.Forms.Label()
    Me.cboFlrRel_Security = New System.Windows.Forms.ComboBox()
    Me.ChkFlr64 = New System.Windows.Forms.CheckBox()
    Me.ChkFlr63 = New System.Windows.Forms.CheckBox()
    Me.ChkFlr62 = New System.Windows.Forms.CheckBox()
    Me.ChkFlr61 = New System.Windows.Forms.CheckBox()
    Me.ChkFlr60 = New System.Windows.Forms.CheckBox()
    Me.ChkFlr59 = New System.Windows.Forms.CheckBox()
    Me.ChkFlr58 = New System.Windows.Forms.CheckBox()
    Me.ChkFlr57 = New System.Windows.Forms.CheckBox()
    Me.ChkFlr56 = New System.Windows.Forms.CheckBox()
    Me.ChkFlr55 = New System.Windows.Forms.CheckBox()
    Me.ChkFlr54 = New System.Windows.Forms.CheckBox()
    Me.ChkFlr53 = New System.Windows.Forms.CheckBox()
    Me.ChkFlr52 = New System.Windows.Forms.CheckBox()
    Me.ChkFlr49 = New System.Windows.Forms.CheckBox()
    Me.ChkFlr48 = New System.Windows.Forms.CheckBox()
    Me.ChkFlr47 = New System.Windows.Forms.CheckBox()
    Me.ChkFlr46 = New System.Windows.Forms.CheckBox()
    Me.ChkFlr45 = New System.Windows.Forms.CheckBox()
    Me.ChkFlr44 = New System.Windows.Forms.CheckBox()
    Me.ChkFlr43 = New System.Windows.Forms.CheckBox()
    Me.ChkFlr42 = New System.Windows.Forms.CheckBox()
    Me.ChkFlr41 = New System.Windows.Forms.CheckBox()
    Me.ChkFlr40 = New System.Windows.Forms.CheckBox()
    Me.ChkFlr39 = New System.Windows.Forms.CheckBox()
    Me.ChkFlr38 = New System.Windows.Forms.CheckBox()
    Me.ChkFlr37 = New System.Windows.Forms.CheckBox()
    Me.ChkFlr36 = New System.Windows.Forms.CheckBox()
    Me.ChkFlr35 = New System.Windows.Forms.CheckBox()
    Me.ChkFlr32 = New System.Windows.Forms.CheckBox()
    Me.ChkFlr31 = New System.Windows.Forms.CheckBox()
    Me.ChkFlr30 = New System.Windows.Forms.CheckBox()
    Me.ChkFlr29 = New System.Windows.Forms.CheckBox()
    Me.ChkFlr28 = New System.Windows.Forms.CheckBox()
    Me.ChkFlr27 = New System.Windows.Forms.CheckBox()
    Me.ChkFlr26 = New System.Windows.Forms.CheckBox()
    Me.ChkFlr25 = New System.Windows.Forms.CheckBox()
    Me.ChkFlr24 = New System.Windows.Forms.CheckBox()
    Me.ChkFlr23 = New System.Windows.Forms.CheckBox()
    Me.ChkFlr22 = New System.Windows.Forms.CheckBox()
    Me.ChkFlr21 = New System.Windows.Forms.CheckBox()
    Me.ChkFlr20 = New System.Windows.Forms.CheckBox()
    Me.ChkFlr19 = New System.Windows.Forms.CheckBox()
    Me.ChkFlr18 = New System.Windows.Forms.CheckBox()
    Me.ChkFlr15 = New System.Windows.Forms.CheckBox()
    Me.ChkFlr14 = New System.Windows.Forms.CheckBox()
    Me.ChkFlr13 = New System.Windows.Forms.CheckBox()
    Me.ChkFlr12 = New System.Windows.Forms.CheckBox()
    Me.ChkFlr11 = New System.Windows.Forms.CheckBox()
    Me.ChkFlr10 = New System.Windows.Forms.CheckBox()
    Me.ChkFlr9 = New System.Windows.Forms.CheckBox()
    Me.ChkFlr8 = New System.Windows.Forms.CheckBox()
    Me.ChkFlr7 = New System.Windows.Forms.CheckBox()
    Me.ChkFlr6 = New System.Windows.Forms.CheckBox()
    Me.ChkFlr5 = New System.Windows.Forms.CheckBox()
    Me.ChkFlr4 = New System.Windows.Forms.CheckBox()
    Me.ChkFlr3 = New System.Windows.Forms.CheckBox()
    Me.ChkFlr2 = New System.Windows.Forms.CheckBox()
    Me.ChkFlr1 = New System.Windows.Forms.CheckBox()
    Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.tabLift.SuspendLayout()
    Me.tpgLift_LiftZone.SuspendLayout()
    CType(Me.spcLiftZone, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.spcLiftZone.Panel1.SuspendLayout()
    Me.spcLiftZone.Panel2.SuspendLayout()
    Me.spcLiftZone.SuspendLayout()
    CType(Me.dgvLiftzone, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.tpgLift_Acc.SuspendLayout()
    CType(Me.spcLiftAcc_Ctrl, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.spcLiftAcc_Ctrl.Panel1.SuspendLayout()
    Me.spcLiftAcc_Ctrl.Panel2.SuspendLayout()
    Me.spcLiftAcc_Ctrl.SuspendLayout()
    CType(Me.spcLiftAcc_Data, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.spcLiftAcc_Data.Panel1.SuspendLayout()
    Me.spcLiftAcc_Data.Panel2.SuspendLayout()
    Me.spcLiftAcc_Data.SuspendLayout()
    CType(Me.dgvLiftAcc_Info, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.tpgLift_FlrRelease.SuspendLayout()
    Me.GroupBox8.SuspendLayout()
    Me.GroupBox7.SuspendLayout()
    Me.SuspendLayout()
    '
    'tabLift
    '
    Me.tabLift.Controls.Add(Me.tpgLift_LiftZone)
    Me.tabLift.Controls.Add(Me.tpgLift_Acc)
    Me.tabLift.Controls.Add(Me.tpgLift_FlrRelease)
    resources.ApplyResources(Me.tabLift, "tabLift")
    Me.tabLift.Name = "tabLift"
    Me.tabLift.SelectedIndex = 0
    '
    'tpgLift_LiftZone
    '
    Me.tpgLift_LiftZone.Controls.Add(Me.spcLiftZone)
    resources.ApplyResources(Me.tpgLift_LiftZone, "tpgLift_LiftZone")
    Me.tpgLift_LiftZone.Name = "tpgLift_LiftZone"
    Me.tpgLift_LiftZone.UseVisualStyleBackColor = True
    '
    'spcLiftZone
    '
    Me.spcLiftZone.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    resources.ApplyResources(Me.spcLiftZone, "spcLiftZone")
    Me.spcLiftZone.Name = "spcLiftZone"
    '
    'spcLiftZone.Panel1
    '
    Me.spcLiftZone.Panel1.Controls.Add(Me.dgvLiftzone)
    '
    'spcLiftZone.Panel2
    '
    Me.spcLiftZone.Panel2.Controls.Add(Me.btnFloorzone_Close)
    Me.spcLiftZone.Panel2.Controls.Add(Me.btnFloorzone_Report)
    Me.spcLiftZone.Panel2.Controls.Add(Me.btnFloorzone_Details)
    Me.spcLiftZone.Panel2.Controls.Add(Me.btnFloorzone_Edit)
    '
    'dgvLiftzone
    '
    Me.dgvLiftzone.AllowUserToAddRows = False
    Me.dgvLiftzone.AllowUserToDeleteRows = False
    Me.dgvLiftzone.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
    resources.ApplyResources(Me.dgvLiftzone, "dgvLiftzone")
    Me.dgvLiftzone.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colLiftzoneTag, Me.colLiftzone_FlrZone})
    Me.dgvLiftzone.MultiSelect = False
    Me.dgvLiftzone.Name = "dgvLiftzone"
    Me.dgvLiftzone.ReadOnly = True
    Me.dgvLiftzone.RowHeadersVisible = False
    Me.dgvLiftzone.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
    '
    'colLiftzoneTag
    '
    Me.colLiftzoneTag.FillWeight = 25.0!
    resources.ApplyResources(Me.colLiftzoneTag, "colLiftzoneTag")
    Me.colLiftzoneTag.Name = "colLiftzoneTag"
    Me.colLiftzoneTag.ReadOnly = True
    '
    'colLiftzone_FlrZone
    '
    resources.ApplyResources(Me.colLiftzone_FlrZone, "colLiftzone_FlrZone")
    Me.colLiftzone_FlrZone.Name = "colLiftzone_FlrZone"
    Me.colLiftzone_FlrZone.ReadOnly = True
    '
    'btnFloorzone_Close
    '
    resources.ApplyResources(Me.btnFloorzone_Close, "btnFloorzone_Close")
    Me.btnFloorzone_Close.Name = "btnFloorzone_Close"
    Me.btnFloorzone_Close.UseVisualStyleBackColor = True
    '
    'btnFloorzone_Report
    '
    resources.ApplyResources(Me.btnFloorzone_Report, "btnFloorzone_Report")
    Me.btnFloorzone_Report.Name = "btnFloorzone_Report"
    Me.btnFloorzone_Report.UseVisualStyleBackColor = True
    '
    'btnFloorzone_Details
    '
    resources.ApplyResources(Me.btnFloorzone_Details, "btnFloorzone_Details")
    Me.btnFloorzone_Details.Name = "btnFloorzone_Details"
    Me.btnFloorzone_Details.UseVisualStyleBackColor = True
    '
    'btnFloorzone_Edit
    '
    resources.ApplyResources(Me.btnFloorzone_Edit, "btnFloorzone_Edit")
    Me.btnFloorzone_Edit.Name = "btnFloorzone_Edit"
    Me.btnFloorzone_Edit.UseVisualStyleBackColor = True
    '
    'tpgLift_Acc
    '
    Me.tpgLift_Acc.Controls.Add(Me.spcLiftAcc_Ctrl)
    resources.ApplyResources(Me.tpgLift_Acc, "tpgLift_Acc")
    Me.tpgLift_Acc.Name = "tpgLift_Acc"
    Me.tpgLift_Acc.UseVisualStyleBackColor = True
    '
    'spcLiftAcc_Ctrl
    '
    Me.spcLiftAcc_Ctrl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    resources.ApplyResources(Me.spcLiftAcc_Ctrl, "spcLiftAcc_Ctrl")
    Me.spcLiftAcc_Ctrl.Name = "spcLiftAcc_Ctrl"
    '
    'spcLiftAcc_Ctrl.Panel1
    '
    Me.spcLiftAcc_Ctrl.Panel1.Controls.Add(Me.spcLiftAcc_Data)
    '
    'spcLiftAcc_Ctrl.Panel2
    '
    Me.spcLiftAcc_Ctrl.Panel2.Controls.Add(Me.btnLiftAcc_Save)
    Me.spcLiftAcc_Ctrl.Panel2.Controls.Add(Me.btnLiftAcc_Report)
    Me.spcLiftAcc_Ctrl.Panel2.Controls.Add(Me.btnLiftAcc_Del)
    Me.spcLiftAcc_Ctrl.Panel2.Controls.Add(Me.btnLiftAcc_Edit)
    Me.spcLiftAcc_Ctrl.Panel2.Controls.Add(Me.btnLiftAcc_New)
    Me.spcLiftAcc_Ctrl.Panel2.Controls.Add(Me.btnLiftAcc_Cancel)
    Me.spcLiftAcc_Ctrl.Panel2.Controls.Add(Me.btnLiftAcc_Close)
    '
    'spcLiftAcc_Data
    '
    Me.spcLiftAcc_Data.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    resources.ApplyResources(Me.spcLiftAcc_Data, "spcLiftAcc_Data")
    Me.spcLiftAcc_Data.Name = "spcLiftAcc_Data"
    '
    'spcLiftAcc_Data.Panel1
    '
    Me.spcLiftAcc_Data.Panel1.Controls.Add(Me.tvLiftAcc)
    '
    'spcLiftAcc_Data.Panel2
    '
    Me.spcLiftAcc_Data.Panel2.Controls.Add(Me.Label15)
    Me.spcLiftAcc_Data.Panel2.Controls.Add(Me.btnLiftAcc_Rem)
    Me.spcLiftAcc_Data.Panel2.Controls.Add(Me.btnLiftAcc_Add)
    Me.spcLiftAcc_Data.Panel2.Controls.Add(Me.dgvLiftAcc_Info)
    Me.spcLiftAcc_Data.Panel2.Controls.Add(Me.lblLiftAcc_LAcc)
    Me.spcLiftAcc_Data.Panel2.Controls.Add(Me.tvLiftAcc_FlrSel)
    Me.spcLiftAcc_Data.Panel2.Controls.Add(Me.lstLiftAcc_LZone)
    Me.spcLiftAcc_Data.Panel2.Controls.Add(Me.lblLiftAcc_FlrSel)
    Me.spcLiftAcc_Data.Panel2.Controls.Add(Me.lblLiftAcc_Liftzone)
    Me.spcLiftAcc_Data.Panel2.Controls.Add(Me.lstLiftAcc_Lift)
    Me.spcLiftAcc_Data.Panel2.Controls.Add(Me.lblLiftAcc_Lift)
    Me.spcLiftAcc_Data.Panel2.Controls.Add(Me.txtLiftAcc_Desc)
    Me.spcLiftAcc_Data.Panel2.Controls.Add(Me.txtLiftAcc_Tag)
    Me.spcLiftAcc_Data.Panel2.Controls.Add(Me.lblLiftAcc_Desc)
    Me.spcLiftAcc_Data.Panel2.Controls.Add(Me.lblLiftAcc_Tag)
    '
    'tvLiftAcc
    '
    resources.ApplyResources(Me.tvLiftAcc, "tvLiftAcc")
    Me.tvLiftAcc.Name = "tvLiftAcc"
    Me.tvLiftAcc.Nodes.AddRange(New System.Windows.Forms.TreeNode() {CType(resources.GetObject("tvLiftAcc.Nodes"), System.Windows.Forms.TreeNode)})
    '
    'Label15
    '
    resources.ApplyResources(Me.Label15, "Label15")
    Me.Label15.BackColor = System.Drawing.SystemColors.Control
    Me.Label15.ForeColor = System.Drawing.Color.Red
    Me.Label15.Name = "Label15"
    '
    'btnLiftAcc_Rem
    '
    resources.ApplyResources(Me.btnLiftAcc_Rem, "btnLiftAcc_Rem")
    Me.btnLiftAcc_Rem.Name = "btnLiftAcc_Rem"
    Me.btnLiftAcc_Rem.UseVisualStyleBackColor = True
    '
    'btnLiftAcc_Add
    '
    resources.ApplyResources(Me.btnLiftAcc_Add, "btnLiftAcc_Add")
    Me.btnLiftAcc_Add.Name = "btnLiftAcc_Add"
    Me.btnLiftAcc_Add.UseVisualStyleBackColor = True
    '
    'dgvLiftAcc_Info
    '
    Me.dgvLiftAcc_Info.AllowUserToAddRows = False
    Me.dgvLiftAcc_Info.AllowUserToDeleteRows = False
    Me.dgvLiftAcc_Info.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
    Me.dgvLiftAcc_Info.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colLift, Me.colLiftZone})
    resources.ApplyResources(Me.dgvLiftAcc_Info, "dgvLiftAcc_Info")
    Me.dgvLiftAcc_Info.Name = "dgvLiftAcc_Info"
    Me.dgvLiftAcc_Info.ReadOnly = True
    Me.dgvLiftAcc_Info.RowHeadersVisible = False
    Me.dgvLiftAcc_Info.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
    '
    'colLift
    '
    resources.ApplyResources(Me.colLift, "colLift")
    Me.colLift.Name = "colLift"
    Me.colLift.ReadOnly = True
    '
    'colLiftZone
    '
    resources.ApplyResources(Me.colLiftZone, "colLiftZone")
    Me.colLiftZone.Name = "colLiftZone"
    Me.colLiftZone.ReadOnly = True
    '
    'lblLiftAcc_LAcc
    '
    resources.ApplyResources(Me.lblLiftAcc_LAcc, "lblLiftAcc_LAcc")
    Me.lblLiftAcc_LAcc.Name = "lblLiftAcc_LAcc"
    '
    'tvLiftAcc_FlrSel
    '
    Me.tvLiftAcc_FlrSel.BackColor = System.Drawing.SystemColors.AppWorkspace
    resources.ApplyResources(Me.tvLiftAcc_FlrSel, "tvLiftAcc_FlrSel")
    Me.tvLiftAcc_FlrSel.Name = "tvLiftAcc_FlrSel"
    Me.tvLiftAcc_FlrSel.Nodes.AddRange(New System.Windows.Forms.TreeNode() {New System.Windows.Forms.TreeNode("Monday", New System.Windows.Forms.TreeNode() {New System.Windows.Forms.TreeNode("Floor Selection")}), New System.Windows.Forms.TreeNode("Tuesday", New System.Windows.Forms.TreeNode() {New System.Windows.Forms.TreeNode("Floor Selection")}), New System.Windows.Forms.TreeNode("Wednesday", New System.Windows.Forms.TreeNode() {New System.Windows.Forms.TreeNode("Floor Selection")}), New System.Windows.Forms.TreeNode("Thursday", New System.Windows.Forms.TreeNode() {New System.Windows.Forms.TreeNode("Floor Selection")}), New System.Windows.Forms.TreeNode("Friday", New System.Windows.Forms.TreeNode() {New System.Windows.Forms.TreeNode("Floor Selection")}), New System.Windows.Forms.TreeNode("Saturday", New System.Windows.Forms.TreeNode() {New System.Windows.Forms.TreeNode("Floor Selection")}), New System.Windows.Forms.TreeNode("Sunday", New System.Windows.Forms.TreeNode() {New System.Windows.Forms.TreeNode("Floor Selection")}), New System.Windows.Forms.TreeNode("Holiday", New System.Windows.Forms.TreeNode() {New System.Windows.Forms.TreeNode("Floor Selection")})})
    '
    'lstLiftAcc_LZone
    '
    Me.lstLiftAcc_LZone.FormattingEnabled = True
    resources.ApplyResources(Me.lstLiftAcc_LZone, "lstLiftAcc_LZone")
    Me.lstLiftAcc_LZone.Name = "lstLiftAcc_LZone"
    '
    'lblLiftAcc_FlrSel
    '
    resources.ApplyResources(Me.lblLiftAcc_FlrSel, "lblLiftAcc_FlrSel")
    Me.lblLiftAcc_FlrSel.Name = "lblLiftAcc_FlrSel"
    '
    'lblLiftAcc_Liftzone
    '
    resources.ApplyResources(Me.lblLiftAcc_Liftzone, "lblLiftAcc_Liftzone")
    Me.lblLiftAcc_Liftzone.Name = "lblLiftAcc_Liftzone"
    '
    'lstLiftAcc_Lift
    '
    Me.lstLiftAcc_Lift.FormattingEnabled = True
    resources.ApplyResources(Me.lstLiftAcc_Lift, "lstLiftAcc_Lift")
    Me.lstLiftAcc_Lift.Name = "lstLiftAcc_Lift"
    '
    'lblLiftAcc_Lift
    '
    resources.ApplyResources(Me.lblLiftAcc_Lift, "lblLiftAcc_Lift")
    Me.lblLiftAcc_Lift.Name = "lblLiftAcc_Lift"
    '
    'txtLiftAcc_Desc
    '
    resources.ApplyResources(Me.txtLiftAcc_Desc, "txtLiftAcc_Desc")
    Me.txtLiftAcc_Desc.Name = "txtLiftAcc_Desc"
    '
    'txtLiftAcc_Tag
    '
    resources.ApplyResources(Me.txtLiftAcc_Tag, "txtLiftAcc_Tag")
    Me.txtLiftAcc_Tag.Name = "txtLiftAcc_Tag"
    '
    'lblLiftAcc_Desc
    '
    resources.ApplyResources(Me.lblLiftAcc_Desc, "lblLiftAcc_Desc")
    Me.lblLiftAcc_Desc.Name = "lblLiftAcc_Desc"
    '
    'lblLiftAcc_Tag
    '
    resources.ApplyResources(Me.lblLiftAcc_Tag, "lblLiftAcc_Tag")
    Me.lblLiftAcc_Tag.Name = "lblLiftAcc_Tag"
    '
    'btnLiftAcc_Save
    '
    resources.ApplyResources(Me.btnLiftAcc_Save, "btnLiftAcc_Save")
    Me.btnLiftAcc_Save.Name = "btnLiftAcc_Save"
    Me.btnLiftAcc_Save.UseVisualStyleBackColor = True
    '
    'btnLiftAcc_Report
    '
    resources.ApplyResources(Me.btnLiftAcc_Report, "btnLiftAcc_Report")
    Me.btnLiftAcc_Report.Name = "btnLiftAcc_Report"
    Me.btnLiftAcc_Report.UseVisualStyleBackColor = True
    '
    'btnLiftAcc_Del
    '
    resources.ApplyResources(Me.btnLiftAcc_Del, "btnLiftAcc_Del")
    Me.btnLiftAcc_Del.Name = "btnLiftAcc_Del"
    Me.btnLiftAcc_Del.UseVisualStyleBackColor = True
    '
    'btnLiftAcc_Edit
    '
    resources.ApplyResources(Me.btnLiftAcc_Edit, "btnLiftAcc_Edit")
    Me.btnLiftAcc_Edit.Name = "btnLiftAcc_Edit"
    Me.btnLiftAcc_Edit.UseVisualStyleBackColor = True
    '
    'btnLiftAcc_New
    '
    resources.ApplyResources(Me.btnLiftAcc_New, "btnLiftAcc_New")
    Me.btnLiftAcc_New.Name = "btnLiftAcc_New"
    Me.btnLiftAcc_New.UseVisualStyleBackColor = True
    '
    'btnLiftAcc_Cancel
    '
    resources.ApplyResources(Me.btnLiftAcc_Cancel, "btnLiftAcc_Cancel")
    Me.btnLiftAcc_Cancel.Name = "btnLiftAcc_Cancel"
    Me.btnLiftAcc_Cancel.UseVisualStyleBackColor = True
    '
    'btnLiftAcc_Close
    '
    resources.ApplyResources(Me.btnLiftAcc_Close, "btnLiftAcc_Close")
    Me.btnLiftAcc_Close.Name = "btnLiftAcc_Close"
    Me.btnLiftAcc_Close.UseVisualStyleBackColor = True
    '
    'tpgLift_FlrRelease
    '
    Me.tpgLift_FlrRelease.Controls.Add(Me.btnFlrRel_Close)
    Me.tpgLift_FlrRelease.Controls.Add(Me.btnFlrRel_Send)
    Me.tpgLift_FlrRelease.Controls.Add(Me.GroupBox8)
    Me.tpgLift_FlrRelease.Controls.Add(Me.GroupBox7)
    resources.ApplyResources(Me.tpgLift_FlrRelease, "tpgLift_FlrRelease")
    Me.tpgLift_FlrRelease.Name = "tpgLift_FlrRelease"
    Me.tpgLift_FlrRelease.UseVisualStyleBackColor = True
    '
    'btnFlrRel_Close
    '
    resources.ApplyResources(Me.btnFlrRel_Close, "btnFlrRel_Close")
    Me.btnFlrRel_Close.Name = "btnFlrRel_Close"
    Me.btnFlrRel_Close.UseVisualStyleBackColor = True
    '
    'btnFlrRel_Send
    '
    resources.ApplyResources(Me.btnFlrRel_Send, "btnFlrRel_Send")
    Me.btnFlrRel_Send.Name = "btnFlrRel_Send"
    Me.btnFlrRel_Send.UseVisualStyleBackColor = True
    '
    'GroupBox8
    '
    Me.GroupBox8.Controls.Add(Me.clbFlrRel_LiftTag)
    resources.ApplyResources(Me.GroupBox8, "GroupBox8")
    Me.GroupBox8.Name = "GroupBox8"
    Me.GroupBox8.TabStop = False
    '
    'clbFlrRel_LiftTag
    '
    Me.clbFlrRel_LiftTag.BorderStyle = System.Windows.Forms.BorderStyle.None
    Me.clbFlrRel_LiftTag.CheckOnClick = True
    Me.clbFlrRel_LiftTag.FormattingEnabled = True
    Me.clbFlrRel_LiftTag.Items.AddRange(New Object() {resources.GetString("clbFlrRel_LiftTag.Items")})
    resources.ApplyResources(Me.clbFlrRel_LiftTag, "clbFlrRel_LiftTag")
    Me.clbFlrRel_LiftTag.Name = "clbFlrRel_LiftTag"
    '
    'GroupBox7
    '
    Me.GroupBox7.Controls.Add(Me.clbFlrRel_Floor)
    Me.GroupBox7.Controls.Add(Me.Label17)
    Me.GroupBox7.Controls.Add(Me.cboFlrRel_Security)
    Me.GroupBox7.Controls.Add(Me.ChkFlr64)
    Me.GroupBox7.Controls.Add(Me.ChkFlr63)
    Me.GroupBox7.Controls.Add(Me.ChkFlr62)
    Me.GroupBox7.Controls.Add(Me.ChkFlr61)
    Me.GroupBox7.Controls.Add(Me.ChkFlr60)
    Me.GroupBox7.Controls.Add(Me.ChkFlr59)
    Me.GroupBox7.Controls.Add(Me.ChkFlr58)
    Me.GroupBox7.Controls.Add(Me.ChkFlr57)
    Me.GroupBox7.Controls.Add(Me.ChkFlr56)
    Me.GroupBox7.Controls.Add(Me.ChkFlr55)
    Me.GroupBox7.Controls.Add(Me.ChkFlr54)
    Me.GroupBox7.Controls.Add(Me.ChkFlr53)
    Me.GroupBox7.Controls.Add(Me.ChkFlr52)
    Me.GroupBox7.Controls.Add(Me.ChkFlr49)
    Me.GroupBox7.Controls.Add(Me.ChkFlr48)
    Me.GroupBox7.Controls.Add(Me.ChkFlr47)
    Me.GroupBox7.Controls.Add(Me.ChkFlr46)
    Me.GroupBox7.Controls.Add(Me.ChkFlr45)
    Me.GroupBox7.Controls.Add(Me.ChkFlr44)
    Me.GroupBox7.Controls.Add(Me.ChkFlr43)
    Me.GroupBox7.Controls.Add(Me.ChkFlr42)
    Me.GroupBox7.Controls.Add(Me.ChkFlr41)
    Me.GroupBox7.Controls.Add(Me.ChkFlr40)
    Me.GroupBox7.Controls.Add(Me.ChkFlr39)
    Me.GroupBox7.Controls.Add(Me.ChkFlr38)
    Me.GroupBox7.Controls.Add(Me.ChkFlr37)
    Me.GroupBox7.Controls.Add(Me.ChkFlr36)
    Me.GroupBox7.Controls.Add(Me.ChkFlr35)
    Me.GroupBox7.Controls.Add(Me.ChkFlr32)
    Me.GroupBox7.Controls.Add(Me.ChkFlr31)
    Me.GroupBox7.Controls.Add(Me.ChkFlr30)
    Me.GroupBox7.Controls.Add(Me.ChkFlr29)
    Me.GroupBox7.Controls.Add(Me.ChkFlr28)
    Me.GroupBox7.Controls.Add(Me.ChkFlr27)
    Me.GroupBox7.Controls.Add(Me.ChkFlr26)
    Me.GroupBox7.Controls.Add(Me.ChkFlr25)
    Me.GroupBox7.Controls.Add(Me.ChkFlr24)
    Me.GroupBox7.Controls.Add(Me.ChkFlr23)
    Me.GroupBox7.Controls.Add(Me.ChkFlr22)
    Me.GroupBox7.Controls.Add(Me.ChkFlr21)
    Me.GroupBox7.Controls.Add(Me.ChkFlr20)
    Me.GroupBox7.Controls.Add(Me.ChkFlr19)
    Me.GroupBox7.Controls.Add(Me.ChkFlr18)
    Me.GroupBox7.Controls.Add(Me.ChkFlr15)
    Me.GroupBox7.Controls.Add(Me.ChkFlr14)
    Me.GroupBox7.Controls.Add(Me.ChkFlr13)
    Me.GroupBox7.Controls.Add(Me.ChkFlr12)
    Me.GroupBox7.Controls.Add(Me.ChkFlr11)
    Me.GroupBox7.Controls.Add(Me.ChkFlr10)
    Me.GroupBox7.Controls.Add(Me.ChkFlr9)
    Me.GroupBox7.Controls.Add(Me.ChkFlr8)
    Me.GroupBox7.Controls.Add(Me.ChkFlr7)
    Me.GroupBox7.Controls.Add(Me.ChkFlr6)
    Me.GroupBox7.Controls.Add(Me.ChkFlr5)
    Me.GroupBox7.Controls.Add(Me.ChkFlr4)
    Me.GroupBox7.Controls.Add(Me.ChkFlr3)
    Me.GroupBox7.Controls.Add(Me.ChkFlr2)
    Me.GroupBox7.Controls.Add(Me.ChkFlr1)
    resources.ApplyResources(Me.GroupBox7, "GroupBox7")
    Me.GroupBox7.Name = "GroupBox7"
    Me.GroupBox7.TabStop = False
    '
    'clbFlrRel_Floor
    '
    Me.clbFlrRel_Floor.CheckOnClick = True
    Me.clbFlrRel_Floor.FormattingEnabled = True
    Me.clbFlrRel_Floor.Items.AddRange(New Object() {resources.GetString("clbFlrRel_Floor.Items"), resources.GetString("clbFlrRel_Floor.Items1"), resources.GetString("clbFlrRel_Floor.Items2"), resources.GetString("clbFlrRel_Floor.Items3"), resources.GetString("clbFlrRel_Floor.Items4"), resources.GetString("clbFlrRel_Floor.Items5"), resources.GetString("clbFlrRel_Floor.Items6"), resources.GetString("clbFlrRel_Floor.Items7"), resources.GetString("clbFlrRel_Floor.Items8"), resources.GetString("clbFlrRel_Floor.Items9"), resources.GetString("clbFlrRel_Floor.Items10"), resources.GetString("clbFlrRel_Floor.Items11"), resources.GetString("clbFlrRel_Floor.Items12"), resources.GetString("clbFlrRel_Floor.Items13"), resources.GetString("clbFlrRel_Floor.Items14"), resources.GetString("clbFlrRel_Floor.Items15"), resources.GetString("clbFlrRel_Floor.Items16"), resources.GetString("clbFlrRel_Floor.Items17"), resources.GetString("clbFlrRel_Floor.Items18"), resources.GetString("clbFlrRel_Floor.Items19"), resources.GetString("clbFlrRel_Floor.Items20"), resources.GetString("clbFlrRel_Floor.Items21"), resources.GetString("clbFlrRel_Floor.Items22"), resources.GetString("clbFlrRel_Floor.Items23"), resources.GetString("clbFlrRel_Floor.Items24"), resources.GetString("clbFlrRel_Floor.Items25"), resources.GetString("clbFlrRel_Floor.Items26"), resources.GetString("clbFlrRel_Floor.Items27"), resources.GetString("clbFlrRel_Floor.Items28"), resources.GetString("clbFlrRel_Floor.Items29"), resources.GetString("clbFlrRel_Floor.Items30"), resources.GetString("clbFlrRel_Floor.Items31"), resources.GetString("clbFlrRel_Floor.Items32"), resources.GetString("clbFlrRel_Floor.Items33"), resources.GetString("clbFlrRel_Floor.Items34"), resources.GetString("clbFlrRel_Floor.Items35"), resources.GetString("clbFlrRel_Floor.Items36"), resources.GetString("clbFlrRel_Floor.Items37"), resources.GetString("clbFlrRel_Floor.Items38"), resources.GetString("clbFlrRel_Floor.Items39"), resources.GetString("clbFlrRel_Floor.Items40"), resources.GetString("clbFlrRel_Floor.Items41"), resources.GetString("clbFlrRel_Floor.Items42"), resources.GetString("clbFlrRel_Floor.Items43"), resources.GetString("clbFlrRel_Floor.Items44"), resources.GetString("clbFlrRel_Floor.Items45"), resources.GetString("clbFlrRel_Floor.Items46"), resources.GetString("clbFlrRel_Floor.Items47"), resources.GetString("clbFlrRel_Floor.Items48"), resources.GetString("clbFlrRel_Floor.Items49"), resources.GetString("clbFlrRel_Floor.Items50"), resources.GetString("clbFlrRel_Floor.Items51"), resources.GetString("clbFlrRel_Floor.Items52"), resources.GetString("clbFlrRel_Floor.Items53"), resources.GetString("clbFlrRel_Floor.Items54"), resources.GetString("clbFlrRel_Floor.Items55"), resources.GetString("clbFlrRel_Floor.Items56"), resources.GetString("clbFlrRel_Floor.Items57"), resources.GetString("clbFlrRel_Floor.Items58"), resources.GetString("clbFlrRel_Floor.Items59"), resources.GetString("clbFlrRel_Floor.Items60"), resources.GetString("clbFlrRel_Floor.Items61"), resources.GetString("clbFlrRel_Floor.Items62"), resources.GetString("clbFlrRel_Floor.Items63"), resources.GetString("clbFlrRel_Floor.Items64")})
    resources.ApplyResources(Me.clbFlrRel_Floor, "clbFlrRel_Floor")
    Me.clbFlrRel_Floor.MultiColumn = True
    Me.clbFlrRel_Floor.Name = "clbFlrRel_Floor"
    '
    'Label17
    '
    resources.ApplyResources(Me.Label17, "Label17")
    Me.Label17.Name = "Label17"
    '
    'cboFlrRel_Security
    '
    Me.cboFlrRel_Security.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.cboFlrRel_Security.FormattingEnabled = True
    Me.cboFlrRel_Security.Items.AddRange(New Object() {resources.GetString("cboFlrRel_Security.Items"), resources.GetString("cboFlrRel_Security.Items1")})
    resources.ApplyResources(Me.cboFlrRel_Security, "cboFlrRel_Security")
    Me.cboFlrRel_Security.Name = "cboFlrRel_Security"
    '
    'ChkFlr64
    '
    resources.ApplyResources(Me.ChkFlr64, "ChkFlr64")
    Me.ChkFlr64.Name = "ChkFlr64"
    Me.ChkFlr64.UseVisualStyleBackColor = True
    '
    'ChkFlr63
    '
    resources.ApplyResources(Me.ChkFlr63, "ChkFlr63")
    Me.ChkFlr63.Name = "ChkFlr63"
    Me.ChkFlr63.UseVisualStyleBackColor = True
    '
    'ChkFlr62
    '
    resources.ApplyResources(Me.ChkFlr62, "ChkFlr62")
    Me.ChkFlr62.Name = "ChkFlr62"
    Me.ChkFlr62.UseVisualStyleBackColor = True
    '
    'ChkFlr61
    '
    resources.ApplyResources(Me.ChkFlr61, "ChkFlr61")
    Me.ChkFlr61.Name = "ChkFlr61"
    Me.ChkFlr61.UseVisualStyleBackColor = True
    '
    'ChkFlr60
    '
    resources.ApplyResources(Me.ChkFlr60, "ChkFlr60")
    Me.ChkFlr60.Name = "ChkFlr60"
    Me.ChkFlr60.UseVisualStyleBackColor = True
    '
    'ChkFlr59
    '
    resources.ApplyResources(Me.ChkFlr59, "ChkFlr59")
    Me.ChkFlr59.Name = "ChkFlr59"
    Me.ChkFlr59.UseVisualStyleBackColor = True
    '
    'ChkFlr58
    '
    resources.ApplyResources(Me.ChkFlr58, "ChkFlr58")
    Me.ChkFlr58.Name = "ChkFlr58"
    Me.ChkFlr58.UseVisualStyleBackColor = True
    '
    'ChkFlr57
    '
    resources.ApplyResources(Me.ChkFlr57, "ChkFlr57")
    Me.ChkFlr57.Name = "ChkFlr57"
    Me.ChkFlr57.UseVisualStyleBackColor = True
    '
    'ChkFlr56
    '
    resources.ApplyResources(Me.ChkFlr56, "ChkFlr56")
    Me.ChkFlr56.Name = "ChkFlr56"
    Me.ChkFlr56.UseVisualStyleBackColor = True
    '
    'ChkFlr55
    '
    resources.ApplyResources(Me.ChkFlr55, "ChkFlr55")
    Me.ChkFlr55.Name = "ChkFlr55"
    Me.ChkFlr55.UseVisualStyleBackColor = True
    '
    'ChkFlr54
    '
    resources.ApplyResources(Me.ChkFlr54, "ChkFlr54")
    Me.ChkFlr54.Name = "ChkFlr54"
    Me.ChkFlr54.UseVisualStyleBackColor = True
    '
    'ChkFlr53
    '
    resources.ApplyResources(Me.ChkFlr53, "ChkFlr53")
    Me.ChkFlr53.Name = "ChkFlr53"
    Me.ChkFlr53.UseVisualStyleBackColor = True
    '
    'ChkFlr52
    '
    resources.ApplyResources(Me.ChkFlr52, "ChkFlr52")
    Me.ChkFlr52.Name = "ChkFlr52"
    Me.ChkFlr52.UseVisualStyleBackColor = True
    '
    'ChkFlr49
    '
    resources.ApplyResources(Me.ChkFlr49, "ChkFlr49")
    Me.ChkFlr49.Name = "ChkFlr49"
    Me.ChkFlr49.UseVisualStyleBackColor = True
    '
    'ChkFlr48
    '
    resources.ApplyResources(Me.ChkFlr48, "ChkFlr48")
    Me.ChkFlr48.Name = "ChkFlr48"
    Me.ChkFlr48.UseVisualStyleBackColor = True
    '
    'ChkFlr47
    '
    resources.ApplyResources(Me.ChkFlr47, "ChkFlr47")
    Me.ChkFlr47.Name = "ChkFlr47"
    Me.ChkFlr47.UseVisualStyleBackColor = True
    '
    'ChkFlr46
    '
    resources.ApplyResources(Me.ChkFlr46, "ChkFlr46")
    Me.ChkFlr46.Name = "ChkFlr46"
    Me.ChkFlr46.UseVisualStyleBackColor = True
    '
    'ChkFlr45
    '
    resources.ApplyResources(Me.ChkFlr45, "ChkFlr45")
    Me.ChkFlr45.Name = "ChkFlr45"
    Me.ChkFlr45.UseVisualStyleBackColor = True
    '
    'ChkFlr44
    '
    resources.ApplyResources(Me.ChkFlr44, "ChkFlr44")
    Me.ChkFlr44.Name = "ChkFlr44"
    Me.ChkFlr44.UseVisualStyleBackColor = True
    '
    'ChkFlr43
    '
    resources.ApplyResources(Me.ChkFlr43, "ChkFlr43")
    Me.ChkFlr43.Name = "ChkFlr43"
    Me.ChkFlr43.UseVisualStyleBackColor = True
    '
    'ChkFlr42
    '
    resources.ApplyResources(Me.ChkFlr42, "ChkFlr42")
    Me.ChkFlr42.Name = "ChkFlr42"
    Me.ChkFlr42.UseVisualStyleBackColor = True
    '
    'ChkFlr41
    '
    resources.ApplyResources(Me.ChkFlr41, "ChkFlr41")
    Me.ChkFlr41.Name = "ChkFlr41"
    Me.ChkFlr41.UseVisualStyleBackColor = True
    '
    'ChkFlr40
    '
    resources.ApplyResources(Me.ChkFlr40, "ChkFlr40")
    Me.ChkFlr40.Name = "ChkFlr40"
    Me.ChkFlr40.UseVisualStyleBackColor = True
    '
    'ChkFlr39
    '
    resources.ApplyResources(Me.ChkFlr39, "ChkFlr39")
    Me.ChkFlr39.Name = "ChkFlr39"
    Me.ChkFlr39.UseVisualStyleBackColor = True
    '
    'ChkFlr38
    '
    resources.ApplyResources(Me.ChkFlr38, "ChkFlr38")
    Me.ChkFlr38.Name = "ChkFlr38"
    Me.ChkFlr38.UseVisualStyleBackColor = True
    '
    'ChkFlr37
    '
    resources.ApplyResources(Me.ChkFlr37, "ChkFlr37")
    Me.ChkFlr37.Name = "ChkFlr37"
    Me.ChkFlr37.UseVisualStyleBackColor = True
    '
    'ChkFlr36
    '
    resources.ApplyResources(Me.ChkFlr36, "ChkFlr36")
    Me.ChkFlr36.Name = "ChkFlr36"
    Me.ChkFlr36.UseVisualStyleBackColor = True
    '
    'ChkFlr35
    '
    resources.ApplyResources(Me.ChkFlr35, "ChkFlr35")
    Me.ChkFlr35.Name = "ChkFlr35"
    Me.ChkFlr35.UseVisualStyleBackColor = True
    '
    'ChkFlr32
    '
    resources.ApplyResources(Me.ChkFlr32, "ChkFlr32")
    Me.ChkFlr32.Name = "ChkFlr32"
    Me.ChkFlr32.UseVisualStyleBackColor = True
    '
    'ChkFlr31
    '
    resources.ApplyResources(Me.ChkFlr31, "ChkFlr31")
    Me.ChkFlr31.Name = "ChkFlr31"
    Me.ChkFlr31.UseVisualStyleBackColor = True
    '
    'ChkFlr30
    '
    resources.ApplyResources(Me.ChkFlr30, "ChkFlr30")
    Me.ChkFlr30.Name = "ChkFlr30"
    Me.ChkFlr30.UseVisualStyleBackColor = True
    '
    'ChkFlr29
    '
    resources.ApplyResources(Me.ChkFlr29, "ChkFlr29")
    Me.ChkFlr29.Name = "ChkFlr29"
    Me.ChkFlr29.UseVisualStyleBackColor = True
    '
    'ChkFlr28
    '
    resources.ApplyResources(Me.ChkFlr28, "ChkFlr28")
    Me.ChkFlr28.Name = "ChkFlr28"
    Me.ChkFlr28.UseVisualStyleBackColor = True
    '
    'ChkFlr27
    '
    resources.ApplyResources(Me.ChkFlr27, "ChkFlr27")
    Me.ChkFlr27.Name = "ChkFlr27"
    Me.ChkFlr27.UseVisualStyleBackColor = True
    '
    'ChkFlr26
    '
    resources.ApplyResources(Me.ChkFlr26, "ChkFlr26")
    Me.ChkFlr26.Name = "ChkFlr26"
    Me.ChkFlr26.UseVisualStyleBackColor = True
    '
    'ChkFlr25
    '
    resources.ApplyResources(Me.ChkFlr25, "ChkFlr25")
    Me.ChkFlr25.Name = "ChkFlr25"
    Me.ChkFlr25.UseVisualStyleBackColor = True
    '
    'ChkFlr24
    '
    resources.ApplyResources(Me.ChkFlr24, "ChkFlr24")
    Me.ChkFlr24.Name = "ChkFlr24"
    Me.ChkFlr24.UseVisualStyleBackColor = True
    '
    'ChkFlr23
    '
    resources.ApplyResources(Me.ChkFlr23, "ChkFlr23")
    Me.ChkFlr23.Name = "ChkFlr23"
    Me.ChkFlr23.UseVisualStyleBackColor = True
    '
    'ChkFlr22
    '
    resources.ApplyResources(Me.ChkFlr22, "ChkFlr22")
    Me.ChkFlr22.Name = "ChkFlr22"
    Me.ChkFlr22.UseVisualStyleBackColor = True
    '
    'ChkFlr21
    '
    resources.ApplyResources(Me.ChkFlr21, "ChkFlr21")
    Me.ChkFlr21.Name = "ChkFlr21"
    Me.ChkFlr21.UseVisualStyleBackColor = True
    '
    'ChkFlr20
    '
    resources.ApplyResources(Me.ChkFlr20, "ChkFlr20")
    Me.ChkFlr20.Name = "ChkFlr20"
    Me.ChkFlr20.UseVisualStyleBackColor = True
    '
    'ChkFlr19
    '
    resources.ApplyResources(Me.ChkFlr19, "ChkFlr19")
    Me.ChkFlr19.Name = "ChkFlr19"
    Me.ChkFlr19.UseVisualStyleBackColor = True
    '
    'ChkFlr18
    '
    resources.ApplyResources(Me.ChkFlr18, "ChkFlr18")
    Me.ChkFlr18.Name = "ChkFlr18"
    Me.ChkFlr18.UseVisualStyleBackColor = True
    '
    'ChkFlr15
    '
    resources.ApplyResources(Me.ChkFlr15, "ChkFlr15")
    Me.ChkFlr15.Name = "ChkFlr15"
    Me.ChkFlr15.UseVisualStyleBackColor = True
    '
    'ChkFlr14
    '
    resources.ApplyResources(Me.ChkFlr14, "ChkFlr14")
    Me.ChkFlr14.Name = "ChkFlr14"
    Me.ChkFlr14.UseVisualStyleBackColor = True
    '
    'ChkFlr13
    '
    resources.ApplyResources(Me.ChkFlr13, "ChkFlr13")
    Me.ChkFlr13.Name = "ChkFlr13"
    Me.ChkFlr13.UseVisualStyleBackColor = True
    '
    'ChkFlr12
    '
    resources.ApplyResources(Me.ChkFlr12, "ChkFlr12")
    Me.ChkFlr12.Name = "ChkFlr12"
    Me.ChkFlr12.UseVisualStyleBackColor = True
    '
    'ChkFlr11
    '
    resources.ApplyResources(Me.ChkFlr11, "ChkFlr11")
    Me.ChkFlr11.Name = "ChkFlr11"
    Me.ChkFlr11.UseVisualStyleBackColor = True
    '
    'ChkFlr10
    '
    resources.ApplyResources(Me.ChkFlr10, "ChkFlr10")
    Me.ChkFlr10.Name = "ChkFlr10"
    Me.ChkFlr10.UseVisualStyleBackColor = True
    '
    'ChkFlr9
    '
    resources.ApplyResources(Me.ChkFlr9, "ChkFlr9")
    Me.ChkFlr9.Name = "ChkFlr9"
    Me.ChkFlr9.UseVisualStyleBackColor = True
    '
    'ChkFlr8
    '
    resources.ApplyResources(Me.ChkFlr8, "ChkFlr8")
    Me.ChkFlr8.Name = "ChkFlr8"
    Me.ChkFlr8.UseVisualStyleBackColor = True
    '
    'ChkFlr7
    '
    resources.ApplyResources(Me.ChkFlr7, "ChkFlr7")
    Me.ChkFlr7.Name = "ChkFlr7"
    Me.ChkFlr7.UseVisualStyleBackColor = True
    '
    'ChkFlr6
    '
    resources.ApplyResources(Me.ChkFlr6, "ChkFlr6")
    Me.ChkFlr6.Name = "ChkFlr6"
    Me.ChkFlr6.UseVisualStyleBackColor = True
    '
    'ChkFlr5
    '
    resources.ApplyResources(Me.ChkFlr5, "ChkFlr5")
    Me.ChkFlr5.Name = "ChkFlr5"
    Me.ChkFlr5.UseVisualStyleBackColor = True
    '
    'ChkFlr4
    '
    resources.ApplyResources(Me.ChkFlr4, "ChkFlr4")
    Me.ChkFlr4.Name = "ChkFlr4"
    Me.ChkFlr4.UseVisualStyleBackColor = True
    '
    'ChkFlr3
    '
    resources.ApplyResources(Me.ChkFlr3, "ChkFlr3")
    Me.ChkFlr3.Name = "ChkFlr3"
    Me.ChkFlr3.UseVisualStyleBackColor = True
    '
    'ChkFlr2
    '
    resources.ApplyResources(Me.ChkFlr2, "ChkFlr2")
    Me.ChkFlr2.Name = "ChkFlr2"
    Me.ChkFlr2.UseVisualStyleBackColor = True
    '
    'ChkFlr1
    '
    resources.ApplyResources(Me.ChkFlr1, "ChkFlr1")
    Me.ChkFlr1.Name = "ChkFlr1"
    Me.ChkFlr1.UseVisualStyleBackColor = True
    '
    'DataGridViewTextBoxColumn1
    '
    Me.DataGridViewTextBoxColumn1.FillWeight = 25.0!
    resources.ApplyResources(Me.DataGridViewTextBoxColumn1, "DataGridViewTextBoxColumn1")
    Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
    '
    'DataGridViewTextBoxColumn2
    '
    resources.ApplyResources(Me.DataGridViewTextBoxColumn2, "DataGridViewTextBoxColumn2")
    Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
    '
    'DataGridViewTextBoxColumn3
    '
    resources.ApplyResources(Me.DataGridViewTextBoxColumn3, "DataGridViewTextBoxColumn3")
    Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
    '
    'DataGridViewTextBoxColumn4
    '
    resources.ApplyResources(Me.DataGridViewTextBoxColumn4, "DataGridViewTextBoxColumn4")
    Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
    '
    'frmLift
    '
    resources.ApplyResources(Me, "$this")
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.Controls.Add(Me.tabLift)
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "frmLift"
    Me.ShowIcon = False
    Me.ShowInTaskbar = False
    Me.tabLift.ResumeLayout(False)
    Me.tpgLift_LiftZone.ResumeLayout(False)
    Me.spcLiftZone.Panel1.ResumeLayout(False)
    Me.spcLiftZone.Panel2.ResumeLayout(False)
    CType(Me.spcLiftZone, System.ComponentModel.ISupportInitialize).EndInit()
    Me.spcLiftZone.ResumeLayout(False)
    CType(Me.dgvLiftzone, System.ComponentModel.ISupportInitialize).EndInit()
    Me.tpgLift_Acc.ResumeLayout(False)
    Me.spcLiftAcc_Ctrl.Panel1.ResumeLayout(False)
    Me.spcLiftAcc_Ctrl.Panel2.ResumeLayout(False)
    CType(Me.spcLiftAcc_Ctrl, System.ComponentModel.ISupportInitialize).EndInit()
    Me.spcLiftAcc_Ctrl.ResumeLayout(False)
    Me.spcLiftAcc_Data.Panel1.ResumeLayout(False)
    Me.spcLiftAcc_Data.Panel2.ResumeLayout(False)
    Me.spcLiftAcc_Data.Panel2.PerformLayout()
    CType(Me.spcLiftAcc_Data, System.ComponentModel.ISupportInitialize).EndInit()
    Me.spcLiftAcc_Data.ResumeLayout(False)
    CType(Me.dgvLiftAcc_Info, System.ComponentModel.ISupportInitialize).EndInit()
    Me.tpgLift_FlrRelease.ResumeLayout(False)
    Me.GroupBox8.ResumeLayout(False)
    Me.GroupBox7.ResumeLayout(False)
    Me.GroupBox7.PerformLayout()
    Me.ResumeLayout(False)

  End Sub

End Class
