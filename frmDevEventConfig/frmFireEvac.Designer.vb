<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFireEvac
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
        Dim TreeNode1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Fire Evacuation Group")
        Me.spcFireEvacConfig = New System.Windows.Forms.SplitContainer()
        Me.btnDevDeselAll = New System.Windows.Forms.Button()
        Me.dgvFireEvacOutput = New System.Windows.Forms.DataGridView()
        Me.colFEvacDevice_Output = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvFireEvacInput = New System.Windows.Forms.DataGridView()
        Me.colFEvacDevice_Input = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnRemoveFromOutput = New System.Windows.Forms.Button()
        Me.btnRemTriggerDev = New System.Windows.Forms.Button()
        Me.lstFireEvac_AvailDev = New System.Windows.Forms.ListBox()
        Me.tvFireEvacGroups = New System.Windows.Forms.TreeView()
        Me.btnDevSelAll = New System.Windows.Forms.Button()
        Me.btnAddToOutput = New System.Windows.Forms.Button()
        Me.btnAddToTriggeredDev = New System.Windows.Forms.Button()
        Me.lblFireEvac_AvailableDev = New System.Windows.Forms.Label()
        Me.txtFireEvacGroupDesc = New System.Windows.Forms.TextBox()
        Me.lblFireEvacDesc = New System.Windows.Forms.Label()
        Me.txtFireEvacGroupTag = New System.Windows.Forms.TextBox()
        Me.lblFireEvacGroupTag = New System.Windows.Forms.Label()
        Me.pnlMsg = New System.Windows.Forms.Panel()
        Me.btnMsgOK = New System.Windows.Forms.Button()
        Me.txtMsg = New System.Windows.Forms.TextBox()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnReport = New System.Windows.Forms.Button()
        Me.btnRemoveGroup = New System.Windows.Forms.Button()
        Me.btnEditGroup = New System.Windows.Forms.Button()
        Me.btnCreateGroup = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnSaveGroup = New System.Windows.Forms.Button()
        Me.btnRemAllTrigDev = New System.Windows.Forms.Button()
        Me.btnRemAllOutDev = New System.Windows.Forms.Button()
        CType(Me.spcFireEvacConfig, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.spcFireEvacConfig.Panel1.SuspendLayout()
        Me.spcFireEvacConfig.Panel2.SuspendLayout()
        Me.spcFireEvacConfig.SuspendLayout()
        CType(Me.dgvFireEvacOutput, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvFireEvacInput, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlMsg.SuspendLayout()
        Me.SuspendLayout()
        '
        'spcFireEvacConfig
        '
        Me.spcFireEvacConfig.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.spcFireEvacConfig.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spcFireEvacConfig.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.spcFireEvacConfig.Location = New System.Drawing.Point(0, 0)
        Me.spcFireEvacConfig.Name = "spcFireEvacConfig"
        Me.spcFireEvacConfig.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'spcFireEvacConfig.Panel1
        '
        Me.spcFireEvacConfig.Panel1.Controls.Add(Me.btnRemAllOutDev)
        Me.spcFireEvacConfig.Panel1.Controls.Add(Me.btnRemAllTrigDev)
        Me.spcFireEvacConfig.Panel1.Controls.Add(Me.btnDevDeselAll)
        Me.spcFireEvacConfig.Panel1.Controls.Add(Me.dgvFireEvacOutput)
        Me.spcFireEvacConfig.Panel1.Controls.Add(Me.dgvFireEvacInput)
        Me.spcFireEvacConfig.Panel1.Controls.Add(Me.btnRemoveFromOutput)
        Me.spcFireEvacConfig.Panel1.Controls.Add(Me.btnRemTriggerDev)
        Me.spcFireEvacConfig.Panel1.Controls.Add(Me.lstFireEvac_AvailDev)
        Me.spcFireEvacConfig.Panel1.Controls.Add(Me.tvFireEvacGroups)
        Me.spcFireEvacConfig.Panel1.Controls.Add(Me.btnDevSelAll)
        Me.spcFireEvacConfig.Panel1.Controls.Add(Me.btnAddToOutput)
        Me.spcFireEvacConfig.Panel1.Controls.Add(Me.btnAddToTriggeredDev)
        Me.spcFireEvacConfig.Panel1.Controls.Add(Me.lblFireEvac_AvailableDev)
        Me.spcFireEvacConfig.Panel1.Controls.Add(Me.txtFireEvacGroupDesc)
        Me.spcFireEvacConfig.Panel1.Controls.Add(Me.lblFireEvacDesc)
        Me.spcFireEvacConfig.Panel1.Controls.Add(Me.txtFireEvacGroupTag)
        Me.spcFireEvacConfig.Panel1.Controls.Add(Me.lblFireEvacGroupTag)
        Me.spcFireEvacConfig.Panel1.Controls.Add(Me.pnlMsg)
        '
        'spcFireEvacConfig.Panel2
        '
        Me.spcFireEvacConfig.Panel2.Controls.Add(Me.btnClose)
        Me.spcFireEvacConfig.Panel2.Controls.Add(Me.btnReport)
        Me.spcFireEvacConfig.Panel2.Controls.Add(Me.btnRemoveGroup)
        Me.spcFireEvacConfig.Panel2.Controls.Add(Me.btnEditGroup)
        Me.spcFireEvacConfig.Panel2.Controls.Add(Me.btnCreateGroup)
        Me.spcFireEvacConfig.Panel2.Controls.Add(Me.btnCancel)
        Me.spcFireEvacConfig.Panel2.Controls.Add(Me.btnSaveGroup)
        Me.spcFireEvacConfig.Size = New System.Drawing.Size(1081, 593)
        Me.spcFireEvacConfig.SplitterDistance = 518
        Me.spcFireEvacConfig.TabIndex = 0
        '
        'btnDevDeselAll
        '
        Me.btnDevDeselAll.Location = New System.Drawing.Point(338, 478)
        Me.btnDevDeselAll.Name = "btnDevDeselAll"
        Me.btnDevDeselAll.Size = New System.Drawing.Size(74, 26)
        Me.btnDevDeselAll.TabIndex = 5
        Me.btnDevDeselAll.Text = "Deselect All"
        Me.btnDevDeselAll.UseVisualStyleBackColor = True
        '
        'dgvFireEvacOutput
        '
        Me.dgvFireEvacOutput.AllowUserToAddRows = False
        Me.dgvFireEvacOutput.AllowUserToDeleteRows = False
        Me.dgvFireEvacOutput.AllowUserToResizeColumns = False
        Me.dgvFireEvacOutput.AllowUserToResizeRows = False
        Me.dgvFireEvacOutput.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvFireEvacOutput.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colFEvacDevice_Output})
        Me.dgvFireEvacOutput.Location = New System.Drawing.Point(837, 139)
        Me.dgvFireEvacOutput.Name = "dgvFireEvacOutput"
        Me.dgvFireEvacOutput.ReadOnly = True
        Me.dgvFireEvacOutput.RowHeadersVisible = False
        Me.dgvFireEvacOutput.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvFireEvacOutput.Size = New System.Drawing.Size(232, 329)
        Me.dgvFireEvacOutput.TabIndex = 18
        '
        'colFEvacDevice_Output
        '
        Me.colFEvacDevice_Output.HeaderText = "Output Device"
        Me.colFEvacDevice_Output.Name = "colFEvacDevice_Output"
        Me.colFEvacDevice_Output.ReadOnly = True
        '
        'dgvFireEvacInput
        '
        Me.dgvFireEvacInput.AllowUserToAddRows = False
        Me.dgvFireEvacInput.AllowUserToDeleteRows = False
        Me.dgvFireEvacInput.AllowUserToResizeColumns = False
        Me.dgvFireEvacInput.AllowUserToResizeRows = False
        Me.dgvFireEvacInput.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvFireEvacInput.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvFireEvacInput.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colFEvacDevice_Input})
        Me.dgvFireEvacInput.Location = New System.Drawing.Point(575, 139)
        Me.dgvFireEvacInput.Name = "dgvFireEvacInput"
        Me.dgvFireEvacInput.ReadOnly = True
        Me.dgvFireEvacInput.RowHeadersVisible = False
        Me.dgvFireEvacInput.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvFireEvacInput.Size = New System.Drawing.Size(232, 329)
        Me.dgvFireEvacInput.TabIndex = 17
        '
        'colFEvacDevice_Input
        '
        Me.colFEvacDevice_Input.HeaderText = "Trigger Device"
        Me.colFEvacDevice_Input.Name = "colFEvacDevice_Input"
        Me.colFEvacDevice_Input.ReadOnly = True
        '
        'btnRemoveFromOutput
        '
        Me.btnRemoveFromOutput.Location = New System.Drawing.Point(861, 474)
        Me.btnRemoveFromOutput.Name = "btnRemoveFromOutput"
        Me.btnRemoveFromOutput.Size = New System.Drawing.Size(89, 23)
        Me.btnRemoveFromOutput.TabIndex = 9
        Me.btnRemoveFromOutput.Text = "Remove"
        Me.btnRemoveFromOutput.UseVisualStyleBackColor = True
        '
        'btnRemTriggerDev
        '
        Me.btnRemTriggerDev.Location = New System.Drawing.Point(593, 474)
        Me.btnRemTriggerDev.Name = "btnRemTriggerDev"
        Me.btnRemTriggerDev.Size = New System.Drawing.Size(99, 23)
        Me.btnRemTriggerDev.TabIndex = 7
        Me.btnRemTriggerDev.Text = "Remove"
        Me.btnRemTriggerDev.UseVisualStyleBackColor = True
        '
        'lstFireEvac_AvailDev
        '
        Me.lstFireEvac_AvailDev.FormattingEnabled = True
        Me.lstFireEvac_AvailDev.Location = New System.Drawing.Point(232, 139)
        Me.lstFireEvac_AvailDev.Name = "lstFireEvac_AvailDev"
        Me.lstFireEvac_AvailDev.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lstFireEvac_AvailDev.Size = New System.Drawing.Size(195, 329)
        Me.lstFireEvac_AvailDev.Sorted = True
        Me.lstFireEvac_AvailDev.TabIndex = 3
        '
        'tvFireEvacGroups
        '
        Me.tvFireEvacGroups.HideSelection = False
        Me.tvFireEvacGroups.Location = New System.Drawing.Point(12, 12)
        Me.tvFireEvacGroups.Name = "tvFireEvacGroups"
        TreeNode1.Name = "Node0"
        TreeNode1.Text = "Fire Evacuation Group"
        Me.tvFireEvacGroups.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode1})
        Me.tvFireEvacGroups.Size = New System.Drawing.Size(208, 492)
        Me.tvFireEvacGroups.TabIndex = 13
        '
        'btnDevSelAll
        '
        Me.btnDevSelAll.Location = New System.Drawing.Point(248, 478)
        Me.btnDevSelAll.Name = "btnDevSelAll"
        Me.btnDevSelAll.Size = New System.Drawing.Size(74, 26)
        Me.btnDevSelAll.TabIndex = 4
        Me.btnDevSelAll.Text = "Select All"
        Me.btnDevSelAll.UseVisualStyleBackColor = True
        '
        'btnAddToOutput
        '
        Me.btnAddToOutput.Location = New System.Drawing.Point(448, 354)
        Me.btnAddToOutput.Name = "btnAddToOutput"
        Me.btnAddToOutput.Size = New System.Drawing.Size(106, 34)
        Me.btnAddToOutput.TabIndex = 8
        Me.btnAddToOutput.Text = "Add To Output Device -->"
        Me.btnAddToOutput.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAddToOutput.UseVisualStyleBackColor = True
        '
        'btnAddToTriggeredDev
        '
        Me.btnAddToTriggeredDev.Location = New System.Drawing.Point(448, 209)
        Me.btnAddToTriggeredDev.Name = "btnAddToTriggeredDev"
        Me.btnAddToTriggeredDev.Size = New System.Drawing.Size(106, 34)
        Me.btnAddToTriggeredDev.TabIndex = 6
        Me.btnAddToTriggeredDev.Text = "Add To Triggering Device -->"
        Me.btnAddToTriggeredDev.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAddToTriggeredDev.UseVisualStyleBackColor = True
        '
        'lblFireEvac_AvailableDev
        '
        Me.lblFireEvac_AvailableDev.Location = New System.Drawing.Point(229, 113)
        Me.lblFireEvac_AvailableDev.Name = "lblFireEvac_AvailableDev"
        Me.lblFireEvac_AvailableDev.Size = New System.Drawing.Size(100, 23)
        Me.lblFireEvac_AvailableDev.TabIndex = 8
        Me.lblFireEvac_AvailableDev.Text = "Available Device"
        Me.lblFireEvac_AvailableDev.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtFireEvacGroupDesc
        '
        Me.txtFireEvacGroupDesc.BackColor = System.Drawing.Color.White
        Me.txtFireEvacGroupDesc.Location = New System.Drawing.Point(471, 43)
        Me.txtFireEvacGroupDesc.MaxLength = 255
        Me.txtFireEvacGroupDesc.Multiline = True
        Me.txtFireEvacGroupDesc.Name = "txtFireEvacGroupDesc"
        Me.txtFireEvacGroupDesc.ReadOnly = True
        Me.txtFireEvacGroupDesc.Size = New System.Drawing.Size(455, 67)
        Me.txtFireEvacGroupDesc.TabIndex = 2
        '
        'lblFireEvacDesc
        '
        Me.lblFireEvacDesc.Location = New System.Drawing.Point(286, 41)
        Me.lblFireEvacDesc.Name = "lblFireEvacDesc"
        Me.lblFireEvacDesc.Size = New System.Drawing.Size(177, 23)
        Me.lblFireEvacDesc.TabIndex = 10
        Me.lblFireEvacDesc.Text = "Fire Evacuation Group Description"
        Me.lblFireEvacDesc.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtFireEvacGroupTag
        '
        Me.txtFireEvacGroupTag.BackColor = System.Drawing.Color.White
        Me.txtFireEvacGroupTag.Location = New System.Drawing.Point(471, 12)
        Me.txtFireEvacGroupTag.MaxLength = 50
        Me.txtFireEvacGroupTag.Name = "txtFireEvacGroupTag"
        Me.txtFireEvacGroupTag.ReadOnly = True
        Me.txtFireEvacGroupTag.Size = New System.Drawing.Size(455, 20)
        Me.txtFireEvacGroupTag.TabIndex = 1
        '
        'lblFireEvacGroupTag
        '
        Me.lblFireEvacGroupTag.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblFireEvacGroupTag.Location = New System.Drawing.Point(286, 10)
        Me.lblFireEvacGroupTag.Name = "lblFireEvacGroupTag"
        Me.lblFireEvacGroupTag.Size = New System.Drawing.Size(141, 23)
        Me.lblFireEvacGroupTag.TabIndex = 12
        Me.lblFireEvacGroupTag.Text = "Fire Evacuation Group Tag"
        Me.lblFireEvacGroupTag.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlMsg
        '
        Me.pnlMsg.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlMsg.Controls.Add(Me.btnMsgOK)
        Me.pnlMsg.Controls.Add(Me.txtMsg)
        Me.pnlMsg.Location = New System.Drawing.Point(320, 134)
        Me.pnlMsg.Name = "pnlMsg"
        Me.pnlMsg.Size = New System.Drawing.Size(440, 236)
        Me.pnlMsg.TabIndex = 20
        Me.pnlMsg.Visible = False
        '
        'btnMsgOK
        '
        Me.btnMsgOK.Location = New System.Drawing.Point(183, 200)
        Me.btnMsgOK.Name = "btnMsgOK"
        Me.btnMsgOK.Size = New System.Drawing.Size(75, 23)
        Me.btnMsgOK.TabIndex = 1
        Me.btnMsgOK.Text = "Close"
        Me.btnMsgOK.UseVisualStyleBackColor = True
        '
        'txtMsg
        '
        Me.txtMsg.Location = New System.Drawing.Point(21, 19)
        Me.txtMsg.Multiline = True
        Me.txtMsg.Name = "txtMsg"
        Me.txtMsg.Size = New System.Drawing.Size(398, 175)
        Me.txtMsg.TabIndex = 0
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(945, 12)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(108, 50)
        Me.btnClose.TabIndex = 14
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnReport
        '
        Me.btnReport.Location = New System.Drawing.Point(640, 12)
        Me.btnReport.Name = "btnReport"
        Me.btnReport.Size = New System.Drawing.Size(108, 50)
        Me.btnReport.TabIndex = 13
        Me.btnReport.Text = "View Fire Evacuation Group Report"
        Me.btnReport.UseVisualStyleBackColor = True
        Me.btnReport.Visible = False
        '
        'btnRemoveGroup
        '
        Me.btnRemoveGroup.Location = New System.Drawing.Point(371, 12)
        Me.btnRemoveGroup.Name = "btnRemoveGroup"
        Me.btnRemoveGroup.Size = New System.Drawing.Size(108, 50)
        Me.btnRemoveGroup.TabIndex = 12
        Me.btnRemoveGroup.Text = "Remove Fire Evacuation Group"
        Me.btnRemoveGroup.UseVisualStyleBackColor = True
        '
        'btnEditGroup
        '
        Me.btnEditGroup.Location = New System.Drawing.Point(196, 12)
        Me.btnEditGroup.Name = "btnEditGroup"
        Me.btnEditGroup.Size = New System.Drawing.Size(108, 50)
        Me.btnEditGroup.TabIndex = 11
        Me.btnEditGroup.Text = "Edit Fire Evacuation Group"
        Me.btnEditGroup.UseVisualStyleBackColor = True
        '
        'btnCreateGroup
        '
        Me.btnCreateGroup.Location = New System.Drawing.Point(21, 12)
        Me.btnCreateGroup.Name = "btnCreateGroup"
        Me.btnCreateGroup.Size = New System.Drawing.Size(108, 50)
        Me.btnCreateGroup.TabIndex = 10
        Me.btnCreateGroup.Text = "Create Fire Evacuation Group"
        Me.btnCreateGroup.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(945, 12)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(108, 50)
        Me.btnCancel.TabIndex = 0
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnSaveGroup
        '
        Me.btnSaveGroup.Location = New System.Drawing.Point(640, 12)
        Me.btnSaveGroup.Name = "btnSaveGroup"
        Me.btnSaveGroup.Size = New System.Drawing.Size(108, 50)
        Me.btnSaveGroup.TabIndex = 6
        Me.btnSaveGroup.Text = "Save Fire Evacuation Group"
        Me.btnSaveGroup.UseVisualStyleBackColor = True
        '
        'btnRemAllTrigDev
        '
        Me.btnRemAllTrigDev.Location = New System.Drawing.Point(698, 474)
        Me.btnRemAllTrigDev.Name = "btnRemAllTrigDev"
        Me.btnRemAllTrigDev.Size = New System.Drawing.Size(92, 23)
        Me.btnRemAllTrigDev.TabIndex = 21
        Me.btnRemAllTrigDev.Text = "Remove All"
        Me.btnRemAllTrigDev.UseVisualStyleBackColor = True
        '
        'btnRemAllOutDev
        '
        Me.btnRemAllOutDev.Location = New System.Drawing.Point(956, 474)
        Me.btnRemAllOutDev.Name = "btnRemAllOutDev"
        Me.btnRemAllOutDev.Size = New System.Drawing.Size(92, 23)
        Me.btnRemAllOutDev.TabIndex = 22
        Me.btnRemAllOutDev.Text = "Remove All"
        Me.btnRemAllOutDev.UseVisualStyleBackColor = True
        '
        'frmFireEvac
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1081, 593)
        Me.Controls.Add(Me.spcFireEvacConfig)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmFireEvac"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Fire Evacuation Configuration"
        Me.spcFireEvacConfig.Panel1.ResumeLayout(False)
        Me.spcFireEvacConfig.Panel1.PerformLayout()
        Me.spcFireEvacConfig.Panel2.ResumeLayout(False)
        CType(Me.spcFireEvacConfig, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spcFireEvacConfig.ResumeLayout(False)
        CType(Me.dgvFireEvacOutput, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvFireEvacInput, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlMsg.ResumeLayout(False)
        Me.pnlMsg.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents spcFireEvacConfig As System.Windows.Forms.SplitContainer
    Friend WithEvents txtFireEvacGroupTag As System.Windows.Forms.TextBox
    Friend WithEvents lblFireEvacGroupTag As System.Windows.Forms.Label
    Friend WithEvents txtFireEvacGroupDesc As System.Windows.Forms.TextBox
    Friend WithEvents lblFireEvacDesc As System.Windows.Forms.Label
    Friend WithEvents btnAddToOutput As System.Windows.Forms.Button
    Friend WithEvents btnAddToTriggeredDev As System.Windows.Forms.Button
    Friend WithEvents lblFireEvac_AvailableDev As System.Windows.Forms.Label
    Friend WithEvents btnDevSelAll As System.Windows.Forms.Button
    Friend WithEvents btnRemoveGroup As System.Windows.Forms.Button
    Friend WithEvents btnEditGroup As System.Windows.Forms.Button
    Friend WithEvents btnCreateGroup As System.Windows.Forms.Button
    Friend WithEvents btnReport As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents tvFireEvacGroups As System.Windows.Forms.TreeView
    Friend WithEvents btnRemoveFromOutput As System.Windows.Forms.Button
    Friend WithEvents btnRemTriggerDev As System.Windows.Forms.Button
    Friend WithEvents lstFireEvac_AvailDev As System.Windows.Forms.ListBox
    Friend WithEvents dgvFireEvacOutput As System.Windows.Forms.DataGridView
    Friend WithEvents dgvFireEvacInput As System.Windows.Forms.DataGridView
    Friend WithEvents colFEvacDevice_Output As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colFEvacDevice_Input As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnDevDeselAll As System.Windows.Forms.Button
    Friend WithEvents pnlMsg As System.Windows.Forms.Panel
    Friend WithEvents txtMsg As System.Windows.Forms.TextBox
    Friend WithEvents btnMsgOK As System.Windows.Forms.Button
    Friend WithEvents btnSaveGroup As System.Windows.Forms.Button
    Friend WithEvents btnRemAllOutDev As System.Windows.Forms.Button
    Friend WithEvents btnRemAllTrigDev As System.Windows.Forms.Button
End Class
