Option Strict Off
Option Explicit On
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTZSelectTimer_VS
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTZSelectTimer_VS))
        Me.txtTmrSel_TmrHol = New System.Windows.Forms.TextBox
        Me.spcTmrSel_Control = New System.Windows.Forms.SplitContainer
        Me.spcTmrSel_Selection = New System.Windows.Forms.SplitContainer
        Me.dgvTmrSel_Timers = New System.Windows.Forms.DataGridView
        Me.colTmrTag = New System.Windows.Forms.DataGridViewButtonColumn
        Me.lblTmrSel_TitleHol = New System.Windows.Forms.Label
        Me.txtTmrSel_TmrSun = New System.Windows.Forms.TextBox
        Me.lblTmrSel_TitleSun = New System.Windows.Forms.Label
        Me.txtTmrSel_TmrSat = New System.Windows.Forms.TextBox
        Me.lblTmrSel_TitleSat = New System.Windows.Forms.Label
        Me.txtTmrSel_TmrFri = New System.Windows.Forms.TextBox
        Me.lblTmrSel_TitleFri = New System.Windows.Forms.Label
        Me.txtTmrSel_TmrThu = New System.Windows.Forms.TextBox
        Me.lblTmrSel_TitleThu = New System.Windows.Forms.Label
        Me.txtTmrSel_TmrWed = New System.Windows.Forms.TextBox
        Me.lblTmrSel_TitleWed = New System.Windows.Forms.Label
        Me.txtTmrSel_TmrTue = New System.Windows.Forms.TextBox
        Me.lblTmrSel_TitleTue = New System.Windows.Forms.Label
        Me.txtTmrSel_TmrMon = New System.Windows.Forms.TextBox
        Me.lblTmrSel_TitleMon = New System.Windows.Forms.Label
        Me.lblTmrSel_Title = New System.Windows.Forms.Label
        Me.tsTmrSel = New System.Windows.Forms.ToolStrip
        Me.tsbtnTmrSel_Prev = New System.Windows.Forms.ToolStripButton
        Me.tsbtnTmrSel_Next = New System.Windows.Forms.ToolStripButton
        Me.tsbtnTmrSel_Cancel = New System.Windows.Forms.ToolStripButton
        Me.tsbtnTmrSel_OK = New System.Windows.Forms.ToolStripButton
        Me.spcTmrSel_Control.Panel1.SuspendLayout()
        Me.spcTmrSel_Control.Panel2.SuspendLayout()
        Me.spcTmrSel_Control.SuspendLayout()
        Me.spcTmrSel_Selection.Panel1.SuspendLayout()
        Me.spcTmrSel_Selection.Panel2.SuspendLayout()
        Me.spcTmrSel_Selection.SuspendLayout()
        CType(Me.dgvTmrSel_Timers, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tsTmrSel.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtTmrSel_TmrHol
        '
        Me.txtTmrSel_TmrHol.BackColor = System.Drawing.SystemColors.Window
        Me.txtTmrSel_TmrHol.Location = New System.Drawing.Point(3, 387)
        Me.txtTmrSel_TmrHol.Name = "txtTmrSel_TmrHol"
        Me.txtTmrSel_TmrHol.ReadOnly = True
        Me.txtTmrSel_TmrHol.Size = New System.Drawing.Size(163, 20)
        Me.txtTmrSel_TmrHol.TabIndex = 16
        '
        'spcTmrSel_Control
        '
        Me.spcTmrSel_Control.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.spcTmrSel_Control.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spcTmrSel_Control.Location = New System.Drawing.Point(0, 0)
        Me.spcTmrSel_Control.Name = "spcTmrSel_Control"
        Me.spcTmrSel_Control.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'spcTmrSel_Control.Panel1
        '
        Me.spcTmrSel_Control.Panel1.Controls.Add(Me.spcTmrSel_Selection)
        '
        'spcTmrSel_Control.Panel2
        '
        Me.spcTmrSel_Control.Panel2.Controls.Add(Me.tsTmrSel)
        Me.spcTmrSel_Control.Size = New System.Drawing.Size(744, 515)
        Me.spcTmrSel_Control.SplitterDistance = 456
        Me.spcTmrSel_Control.TabIndex = 1
        '
        'spcTmrSel_Selection
        '
        Me.spcTmrSel_Selection.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.spcTmrSel_Selection.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spcTmrSel_Selection.Location = New System.Drawing.Point(0, 0)
        Me.spcTmrSel_Selection.Name = "spcTmrSel_Selection"
        '
        'spcTmrSel_Selection.Panel1
        '
        Me.spcTmrSel_Selection.Panel1.Controls.Add(Me.dgvTmrSel_Timers)
        '
        'spcTmrSel_Selection.Panel2
        '
        Me.spcTmrSel_Selection.Panel2.Controls.Add(Me.txtTmrSel_TmrHol)
        Me.spcTmrSel_Selection.Panel2.Controls.Add(Me.lblTmrSel_TitleHol)
        Me.spcTmrSel_Selection.Panel2.Controls.Add(Me.txtTmrSel_TmrSun)
        Me.spcTmrSel_Selection.Panel2.Controls.Add(Me.lblTmrSel_TitleSun)
        Me.spcTmrSel_Selection.Panel2.Controls.Add(Me.txtTmrSel_TmrSat)
        Me.spcTmrSel_Selection.Panel2.Controls.Add(Me.lblTmrSel_TitleSat)
        Me.spcTmrSel_Selection.Panel2.Controls.Add(Me.txtTmrSel_TmrFri)
        Me.spcTmrSel_Selection.Panel2.Controls.Add(Me.lblTmrSel_TitleFri)
        Me.spcTmrSel_Selection.Panel2.Controls.Add(Me.txtTmrSel_TmrThu)
        Me.spcTmrSel_Selection.Panel2.Controls.Add(Me.lblTmrSel_TitleThu)
        Me.spcTmrSel_Selection.Panel2.Controls.Add(Me.txtTmrSel_TmrWed)
        Me.spcTmrSel_Selection.Panel2.Controls.Add(Me.lblTmrSel_TitleWed)
        Me.spcTmrSel_Selection.Panel2.Controls.Add(Me.txtTmrSel_TmrTue)
        Me.spcTmrSel_Selection.Panel2.Controls.Add(Me.lblTmrSel_TitleTue)
        Me.spcTmrSel_Selection.Panel2.Controls.Add(Me.txtTmrSel_TmrMon)
        Me.spcTmrSel_Selection.Panel2.Controls.Add(Me.lblTmrSel_TitleMon)
        Me.spcTmrSel_Selection.Panel2.Controls.Add(Me.lblTmrSel_Title)
        Me.spcTmrSel_Selection.Size = New System.Drawing.Size(744, 456)
        Me.spcTmrSel_Selection.SplitterDistance = 548
        Me.spcTmrSel_Selection.TabIndex = 0
        '
        'dgvTmrSel_Timers
        '
        Me.dgvTmrSel_Timers.AllowUserToAddRows = False
        Me.dgvTmrSel_Timers.AllowUserToDeleteRows = False
        Me.dgvTmrSel_Timers.AllowUserToResizeColumns = False
        Me.dgvTmrSel_Timers.AllowUserToResizeRows = False
        Me.dgvTmrSel_Timers.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.ColumnHeader
        Me.dgvTmrSel_Timers.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dgvTmrSel_Timers.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvTmrSel_Timers.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colTmrTag})
        Me.dgvTmrSel_Timers.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvTmrSel_Timers.Location = New System.Drawing.Point(0, 0)
        Me.dgvTmrSel_Timers.MultiSelect = False
        Me.dgvTmrSel_Timers.Name = "dgvTmrSel_Timers"
        Me.dgvTmrSel_Timers.ReadOnly = True
        Me.dgvTmrSel_Timers.RowHeadersVisible = False
        Me.dgvTmrSel_Timers.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvTmrSel_Timers.Size = New System.Drawing.Size(546, 454)
        Me.dgvTmrSel_Timers.TabIndex = 0
        '
        'colTmrTag
        '
        Me.colTmrTag.HeaderText = "Timer Tag Name"
        Me.colTmrTag.Name = "colTmrTag"
        Me.colTmrTag.ReadOnly = True
        Me.colTmrTag.Width = 83
        '
        'lblTmrSel_TitleHol
        '
        Me.lblTmrSel_TitleHol.AutoSize = True
        Me.lblTmrSel_TitleHol.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblTmrSel_TitleHol.Location = New System.Drawing.Point(3, 371)
        Me.lblTmrSel_TitleHol.Name = "lblTmrSel_TitleHol"
        Me.lblTmrSel_TitleHol.Size = New System.Drawing.Size(71, 13)
        Me.lblTmrSel_TitleHol.TabIndex = 15
        Me.lblTmrSel_TitleHol.Text = "Holiday Timer"
        '
        'txtTmrSel_TmrSun
        '
        Me.txtTmrSel_TmrSun.BackColor = System.Drawing.SystemColors.Window
        Me.txtTmrSel_TmrSun.Location = New System.Drawing.Point(3, 339)
        Me.txtTmrSel_TmrSun.Name = "txtTmrSel_TmrSun"
        Me.txtTmrSel_TmrSun.ReadOnly = True
        Me.txtTmrSel_TmrSun.Size = New System.Drawing.Size(163, 20)
        Me.txtTmrSel_TmrSun.TabIndex = 14
        '
        'lblTmrSel_TitleSun
        '
        Me.lblTmrSel_TitleSun.AutoSize = True
        Me.lblTmrSel_TitleSun.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblTmrSel_TitleSun.Location = New System.Drawing.Point(3, 323)
        Me.lblTmrSel_TitleSun.Name = "lblTmrSel_TitleSun"
        Me.lblTmrSel_TitleSun.Size = New System.Drawing.Size(72, 13)
        Me.lblTmrSel_TitleSun.TabIndex = 13
        Me.lblTmrSel_TitleSun.Text = "Sunday Timer"
        '
        'txtTmrSel_TmrSat
        '
        Me.txtTmrSel_TmrSat.BackColor = System.Drawing.SystemColors.Window
        Me.txtTmrSel_TmrSat.Location = New System.Drawing.Point(3, 291)
        Me.txtTmrSel_TmrSat.Name = "txtTmrSel_TmrSat"
        Me.txtTmrSel_TmrSat.ReadOnly = True
        Me.txtTmrSel_TmrSat.Size = New System.Drawing.Size(163, 20)
        Me.txtTmrSel_TmrSat.TabIndex = 12
        '
        'lblTmrSel_TitleSat
        '
        Me.lblTmrSel_TitleSat.AutoSize = True
        Me.lblTmrSel_TitleSat.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblTmrSel_TitleSat.Location = New System.Drawing.Point(3, 275)
        Me.lblTmrSel_TitleSat.Name = "lblTmrSel_TitleSat"
        Me.lblTmrSel_TitleSat.Size = New System.Drawing.Size(78, 13)
        Me.lblTmrSel_TitleSat.TabIndex = 11
        Me.lblTmrSel_TitleSat.Text = "Saturday Timer"
        '
        'txtTmrSel_TmrFri
        '
        Me.txtTmrSel_TmrFri.BackColor = System.Drawing.SystemColors.Window
        Me.txtTmrSel_TmrFri.Location = New System.Drawing.Point(3, 242)
        Me.txtTmrSel_TmrFri.Name = "txtTmrSel_TmrFri"
        Me.txtTmrSel_TmrFri.ReadOnly = True
        Me.txtTmrSel_TmrFri.Size = New System.Drawing.Size(163, 20)
        Me.txtTmrSel_TmrFri.TabIndex = 10
        '
        'lblTmrSel_TitleFri
        '
        Me.lblTmrSel_TitleFri.AutoSize = True
        Me.lblTmrSel_TitleFri.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblTmrSel_TitleFri.Location = New System.Drawing.Point(3, 226)
        Me.lblTmrSel_TitleFri.Name = "lblTmrSel_TitleFri"
        Me.lblTmrSel_TitleFri.Size = New System.Drawing.Size(64, 13)
        Me.lblTmrSel_TitleFri.TabIndex = 9
        Me.lblTmrSel_TitleFri.Text = "Friday Timer"
        '
        'txtTmrSel_TmrThu
        '
        Me.txtTmrSel_TmrThu.BackColor = System.Drawing.SystemColors.Window
        Me.txtTmrSel_TmrThu.Location = New System.Drawing.Point(3, 194)
        Me.txtTmrSel_TmrThu.Name = "txtTmrSel_TmrThu"
        Me.txtTmrSel_TmrThu.ReadOnly = True
        Me.txtTmrSel_TmrThu.Size = New System.Drawing.Size(163, 20)
        Me.txtTmrSel_TmrThu.TabIndex = 8
        '
        'lblTmrSel_TitleThu
        '
        Me.lblTmrSel_TitleThu.AutoSize = True
        Me.lblTmrSel_TitleThu.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblTmrSel_TitleThu.Location = New System.Drawing.Point(3, 178)
        Me.lblTmrSel_TitleThu.Name = "lblTmrSel_TitleThu"
        Me.lblTmrSel_TitleThu.Size = New System.Drawing.Size(80, 13)
        Me.lblTmrSel_TitleThu.TabIndex = 7
        Me.lblTmrSel_TitleThu.Text = "Thursday Timer"
        '
        'txtTmrSel_TmrWed
        '
        Me.txtTmrSel_TmrWed.BackColor = System.Drawing.SystemColors.Window
        Me.txtTmrSel_TmrWed.Location = New System.Drawing.Point(3, 145)
        Me.txtTmrSel_TmrWed.Name = "txtTmrSel_TmrWed"
        Me.txtTmrSel_TmrWed.ReadOnly = True
        Me.txtTmrSel_TmrWed.Size = New System.Drawing.Size(163, 20)
        Me.txtTmrSel_TmrWed.TabIndex = 6
        '
        'lblTmrSel_TitleWed
        '
        Me.lblTmrSel_TitleWed.AutoSize = True
        Me.lblTmrSel_TitleWed.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblTmrSel_TitleWed.Location = New System.Drawing.Point(3, 129)
        Me.lblTmrSel_TitleWed.Name = "lblTmrSel_TitleWed"
        Me.lblTmrSel_TitleWed.Size = New System.Drawing.Size(93, 13)
        Me.lblTmrSel_TitleWed.TabIndex = 5
        Me.lblTmrSel_TitleWed.Text = "Wednesday Timer"
        '
        'txtTmrSel_TmrTue
        '
        Me.txtTmrSel_TmrTue.BackColor = System.Drawing.SystemColors.Window
        Me.txtTmrSel_TmrTue.Location = New System.Drawing.Point(3, 95)
        Me.txtTmrSel_TmrTue.Name = "txtTmrSel_TmrTue"
        Me.txtTmrSel_TmrTue.ReadOnly = True
        Me.txtTmrSel_TmrTue.Size = New System.Drawing.Size(163, 20)
        Me.txtTmrSel_TmrTue.TabIndex = 4
        '
        'lblTmrSel_TitleTue
        '
        Me.lblTmrSel_TitleTue.AutoSize = True
        Me.lblTmrSel_TitleTue.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblTmrSel_TitleTue.Location = New System.Drawing.Point(3, 79)
        Me.lblTmrSel_TitleTue.Name = "lblTmrSel_TitleTue"
        Me.lblTmrSel_TitleTue.Size = New System.Drawing.Size(77, 13)
        Me.lblTmrSel_TitleTue.TabIndex = 3
        Me.lblTmrSel_TitleTue.Text = "Tuesday Timer"
        '
        'txtTmrSel_TmrMon
        '
        Me.txtTmrSel_TmrMon.BackColor = System.Drawing.SystemColors.Window
        Me.txtTmrSel_TmrMon.Location = New System.Drawing.Point(3, 47)
        Me.txtTmrSel_TmrMon.Name = "txtTmrSel_TmrMon"
        Me.txtTmrSel_TmrMon.ReadOnly = True
        Me.txtTmrSel_TmrMon.Size = New System.Drawing.Size(163, 20)
        Me.txtTmrSel_TmrMon.TabIndex = 2
        '
        'lblTmrSel_TitleMon
        '
        Me.lblTmrSel_TitleMon.AutoSize = True
        Me.lblTmrSel_TitleMon.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblTmrSel_TitleMon.Location = New System.Drawing.Point(3, 31)
        Me.lblTmrSel_TitleMon.Name = "lblTmrSel_TitleMon"
        Me.lblTmrSel_TitleMon.Size = New System.Drawing.Size(74, 13)
        Me.lblTmrSel_TitleMon.TabIndex = 1
        Me.lblTmrSel_TitleMon.Text = "Monday Timer"
        '
        'lblTmrSel_Title
        '
        Me.lblTmrSel_Title.AutoSize = True
        Me.lblTmrSel_Title.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblTmrSel_Title.Location = New System.Drawing.Point(3, 8)
        Me.lblTmrSel_Title.Name = "lblTmrSel_Title"
        Me.lblTmrSel_Title.Size = New System.Drawing.Size(78, 13)
        Me.lblTmrSel_Title.TabIndex = 0
        Me.lblTmrSel_Title.Text = "Selected Timer"
        '
        'tsTmrSel
        '
        Me.tsTmrSel.AutoSize = False
        Me.tsTmrSel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tsTmrSel.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsTmrSel.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.tsTmrSel.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbtnTmrSel_Prev, Me.tsbtnTmrSel_Next, Me.tsbtnTmrSel_Cancel, Me.tsbtnTmrSel_OK})
        Me.tsTmrSel.Location = New System.Drawing.Point(0, 0)
        Me.tsTmrSel.Name = "tsTmrSel"
        Me.tsTmrSel.Size = New System.Drawing.Size(742, 53)
        Me.tsTmrSel.TabIndex = 0
        '
        'tsbtnTmrSel_Prev
        '
        Me.tsbtnTmrSel_Prev.AutoSize = False
        Me.tsbtnTmrSel_Prev.Image = CType(resources.GetObject("tsbtnTmrSel_Prev.Image"), System.Drawing.Image)
        Me.tsbtnTmrSel_Prev.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnTmrSel_Prev.Margin = New System.Windows.Forms.Padding(120, 1, 0, 2)
        Me.tsbtnTmrSel_Prev.Name = "tsbtnTmrSel_Prev"
        Me.tsbtnTmrSel_Prev.Size = New System.Drawing.Size(100, 50)
        Me.tsbtnTmrSel_Prev.Text = "Previous"
        Me.tsbtnTmrSel_Prev.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tsbtnTmrSel_Prev.ToolTipText = "Previous Day Timer"
        '
        'tsbtnTmrSel_Next
        '
        Me.tsbtnTmrSel_Next.AutoSize = False
        Me.tsbtnTmrSel_Next.Image = CType(resources.GetObject("tsbtnTmrSel_Next.Image"), System.Drawing.Image)
        Me.tsbtnTmrSel_Next.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnTmrSel_Next.Margin = New System.Windows.Forms.Padding(50, 1, 0, 2)
        Me.tsbtnTmrSel_Next.Name = "tsbtnTmrSel_Next"
        Me.tsbtnTmrSel_Next.Size = New System.Drawing.Size(100, 50)
        Me.tsbtnTmrSel_Next.Text = "Next"
        Me.tsbtnTmrSel_Next.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tsbtnTmrSel_Next.ToolTipText = "Next Day Timer"
        '
        'tsbtnTmrSel_Cancel
        '
        Me.tsbtnTmrSel_Cancel.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbtnTmrSel_Cancel.AutoSize = False
        Me.tsbtnTmrSel_Cancel.Image = CType(resources.GetObject("tsbtnTmrSel_Cancel.Image"), System.Drawing.Image)
        Me.tsbtnTmrSel_Cancel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnTmrSel_Cancel.Name = "tsbtnTmrSel_Cancel"
        Me.tsbtnTmrSel_Cancel.Size = New System.Drawing.Size(100, 50)
        Me.tsbtnTmrSel_Cancel.Text = "Cancel"
        Me.tsbtnTmrSel_Cancel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tsbtnTmrSel_Cancel.ToolTipText = "Cancel and return"
        '
        'tsbtnTmrSel_OK
        '
        Me.tsbtnTmrSel_OK.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbtnTmrSel_OK.AutoSize = False
        Me.tsbtnTmrSel_OK.Image = CType(resources.GetObject("tsbtnTmrSel_OK.Image"), System.Drawing.Image)
        Me.tsbtnTmrSel_OK.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnTmrSel_OK.Name = "tsbtnTmrSel_OK"
        Me.tsbtnTmrSel_OK.Size = New System.Drawing.Size(100, 50)
        Me.tsbtnTmrSel_OK.Text = "OK"
        Me.tsbtnTmrSel_OK.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tsbtnTmrSel_OK.ToolTipText = "Accept the selected daily timers"
        '
        'frmTZSelectTimer_VS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(744, 515)
        Me.Controls.Add(Me.spcTmrSel_Control)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTZSelectTimer_VS"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmTZSelectTimer_VS"
        Me.spcTmrSel_Control.Panel1.ResumeLayout(False)
        Me.spcTmrSel_Control.Panel2.ResumeLayout(False)
        Me.spcTmrSel_Control.ResumeLayout(False)
        Me.spcTmrSel_Selection.Panel1.ResumeLayout(False)
        Me.spcTmrSel_Selection.Panel2.ResumeLayout(False)
        Me.spcTmrSel_Selection.Panel2.PerformLayout()
        Me.spcTmrSel_Selection.ResumeLayout(False)
        CType(Me.dgvTmrSel_Timers, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tsTmrSel.ResumeLayout(False)
        Me.tsTmrSel.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents txtTmrSel_TmrHol As System.Windows.Forms.TextBox
    Friend WithEvents spcTmrSel_Control As System.Windows.Forms.SplitContainer
    Friend WithEvents spcTmrSel_Selection As System.Windows.Forms.SplitContainer
    Friend WithEvents dgvTmrSel_Timers As System.Windows.Forms.DataGridView
    Friend WithEvents colTmrTag As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents lblTmrSel_TitleHol As System.Windows.Forms.Label
    Friend WithEvents txtTmrSel_TmrSun As System.Windows.Forms.TextBox
    Friend WithEvents lblTmrSel_TitleSun As System.Windows.Forms.Label
    Friend WithEvents txtTmrSel_TmrSat As System.Windows.Forms.TextBox
    Friend WithEvents lblTmrSel_TitleSat As System.Windows.Forms.Label
    Friend WithEvents txtTmrSel_TmrFri As System.Windows.Forms.TextBox
    Friend WithEvents lblTmrSel_TitleFri As System.Windows.Forms.Label
    Friend WithEvents txtTmrSel_TmrThu As System.Windows.Forms.TextBox
    Friend WithEvents lblTmrSel_TitleThu As System.Windows.Forms.Label
    Friend WithEvents txtTmrSel_TmrWed As System.Windows.Forms.TextBox
    Friend WithEvents lblTmrSel_TitleWed As System.Windows.Forms.Label
    Friend WithEvents txtTmrSel_TmrTue As System.Windows.Forms.TextBox
    Friend WithEvents lblTmrSel_TitleTue As System.Windows.Forms.Label
    Friend WithEvents txtTmrSel_TmrMon As System.Windows.Forms.TextBox
    Friend WithEvents lblTmrSel_TitleMon As System.Windows.Forms.Label
    Friend WithEvents lblTmrSel_Title As System.Windows.Forms.Label
    Friend WithEvents tsTmrSel As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbtnTmrSel_Prev As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnTmrSel_Next As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnTmrSel_Cancel As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnTmrSel_OK As System.Windows.Forms.ToolStripButton
End Class
