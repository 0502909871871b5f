<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTempCard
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTempCard))
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.scTempCard = New System.Windows.Forms.SplitContainer
        Me.dgvTempCard_Info = New System.Windows.Forms.DataGridView
        Me.dtpTempCard_ExpDate = New System.Windows.Forms.DateTimePicker
        Me.nudTempCard_Duration = New System.Windows.Forms.NumericUpDown
        Me.Label6 = New System.Windows.Forms.Label
        Me.dtpTempCard_StDate = New System.Windows.Forms.DateTimePicker
        Me.txtTempCard_StaffName = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtTempCard_UsrCard = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtTempCard_TempCard = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.tsbtnTempCard_Attach = New System.Windows.Forms.ToolStripButton
        Me.tsbtnTempCard_Detach = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripDropDownButton
        Me.tsbtnTempCard_V_All = New System.Windows.Forms.ToolStripMenuItem
        Me.tsbtnTempCard_V_Att = New System.Windows.Forms.ToolStripMenuItem
        Me.tsbtnTempCard_V_Unatt = New System.Windows.Forms.ToolStripMenuItem
        Me.tsbtnTempCard_Report = New System.Windows.Forms.ToolStripButton
        Me.tsbtnTempCard_Close = New System.Windows.Forms.ToolStripButton
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Panel1.SuspendLayout()
        Me.scTempCard.Panel1.SuspendLayout()
        Me.scTempCard.Panel2.SuspendLayout()
        Me.scTempCard.SuspendLayout()
        CType(Me.dgvTempCard_Info, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudTempCard_Duration, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.scTempCard)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(606, 398)
        Me.Panel1.TabIndex = 0
        '
        'scTempCard
        '
        Me.scTempCard.Dock = System.Windows.Forms.DockStyle.Fill
        Me.scTempCard.Location = New System.Drawing.Point(0, 0)
        Me.scTempCard.Name = "scTempCard"
        Me.scTempCard.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'scTempCard.Panel1
        '
        Me.scTempCard.Panel1.Controls.Add(Me.dgvTempCard_Info)
        '
        'scTempCard.Panel2
        '
        Me.scTempCard.Panel2.Controls.Add(Me.dtpTempCard_ExpDate)
        Me.scTempCard.Panel2.Controls.Add(Me.nudTempCard_Duration)
        Me.scTempCard.Panel2.Controls.Add(Me.Label6)
        Me.scTempCard.Panel2.Controls.Add(Me.dtpTempCard_StDate)
        Me.scTempCard.Panel2.Controls.Add(Me.txtTempCard_StaffName)
        Me.scTempCard.Panel2.Controls.Add(Me.Label4)
        Me.scTempCard.Panel2.Controls.Add(Me.txtTempCard_UsrCard)
        Me.scTempCard.Panel2.Controls.Add(Me.Label3)
        Me.scTempCard.Panel2.Controls.Add(Me.Label2)
        Me.scTempCard.Panel2.Controls.Add(Me.txtTempCard_TempCard)
        Me.scTempCard.Panel2.Controls.Add(Me.Label1)
        Me.scTempCard.Size = New System.Drawing.Size(606, 398)
        Me.scTempCard.SplitterDistance = 304
        Me.scTempCard.SplitterWidth = 1
        Me.scTempCard.TabIndex = 0
        '
        'dgvTempCard_Info
        '
        Me.dgvTempCard_Info.AllowUserToAddRows = False
        Me.dgvTempCard_Info.AllowUserToDeleteRows = False
        Me.dgvTempCard_Info.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvTempCard_Info.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvTempCard_Info.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvTempCard_Info.Location = New System.Drawing.Point(0, 0)
        Me.dgvTempCard_Info.Name = "dgvTempCard_Info"
        Me.dgvTempCard_Info.ReadOnly = True
        Me.dgvTempCard_Info.RowHeadersVisible = False
        Me.dgvTempCard_Info.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvTempCard_Info.Size = New System.Drawing.Size(606, 304)
        Me.dgvTempCard_Info.TabIndex = 0
        '
        'dtpTempCard_ExpDate
        '
        Me.dtpTempCard_ExpDate.CustomFormat = "dd/MM/yyyy"
        Me.dtpTempCard_ExpDate.Enabled = False
        Me.dtpTempCard_ExpDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpTempCard_ExpDate.Location = New System.Drawing.Point(458, 61)
        Me.dtpTempCard_ExpDate.Name = "dtpTempCard_ExpDate"
        Me.dtpTempCard_ExpDate.Size = New System.Drawing.Size(107, 20)
        Me.dtpTempCard_ExpDate.TabIndex = 90
        Me.dtpTempCard_ExpDate.Value = New Date(2007, 10, 4, 0, 0, 0, 0)
        '
        'nudTempCard_Duration
        '
        Me.nudTempCard_Duration.Location = New System.Drawing.Point(398, 61)
        Me.nudTempCard_Duration.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.nudTempCard_Duration.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudTempCard_Duration.Name = "nudTempCard_Duration"
        Me.nudTempCard_Duration.Size = New System.Drawing.Size(38, 20)
        Me.nudTempCard_Duration.TabIndex = 88
        Me.nudTempCard_Duration.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudTempCard_Duration.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(332, 65)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(47, 13)
        Me.Label6.TabIndex = 87
        Me.Label6.Text = "Duration"
        '
        'dtpTempCard_StDate
        '
        Me.dtpTempCard_StDate.CustomFormat = "dd/MM/yyyy"
        Me.dtpTempCard_StDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpTempCard_StDate.Location = New System.Drawing.Point(152, 61)
        Me.dtpTempCard_StDate.Name = "dtpTempCard_StDate"
        Me.dtpTempCard_StDate.Size = New System.Drawing.Size(115, 20)
        Me.dtpTempCard_StDate.TabIndex = 85
        Me.dtpTempCard_StDate.Value = New Date(2007, 10, 4, 0, 0, 0, 0)
        '
        'txtTempCard_StaffName
        '
        Me.txtTempCard_StaffName.Enabled = False
        Me.txtTempCard_StaffName.Location = New System.Drawing.Point(398, 9)
        Me.txtTempCard_StaffName.Name = "txtTempCard_StaffName"
        Me.txtTempCard_StaffName.Size = New System.Drawing.Size(167, 20)
        Me.txtTempCard_StaffName.TabIndex = 7
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(332, 12)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(60, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Staff Name"
        '
        'txtTempCard_UsrCard
        '
        Me.txtTempCard_UsrCard.Enabled = False
        Me.txtTempCard_UsrCard.Location = New System.Drawing.Point(152, 9)
        Me.txtTempCard_UsrCard.Name = "txtTempCard_UsrCard"
        Me.txtTempCard_UsrCard.Size = New System.Drawing.Size(115, 20)
        Me.txtTempCard_UsrCard.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(33, 12)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(74, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "User Card No."
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(36, 65)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(55, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Start Date"
        '
        'txtTempCard_TempCard
        '
        Me.txtTempCard_TempCard.Enabled = False
        Me.txtTempCard_TempCard.Location = New System.Drawing.Point(152, 35)
        Me.txtTempCard_TempCard.Name = "txtTempCard_TempCard"
        Me.txtTempCard_TempCard.Size = New System.Drawing.Size(115, 20)
        Me.txtTempCard_TempCard.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(33, 38)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(102, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Temporary Card No."
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbtnTempCard_Attach, Me.tsbtnTempCard_Detach, Me.ToolStripButton2, Me.tsbtnTempCard_Report, Me.tsbtnTempCard_Close})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.ToolStrip1.Size = New System.Drawing.Size(606, 45)
        Me.ToolStrip1.TabIndex = 1
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tsbtnTempCard_Attach
        '
        Me.tsbtnTempCard_Attach.AutoSize = False
        Me.tsbtnTempCard_Attach.Image = CType(resources.GetObject("tsbtnTempCard_Attach.Image"), System.Drawing.Image)
        Me.tsbtnTempCard_Attach.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnTempCard_Attach.Name = "tsbtnTempCard_Attach"
        Me.tsbtnTempCard_Attach.Size = New System.Drawing.Size(110, 42)
        Me.tsbtnTempCard_Attach.Text = "Attach Temp. Card"
        Me.tsbtnTempCard_Attach.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbtnTempCard_Detach
        '
        Me.tsbtnTempCard_Detach.AutoSize = False
        Me.tsbtnTempCard_Detach.Image = CType(resources.GetObject("tsbtnTempCard_Detach.Image"), System.Drawing.Image)
        Me.tsbtnTempCard_Detach.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnTempCard_Detach.Name = "tsbtnTempCard_Detach"
        Me.tsbtnTempCard_Detach.Size = New System.Drawing.Size(110, 42)
        Me.tsbtnTempCard_Detach.Text = "Detach Temp. Card"
        Me.tsbtnTempCard_Detach.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.AutoSize = False
        Me.ToolStripButton2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbtnTempCard_V_All, Me.tsbtnTempCard_V_Att, Me.tsbtnTempCard_V_Unatt})
        Me.ToolStripButton2.Image = CType(resources.GetObject("ToolStripButton2.Image"), System.Drawing.Image)
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Margin = New System.Windows.Forms.Padding(30, 1, 0, 2)
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(100, 42)
        Me.ToolStripButton2.Text = "View"
        Me.ToolStripButton2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbtnTempCard_V_All
        '
        Me.tsbtnTempCard_V_All.Name = "tsbtnTempCard_V_All"
        Me.tsbtnTempCard_V_All.Size = New System.Drawing.Size(214, 22)
        Me.tsbtnTempCard_V_All.Text = "All"
        '
        'tsbtnTempCard_V_Att
        '
        Me.tsbtnTempCard_V_Att.Name = "tsbtnTempCard_V_Att"
        Me.tsbtnTempCard_V_Att.Size = New System.Drawing.Size(214, 22)
        Me.tsbtnTempCard_V_Att.Text = "View Attached Temp. Card"
        '
        'tsbtnTempCard_V_Unatt
        '
        Me.tsbtnTempCard_V_Unatt.Name = "tsbtnTempCard_V_Unatt"
        Me.tsbtnTempCard_V_Unatt.Size = New System.Drawing.Size(214, 22)
        Me.tsbtnTempCard_V_Unatt.Text = "View Unattached Temp. Card"
        '
        'tsbtnTempCard_Report
        '
        Me.tsbtnTempCard_Report.AutoSize = False
        Me.tsbtnTempCard_Report.Image = CType(resources.GetObject("tsbtnTempCard_Report.Image"), System.Drawing.Image)
        Me.tsbtnTempCard_Report.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnTempCard_Report.Name = "tsbtnTempCard_Report"
        Me.tsbtnTempCard_Report.Size = New System.Drawing.Size(110, 42)
        Me.tsbtnTempCard_Report.Text = "Temp. Card Report"
        Me.tsbtnTempCard_Report.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbtnTempCard_Close
        '
        Me.tsbtnTempCard_Close.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbtnTempCard_Close.AutoSize = False
        Me.tsbtnTempCard_Close.Image = CType(resources.GetObject("tsbtnTempCard_Close.Image"), System.Drawing.Image)
        Me.tsbtnTempCard_Close.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnTempCard_Close.Name = "tsbtnTempCard_Close"
        Me.tsbtnTempCard_Close.Size = New System.Drawing.Size(100, 42)
        Me.tsbtnTempCard_Close.Text = "Close"
        Me.tsbtnTempCard_Close.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.ToolStrip1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 398)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(606, 45)
        Me.Panel2.TabIndex = 1
        '
        'frmTempCard
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(606, 443)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTempCard"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Temporary Card Management"
        Me.Panel1.ResumeLayout(False)
        Me.scTempCard.Panel1.ResumeLayout(False)
        Me.scTempCard.Panel2.ResumeLayout(False)
        Me.scTempCard.Panel2.PerformLayout()
        Me.scTempCard.ResumeLayout(False)
        CType(Me.dgvTempCard_Info, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudTempCard_Duration, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents scTempCard As System.Windows.Forms.SplitContainer
    Friend WithEvents dgvTempCard_Info As System.Windows.Forms.DataGridView
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtTempCard_TempCard As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtTempCard_StaffName As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtTempCard_UsrCard As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents dtpTempCard_StDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents tsbtnTempCard_Report As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnTempCard_Close As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents tsbtnTempCard_Attach As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnTempCard_Detach As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents tsbtnTempCard_V_Att As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbtnTempCard_V_Unatt As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbtnTempCard_V_All As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents nudTempCard_Duration As System.Windows.Forms.NumericUpDown
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents dtpTempCard_ExpDate As System.Windows.Forms.DateTimePicker
End Class
