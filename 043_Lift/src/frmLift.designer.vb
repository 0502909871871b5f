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
    Me.tabLift.Dock = System.Windows.Forms.DockStyle.Fill
    Me.tabLift.Name = "tabLift"
    Me.tabLift.SelectedIndex = 0
    '
    'tpgLift_LiftZone
    '
    Me.tpgLift_LiftZone.Controls.Add(Me.spcLiftZone)
    Me.tpgLift_LiftZone.Text = "Lift Zone"
    Me.tpgLift_LiftZone.Name = "tpgLift_LiftZone"
    Me.tpgLift_LiftZone.UseVisualStyleBackColor = True
    '
    'spcLiftZone
    '
    Me.spcLiftZone.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.spcLiftZone.Dock = System.Windows.Forms.DockStyle.Fill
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
    Me.dgvLiftzone.Dock = System.Windows.Forms.DockStyle.Fill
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
    Me.colLiftzoneTag.HeaderText = "col Liftzone Tag"
    Me.colLiftzoneTag.Name = "colLiftzoneTag"
    Me.colLiftzoneTag.ReadOnly = True
    '
    'colLiftzone_FlrZone
    '
    Me.colLiftzone_FlrZone.HeaderText = "Flr Zone"
    Me.colLiftzone_FlrZone.Name = "colLiftzone_FlrZone"
    Me.colLiftzone_FlrZone.ReadOnly = True
    '
    'btnFloorzone_Close
    '
    Me.btnFloorzone_Close.Location = New System.Drawing.Point(8, 8)
    Me.btnFloorzone_Close.Size = New System.Drawing.Size(180, 24)
    Me.btnFloorzone_Close.Text = "Close"
    Me.btnFloorzone_Close.Name = "btnFloorzone_Close"
    Me.btnFloorzone_Close.UseVisualStyleBackColor = True
    '
    'btnFloorzone_Report
    '
    Me.btnFloorzone_Report.Location = New System.Drawing.Point(8, 38)
    Me.btnFloorzone_Report.Size = New System.Drawing.Size(180, 24)
    Me.btnFloorzone_Report.Text = "Report"
    Me.btnFloorzone_Report.Name = "btnFloorzone_Report"
    Me.btnFloorzone_Report.UseVisualStyleBackColor = True
    '
    'btnFloorzone_Details
    '
    Me.btnFloorzone_Details.Location = New System.Drawing.Point(8, 68)
    Me.btnFloorzone_Details.Size = New System.Drawing.Size(180, 24)
    Me.btnFloorzone_Details.Text = "Details"
    Me.btnFloorzone_Details.Name = "btnFloorzone_Details"
    Me.btnFloorzone_Details.UseVisualStyleBackColor = True
    '
    'btnFloorzone_Edit
    '
    Me.btnFloorzone_Edit.Location = New System.Drawing.Point(8, 98)
    Me.btnFloorzone_Edit.Size = New System.Drawing.Size(180, 24)
    Me.btnFloorzone_Edit.Text = "Edit"
    Me.btnFloorzone_Edit.Name = "btnFloorzone_Edit"
    Me.btnFloorzone_Edit.UseVisualStyleBackColor = True
    '
    'tpgLift_Acc
    '
    Me.tpgLift_Acc.Controls.Add(Me.spcLiftAcc_Ctrl)
    Me.tpgLift_Acc.Text = "Acc"
    Me.tpgLift_Acc.Name = "tpgLift_Acc"
    Me.tpgLift_Acc.UseVisualStyleBackColor = True
    '
    'spcLiftAcc_Ctrl
    '
    Me.spcLiftAcc_Ctrl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.spcLiftAcc_Ctrl.Dock = System.Windows.Forms.DockStyle.Fill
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
    Me.spcLiftAcc_Data.Dock = System.Windows.Forms.DockStyle.Fill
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
    Me.tvLiftAcc.Dock = System.Windows.Forms.DockStyle.Fill
    Me.tvLiftAcc.Name = "tvLiftAcc"
    Me.tvLiftAcc.Nodes.AddRange(New System.Windows.Forms.TreeNode() {New System.Windows.Forms.TreeNode("All")})
    '
    'Label15
    '
    Me.Label15.Location = New System.Drawing.Point(8, 8)
    Me.Label15.Size = New System.Drawing.Size(180, 24)
    Me.Label15.Text = "15"
    Me.Label15.BackColor = System.Drawing.SystemColors.Control
    Me.Label15.ForeColor = System.Drawing.Color.Red
    Me.Label15.Name = "Label15"
    '
    'btnLiftAcc_Rem
    '
    Me.btnLiftAcc_Rem.Location = New System.Drawing.Point(8, 38)
    Me.btnLiftAcc_Rem.Size = New System.Drawing.Size(180, 24)
    Me.btnLiftAcc_Rem.Text = "Rem"
    Me.btnLiftAcc_Rem.Name = "btnLiftAcc_Rem"
    Me.btnLiftAcc_Rem.UseVisualStyleBackColor = True
    '
    'btnLiftAcc_Add
    '
    Me.btnLiftAcc_Add.Location = New System.Drawing.Point(8, 68)
    Me.btnLiftAcc_Add.Size = New System.Drawing.Size(180, 24)
    Me.btnLiftAcc_Add.Text = "Add"
    Me.btnLiftAcc_Add.Name = "btnLiftAcc_Add"
    Me.btnLiftAcc_Add.UseVisualStyleBackColor = True
    '
    'dgvLiftAcc_Info
    '
    Me.dgvLiftAcc_Info.AllowUserToAddRows = False
    Me.dgvLiftAcc_Info.AllowUserToDeleteRows = False
    Me.dgvLiftAcc_Info.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
    Me.dgvLiftAcc_Info.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colLift, Me.colLiftZone})
    Me.dgvLiftAcc_Info.Dock = System.Windows.Forms.DockStyle.Fill
    Me.dgvLiftAcc_Info.Name = "dgvLiftAcc_Info"
    Me.dgvLiftAcc_Info.ReadOnly = True
    Me.dgvLiftAcc_Info.RowHeadersVisible = False
    Me.dgvLiftAcc_Info.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
    '
    'colLift
    '
    Me.colLift.HeaderText = "col Lift"
    Me.colLift.Name = "colLift"
    Me.colLift.ReadOnly = True
    '
    'colLiftZone
    '
    Me.colLiftZone.HeaderText = "col Lift Zone"
    Me.colLiftZone.Name = "colLiftZone"
    Me.colLiftZone.ReadOnly = True
    '
    'lblLiftAcc_LAcc
    '
    Me.lblLiftAcc_LAcc.Location = New System.Drawing.Point(8, 128)
    Me.lblLiftAcc_LAcc.Size = New System.Drawing.Size(180, 24)
    Me.lblLiftAcc_LAcc.Text = "LAcc"
    Me.lblLiftAcc_LAcc.Name = "lblLiftAcc_LAcc"
    '
    'tvLiftAcc_FlrSel
    '
    Me.tvLiftAcc_FlrSel.BackColor = System.Drawing.SystemColors.AppWorkspace
    Me.tvLiftAcc_FlrSel.Dock = System.Windows.Forms.DockStyle.Fill
    Me.tvLiftAcc_FlrSel.Name = "tvLiftAcc_FlrSel"
    Me.tvLiftAcc_FlrSel.Nodes.AddRange(New System.Windows.Forms.TreeNode() {New System.Windows.Forms.TreeNode("Sunday", New System.Windows.Forms.TreeNode() {New System.Windows.Forms.TreeNode("Floor Selection")}), New System.Windows.Forms.TreeNode("Monday", New System.Windows.Forms.TreeNode() {New System.Windows.Forms.TreeNode("Floor Selection")}), New System.Windows.Forms.TreeNode("Tuesday", New System.Windows.Forms.TreeNode() {New System.Windows.Forms.TreeNode("Floor Selection")}), New System.Windows.Forms.TreeNode("Wednesday", New System.Windows.Forms.TreeNode() {New System.Windows.Forms.TreeNode("Floor Selection")}), New System.Windows.Forms.TreeNode("Thursday", New System.Windows.Forms.TreeNode() {New System.Windows.Forms.TreeNode("Floor Selection")}), New System.Windows.Forms.TreeNode("Friday", New System.Windows.Forms.TreeNode() {New System.Windows.Forms.TreeNode("Floor Selection")}), New System.Windows.Forms.TreeNode("Saturday", New System.Windows.Forms.TreeNode() {New System.Windows.Forms.TreeNode("Floor Selection")}), New System.Windows.Forms.TreeNode("Holiday", New System.Windows.Forms.TreeNode() {New System.Windows.Forms.TreeNode("Floor Selection")})})
    '
    'lstLiftAcc_LZone
    '
    Me.lstLiftAcc_LZone.FormattingEnabled = True
    Me.lstLiftAcc_LZone.Location = New System.Drawing.Point(8, 188)
    Me.lstLiftAcc_LZone.Size = New System.Drawing.Size(360, 300)
    Me.lstLiftAcc_LZone.Name = "lstLiftAcc_LZone"
    '
    'lblLiftAcc_FlrSel
    '
    Me.lblLiftAcc_FlrSel.Location = New System.Drawing.Point(8, 218)
    Me.lblLiftAcc_FlrSel.Size = New System.Drawing.Size(180, 24)
    Me.lblLiftAcc_FlrSel.Text = "Flr Sel"
    Me.lblLiftAcc_FlrSel.Name = "lblLiftAcc_FlrSel"
    '
    'lblLiftAcc_Liftzone
    '
    Me.lblLiftAcc_Liftzone.Location = New System.Drawing.Point(8, 248)
    Me.lblLiftAcc_Liftzone.Size = New System.Drawing.Size(180, 24)
    Me.lblLiftAcc_Liftzone.Text = "Liftzone"
    Me.lblLiftAcc_Liftzone.Name = "lblLiftAcc_Liftzone"
    '
    'lstLiftAcc_Lift
    '
    Me.lstLiftAcc_Lift.FormattingEnabled = True
    Me.lstLiftAcc_Lift.Location = New System.Drawing.Point(8, 278)
    Me.lstLiftAcc_Lift.Size = New System.Drawing.Size(360, 300)
    Me.lstLiftAcc_Lift.Name = "lstLiftAcc_Lift"
    '
    'lblLiftAcc_Lift
    '
    Me.lblLiftAcc_Lift.Location = New System.Drawing.Point(8, 308)
    Me.lblLiftAcc_Lift.Size = New System.Drawing.Size(180, 24)
    Me.lblLiftAcc_Lift.Text = "Lift"
    Me.lblLiftAcc_Lift.Name = "lblLiftAcc_Lift"
    '
    'txtLiftAcc_Desc
    '
    Me.txtLiftAcc_Desc.Location = New System.Drawing.Point(8, 338)
    Me.txtLiftAcc_Desc.Size = New System.Drawing.Size(180, 24)
    Me.txtLiftAcc_Desc.Name = "txtLiftAcc_Desc"
    '
    'txtLiftAcc_Tag
    '
    Me.txtLiftAcc_Tag.Location = New System.Drawing.Point(8, 368)
    Me.txtLiftAcc_Tag.Size = New System.Drawing.Size(180, 24)
    Me.txtLiftAcc_Tag.Name = "txtLiftAcc_Tag"
    '
    'lblLiftAcc_Desc
    '
    Me.lblLiftAcc_Desc.Location = New System.Drawing.Point(8, 398)
    Me.lblLiftAcc_Desc.Size = New System.Drawing.Size(180, 24)
    Me.lblLiftAcc_Desc.Text = "Desc"
    Me.lblLiftAcc_Desc.Name = "lblLiftAcc_Desc"
    '
    'lblLiftAcc_Tag
    '
    Me.lblLiftAcc_Tag.Location = New System.Drawing.Point(198, 8)
    Me.lblLiftAcc_Tag.Size = New System.Drawing.Size(180, 24)
    Me.lblLiftAcc_Tag.Text = "Tag"
    Me.lblLiftAcc_Tag.Name = "lblLiftAcc_Tag"
    '
    'btnLiftAcc_Save
    '
    Me.btnLiftAcc_Save.Location = New System.Drawing.Point(8, 8)
    Me.btnLiftAcc_Save.Size = New System.Drawing.Size(180, 24)
    Me.btnLiftAcc_Save.Text = "Save"
    Me.btnLiftAcc_Save.Name = "btnLiftAcc_Save"
    Me.btnLiftAcc_Save.UseVisualStyleBackColor = True
    '
    'btnLiftAcc_Report
    '
    Me.btnLiftAcc_Report.Location = New System.Drawing.Point(8, 38)
    Me.btnLiftAcc_Report.Size = New System.Drawing.Size(180, 24)
    Me.btnLiftAcc_Report.Text = "Report"
    Me.btnLiftAcc_Report.Name = "btnLiftAcc_Report"
    Me.btnLiftAcc_Report.UseVisualStyleBackColor = True
    '
    'btnLiftAcc_Del
    '
    Me.btnLiftAcc_Del.Location = New System.Drawing.Point(8, 68)
    Me.btnLiftAcc_Del.Size = New System.Drawing.Size(180, 24)
    Me.btnLiftAcc_Del.Text = "Del"
    Me.btnLiftAcc_Del.Name = "btnLiftAcc_Del"
    Me.btnLiftAcc_Del.UseVisualStyleBackColor = True
    '
    'btnLiftAcc_Edit
    '
    Me.btnLiftAcc_Edit.Location = New System.Drawing.Point(8, 98)
    Me.btnLiftAcc_Edit.Size = New System.Drawing.Size(180, 24)
    Me.btnLiftAcc_Edit.Text = "Edit"
    Me.btnLiftAcc_Edit.Name = "btnLiftAcc_Edit"
    Me.btnLiftAcc_Edit.UseVisualStyleBackColor = True
    '
    'btnLiftAcc_New
    '
    Me.btnLiftAcc_New.Location = New System.Drawing.Point(8, 128)
    Me.btnLiftAcc_New.Size = New System.Drawing.Size(180, 24)
    Me.btnLiftAcc_New.Text = "New"
    Me.btnLiftAcc_New.Name = "btnLiftAcc_New"
    Me.btnLiftAcc_New.UseVisualStyleBackColor = True
    '
    'btnLiftAcc_Cancel
    '
    Me.btnLiftAcc_Cancel.Location = New System.Drawing.Point(8, 158)
    Me.btnLiftAcc_Cancel.Size = New System.Drawing.Size(180, 24)
    Me.btnLiftAcc_Cancel.Text = "Cancel"
    Me.btnLiftAcc_Cancel.Name = "btnLiftAcc_Cancel"
    Me.btnLiftAcc_Cancel.UseVisualStyleBackColor = True
    '
    'btnLiftAcc_Close
    '
    Me.btnLiftAcc_Close.Location = New System.Drawing.Point(8, 188)
    Me.btnLiftAcc_Close.Size = New System.Drawing.Size(180, 24)
    Me.btnLiftAcc_Close.Text = "Close"
    Me.btnLiftAcc_Close.Name = "btnLiftAcc_Close"
    Me.btnLiftAcc_Close.UseVisualStyleBackColor = True
    '
    'tpgLift_FlrRelease
    '
    Me.tpgLift_FlrRelease.Controls.Add(Me.btnFlrRel_Close)
    Me.tpgLift_FlrRelease.Controls.Add(Me.btnFlrRel_Send)
    Me.tpgLift_FlrRelease.Controls.Add(Me.GroupBox8)
    Me.tpgLift_FlrRelease.Controls.Add(Me.GroupBox7)
    Me.tpgLift_FlrRelease.Text = "Flr Release"
    Me.tpgLift_FlrRelease.Name = "tpgLift_FlrRelease"
    Me.tpgLift_FlrRelease.UseVisualStyleBackColor = True
    '
    'btnFlrRel_Close
    '
    Me.btnFlrRel_Close.Location = New System.Drawing.Point(8, 8)
    Me.btnFlrRel_Close.Size = New System.Drawing.Size(180, 24)
    Me.btnFlrRel_Close.Text = "Close"
    Me.btnFlrRel_Close.Name = "btnFlrRel_Close"
    Me.btnFlrRel_Close.UseVisualStyleBackColor = True
    '
    'btnFlrRel_Send
    '
    Me.btnFlrRel_Send.Location = New System.Drawing.Point(8, 38)
    Me.btnFlrRel_Send.Size = New System.Drawing.Size(180, 24)
    Me.btnFlrRel_Send.Text = "Send"
    Me.btnFlrRel_Send.Name = "btnFlrRel_Send"
    Me.btnFlrRel_Send.UseVisualStyleBackColor = True
    '
    'GroupBox8
    '
    Me.GroupBox8.Controls.Add(Me.clbFlrRel_LiftTag)
    Me.GroupBox8.Location = New System.Drawing.Point(8, 68)
    Me.GroupBox8.Size = New System.Drawing.Size(180, 24)
    Me.GroupBox8.Name = "GroupBox8"
    Me.GroupBox8.TabStop = False
    '
    'clbFlrRel_LiftTag
    '
    Me.clbFlrRel_LiftTag.BorderStyle = System.Windows.Forms.BorderStyle.None
    Me.clbFlrRel_LiftTag.CheckOnClick = True
    Me.clbFlrRel_LiftTag.FormattingEnabled = True
    Me.clbFlrRel_LiftTag.Items.AddRange(New Object() {"All"})
    Me.clbFlrRel_LiftTag.Location = New System.Drawing.Point(8, 8)
    Me.clbFlrRel_LiftTag.Size = New System.Drawing.Size(360, 300)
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
    Me.GroupBox7.Location = New System.Drawing.Point(8, 98)
    Me.GroupBox7.Size = New System.Drawing.Size(180, 24)
    Me.GroupBox7.Name = "GroupBox7"
    Me.GroupBox7.TabStop = False
    '
    'clbFlrRel_Floor
    '
    Me.clbFlrRel_Floor.CheckOnClick = True
    Me.clbFlrRel_Floor.FormattingEnabled = True
    Me.clbFlrRel_Floor.Items.AddRange(New Object() {"All", "Floor 1", "Floor 2", "Floor 3", "Floor 4", "Floor 5", "Floor 6", "Floor 7", "Floor 8", "Floor 9", "Floor 10", "Floor 11", "Floor 12", "Floor 13", "Floor 14", "Floor 15", "Floor 16", "Floor 17", "Floor 18", "Floor 19", "Floor 20", "Floor 21", "Floor 22", "Floor 23", "Floor 24", "Floor 25", "Floor 26", "Floor 27", "Floor 28", "Floor 29", "Floor 30", "Floor 31", "Floor 32", "Floor 33", "Floor 34", "Floor 35", "Floor 36", "Floor 37", "Floor 38", "Floor 39", "Floor 40", "Floor 41", "Floor 42", "Floor 43", "Floor 44", "Floor 45", "Floor 46", "Floor 47", "Floor 48", "Floor 49", "Floor 50", "Floor 51", "Floor 52", "Floor 53", "Floor 54", "Floor 55", "Floor 56", "Floor 57", "Floor 58", "Floor 59", "Floor 60", "Floor 61", "Floor 62", "Floor 63", "Floor 64"})
    Me.clbFlrRel_Floor.Location = New System.Drawing.Point(8, 8)
    Me.clbFlrRel_Floor.Size = New System.Drawing.Size(360, 300)
    Me.clbFlrRel_Floor.MultiColumn = True
    Me.clbFlrRel_Floor.Name = "clbFlrRel_Floor"
    '
    'Label17
    '
    Me.Label17.Location = New System.Drawing.Point(8, 38)
    Me.Label17.Size = New System.Drawing.Size(180, 24)
    Me.Label17.Text = "17"
    Me.Label17.Name = "Label17"
    '
    'cboFlrRel_Security
    '
    Me.cboFlrRel_Security.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.cboFlrRel_Security.FormattingEnabled = True
    Me.cboFlrRel_Security.Items.AddRange(New Object() {"Secured", "Released"})
    Me.cboFlrRel_Security.Location = New System.Drawing.Point(8, 68)
    Me.cboFlrRel_Security.Size = New System.Drawing.Size(180, 24)
    Me.cboFlrRel_Security.Name = "cboFlrRel_Security"
    '
    'ChkFlr64
    '
    Me.ChkFlr64.Location = New System.Drawing.Point(8, 98)
    Me.ChkFlr64.Size = New System.Drawing.Size(180, 24)
    Me.ChkFlr64.Text = "Flr64"
    Me.ChkFlr64.Name = "ChkFlr64"
    Me.ChkFlr64.UseVisualStyleBackColor = True
    '
    'ChkFlr63
    '
    Me.ChkFlr63.Location = New System.Drawing.Point(8, 128)
    Me.ChkFlr63.Size = New System.Drawing.Size(180, 24)
    Me.ChkFlr63.Text = "Flr63"
    Me.ChkFlr63.Name = "ChkFlr63"
    Me.ChkFlr63.UseVisualStyleBackColor = True
    '
    'ChkFlr62
    '
    Me.ChkFlr62.Location = New System.Drawing.Point(8, 158)
    Me.ChkFlr62.Size = New System.Drawing.Size(180, 24)
    Me.ChkFlr62.Text = "Flr62"
    Me.ChkFlr62.Name = "ChkFlr62"
    Me.ChkFlr62.UseVisualStyleBackColor = True
    '
    'ChkFlr61
    '
    Me.ChkFlr61.Location = New System.Drawing.Point(8, 188)
    Me.ChkFlr61.Size = New System.Drawing.Size(180, 24)
    Me.ChkFlr61.Text = "Flr61"
    Me.ChkFlr61.Name = "ChkFlr61"
    Me.ChkFlr61.UseVisualStyleBackColor = True
    '
    'ChkFlr60
    '
    Me.ChkFlr60.Location = New System.Drawing.Point(8, 218)
    Me.ChkFlr60.Size = New System.Drawing.Size(180, 24)
    Me.ChkFlr60.Text = "Flr60"
    Me.ChkFlr60.Name = "ChkFlr60"
    Me.ChkFlr60.UseVisualStyleBackColor = True
    '
    'ChkFlr59
    '
    Me.ChkFlr59.Location = New System.Drawing.Point(8, 248)
    Me.ChkFlr59.Size = New System.Drawing.Size(180, 24)
    Me.ChkFlr59.Text = "Flr59"
    Me.ChkFlr59.Name = "ChkFlr59"
    Me.ChkFlr59.UseVisualStyleBackColor = True
    '
    'ChkFlr58
    '
    Me.ChkFlr58.Location = New System.Drawing.Point(8, 278)
    Me.ChkFlr58.Size = New System.Drawing.Size(180, 24)
    Me.ChkFlr58.Text = "Flr58"
    Me.ChkFlr58.Name = "ChkFlr58"
    Me.ChkFlr58.UseVisualStyleBackColor = True
    '
    'ChkFlr57
    '
    Me.ChkFlr57.Location = New System.Drawing.Point(8, 308)
    Me.ChkFlr57.Size = New System.Drawing.Size(180, 24)
    Me.ChkFlr57.Text = "Flr57"
    Me.ChkFlr57.Name = "ChkFlr57"
    Me.ChkFlr57.UseVisualStyleBackColor = True
    '
    'ChkFlr56
    '
    Me.ChkFlr56.Location = New System.Drawing.Point(8, 338)
    Me.ChkFlr56.Size = New System.Drawing.Size(180, 24)
    Me.ChkFlr56.Text = "Flr56"
    Me.ChkFlr56.Name = "ChkFlr56"
    Me.ChkFlr56.UseVisualStyleBackColor = True
    '
    'ChkFlr55
    '
    Me.ChkFlr55.Location = New System.Drawing.Point(8, 368)
    Me.ChkFlr55.Size = New System.Drawing.Size(180, 24)
    Me.ChkFlr55.Text = "Flr55"
    Me.ChkFlr55.Name = "ChkFlr55"
    Me.ChkFlr55.UseVisualStyleBackColor = True
    '
    'ChkFlr54
    '
    Me.ChkFlr54.Location = New System.Drawing.Point(8, 398)
    Me.ChkFlr54.Size = New System.Drawing.Size(180, 24)
    Me.ChkFlr54.Text = "Flr54"
    Me.ChkFlr54.Name = "ChkFlr54"
    Me.ChkFlr54.UseVisualStyleBackColor = True
    '
    'ChkFlr53
    '
    Me.ChkFlr53.Location = New System.Drawing.Point(198, 8)
    Me.ChkFlr53.Size = New System.Drawing.Size(180, 24)
    Me.ChkFlr53.Text = "Flr53"
    Me.ChkFlr53.Name = "ChkFlr53"
    Me.ChkFlr53.UseVisualStyleBackColor = True
    '
    'ChkFlr52
    '
    Me.ChkFlr52.Location = New System.Drawing.Point(198, 38)
    Me.ChkFlr52.Size = New System.Drawing.Size(180, 24)
    Me.ChkFlr52.Text = "Flr52"
    Me.ChkFlr52.Name = "ChkFlr52"
    Me.ChkFlr52.UseVisualStyleBackColor = True
    '
    'ChkFlr49
    '
    Me.ChkFlr49.Location = New System.Drawing.Point(198, 68)
    Me.ChkFlr49.Size = New System.Drawing.Size(180, 24)
    Me.ChkFlr49.Text = "Flr49"
    Me.ChkFlr49.Name = "ChkFlr49"
    Me.ChkFlr49.UseVisualStyleBackColor = True
    '
    'ChkFlr48
    '
    Me.ChkFlr48.Location = New System.Drawing.Point(198, 98)
    Me.ChkFlr48.Size = New System.Drawing.Size(180, 24)
    Me.ChkFlr48.Text = "Flr48"
    Me.ChkFlr48.Name = "ChkFlr48"
    Me.ChkFlr48.UseVisualStyleBackColor = True
    '
    'ChkFlr47
    '
    Me.ChkFlr47.Location = New System.Drawing.Point(198, 128)
    Me.ChkFlr47.Size = New System.Drawing.Size(180, 24)
    Me.ChkFlr47.Text = "Flr47"
    Me.ChkFlr47.Name = "ChkFlr47"
    Me.ChkFlr47.UseVisualStyleBackColor = True
    '
    'ChkFlr46
    '
    Me.ChkFlr46.Location = New System.Drawing.Point(198, 158)
    Me.ChkFlr46.Size = New System.Drawing.Size(180, 24)
    Me.ChkFlr46.Text = "Flr46"
    Me.ChkFlr46.Name = "ChkFlr46"
    Me.ChkFlr46.UseVisualStyleBackColor = True
    '
    'ChkFlr45
    '
    Me.ChkFlr45.Location = New System.Drawing.Point(198, 188)
    Me.ChkFlr45.Size = New System.Drawing.Size(180, 24)
    Me.ChkFlr45.Text = "Flr45"
    Me.ChkFlr45.Name = "ChkFlr45"
    Me.ChkFlr45.UseVisualStyleBackColor = True
    '
    'ChkFlr44
    '
    Me.ChkFlr44.Location = New System.Drawing.Point(198, 218)
    Me.ChkFlr44.Size = New System.Drawing.Size(180, 24)
    Me.ChkFlr44.Text = "Flr44"
    Me.ChkFlr44.Name = "ChkFlr44"
    Me.ChkFlr44.UseVisualStyleBackColor = True
    '
    'ChkFlr43
    '
    Me.ChkFlr43.Location = New System.Drawing.Point(198, 248)
    Me.ChkFlr43.Size = New System.Drawing.Size(180, 24)
    Me.ChkFlr43.Text = "Flr43"
    Me.ChkFlr43.Name = "ChkFlr43"
    Me.ChkFlr43.UseVisualStyleBackColor = True
    '
    'ChkFlr42
    '
    Me.ChkFlr42.Location = New System.Drawing.Point(198, 278)
    Me.ChkFlr42.Size = New System.Drawing.Size(180, 24)
    Me.ChkFlr42.Text = "Flr42"
    Me.ChkFlr42.Name = "ChkFlr42"
    Me.ChkFlr42.UseVisualStyleBackColor = True
    '
    'ChkFlr41
    '
    Me.ChkFlr41.Location = New System.Drawing.Point(198, 308)
    Me.ChkFlr41.Size = New System.Drawing.Size(180, 24)
    Me.ChkFlr41.Text = "Flr41"
    Me.ChkFlr41.Name = "ChkFlr41"
    Me.ChkFlr41.UseVisualStyleBackColor = True
    '
    'ChkFlr40
    '
    Me.ChkFlr40.Location = New System.Drawing.Point(198, 338)
    Me.ChkFlr40.Size = New System.Drawing.Size(180, 24)
    Me.ChkFlr40.Text = "Flr40"
    Me.ChkFlr40.Name = "ChkFlr40"
    Me.ChkFlr40.UseVisualStyleBackColor = True
    '
    'ChkFlr39
    '
    Me.ChkFlr39.Location = New System.Drawing.Point(198, 368)
    Me.ChkFlr39.Size = New System.Drawing.Size(180, 24)
    Me.ChkFlr39.Text = "Flr39"
    Me.ChkFlr39.Name = "ChkFlr39"
    Me.ChkFlr39.UseVisualStyleBackColor = True
    '
    'ChkFlr38
    '
    Me.ChkFlr38.Location = New System.Drawing.Point(198, 398)
    Me.ChkFlr38.Size = New System.Drawing.Size(180, 24)
    Me.ChkFlr38.Text = "Flr38"
    Me.ChkFlr38.Name = "ChkFlr38"
    Me.ChkFlr38.UseVisualStyleBackColor = True
    '
    'ChkFlr37
    '
    Me.ChkFlr37.Location = New System.Drawing.Point(388, 8)
    Me.ChkFlr37.Size = New System.Drawing.Size(180, 24)
    Me.ChkFlr37.Text = "Flr37"
    Me.ChkFlr37.Name = "ChkFlr37"
    Me.ChkFlr37.UseVisualStyleBackColor = True
    '
    'ChkFlr36
    '
    Me.ChkFlr36.Location = New System.Drawing.Point(388, 38)
    Me.ChkFlr36.Size = New System.Drawing.Size(180, 24)
    Me.ChkFlr36.Text = "Flr36"
    Me.ChkFlr36.Name = "ChkFlr36"
    Me.ChkFlr36.UseVisualStyleBackColor = True
    '
    'ChkFlr35
    '
    Me.ChkFlr35.Location = New System.Drawing.Point(388, 68)
    Me.ChkFlr35.Size = New System.Drawing.Size(180, 24)
    Me.ChkFlr35.Text = "Flr35"
    Me.ChkFlr35.Name = "ChkFlr35"
    Me.ChkFlr35.UseVisualStyleBackColor = True
    '
    'ChkFlr32
    '
    Me.ChkFlr32.Location = New System.Drawing.Point(388, 98)
    Me.ChkFlr32.Size = New System.Drawing.Size(180, 24)
    Me.ChkFlr32.Text = "Flr32"
    Me.ChkFlr32.Name = "ChkFlr32"
    Me.ChkFlr32.UseVisualStyleBackColor = True
    '
    'ChkFlr31
    '
    Me.ChkFlr31.Location = New System.Drawing.Point(388, 128)
    Me.ChkFlr31.Size = New System.Drawing.Size(180, 24)
    Me.ChkFlr31.Text = "Flr31"
    Me.ChkFlr31.Name = "ChkFlr31"
    Me.ChkFlr31.UseVisualStyleBackColor = True
    '
    'ChkFlr30
    '
    Me.ChkFlr30.Location = New System.Drawing.Point(388, 158)
    Me.ChkFlr30.Size = New System.Drawing.Size(180, 24)
    Me.ChkFlr30.Text = "Flr30"
    Me.ChkFlr30.Name = "ChkFlr30"
    Me.ChkFlr30.UseVisualStyleBackColor = True
    '
    'ChkFlr29
    '
    Me.ChkFlr29.Location = New System.Drawing.Point(388, 188)
    Me.ChkFlr29.Size = New System.Drawing.Size(180, 24)
    Me.ChkFlr29.Text = "Flr29"
    Me.ChkFlr29.Name = "ChkFlr29"
    Me.ChkFlr29.UseVisualStyleBackColor = True
    '
    'ChkFlr28
    '
    Me.ChkFlr28.Location = New System.Drawing.Point(388, 218)
    Me.ChkFlr28.Size = New System.Drawing.Size(180, 24)
    Me.ChkFlr28.Text = "Flr28"
    Me.ChkFlr28.Name = "ChkFlr28"
    Me.ChkFlr28.UseVisualStyleBackColor = True
    '
    'ChkFlr27
    '
    Me.ChkFlr27.Location = New System.Drawing.Point(388, 248)
    Me.ChkFlr27.Size = New System.Drawing.Size(180, 24)
    Me.ChkFlr27.Text = "Flr27"
    Me.ChkFlr27.Name = "ChkFlr27"
    Me.ChkFlr27.UseVisualStyleBackColor = True
    '
    'ChkFlr26
    '
    Me.ChkFlr26.Location = New System.Drawing.Point(388, 278)
    Me.ChkFlr26.Size = New System.Drawing.Size(180, 24)
    Me.ChkFlr26.Text = "Flr26"
    Me.ChkFlr26.Name = "ChkFlr26"
    Me.ChkFlr26.UseVisualStyleBackColor = True
    '
    'ChkFlr25
    '
    Me.ChkFlr25.Location = New System.Drawing.Point(388, 308)
    Me.ChkFlr25.Size = New System.Drawing.Size(180, 24)
    Me.ChkFlr25.Text = "Flr25"
    Me.ChkFlr25.Name = "ChkFlr25"
    Me.ChkFlr25.UseVisualStyleBackColor = True
    '
    'ChkFlr24
    '
    Me.ChkFlr24.Location = New System.Drawing.Point(388, 338)
    Me.ChkFlr24.Size = New System.Drawing.Size(180, 24)
    Me.ChkFlr24.Text = "Flr24"
    Me.ChkFlr24.Name = "ChkFlr24"
    Me.ChkFlr24.UseVisualStyleBackColor = True
    '
    'ChkFlr23
    '
    Me.ChkFlr23.Location = New System.Drawing.Point(388, 368)
    Me.ChkFlr23.Size = New System.Drawing.Size(180, 24)
    Me.ChkFlr23.Text = "Flr23"
    Me.ChkFlr23.Name = "ChkFlr23"
    Me.ChkFlr23.UseVisualStyleBackColor = True
    '
    'ChkFlr22
    '
    Me.ChkFlr22.Location = New System.Drawing.Point(388, 398)
    Me.ChkFlr22.Size = New System.Drawing.Size(180, 24)
    Me.ChkFlr22.Text = "Flr22"
    Me.ChkFlr22.Name = "ChkFlr22"
    Me.ChkFlr22.UseVisualStyleBackColor = True
    '
    'ChkFlr21
    '
    Me.ChkFlr21.Location = New System.Drawing.Point(578, 8)
    Me.ChkFlr21.Size = New System.Drawing.Size(180, 24)
    Me.ChkFlr21.Text = "Flr21"
    Me.ChkFlr21.Name = "ChkFlr21"
    Me.ChkFlr21.UseVisualStyleBackColor = True
    '
    'ChkFlr20
    '
    Me.ChkFlr20.Location = New System.Drawing.Point(578, 38)
    Me.ChkFlr20.Size = New System.Drawing.Size(180, 24)
    Me.ChkFlr20.Text = "Flr20"
    Me.ChkFlr20.Name = "ChkFlr20"
    Me.ChkFlr20.UseVisualStyleBackColor = True
    '
    'ChkFlr19
    '
    Me.ChkFlr19.Location = New System.Drawing.Point(578, 68)
    Me.ChkFlr19.Size = New System.Drawing.Size(180, 24)
    Me.ChkFlr19.Text = "Flr19"
    Me.ChkFlr19.Name = "ChkFlr19"
    Me.ChkFlr19.UseVisualStyleBackColor = True
    '
    'ChkFlr18
    '
    Me.ChkFlr18.Location = New System.Drawing.Point(578, 98)
    Me.ChkFlr18.Size = New System.Drawing.Size(180, 24)
    Me.ChkFlr18.Text = "Flr18"
    Me.ChkFlr18.Name = "ChkFlr18"
    Me.ChkFlr18.UseVisualStyleBackColor = True
    '
    'ChkFlr15
    '
    Me.ChkFlr15.Location = New System.Drawing.Point(578, 128)
    Me.ChkFlr15.Size = New System.Drawing.Size(180, 24)
    Me.ChkFlr15.Text = "Flr15"
    Me.ChkFlr15.Name = "ChkFlr15"
    Me.ChkFlr15.UseVisualStyleBackColor = True
    '
    'ChkFlr14
    '
    Me.ChkFlr14.Location = New System.Drawing.Point(578, 158)
    Me.ChkFlr14.Size = New System.Drawing.Size(180, 24)
    Me.ChkFlr14.Text = "Flr14"
    Me.ChkFlr14.Name = "ChkFlr14"
    Me.ChkFlr14.UseVisualStyleBackColor = True
    '
    'ChkFlr13
    '
    Me.ChkFlr13.Location = New System.Drawing.Point(578, 188)
    Me.ChkFlr13.Size = New System.Drawing.Size(180, 24)
    Me.ChkFlr13.Text = "Flr13"
    Me.ChkFlr13.Name = "ChkFlr13"
    Me.ChkFlr13.UseVisualStyleBackColor = True
    '
    'ChkFlr12
    '
    Me.ChkFlr12.Location = New System.Drawing.Point(578, 218)
    Me.ChkFlr12.Size = New System.Drawing.Size(180, 24)
    Me.ChkFlr12.Text = "Flr12"
    Me.ChkFlr12.Name = "ChkFlr12"
    Me.ChkFlr12.UseVisualStyleBackColor = True
    '
    'ChkFlr11
    '
    Me.ChkFlr11.Location = New System.Drawing.Point(578, 248)
    Me.ChkFlr11.Size = New System.Drawing.Size(180, 24)
    Me.ChkFlr11.Text = "Flr11"
    Me.ChkFlr11.Name = "ChkFlr11"
    Me.ChkFlr11.UseVisualStyleBackColor = True
    '
    'ChkFlr10
    '
    Me.ChkFlr10.Location = New System.Drawing.Point(578, 278)
    Me.ChkFlr10.Size = New System.Drawing.Size(180, 24)
    Me.ChkFlr10.Text = "Flr10"
    Me.ChkFlr10.Name = "ChkFlr10"
    Me.ChkFlr10.UseVisualStyleBackColor = True
    '
    'ChkFlr9
    '
    Me.ChkFlr9.Location = New System.Drawing.Point(578, 308)
    Me.ChkFlr9.Size = New System.Drawing.Size(180, 24)
    Me.ChkFlr9.Text = "Flr9"
    Me.ChkFlr9.Name = "ChkFlr9"
    Me.ChkFlr9.UseVisualStyleBackColor = True
    '
    'ChkFlr8
    '
    Me.ChkFlr8.Location = New System.Drawing.Point(578, 338)
    Me.ChkFlr8.Size = New System.Drawing.Size(180, 24)
    Me.ChkFlr8.Text = "Flr8"
    Me.ChkFlr8.Name = "ChkFlr8"
    Me.ChkFlr8.UseVisualStyleBackColor = True
    '
    'ChkFlr7
    '
    Me.ChkFlr7.Location = New System.Drawing.Point(578, 368)
    Me.ChkFlr7.Size = New System.Drawing.Size(180, 24)
    Me.ChkFlr7.Text = "Flr7"
    Me.ChkFlr7.Name = "ChkFlr7"
    Me.ChkFlr7.UseVisualStyleBackColor = True
    '
    'ChkFlr6
    '
    Me.ChkFlr6.Location = New System.Drawing.Point(578, 398)
    Me.ChkFlr6.Size = New System.Drawing.Size(180, 24)
    Me.ChkFlr6.Text = "Flr6"
    Me.ChkFlr6.Name = "ChkFlr6"
    Me.ChkFlr6.UseVisualStyleBackColor = True
    '
    'ChkFlr5
    '
    Me.ChkFlr5.Location = New System.Drawing.Point(768, 8)
    Me.ChkFlr5.Size = New System.Drawing.Size(180, 24)
    Me.ChkFlr5.Text = "Flr5"
    Me.ChkFlr5.Name = "ChkFlr5"
    Me.ChkFlr5.UseVisualStyleBackColor = True
    '
    'ChkFlr4
    '
    Me.ChkFlr4.Location = New System.Drawing.Point(768, 38)
    Me.ChkFlr4.Size = New System.Drawing.Size(180, 24)
    Me.ChkFlr4.Text = "Flr4"
    Me.ChkFlr4.Name = "ChkFlr4"
    Me.ChkFlr4.UseVisualStyleBackColor = True
    '
    'ChkFlr3
    '
    Me.ChkFlr3.Location = New System.Drawing.Point(768, 68)
    Me.ChkFlr3.Size = New System.Drawing.Size(180, 24)
    Me.ChkFlr3.Text = "Flr3"
    Me.ChkFlr3.Name = "ChkFlr3"
    Me.ChkFlr3.UseVisualStyleBackColor = True
    '
    'ChkFlr2
    '
    Me.ChkFlr2.Location = New System.Drawing.Point(768, 98)
    Me.ChkFlr2.Size = New System.Drawing.Size(180, 24)
    Me.ChkFlr2.Text = "Flr2"
    Me.ChkFlr2.Name = "ChkFlr2"
    Me.ChkFlr2.UseVisualStyleBackColor = True
    '
    'ChkFlr1
    '
    Me.ChkFlr1.Location = New System.Drawing.Point(768, 128)
    Me.ChkFlr1.Size = New System.Drawing.Size(180, 24)
    Me.ChkFlr1.Text = "Flr1"
    Me.ChkFlr1.Name = "ChkFlr1"
    Me.ChkFlr1.UseVisualStyleBackColor = True
    '
    'DataGridViewTextBoxColumn1
    '
    Me.DataGridViewTextBoxColumn1.FillWeight = 25.0!
    Me.DataGridViewTextBoxColumn1.HeaderText = "Data Grid View Text Box Column1"
    Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
    '
    'DataGridViewTextBoxColumn2
    '
    Me.DataGridViewTextBoxColumn2.HeaderText = "Data Grid View Text Box Column2"
    Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
    '
    'DataGridViewTextBoxColumn3
    '
    Me.DataGridViewTextBoxColumn3.HeaderText = "Data Grid View Text Box Column3"
    Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
    '
    'DataGridViewTextBoxColumn4
    '
    Me.DataGridViewTextBoxColumn4.HeaderText = "Data Grid View Text Box Column4"
    Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
    '
    'frmLift
    '
    Me.ClientSize = New System.Drawing.Size(760, 540)
    Me.Text = "Lift"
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
