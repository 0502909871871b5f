<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTimer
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTimer))
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.tsTimer = New System.Windows.Forms.ToolStrip
        Me.tsbtnTmr_New = New System.Windows.Forms.ToolStripButton
        Me.tsbtnTmr_Edit = New System.Windows.Forms.ToolStripButton
        Me.tsbtnTmr_Del = New System.Windows.Forms.ToolStripButton
        Me.tsbtnTmr_Report = New System.Windows.Forms.ToolStripButton
        Me.tsbtnTmr_Close = New System.Windows.Forms.ToolStripButton
        Me.tsbtnTmr_Save = New System.Windows.Forms.ToolStripButton
        Me.tsbtnTmr_Cancel = New System.Windows.Forms.ToolStripButton
        Me.scTimer = New System.Windows.Forms.SplitContainer
        Me.dgvTmr = New System.Windows.Forms.DataGridView
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtTmr_ET2 = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtTmr_ST2 = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtTmr_ET1 = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtTmr_ST1 = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtTmr_Tag = New System.Windows.Forms.TextBox
        Me.Panel1.SuspendLayout()
        Me.tsTimer.SuspendLayout()
        Me.scTimer.Panel1.SuspendLayout()
        Me.scTimer.Panel2.SuspendLayout()
        Me.scTimer.SuspendLayout()
        CType(Me.dgvTmr, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.tsTimer)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 446)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(723, 42)
        Me.Panel1.TabIndex = 0
        '
        'tsTimer
        '
        Me.tsTimer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tsTimer.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsTimer.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.tsTimer.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbtnTmr_New, Me.tsbtnTmr_Edit, Me.tsbtnTmr_Del, Me.tsbtnTmr_Report, Me.tsbtnTmr_Close, Me.tsbtnTmr_Save, Me.tsbtnTmr_Cancel})
        Me.tsTimer.Location = New System.Drawing.Point(0, 0)
        Me.tsTimer.Name = "tsTimer"
        Me.tsTimer.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.tsTimer.Size = New System.Drawing.Size(723, 42)
        Me.tsTimer.TabIndex = 0
        Me.tsTimer.Text = "ToolStrip1"
        '
        'tsbtnTmr_New
        '
        Me.tsbtnTmr_New.AutoSize = False
        Me.tsbtnTmr_New.Image = CType(resources.GetObject("tsbtnTmr_New.Image"), System.Drawing.Image)
        Me.tsbtnTmr_New.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnTmr_New.Name = "tsbtnTmr_New"
        Me.tsbtnTmr_New.Size = New System.Drawing.Size(100, 42)
        Me.tsbtnTmr_New.Text = "New Timer"
        Me.tsbtnTmr_New.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbtnTmr_Edit
        '
        Me.tsbtnTmr_Edit.AutoSize = False
        Me.tsbtnTmr_Edit.Image = CType(resources.GetObject("tsbtnTmr_Edit.Image"), System.Drawing.Image)
        Me.tsbtnTmr_Edit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnTmr_Edit.Name = "tsbtnTmr_Edit"
        Me.tsbtnTmr_Edit.Size = New System.Drawing.Size(100, 42)
        Me.tsbtnTmr_Edit.Text = "Edit Timer"
        Me.tsbtnTmr_Edit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbtnTmr_Del
        '
        Me.tsbtnTmr_Del.AutoSize = False
        Me.tsbtnTmr_Del.Image = CType(resources.GetObject("tsbtnTmr_Del.Image"), System.Drawing.Image)
        Me.tsbtnTmr_Del.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnTmr_Del.Name = "tsbtnTmr_Del"
        Me.tsbtnTmr_Del.Size = New System.Drawing.Size(100, 42)
        Me.tsbtnTmr_Del.Text = "Delete Timer"
        Me.tsbtnTmr_Del.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbtnTmr_Report
        '
        Me.tsbtnTmr_Report.AutoSize = False
        Me.tsbtnTmr_Report.Image = CType(resources.GetObject("tsbtnTmr_Report.Image"), System.Drawing.Image)
        Me.tsbtnTmr_Report.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnTmr_Report.Name = "tsbtnTmr_Report"
        Me.tsbtnTmr_Report.Size = New System.Drawing.Size(100, 42)
        Me.tsbtnTmr_Report.Text = "Timer Report"
        Me.tsbtnTmr_Report.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbtnTmr_Close
        '
        Me.tsbtnTmr_Close.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbtnTmr_Close.AutoSize = False
        Me.tsbtnTmr_Close.Image = CType(resources.GetObject("tsbtnTmr_Close.Image"), System.Drawing.Image)
        Me.tsbtnTmr_Close.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnTmr_Close.Name = "tsbtnTmr_Close"
        Me.tsbtnTmr_Close.Size = New System.Drawing.Size(100, 42)
        Me.tsbtnTmr_Close.Text = "Close"
        Me.tsbtnTmr_Close.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbtnTmr_Save
        '
        Me.tsbtnTmr_Save.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbtnTmr_Save.AutoSize = False
        Me.tsbtnTmr_Save.Image = CType(resources.GetObject("tsbtnTmr_Save.Image"), System.Drawing.Image)
        Me.tsbtnTmr_Save.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnTmr_Save.Name = "tsbtnTmr_Save"
        Me.tsbtnTmr_Save.Size = New System.Drawing.Size(100, 42)
        Me.tsbtnTmr_Save.Text = "Save"
        Me.tsbtnTmr_Save.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbtnTmr_Cancel
        '
        Me.tsbtnTmr_Cancel.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbtnTmr_Cancel.AutoSize = False
        Me.tsbtnTmr_Cancel.Image = CType(resources.GetObject("tsbtnTmr_Cancel.Image"), System.Drawing.Image)
        Me.tsbtnTmr_Cancel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnTmr_Cancel.Name = "tsbtnTmr_Cancel"
        Me.tsbtnTmr_Cancel.Size = New System.Drawing.Size(100, 42)
        Me.tsbtnTmr_Cancel.Text = "Cancel"
        Me.tsbtnTmr_Cancel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'scTimer
        '
        Me.scTimer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.scTimer.IsSplitterFixed = True
        Me.scTimer.Location = New System.Drawing.Point(0, 0)
        Me.scTimer.Name = "scTimer"
        Me.scTimer.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'scTimer.Panel1
        '
        Me.scTimer.Panel1.Controls.Add(Me.dgvTmr)
        '
        'scTimer.Panel2
        '
        Me.scTimer.Panel2.Controls.Add(Me.Label4)
        Me.scTimer.Panel2.Controls.Add(Me.txtTmr_ET2)
        Me.scTimer.Panel2.Controls.Add(Me.Label5)
        Me.scTimer.Panel2.Controls.Add(Me.txtTmr_ST2)
        Me.scTimer.Panel2.Controls.Add(Me.Label3)
        Me.scTimer.Panel2.Controls.Add(Me.txtTmr_ET1)
        Me.scTimer.Panel2.Controls.Add(Me.Label2)
        Me.scTimer.Panel2.Controls.Add(Me.txtTmr_ST1)
        Me.scTimer.Panel2.Controls.Add(Me.Label1)
        Me.scTimer.Panel2.Controls.Add(Me.txtTmr_Tag)
        Me.scTimer.Size = New System.Drawing.Size(723, 446)
        Me.scTimer.SplitterDistance = 335
        Me.scTimer.SplitterWidth = 1
        Me.scTimer.TabIndex = 1
        '
        'dgvTmr
        '
        Me.dgvTmr.AllowUserToAddRows = False
        Me.dgvTmr.AllowUserToDeleteRows = False
        Me.dgvTmr.AllowUserToResizeColumns = False
        Me.dgvTmr.AllowUserToResizeRows = False
        Me.dgvTmr.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvTmr.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvTmr.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvTmr.Location = New System.Drawing.Point(0, 0)
        Me.dgvTmr.Name = "dgvTmr"
        Me.dgvTmr.ReadOnly = True
        Me.dgvTmr.RowHeadersVisible = False
        Me.dgvTmr.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvTmr.Size = New System.Drawing.Size(723, 335)
        Me.dgvTmr.TabIndex = 0
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(294, 69)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(64, 13)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "End Timer 2"
        '
        'txtTmr_ET2
        '
        Me.txtTmr_ET2.Location = New System.Drawing.Point(367, 66)
        Me.txtTmr_ET2.MaxLength = 4
        Me.txtTmr_ET2.Name = "txtTmr_ET2"
        Me.txtTmr_ET2.Size = New System.Drawing.Size(100, 20)
        Me.txtTmr_ET2.TabIndex = 8
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(294, 43)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(67, 13)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "Start Timer 2"
        '
        'txtTmr_ST2
        '
        Me.txtTmr_ST2.Location = New System.Drawing.Point(367, 40)
        Me.txtTmr_ST2.MaxLength = 4
        Me.txtTmr_ST2.Name = "txtTmr_ST2"
        Me.txtTmr_ST2.Size = New System.Drawing.Size(100, 20)
        Me.txtTmr_ST2.TabIndex = 6
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(46, 69)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(64, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "End Timer 1"
        '
        'txtTmr_ET1
        '
        Me.txtTmr_ET1.Location = New System.Drawing.Point(119, 66)
        Me.txtTmr_ET1.MaxLength = 4
        Me.txtTmr_ET1.Name = "txtTmr_ET1"
        Me.txtTmr_ET1.Size = New System.Drawing.Size(100, 20)
        Me.txtTmr_ET1.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(46, 43)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(67, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Start Timer 1"
        '
        'txtTmr_ST1
        '
        Me.txtTmr_ST1.Location = New System.Drawing.Point(119, 40)
        Me.txtTmr_ST1.MaxLength = 4
        Me.txtTmr_ST1.Name = "txtTmr_ST1"
        Me.txtTmr_ST1.Size = New System.Drawing.Size(100, 20)
        Me.txtTmr_ST1.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(46, 17)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(55, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Timer Tag"
        '
        'txtTmr_Tag
        '
        Me.txtTmr_Tag.Location = New System.Drawing.Point(119, 14)
        Me.txtTmr_Tag.MaxLength = 25
        Me.txtTmr_Tag.Name = "txtTmr_Tag"
        Me.txtTmr_Tag.Size = New System.Drawing.Size(164, 20)
        Me.txtTmr_Tag.TabIndex = 0
        '
        'frmTimer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(723, 488)
        Me.Controls.Add(Me.scTimer)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTimer"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Timer"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.tsTimer.ResumeLayout(False)
        Me.tsTimer.PerformLayout()
        Me.scTimer.Panel1.ResumeLayout(False)
        Me.scTimer.Panel2.ResumeLayout(False)
        Me.scTimer.Panel2.PerformLayout()
        Me.scTimer.ResumeLayout(False)
        CType(Me.dgvTmr, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents tsTimer As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbtnTmr_New As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnTmr_Edit As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnTmr_Del As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnTmr_Report As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnTmr_Close As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnTmr_Save As System.Windows.Forms.ToolStripButton
    Friend WithEvents scTimer As System.Windows.Forms.SplitContainer
    Friend WithEvents dgvTmr As System.Windows.Forms.DataGridView
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtTmr_ET2 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtTmr_ST2 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtTmr_ET1 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtTmr_ST1 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtTmr_Tag As System.Windows.Forms.TextBox
    Friend WithEvents tsbtnTmr_Cancel As System.Windows.Forms.ToolStripButton
End Class
