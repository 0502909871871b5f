<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGAPB
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmGAPB))
        Dim TreeNode1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("GAPB Group")
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbtnGAPB_New = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnGAPB_Edit = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnGAPB_Del = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnGAPB_ExcludeCard = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnGAPB_Close = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnGAPB_Cancel = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnGAPB_Save = New System.Windows.Forms.ToolStripButton()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.tvGAPB = New System.Windows.Forms.TreeView()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.dgvGAPB_Dev = New System.Windows.Forms.DataGridView()
        Me.DoorTag = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.colINList = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colOUTList = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtGAPB_Name = New System.Windows.Forms.TextBox()
        Me.Panel1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.dgvGAPB_Dev, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.ToolStrip1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 339)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(606, 47)
        Me.Panel1.TabIndex = 0
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbtnGAPB_New, Me.tsbtnGAPB_Edit, Me.tsbtnGAPB_Del, Me.tsbtnGAPB_ExcludeCard, Me.tsbtnGAPB_Close, Me.tsbtnGAPB_Cancel, Me.tsbtnGAPB_Save})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 3)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(606, 44)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tsbtnGAPB_New
        '
        Me.tsbtnGAPB_New.AutoSize = False
        Me.tsbtnGAPB_New.Image = CType(resources.GetObject("tsbtnGAPB_New.Image"), System.Drawing.Image)
        Me.tsbtnGAPB_New.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnGAPB_New.Name = "tsbtnGAPB_New"
        Me.tsbtnGAPB_New.Size = New System.Drawing.Size(80, 41)
        Me.tsbtnGAPB_New.Text = "New"
        Me.tsbtnGAPB_New.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbtnGAPB_Edit
        '
        Me.tsbtnGAPB_Edit.AutoSize = False
        Me.tsbtnGAPB_Edit.Image = CType(resources.GetObject("tsbtnGAPB_Edit.Image"), System.Drawing.Image)
        Me.tsbtnGAPB_Edit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnGAPB_Edit.Name = "tsbtnGAPB_Edit"
        Me.tsbtnGAPB_Edit.Size = New System.Drawing.Size(80, 41)
        Me.tsbtnGAPB_Edit.Text = "Edit"
        Me.tsbtnGAPB_Edit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbtnGAPB_Del
        '
        Me.tsbtnGAPB_Del.AutoSize = False
        Me.tsbtnGAPB_Del.Image = CType(resources.GetObject("tsbtnGAPB_Del.Image"), System.Drawing.Image)
        Me.tsbtnGAPB_Del.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnGAPB_Del.Name = "tsbtnGAPB_Del"
        Me.tsbtnGAPB_Del.Size = New System.Drawing.Size(80, 41)
        Me.tsbtnGAPB_Del.Text = "Delete"
        Me.tsbtnGAPB_Del.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbtnGAPB_ExcludeCard
        '
        Me.tsbtnGAPB_ExcludeCard.AutoSize = False
        Me.tsbtnGAPB_ExcludeCard.Image = CType(resources.GetObject("tsbtnGAPB_ExcludeCard.Image"), System.Drawing.Image)
        Me.tsbtnGAPB_ExcludeCard.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnGAPB_ExcludeCard.Name = "tsbtnGAPB_ExcludeCard"
        Me.tsbtnGAPB_ExcludeCard.Size = New System.Drawing.Size(80, 41)
        Me.tsbtnGAPB_ExcludeCard.Text = "Exclude Card"
        Me.tsbtnGAPB_ExcludeCard.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbtnGAPB_Close
        '
        Me.tsbtnGAPB_Close.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbtnGAPB_Close.AutoSize = False
        Me.tsbtnGAPB_Close.Image = CType(resources.GetObject("tsbtnGAPB_Close.Image"), System.Drawing.Image)
        Me.tsbtnGAPB_Close.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnGAPB_Close.Name = "tsbtnGAPB_Close"
        Me.tsbtnGAPB_Close.Size = New System.Drawing.Size(80, 41)
        Me.tsbtnGAPB_Close.Text = "Close"
        Me.tsbtnGAPB_Close.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbtnGAPB_Cancel
        '
        Me.tsbtnGAPB_Cancel.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbtnGAPB_Cancel.AutoSize = False
        Me.tsbtnGAPB_Cancel.Image = CType(resources.GetObject("tsbtnGAPB_Cancel.Image"), System.Drawing.Image)
        Me.tsbtnGAPB_Cancel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnGAPB_Cancel.Name = "tsbtnGAPB_Cancel"
        Me.tsbtnGAPB_Cancel.Size = New System.Drawing.Size(80, 41)
        Me.tsbtnGAPB_Cancel.Text = "Cancel"
        Me.tsbtnGAPB_Cancel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbtnGAPB_Save
        '
        Me.tsbtnGAPB_Save.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbtnGAPB_Save.AutoSize = False
        Me.tsbtnGAPB_Save.Image = CType(resources.GetObject("tsbtnGAPB_Save.Image"), System.Drawing.Image)
        Me.tsbtnGAPB_Save.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnGAPB_Save.Name = "tsbtnGAPB_Save"
        Me.tsbtnGAPB_Save.Size = New System.Drawing.Size(80, 41)
        Me.tsbtnGAPB_Save.Text = "Save"
        Me.tsbtnGAPB_Save.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.tvGAPB)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(150, 339)
        Me.Panel2.TabIndex = 1
        '
        'tvGAPB
        '
        Me.tvGAPB.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tvGAPB.HideSelection = False
        Me.tvGAPB.Location = New System.Drawing.Point(0, 0)
        Me.tvGAPB.Name = "tvGAPB"
        TreeNode1.Name = "Node0"
        TreeNode1.Text = "GAPB Group"
        Me.tvGAPB.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode1})
        Me.tvGAPB.Size = New System.Drawing.Size(150, 339)
        Me.tvGAPB.TabIndex = 2
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Label9)
        Me.Panel3.Controls.Add(Me.dgvGAPB_Dev)
        Me.Panel3.Controls.Add(Me.Label1)
        Me.Panel3.Controls.Add(Me.txtGAPB_Name)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(150, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(456, 339)
        Me.Panel3.TabIndex = 6
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.ForeColor = System.Drawing.Color.Red
        Me.Label9.Location = New System.Drawing.Point(9, 15)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(11, 13)
        Me.Label9.TabIndex = 109
        Me.Label9.Text = "*"
        '
        'dgvGAPB_Dev
        '
        Me.dgvGAPB_Dev.AllowUserToAddRows = False
        Me.dgvGAPB_Dev.AllowUserToDeleteRows = False
        Me.dgvGAPB_Dev.AllowUserToResizeRows = False
        Me.dgvGAPB_Dev.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.DisplayedCells
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvGAPB_Dev.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvGAPB_Dev.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvGAPB_Dev.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DoorTag, Me.colINList, Me.colOUTList})
        Me.dgvGAPB_Dev.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.dgvGAPB_Dev.Location = New System.Drawing.Point(0, 51)
        Me.dgvGAPB_Dev.Name = "dgvGAPB_Dev"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvGAPB_Dev.RowHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvGAPB_Dev.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToDisplayedHeaders
        Me.dgvGAPB_Dev.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgvGAPB_Dev.Size = New System.Drawing.Size(456, 288)
        Me.dgvGAPB_Dev.TabIndex = 8
        '
        'DoorTag
        '
        Me.DoorTag.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DoorTag.DefaultCellStyle = DataGridViewCellStyle3
        Me.DoorTag.HeaderText = "Door Tag"
        Me.DoorTag.Name = "DoorTag"
        Me.DoorTag.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DoorTag.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'colINList
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colINList.DefaultCellStyle = DataGridViewCellStyle4
        Me.colINList.HeaderText = "IN List"
        Me.colINList.Name = "colINList"
        Me.colINList.ReadOnly = True
        Me.colINList.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colINList.Width = 62
        '
        'colOUTList
        '
        Me.colOUTList.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colOUTList.DefaultCellStyle = DataGridViewCellStyle5
        Me.colOUTList.HeaderText = "OUT List"
        Me.colOUTList.Name = "colOUTList"
        Me.colOUTList.ReadOnly = True
        Me.colOUTList.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colOUTList.Width = 80
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(23, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(99, 13)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "GAPB Group Name"
        '
        'txtGAPB_Name
        '
        Me.txtGAPB_Name.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtGAPB_Name.Location = New System.Drawing.Point(128, 12)
        Me.txtGAPB_Name.MaxLength = 25
        Me.txtGAPB_Name.Name = "txtGAPB_Name"
        Me.txtGAPB_Name.Size = New System.Drawing.Size(166, 20)
        Me.txtGAPB_Name.TabIndex = 7
        '
        'frmGAPB
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(606, 386)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmGAPB"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Global Anti-Passback"
        Me.Panel1.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.dgvGAPB_Dev, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents tvGAPB As System.Windows.Forms.TreeView
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtGAPB_Name As System.Windows.Forms.TextBox
    Friend WithEvents dgvGAPB_Dev As System.Windows.Forms.DataGridView
    Friend WithEvents DoorTag As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents colINList As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colOUTList As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbtnGAPB_New As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnGAPB_Edit As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnGAPB_Del As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnGAPB_Close As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnGAPB_Cancel As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnGAPB_Save As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnGAPB_ExcludeCard As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label9 As System.Windows.Forms.Label
End Class
