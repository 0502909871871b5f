<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmExcludeCard
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmExcludeCard))
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer
        Me.btnExCard_Rem = New System.Windows.Forms.Button
        Me.btnExCard_Add = New System.Windows.Forms.Button
        Me.gbExCard_SelCard = New System.Windows.Forms.GroupBox
        Me.lblExCard_From = New System.Windows.Forms.Label
        Me.lblExCard_To = New System.Windows.Forms.Label
        Me.cbbExCard_ECardNo = New System.Windows.Forms.ComboBox
        Me.cbbExCard_SCardNo = New System.Windows.Forms.ComboBox
        Me.gbExCard_Info = New System.Windows.Forms.GroupBox
        Me.cbbExCard_Option = New System.Windows.Forms.ComboBox
        Me.lblExCard_Option = New System.Windows.Forms.Label
        Me.txtExCard_GrpTag = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.PnlSearch_Cards = New System.Windows.Forms.Panel
        Me.rbtnStfNo_Cards = New System.Windows.Forms.RadioButton
        Me.rbtnSrchCardNo_Cards = New System.Windows.Forms.RadioButton
        Me.rbtnSrchName_Cards = New System.Windows.Forms.RadioButton
        Me.txtSrch_Cards = New System.Windows.Forms.TextBox
        Me.btnSrchCanc_Cards = New System.Windows.Forms.Button
        Me.btnSrchOK_Cards = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.lblSearchTag_Cards = New System.Windows.Forms.Label
        Me.dgvExCard_Info = New System.Windows.Forms.DataGridView
        Me.colCardNo = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colStfNo = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.tsbtnExCard_New = New System.Windows.Forms.ToolStripButton
        Me.tsbtnExCard_Edit = New System.Windows.Forms.ToolStripButton
        Me.tsbtnExCard_Del = New System.Windows.Forms.ToolStripButton
        Me.tsbtnExCard_Search = New System.Windows.Forms.ToolStripButton
        Me.tsbtnExCard_Close = New System.Windows.Forms.ToolStripButton
        Me.tsbtnExCard_Cancel = New System.Windows.Forms.ToolStripButton
        Me.tsbtnExCard_Save = New System.Windows.Forms.ToolStripButton
        Me.btn_Refresh = New System.Windows.Forms.Button
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        Me.gbExCard_SelCard.SuspendLayout()
        Me.gbExCard_Info.SuspendLayout()
        Me.PnlSearch_Cards.SuspendLayout()
        CType(Me.dgvExCard_Info, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.SplitContainer2)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.ToolStrip1)
        Me.SplitContainer1.Size = New System.Drawing.Size(606, 394)
        Me.SplitContainer1.SplitterDistance = 334
        Me.SplitContainer1.TabIndex = 0
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer2.Name = "SplitContainer2"
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.btnExCard_Rem)
        Me.SplitContainer2.Panel1.Controls.Add(Me.btnExCard_Add)
        Me.SplitContainer2.Panel1.Controls.Add(Me.gbExCard_SelCard)
        Me.SplitContainer2.Panel1.Controls.Add(Me.gbExCard_Info)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.PnlSearch_Cards)
        Me.SplitContainer2.Panel2.Controls.Add(Me.dgvExCard_Info)
        Me.SplitContainer2.Size = New System.Drawing.Size(606, 334)
        Me.SplitContainer2.SplitterDistance = 154
        Me.SplitContainer2.TabIndex = 0
        '
        'btnExCard_Rem
        '
        Me.btnExCard_Rem.Location = New System.Drawing.Point(89, 308)
        Me.btnExCard_Rem.Name = "btnExCard_Rem"
        Me.btnExCard_Rem.Size = New System.Drawing.Size(59, 23)
        Me.btnExCard_Rem.TabIndex = 18
        Me.btnExCard_Rem.Text = "Remove"
        Me.btnExCard_Rem.UseVisualStyleBackColor = True
        '
        'btnExCard_Add
        '
        Me.btnExCard_Add.Location = New System.Drawing.Point(21, 308)
        Me.btnExCard_Add.Name = "btnExCard_Add"
        Me.btnExCard_Add.Size = New System.Drawing.Size(59, 23)
        Me.btnExCard_Add.TabIndex = 17
        Me.btnExCard_Add.Text = "Add"
        Me.btnExCard_Add.UseVisualStyleBackColor = True
        '
        'gbExCard_SelCard
        '
        Me.gbExCard_SelCard.Controls.Add(Me.lblExCard_From)
        Me.gbExCard_SelCard.Controls.Add(Me.lblExCard_To)
        Me.gbExCard_SelCard.Controls.Add(Me.cbbExCard_ECardNo)
        Me.gbExCard_SelCard.Controls.Add(Me.cbbExCard_SCardNo)
        Me.gbExCard_SelCard.Dock = System.Windows.Forms.DockStyle.Top
        Me.gbExCard_SelCard.Location = New System.Drawing.Point(0, 117)
        Me.gbExCard_SelCard.Name = "gbExCard_SelCard"
        Me.gbExCard_SelCard.Size = New System.Drawing.Size(154, 185)
        Me.gbExCard_SelCard.TabIndex = 15
        Me.gbExCard_SelCard.TabStop = False
        Me.gbExCard_SelCard.Text = "Excluded Card No"
        '
        'lblExCard_From
        '
        Me.lblExCard_From.AutoSize = True
        Me.lblExCard_From.Location = New System.Drawing.Point(6, 16)
        Me.lblExCard_From.Name = "lblExCard_From"
        Me.lblExCard_From.Size = New System.Drawing.Size(30, 13)
        Me.lblExCard_From.TabIndex = 14
        Me.lblExCard_From.Text = "From"
        '
        'lblExCard_To
        '
        Me.lblExCard_To.AutoSize = True
        Me.lblExCard_To.Location = New System.Drawing.Point(6, 56)
        Me.lblExCard_To.Name = "lblExCard_To"
        Me.lblExCard_To.Size = New System.Drawing.Size(20, 13)
        Me.lblExCard_To.TabIndex = 13
        Me.lblExCard_To.Text = "To"
        '
        'cbbExCard_ECardNo
        '
        Me.cbbExCard_ECardNo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbbExCard_ECardNo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.cbbExCard_ECardNo.FormattingEnabled = True
        Me.cbbExCard_ECardNo.Location = New System.Drawing.Point(9, 72)
        Me.cbbExCard_ECardNo.Name = "cbbExCard_ECardNo"
        Me.cbbExCard_ECardNo.Size = New System.Drawing.Size(139, 21)
        Me.cbbExCard_ECardNo.Sorted = True
        Me.cbbExCard_ECardNo.TabIndex = 12
        '
        'cbbExCard_SCardNo
        '
        Me.cbbExCard_SCardNo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbbExCard_SCardNo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.cbbExCard_SCardNo.FormattingEnabled = True
        Me.cbbExCard_SCardNo.Location = New System.Drawing.Point(9, 32)
        Me.cbbExCard_SCardNo.Name = "cbbExCard_SCardNo"
        Me.cbbExCard_SCardNo.Size = New System.Drawing.Size(139, 21)
        Me.cbbExCard_SCardNo.Sorted = True
        Me.cbbExCard_SCardNo.TabIndex = 11
        '
        'gbExCard_Info
        '
        Me.gbExCard_Info.Controls.Add(Me.cbbExCard_Option)
        Me.gbExCard_Info.Controls.Add(Me.lblExCard_Option)
        Me.gbExCard_Info.Controls.Add(Me.txtExCard_GrpTag)
        Me.gbExCard_Info.Controls.Add(Me.Label1)
        Me.gbExCard_Info.Dock = System.Windows.Forms.DockStyle.Top
        Me.gbExCard_Info.Location = New System.Drawing.Point(0, 0)
        Me.gbExCard_Info.Name = "gbExCard_Info"
        Me.gbExCard_Info.Size = New System.Drawing.Size(154, 117)
        Me.gbExCard_Info.TabIndex = 1
        Me.gbExCard_Info.TabStop = False
        Me.gbExCard_Info.Text = "Excluded Card Info"
        '
        'cbbExCard_Option
        '
        Me.cbbExCard_Option.FormattingEnabled = True
        Me.cbbExCard_Option.Location = New System.Drawing.Point(9, 82)
        Me.cbbExCard_Option.Name = "cbbExCard_Option"
        Me.cbbExCard_Option.Size = New System.Drawing.Size(139, 21)
        Me.cbbExCard_Option.TabIndex = 0
        '
        'lblExCard_Option
        '
        Me.lblExCard_Option.AutoSize = True
        Me.lblExCard_Option.Location = New System.Drawing.Point(6, 66)
        Me.lblExCard_Option.Name = "lblExCard_Option"
        Me.lblExCard_Option.Size = New System.Drawing.Size(43, 13)
        Me.lblExCard_Option.TabIndex = 3
        Me.lblExCard_Option.Text = "Options"
        '
        'txtExCard_GrpTag
        '
        Me.txtExCard_GrpTag.BackColor = System.Drawing.SystemColors.Window
        Me.txtExCard_GrpTag.Cursor = System.Windows.Forms.Cursors.Default
        Me.txtExCard_GrpTag.Location = New System.Drawing.Point(9, 32)
        Me.txtExCard_GrpTag.Name = "txtExCard_GrpTag"
        Me.txtExCard_GrpTag.ReadOnly = True
        Me.txtExCard_GrpTag.Size = New System.Drawing.Size(139, 20)
        Me.txtExCard_GrpTag.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(90, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "GAPB Group Tag"
        '
        'PnlSearch_Cards
        '
        Me.PnlSearch_Cards.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PnlSearch_Cards.Controls.Add(Me.rbtnStfNo_Cards)
        Me.PnlSearch_Cards.Controls.Add(Me.rbtnSrchCardNo_Cards)
        Me.PnlSearch_Cards.Controls.Add(Me.rbtnSrchName_Cards)
        Me.PnlSearch_Cards.Controls.Add(Me.txtSrch_Cards)
        Me.PnlSearch_Cards.Controls.Add(Me.btnSrchCanc_Cards)
        Me.PnlSearch_Cards.Controls.Add(Me.btnSrchOK_Cards)
        Me.PnlSearch_Cards.Controls.Add(Me.Label3)
        Me.PnlSearch_Cards.Controls.Add(Me.lblSearchTag_Cards)
        Me.PnlSearch_Cards.Location = New System.Drawing.Point(58, 117)
        Me.PnlSearch_Cards.Name = "PnlSearch_Cards"
        Me.PnlSearch_Cards.Size = New System.Drawing.Size(210, 146)
        Me.PnlSearch_Cards.TabIndex = 110
        Me.PnlSearch_Cards.Visible = False
        '
        'rbtnStfNo_Cards
        '
        Me.rbtnStfNo_Cards.AutoSize = True
        Me.rbtnStfNo_Cards.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.rbtnStfNo_Cards.Location = New System.Drawing.Point(107, 22)
        Me.rbtnStfNo_Cards.Name = "rbtnStfNo_Cards"
        Me.rbtnStfNo_Cards.Size = New System.Drawing.Size(82, 17)
        Me.rbtnStfNo_Cards.TabIndex = 110
        Me.rbtnStfNo_Cards.Text = "By Staff No."
        Me.rbtnStfNo_Cards.UseVisualStyleBackColor = True
        '
        'rbtnSrchCardNo_Cards
        '
        Me.rbtnSrchCardNo_Cards.AutoSize = True
        Me.rbtnSrchCardNo_Cards.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.rbtnSrchCardNo_Cards.Location = New System.Drawing.Point(9, 22)
        Me.rbtnSrchCardNo_Cards.Name = "rbtnSrchCardNo_Cards"
        Me.rbtnSrchCardNo_Cards.Size = New System.Drawing.Size(82, 17)
        Me.rbtnSrchCardNo_Cards.TabIndex = 109
        Me.rbtnSrchCardNo_Cards.Text = "By Card No."
        Me.rbtnSrchCardNo_Cards.UseVisualStyleBackColor = True
        '
        'rbtnSrchName_Cards
        '
        Me.rbtnSrchName_Cards.AutoSize = True
        Me.rbtnSrchName_Cards.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.rbtnSrchName_Cards.Location = New System.Drawing.Point(9, 45)
        Me.rbtnSrchName_Cards.Name = "rbtnSrchName_Cards"
        Me.rbtnSrchName_Cards.Size = New System.Drawing.Size(68, 17)
        Me.rbtnSrchName_Cards.TabIndex = 108
        Me.rbtnSrchName_Cards.Text = "By Name"
        Me.rbtnSrchName_Cards.UseVisualStyleBackColor = True
        '
        'txtSrch_Cards
        '
        Me.txtSrch_Cards.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtSrch_Cards.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtSrch_Cards.Location = New System.Drawing.Point(9, 87)
        Me.txtSrch_Cards.MaxLength = 10
        Me.txtSrch_Cards.Name = "txtSrch_Cards"
        Me.txtSrch_Cards.Size = New System.Drawing.Size(193, 20)
        Me.txtSrch_Cards.TabIndex = 107
        '
        'btnSrchCanc_Cards
        '
        Me.btnSrchCanc_Cards.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnSrchCanc_Cards.Location = New System.Drawing.Point(154, 113)
        Me.btnSrchCanc_Cards.Name = "btnSrchCanc_Cards"
        Me.btnSrchCanc_Cards.Size = New System.Drawing.Size(48, 23)
        Me.btnSrchCanc_Cards.TabIndex = 106
        Me.btnSrchCanc_Cards.Text = "Cancel"
        Me.btnSrchCanc_Cards.UseVisualStyleBackColor = True
        '
        'btnSrchOK_Cards
        '
        Me.btnSrchOK_Cards.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnSrchOK_Cards.Location = New System.Drawing.Point(100, 113)
        Me.btnSrchOK_Cards.Name = "btnSrchOK_Cards"
        Me.btnSrchOK_Cards.Size = New System.Drawing.Size(48, 23)
        Me.btnSrchOK_Cards.TabIndex = 105
        Me.btnSrchOK_Cards.Text = "OK"
        Me.btnSrchOK_Cards.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label3.Location = New System.Drawing.Point(4, 7)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(83, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Search Cards"
        '
        'lblSearchTag_Cards
        '
        Me.lblSearchTag_Cards.AutoSize = True
        Me.lblSearchTag_Cards.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblSearchTag_Cards.Location = New System.Drawing.Point(6, 71)
        Me.lblSearchTag_Cards.Name = "lblSearchTag_Cards"
        Me.lblSearchTag_Cards.Size = New System.Drawing.Size(65, 13)
        Me.lblSearchTag_Cards.TabIndex = 4
        Me.lblSearchTag_Cards.Text = "SearchType"
        '
        'dgvExCard_Info
        '
        Me.dgvExCard_Info.AllowUserToAddRows = False
        Me.dgvExCard_Info.AllowUserToDeleteRows = False
        Me.dgvExCard_Info.AllowUserToResizeColumns = False
        Me.dgvExCard_Info.AllowUserToResizeRows = False
        Me.dgvExCard_Info.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvExCard_Info.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvExCard_Info.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colCardNo, Me.colStfNo, Me.colName})
        Me.dgvExCard_Info.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvExCard_Info.Location = New System.Drawing.Point(0, 0)
        Me.dgvExCard_Info.Name = "dgvExCard_Info"
        Me.dgvExCard_Info.ReadOnly = True
        Me.dgvExCard_Info.RowHeadersVisible = False
        Me.dgvExCard_Info.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvExCard_Info.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvExCard_Info.Size = New System.Drawing.Size(448, 334)
        Me.dgvExCard_Info.TabIndex = 0
        '
        'colCardNo
        '
        Me.colCardNo.HeaderText = "Card No"
        Me.colCardNo.Name = "colCardNo"
        Me.colCardNo.ReadOnly = True
        '
        'colStfNo
        '
        Me.colStfNo.HeaderText = "Staff No"
        Me.colStfNo.Name = "colStfNo"
        Me.colStfNo.ReadOnly = True
        '
        'colName
        '
        Me.colName.HeaderText = "Name"
        Me.colName.Name = "colName"
        Me.colName.ReadOnly = True
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbtnExCard_New, Me.tsbtnExCard_Edit, Me.tsbtnExCard_Del, Me.tsbtnExCard_Search, Me.tsbtnExCard_Close, Me.tsbtnExCard_Cancel, Me.tsbtnExCard_Save})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 2)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(606, 54)
        Me.ToolStrip1.TabIndex = 1
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tsbtnExCard_New
        '
        Me.tsbtnExCard_New.AutoSize = False
        Me.tsbtnExCard_New.Image = CType(resources.GetObject("tsbtnExCard_New.Image"), System.Drawing.Image)
        Me.tsbtnExCard_New.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnExCard_New.Name = "tsbtnExCard_New"
        Me.tsbtnExCard_New.Size = New System.Drawing.Size(80, 41)
        Me.tsbtnExCard_New.Text = "New"
        Me.tsbtnExCard_New.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbtnExCard_Edit
        '
        Me.tsbtnExCard_Edit.AutoSize = False
        Me.tsbtnExCard_Edit.Image = CType(resources.GetObject("tsbtnExCard_Edit.Image"), System.Drawing.Image)
        Me.tsbtnExCard_Edit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnExCard_Edit.Name = "tsbtnExCard_Edit"
        Me.tsbtnExCard_Edit.Size = New System.Drawing.Size(80, 41)
        Me.tsbtnExCard_Edit.Text = "Edit"
        Me.tsbtnExCard_Edit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbtnExCard_Del
        '
        Me.tsbtnExCard_Del.AutoSize = False
        Me.tsbtnExCard_Del.Image = CType(resources.GetObject("tsbtnExCard_Del.Image"), System.Drawing.Image)
        Me.tsbtnExCard_Del.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnExCard_Del.Name = "tsbtnExCard_Del"
        Me.tsbtnExCard_Del.Size = New System.Drawing.Size(80, 41)
        Me.tsbtnExCard_Del.Text = "Delete"
        Me.tsbtnExCard_Del.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbtnExCard_Search
        '
        Me.tsbtnExCard_Search.AutoSize = False
        Me.tsbtnExCard_Search.Image = CType(resources.GetObject("tsbtnExCard_Search.Image"), System.Drawing.Image)
        Me.tsbtnExCard_Search.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnExCard_Search.Name = "tsbtnExCard_Search"
        Me.tsbtnExCard_Search.Size = New System.Drawing.Size(80, 41)
        Me.tsbtnExCard_Search.Text = "Search"
        Me.tsbtnExCard_Search.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbtnExCard_Close
        '
        Me.tsbtnExCard_Close.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbtnExCard_Close.AutoSize = False
        Me.tsbtnExCard_Close.Image = CType(resources.GetObject("tsbtnExCard_Close.Image"), System.Drawing.Image)
        Me.tsbtnExCard_Close.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnExCard_Close.Name = "tsbtnExCard_Close"
        Me.tsbtnExCard_Close.Size = New System.Drawing.Size(80, 41)
        Me.tsbtnExCard_Close.Text = "Close"
        Me.tsbtnExCard_Close.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbtnExCard_Cancel
        '
        Me.tsbtnExCard_Cancel.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbtnExCard_Cancel.AutoSize = False
        Me.tsbtnExCard_Cancel.Image = CType(resources.GetObject("tsbtnExCard_Cancel.Image"), System.Drawing.Image)
        Me.tsbtnExCard_Cancel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnExCard_Cancel.Name = "tsbtnExCard_Cancel"
        Me.tsbtnExCard_Cancel.Size = New System.Drawing.Size(80, 41)
        Me.tsbtnExCard_Cancel.Text = "Cancel"
        Me.tsbtnExCard_Cancel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbtnExCard_Save
        '
        Me.tsbtnExCard_Save.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbtnExCard_Save.AutoSize = False
        Me.tsbtnExCard_Save.Image = CType(resources.GetObject("tsbtnExCard_Save.Image"), System.Drawing.Image)
        Me.tsbtnExCard_Save.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnExCard_Save.Name = "tsbtnExCard_Save"
        Me.tsbtnExCard_Save.Size = New System.Drawing.Size(80, 41)
        Me.tsbtnExCard_Save.Text = "Save"
        Me.tsbtnExCard_Save.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'btn_Refresh
        '
        Me.btn_Refresh.BackgroundImage = CType(resources.GetObject("btn_Refresh.BackgroundImage"), System.Drawing.Image)
        Me.btn_Refresh.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_Refresh.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Refresh.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btn_Refresh.Location = New System.Drawing.Point(576, 304)
        Me.btn_Refresh.Name = "btn_Refresh"
        Me.btn_Refresh.Size = New System.Drawing.Size(30, 30)
        Me.btn_Refresh.TabIndex = 32
        Me.btn_Refresh.UseVisualStyleBackColor = True
        Me.btn_Refresh.Visible = False
        '
        'frmExcludeCard
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(606, 394)
        Me.Controls.Add(Me.btn_Refresh)
        Me.Controls.Add(Me.SplitContainer1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmExcludeCard"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Exclude Card"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        Me.SplitContainer2.ResumeLayout(False)
        Me.gbExCard_SelCard.ResumeLayout(False)
        Me.gbExCard_SelCard.PerformLayout()
        Me.gbExCard_Info.ResumeLayout(False)
        Me.gbExCard_Info.PerformLayout()
        Me.PnlSearch_Cards.ResumeLayout(False)
        Me.PnlSearch_Cards.PerformLayout()
        CType(Me.dgvExCard_Info, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbtnExCard_New As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnExCard_Edit As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnExCard_Del As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnExCard_Cancel As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnExCard_Save As System.Windows.Forms.ToolStripButton
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents gbExCard_Info As System.Windows.Forms.GroupBox
    Friend WithEvents txtExCard_GrpTag As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cbbExCard_Option As System.Windows.Forms.ComboBox
    Friend WithEvents lblExCard_Option As System.Windows.Forms.Label
    Friend WithEvents dgvExCard_Info As System.Windows.Forms.DataGridView
    Friend WithEvents tsbtnExCard_Search As System.Windows.Forms.ToolStripButton
    Friend WithEvents gbExCard_SelCard As System.Windows.Forms.GroupBox
    Friend WithEvents lblExCard_From As System.Windows.Forms.Label
    Friend WithEvents lblExCard_To As System.Windows.Forms.Label
    Friend WithEvents cbbExCard_ECardNo As System.Windows.Forms.ComboBox
    Friend WithEvents cbbExCard_SCardNo As System.Windows.Forms.ComboBox
    Friend WithEvents btnExCard_Rem As System.Windows.Forms.Button
    Friend WithEvents btnExCard_Add As System.Windows.Forms.Button
    Friend WithEvents colCardNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colStfNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tsbtnExCard_Close As System.Windows.Forms.ToolStripButton
    Friend WithEvents PnlSearch_Cards As System.Windows.Forms.Panel
    Friend WithEvents rbtnStfNo_Cards As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnSrchCardNo_Cards As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnSrchName_Cards As System.Windows.Forms.RadioButton
    Friend WithEvents txtSrch_Cards As System.Windows.Forms.TextBox
    Friend WithEvents btnSrchCanc_Cards As System.Windows.Forms.Button
    Friend WithEvents btnSrchOK_Cards As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblSearchTag_Cards As System.Windows.Forms.Label
    Friend WithEvents btn_Refresh As System.Windows.Forms.Button
End Class
