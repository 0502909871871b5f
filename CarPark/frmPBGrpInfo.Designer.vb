<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPBGrpInfo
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPBGrpInfo))
        Me.tvPBGrpTag = New System.Windows.Forms.TreeView()
        Me.tsbtnSave = New System.Windows.Forms.ToolStripButton()
        Me.btnChange = New System.Windows.Forms.Button()
        Me.tsbtnClose = New System.Windows.Forms.ToolStripButton()
        Me.lblAddDel = New System.Windows.Forms.Label()
        Me.btnDelDev = New System.Windows.Forms.Button()
        Me.tsbtnReport = New System.Windows.Forms.ToolStripButton()
        Me.txtTotalDev = New System.Windows.Forms.TextBox()
        Me.tsbtnCancel = New System.Windows.Forms.ToolStripButton()
        Me.btnAddDev = New System.Windows.Forms.Button()
        Me.lblTotalDev = New System.Windows.Forms.Label()
        Me.label1 = New System.Windows.Forms.Label()
        Me.cboDevice = New System.Windows.Forms.ComboBox()
        Me.txtGrpTag = New System.Windows.Forms.TextBox()
        Me.tsbtnDelete = New System.Windows.Forms.ToolStripButton()
        Me.lblDevice = New System.Windows.Forms.Label()
        Me.tsbtnEdit = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnNew = New System.Windows.Forms.ToolStripButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.tsEventBar = New System.Windows.Forms.ToolStrip()
        Me.lblGroupTag = New System.Windows.Forms.Label()
        Me.dgvPBInfo = New System.Windows.Forms.DataGridView()
        Me.DeviceTag = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GrpBoxSetup = New System.Windows.Forms.GroupBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.tsEventBar.SuspendLayout()
        CType(Me.dgvPBInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpBoxSetup.SuspendLayout()
        Me.SuspendLayout()
        '
        'tvPBGrpTag
        '
        Me.tvPBGrpTag.HideSelection = False
        Me.tvPBGrpTag.Location = New System.Drawing.Point(9, 20)
        Me.tvPBGrpTag.Name = "tvPBGrpTag"
        Me.tvPBGrpTag.Size = New System.Drawing.Size(142, 346)
        Me.tvPBGrpTag.TabIndex = 13
        '
        'tsbtnSave
        '
        Me.tsbtnSave.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbtnSave.AutoSize = False
        Me.tsbtnSave.Image = CType(resources.GetObject("tsbtnSave.Image"), System.Drawing.Image)
        Me.tsbtnSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnSave.Name = "tsbtnSave"
        Me.tsbtnSave.Size = New System.Drawing.Size(80, 42)
        Me.tsbtnSave.Text = "Save"
        Me.tsbtnSave.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'btnChange
        '
        Me.btnChange.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnChange.Location = New System.Drawing.Point(323, 124)
        Me.btnChange.Name = "btnChange"
        Me.btnChange.Size = New System.Drawing.Size(64, 23)
        Me.btnChange.TabIndex = 14
        Me.btnChange.Text = "Change"
        Me.btnChange.UseVisualStyleBackColor = True
        '
        'tsbtnClose
        '
        Me.tsbtnClose.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbtnClose.AutoSize = False
        Me.tsbtnClose.Image = CType(resources.GetObject("tsbtnClose.Image"), System.Drawing.Image)
        Me.tsbtnClose.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnClose.Name = "tsbtnClose"
        Me.tsbtnClose.Size = New System.Drawing.Size(80, 42)
        Me.tsbtnClose.Text = "Close"
        Me.tsbtnClose.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'lblAddDel
        '
        Me.lblAddDel.AutoSize = True
        Me.lblAddDel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblAddDel.Location = New System.Drawing.Point(305, 81)
        Me.lblAddDel.Name = "lblAddDel"
        Me.lblAddDel.Size = New System.Drawing.Size(99, 13)
        Me.lblAddDel.TabIndex = 13
        Me.lblAddDel.Text = "Add/Delete Device"
        '
        'btnDelDev
        '
        Me.btnDelDev.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnDelDev.Location = New System.Drawing.Point(358, 97)
        Me.btnDelDev.Name = "btnDelDev"
        Me.btnDelDev.Size = New System.Drawing.Size(29, 23)
        Me.btnDelDev.TabIndex = 12
        Me.btnDelDev.Text = "-"
        Me.btnDelDev.UseVisualStyleBackColor = True
        '
        'tsbtnReport
        '
        Me.tsbtnReport.AutoSize = False
        Me.tsbtnReport.Image = CType(resources.GetObject("tsbtnReport.Image"), System.Drawing.Image)
        Me.tsbtnReport.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnReport.Name = "tsbtnReport"
        Me.tsbtnReport.Size = New System.Drawing.Size(80, 42)
        Me.tsbtnReport.Text = "View Report"
        Me.tsbtnReport.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'txtTotalDev
        '
        Me.txtTotalDev.Location = New System.Drawing.Point(323, 50)
        Me.txtTotalDev.Name = "txtTotalDev"
        Me.txtTotalDev.ReadOnly = True
        Me.txtTotalDev.Size = New System.Drawing.Size(64, 20)
        Me.txtTotalDev.TabIndex = 9
        '
        'tsbtnCancel
        '
        Me.tsbtnCancel.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbtnCancel.AutoSize = False
        Me.tsbtnCancel.Image = CType(resources.GetObject("tsbtnCancel.Image"), System.Drawing.Image)
        Me.tsbtnCancel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnCancel.Name = "tsbtnCancel"
        Me.tsbtnCancel.Size = New System.Drawing.Size(80, 42)
        Me.tsbtnCancel.Text = "Cancel"
        Me.tsbtnCancel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'btnAddDev
        '
        Me.btnAddDev.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnAddDev.Location = New System.Drawing.Point(323, 97)
        Me.btnAddDev.Name = "btnAddDev"
        Me.btnAddDev.Size = New System.Drawing.Size(29, 23)
        Me.btnAddDev.TabIndex = 11
        Me.btnAddDev.Text = "+"
        Me.btnAddDev.UseVisualStyleBackColor = True
        '
        'lblTotalDev
        '
        Me.lblTotalDev.AutoSize = True
        Me.lblTotalDev.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblTotalDev.Location = New System.Drawing.Point(290, 34)
        Me.lblTotalDev.Name = "lblTotalDev"
        Me.lblTotalDev.Size = New System.Drawing.Size(116, 13)
        Me.lblTotalDev.TabIndex = 8
        Me.lblTotalDev.Text = "Total Device(s) in used"
        '
        'label1
        '
        Me.label1.AutoSize = True
        Me.label1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.label1.Location = New System.Drawing.Point(12, 4)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(77, 13)
        Me.label1.TabIndex = 16
        Me.label1.Text = "Group Tag List"
        '
        'cboDevice
        '
        Me.cboDevice.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDevice.FormattingEnabled = True
        Me.cboDevice.Location = New System.Drawing.Point(140, 79)
        Me.cboDevice.MaxLength = 25
        Me.cboDevice.Name = "cboDevice"
        Me.cboDevice.Size = New System.Drawing.Size(136, 21)
        Me.cboDevice.TabIndex = 6
        '
        'txtGrpTag
        '
        Me.txtGrpTag.Location = New System.Drawing.Point(140, 36)
        Me.txtGrpTag.MaxLength = 25
        Me.txtGrpTag.Name = "txtGrpTag"
        Me.txtGrpTag.Size = New System.Drawing.Size(136, 20)
        Me.txtGrpTag.TabIndex = 5
        '
        'tsbtnDelete
        '
        Me.tsbtnDelete.AutoSize = False
        Me.tsbtnDelete.Image = CType(resources.GetObject("tsbtnDelete.Image"), System.Drawing.Image)
        Me.tsbtnDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnDelete.Name = "tsbtnDelete"
        Me.tsbtnDelete.Size = New System.Drawing.Size(80, 42)
        Me.tsbtnDelete.Text = "Delete"
        Me.tsbtnDelete.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'lblDevice
        '
        Me.lblDevice.AutoSize = True
        Me.lblDevice.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblDevice.Location = New System.Drawing.Point(19, 81)
        Me.lblDevice.Name = "lblDevice"
        Me.lblDevice.Size = New System.Drawing.Size(47, 13)
        Me.lblDevice.TabIndex = 3
        Me.lblDevice.Text = "Device :"
        '
        'tsbtnEdit
        '
        Me.tsbtnEdit.AutoSize = False
        Me.tsbtnEdit.Image = CType(resources.GetObject("tsbtnEdit.Image"), System.Drawing.Image)
        Me.tsbtnEdit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnEdit.Name = "tsbtnEdit"
        Me.tsbtnEdit.Size = New System.Drawing.Size(80, 42)
        Me.tsbtnEdit.Text = "Edit"
        Me.tsbtnEdit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbtnNew
        '
        Me.tsbtnNew.AutoSize = False
        Me.tsbtnNew.Image = CType(resources.GetObject("tsbtnNew.Image"), System.Drawing.Image)
        Me.tsbtnNew.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.tsbtnNew.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnNew.Name = "tsbtnNew"
        Me.tsbtnNew.Size = New System.Drawing.Size(80, 42)
        Me.tsbtnNew.Text = "New "
        Me.tsbtnNew.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label2.Location = New System.Drawing.Point(160, 4)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(63, 13)
        Me.Label2.TabIndex = 17
        Me.Label2.Text = "Data Status"
        '
        'tsEventBar
        '
        Me.tsEventBar.AutoSize = False
        Me.tsEventBar.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.tsEventBar.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsEventBar.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.tsEventBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbtnNew, Me.tsbtnEdit, Me.tsbtnDelete, Me.tsbtnReport, Me.tsbtnClose, Me.tsbtnSave, Me.tsbtnCancel})
        Me.tsEventBar.Location = New System.Drawing.Point(0, 372)
        Me.tsEventBar.Name = "tsEventBar"
        Me.tsEventBar.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.tsEventBar.Size = New System.Drawing.Size(576, 43)
        Me.tsEventBar.TabIndex = 15
        '
        'lblGroupTag
        '
        Me.lblGroupTag.AutoSize = True
        Me.lblGroupTag.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblGroupTag.Location = New System.Drawing.Point(19, 36)
        Me.lblGroupTag.Name = "lblGroupTag"
        Me.lblGroupTag.Size = New System.Drawing.Size(64, 13)
        Me.lblGroupTag.TabIndex = 2
        Me.lblGroupTag.Text = "Group Tag :"
        '
        'dgvPBInfo
        '
        Me.dgvPBInfo.AllowUserToAddRows = False
        Me.dgvPBInfo.AllowUserToDeleteRows = False
        Me.dgvPBInfo.AllowUserToResizeColumns = False
        Me.dgvPBInfo.AllowUserToResizeRows = False
        Me.dgvPBInfo.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvPBInfo.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvPBInfo.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DeviceTag})
        Me.dgvPBInfo.Location = New System.Drawing.Point(160, 20)
        Me.dgvPBInfo.MultiSelect = False
        Me.dgvPBInfo.Name = "dgvPBInfo"
        Me.dgvPBInfo.ReadOnly = True
        Me.dgvPBInfo.RowHeadersVisible = False
        Me.dgvPBInfo.ScrollBars = System.Windows.Forms.ScrollBars.Horizontal
        Me.dgvPBInfo.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvPBInfo.Size = New System.Drawing.Size(410, 187)
        Me.dgvPBInfo.TabIndex = 14
        '
        'DeviceTag
        '
        Me.DeviceTag.HeaderText = "Device Tag"
        Me.DeviceTag.Name = "DeviceTag"
        Me.DeviceTag.ReadOnly = True
        '
        'GrpBoxSetup
        '
        Me.GrpBoxSetup.Controls.Add(Me.Label9)
        Me.GrpBoxSetup.Controls.Add(Me.btnChange)
        Me.GrpBoxSetup.Controls.Add(Me.lblAddDel)
        Me.GrpBoxSetup.Controls.Add(Me.btnDelDev)
        Me.GrpBoxSetup.Controls.Add(Me.btnAddDev)
        Me.GrpBoxSetup.Controls.Add(Me.txtTotalDev)
        Me.GrpBoxSetup.Controls.Add(Me.lblTotalDev)
        Me.GrpBoxSetup.Controls.Add(Me.cboDevice)
        Me.GrpBoxSetup.Controls.Add(Me.txtGrpTag)
        Me.GrpBoxSetup.Controls.Add(Me.lblDevice)
        Me.GrpBoxSetup.Controls.Add(Me.lblGroupTag)
        Me.GrpBoxSetup.Location = New System.Drawing.Point(160, 213)
        Me.GrpBoxSetup.Name = "GrpBoxSetup"
        Me.GrpBoxSetup.Size = New System.Drawing.Size(410, 153)
        Me.GrpBoxSetup.TabIndex = 12
        Me.GrpBoxSetup.TabStop = False
        Me.GrpBoxSetup.Text = "Event Setup Information"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.ForeColor = System.Drawing.Color.Red
        Me.Label9.Location = New System.Drawing.Point(11, 36)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(11, 13)
        Me.Label9.TabIndex = 109
        Me.Label9.Text = "*"
        '
        'frmPBGrpInfo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(576, 415)
        Me.Controls.Add(Me.tvPBGrpTag)
        Me.Controls.Add(Me.label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.tsEventBar)
        Me.Controls.Add(Me.dgvPBInfo)
        Me.Controls.Add(Me.GrpBoxSetup)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmPBGrpInfo"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Parking Bay Setup Group Configuration"
        Me.tsEventBar.ResumeLayout(False)
        Me.tsEventBar.PerformLayout()
        CType(Me.dgvPBInfo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpBoxSetup.ResumeLayout(False)
        Me.GrpBoxSetup.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tvPBGrpTag As System.Windows.Forms.TreeView
    Friend WithEvents tsbtnSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnChange As System.Windows.Forms.Button
    Friend WithEvents tsbtnClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblAddDel As System.Windows.Forms.Label
    Friend WithEvents btnDelDev As System.Windows.Forms.Button
    Friend WithEvents tsbtnReport As System.Windows.Forms.ToolStripButton
    Friend WithEvents txtTotalDev As System.Windows.Forms.TextBox
    Friend WithEvents tsbtnCancel As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnAddDev As System.Windows.Forms.Button
    Friend WithEvents lblTotalDev As System.Windows.Forms.Label
    Friend WithEvents label1 As System.Windows.Forms.Label
    Friend WithEvents cboDevice As System.Windows.Forms.ComboBox
    Friend WithEvents txtGrpTag As System.Windows.Forms.TextBox
    Friend WithEvents tsbtnDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblDevice As System.Windows.Forms.Label
    Friend WithEvents tsbtnEdit As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnNew As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents tsEventBar As System.Windows.Forms.ToolStrip
    Friend WithEvents lblGroupTag As System.Windows.Forms.Label
    Friend WithEvents dgvPBInfo As System.Windows.Forms.DataGridView
    Friend WithEvents DeviceTag As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GrpBoxSetup As System.Windows.Forms.GroupBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
End Class
