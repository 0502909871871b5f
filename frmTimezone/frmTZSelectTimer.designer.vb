<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTZSelectTimer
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTZSelectTimer))
        Me.spcTmrSel_Control = New System.Windows.Forms.SplitContainer
        Me.spcTmrSel_Selection = New System.Windows.Forms.SplitContainer
        Me.dgvTmrSel_Timers = New System.Windows.Forms.DataGridView
        Me.colTmrTag = New System.Windows.Forms.DataGridViewButtonColumn
        Me.pbPointer_Hol = New System.Windows.Forms.PictureBox
        Me.pbPointer_Sun = New System.Windows.Forms.PictureBox
        Me.pbPointer_Sat = New System.Windows.Forms.PictureBox
        Me.pbPointer_Fri = New System.Windows.Forms.PictureBox
        Me.pbPointer_Thu = New System.Windows.Forms.PictureBox
        Me.pbPointer_Wed = New System.Windows.Forms.PictureBox
        Me.pbPointer_Tue = New System.Windows.Forms.PictureBox
        Me.pbPointer_Mon = New System.Windows.Forms.PictureBox
        Me.txtTmrSel_TmrHol = New System.Windows.Forms.TextBox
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
        CType(Me.spcTmrSel_Control, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.spcTmrSel_Control.Panel1.SuspendLayout()
        Me.spcTmrSel_Control.Panel2.SuspendLayout()
        Me.spcTmrSel_Control.SuspendLayout()
        CType(Me.spcTmrSel_Selection, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.spcTmrSel_Selection.Panel1.SuspendLayout()
        Me.spcTmrSel_Selection.Panel2.SuspendLayout()
        Me.spcTmrSel_Selection.SuspendLayout()
        CType(Me.dgvTmrSel_Timers, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbPointer_Hol, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbPointer_Sun, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbPointer_Sat, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbPointer_Fri, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbPointer_Thu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbPointer_Wed, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbPointer_Tue, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbPointer_Mon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tsTmrSel.SuspendLayout()
        Me.SuspendLayout()
        '
        'spcTmrSel_Control
        '
        Me.spcTmrSel_Control.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.spcTmrSel_Control, "spcTmrSel_Control")
        Me.spcTmrSel_Control.Name = "spcTmrSel_Control"
        '
        'spcTmrSel_Control.Panel1
        '
        Me.spcTmrSel_Control.Panel1.Controls.Add(Me.spcTmrSel_Selection)
        '
        'spcTmrSel_Control.Panel2
        '
        Me.spcTmrSel_Control.Panel2.Controls.Add(Me.tsTmrSel)
        '
        'spcTmrSel_Selection
        '
        Me.spcTmrSel_Selection.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.spcTmrSel_Selection, "spcTmrSel_Selection")
        Me.spcTmrSel_Selection.Name = "spcTmrSel_Selection"
        '
        'spcTmrSel_Selection.Panel1
        '
        Me.spcTmrSel_Selection.Panel1.Controls.Add(Me.dgvTmrSel_Timers)
        '
        'spcTmrSel_Selection.Panel2
        '
        Me.spcTmrSel_Selection.Panel2.Controls.Add(Me.pbPointer_Hol)
        Me.spcTmrSel_Selection.Panel2.Controls.Add(Me.pbPointer_Sun)
        Me.spcTmrSel_Selection.Panel2.Controls.Add(Me.pbPointer_Sat)
        Me.spcTmrSel_Selection.Panel2.Controls.Add(Me.pbPointer_Fri)
        Me.spcTmrSel_Selection.Panel2.Controls.Add(Me.pbPointer_Thu)
        Me.spcTmrSel_Selection.Panel2.Controls.Add(Me.pbPointer_Wed)
        Me.spcTmrSel_Selection.Panel2.Controls.Add(Me.pbPointer_Tue)
        Me.spcTmrSel_Selection.Panel2.Controls.Add(Me.pbPointer_Mon)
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
        resources.ApplyResources(Me.dgvTmrSel_Timers, "dgvTmrSel_Timers")
        Me.dgvTmrSel_Timers.MultiSelect = False
        Me.dgvTmrSel_Timers.Name = "dgvTmrSel_Timers"
        Me.dgvTmrSel_Timers.ReadOnly = True
        Me.dgvTmrSel_Timers.RowHeadersVisible = False
        Me.dgvTmrSel_Timers.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'colTmrTag
        '
        resources.ApplyResources(Me.colTmrTag, "colTmrTag")
        Me.colTmrTag.Name = "colTmrTag"
        Me.colTmrTag.ReadOnly = True
        '
        'pbPointer_Hol
        '
        resources.ApplyResources(Me.pbPointer_Hol, "pbPointer_Hol")
        Me.pbPointer_Hol.Name = "pbPointer_Hol"
        Me.pbPointer_Hol.TabStop = False
        '
        'pbPointer_Sun
        '
        resources.ApplyResources(Me.pbPointer_Sun, "pbPointer_Sun")
        Me.pbPointer_Sun.Name = "pbPointer_Sun"
        Me.pbPointer_Sun.TabStop = False
        '
        'pbPointer_Sat
        '
        resources.ApplyResources(Me.pbPointer_Sat, "pbPointer_Sat")
        Me.pbPointer_Sat.Name = "pbPointer_Sat"
        Me.pbPointer_Sat.TabStop = False
        '
        'pbPointer_Fri
        '
        resources.ApplyResources(Me.pbPointer_Fri, "pbPointer_Fri")
        Me.pbPointer_Fri.Name = "pbPointer_Fri"
        Me.pbPointer_Fri.TabStop = False
        '
        'pbPointer_Thu
        '
        resources.ApplyResources(Me.pbPointer_Thu, "pbPointer_Thu")
        Me.pbPointer_Thu.Name = "pbPointer_Thu"
        Me.pbPointer_Thu.TabStop = False
        '
        'pbPointer_Wed
        '
        resources.ApplyResources(Me.pbPointer_Wed, "pbPointer_Wed")
        Me.pbPointer_Wed.Name = "pbPointer_Wed"
        Me.pbPointer_Wed.TabStop = False
        '
        'pbPointer_Tue
        '
        resources.ApplyResources(Me.pbPointer_Tue, "pbPointer_Tue")
        Me.pbPointer_Tue.Name = "pbPointer_Tue"
        Me.pbPointer_Tue.TabStop = False
        '
        'pbPointer_Mon
        '
        resources.ApplyResources(Me.pbPointer_Mon, "pbPointer_Mon")
        Me.pbPointer_Mon.Name = "pbPointer_Mon"
        Me.pbPointer_Mon.TabStop = False
        '
        'txtTmrSel_TmrHol
        '
        Me.txtTmrSel_TmrHol.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtTmrSel_TmrHol, "txtTmrSel_TmrHol")
        Me.txtTmrSel_TmrHol.Name = "txtTmrSel_TmrHol"
        Me.txtTmrSel_TmrHol.ReadOnly = True
        '
        'lblTmrSel_TitleHol
        '
        resources.ApplyResources(Me.lblTmrSel_TitleHol, "lblTmrSel_TitleHol")
        Me.lblTmrSel_TitleHol.Name = "lblTmrSel_TitleHol"
        '
        'txtTmrSel_TmrSun
        '
        Me.txtTmrSel_TmrSun.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtTmrSel_TmrSun, "txtTmrSel_TmrSun")
        Me.txtTmrSel_TmrSun.Name = "txtTmrSel_TmrSun"
        Me.txtTmrSel_TmrSun.ReadOnly = True
        '
        'lblTmrSel_TitleSun
        '
        resources.ApplyResources(Me.lblTmrSel_TitleSun, "lblTmrSel_TitleSun")
        Me.lblTmrSel_TitleSun.Name = "lblTmrSel_TitleSun"
        '
        'txtTmrSel_TmrSat
        '
        Me.txtTmrSel_TmrSat.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtTmrSel_TmrSat, "txtTmrSel_TmrSat")
        Me.txtTmrSel_TmrSat.Name = "txtTmrSel_TmrSat"
        Me.txtTmrSel_TmrSat.ReadOnly = True
        '
        'lblTmrSel_TitleSat
        '
        resources.ApplyResources(Me.lblTmrSel_TitleSat, "lblTmrSel_TitleSat")
        Me.lblTmrSel_TitleSat.Name = "lblTmrSel_TitleSat"
        '
        'txtTmrSel_TmrFri
        '
        Me.txtTmrSel_TmrFri.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtTmrSel_TmrFri, "txtTmrSel_TmrFri")
        Me.txtTmrSel_TmrFri.Name = "txtTmrSel_TmrFri"
        Me.txtTmrSel_TmrFri.ReadOnly = True
        '
        'lblTmrSel_TitleFri
        '
        resources.ApplyResources(Me.lblTmrSel_TitleFri, "lblTmrSel_TitleFri")
        Me.lblTmrSel_TitleFri.Name = "lblTmrSel_TitleFri"
        '
        'txtTmrSel_TmrThu
        '
        Me.txtTmrSel_TmrThu.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtTmrSel_TmrThu, "txtTmrSel_TmrThu")
        Me.txtTmrSel_TmrThu.Name = "txtTmrSel_TmrThu"
        Me.txtTmrSel_TmrThu.ReadOnly = True
        '
        'lblTmrSel_TitleThu
        '
        resources.ApplyResources(Me.lblTmrSel_TitleThu, "lblTmrSel_TitleThu")
        Me.lblTmrSel_TitleThu.Name = "lblTmrSel_TitleThu"
        '
        'txtTmrSel_TmrWed
        '
        Me.txtTmrSel_TmrWed.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtTmrSel_TmrWed, "txtTmrSel_TmrWed")
        Me.txtTmrSel_TmrWed.Name = "txtTmrSel_TmrWed"
        Me.txtTmrSel_TmrWed.ReadOnly = True
        '
        'lblTmrSel_TitleWed
        '
        resources.ApplyResources(Me.lblTmrSel_TitleWed, "lblTmrSel_TitleWed")
        Me.lblTmrSel_TitleWed.Name = "lblTmrSel_TitleWed"
        '
        'txtTmrSel_TmrTue
        '
        Me.txtTmrSel_TmrTue.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtTmrSel_TmrTue, "txtTmrSel_TmrTue")
        Me.txtTmrSel_TmrTue.Name = "txtTmrSel_TmrTue"
        Me.txtTmrSel_TmrTue.ReadOnly = True
        '
        'lblTmrSel_TitleTue
        '
        resources.ApplyResources(Me.lblTmrSel_TitleTue, "lblTmrSel_TitleTue")
        Me.lblTmrSel_TitleTue.Name = "lblTmrSel_TitleTue"
        '
        'txtTmrSel_TmrMon
        '
        Me.txtTmrSel_TmrMon.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtTmrSel_TmrMon, "txtTmrSel_TmrMon")
        Me.txtTmrSel_TmrMon.Name = "txtTmrSel_TmrMon"
        Me.txtTmrSel_TmrMon.ReadOnly = True
        '
        'lblTmrSel_TitleMon
        '
        resources.ApplyResources(Me.lblTmrSel_TitleMon, "lblTmrSel_TitleMon")
        Me.lblTmrSel_TitleMon.Name = "lblTmrSel_TitleMon"
        '
        'lblTmrSel_Title
        '
        resources.ApplyResources(Me.lblTmrSel_Title, "lblTmrSel_Title")
        Me.lblTmrSel_Title.Name = "lblTmrSel_Title"
        '
        'tsTmrSel
        '
        resources.ApplyResources(Me.tsTmrSel, "tsTmrSel")
        Me.tsTmrSel.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsTmrSel.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.tsTmrSel.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbtnTmrSel_Prev, Me.tsbtnTmrSel_Next, Me.tsbtnTmrSel_Cancel, Me.tsbtnTmrSel_OK})
        Me.tsTmrSel.Name = "tsTmrSel"
        '
        'tsbtnTmrSel_Prev
        '
        resources.ApplyResources(Me.tsbtnTmrSel_Prev, "tsbtnTmrSel_Prev")
        Me.tsbtnTmrSel_Prev.Margin = New System.Windows.Forms.Padding(120, 1, 0, 2)
        Me.tsbtnTmrSel_Prev.Name = "tsbtnTmrSel_Prev"
        '
        'tsbtnTmrSel_Next
        '
        resources.ApplyResources(Me.tsbtnTmrSel_Next, "tsbtnTmrSel_Next")
        Me.tsbtnTmrSel_Next.Margin = New System.Windows.Forms.Padding(50, 1, 0, 2)
        Me.tsbtnTmrSel_Next.Name = "tsbtnTmrSel_Next"
        '
        'tsbtnTmrSel_Cancel
        '
        Me.tsbtnTmrSel_Cancel.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        resources.ApplyResources(Me.tsbtnTmrSel_Cancel, "tsbtnTmrSel_Cancel")
        Me.tsbtnTmrSel_Cancel.Name = "tsbtnTmrSel_Cancel"
        '
        'tsbtnTmrSel_OK
        '
        Me.tsbtnTmrSel_OK.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        resources.ApplyResources(Me.tsbtnTmrSel_OK, "tsbtnTmrSel_OK")
        Me.tsbtnTmrSel_OK.Name = "tsbtnTmrSel_OK"
        '
        'frmTZSelectTimer
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.spcTmrSel_Control)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTZSelectTimer"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.spcTmrSel_Control.Panel1.ResumeLayout(False)
        Me.spcTmrSel_Control.Panel2.ResumeLayout(False)
        CType(Me.spcTmrSel_Control, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spcTmrSel_Control.ResumeLayout(False)
        Me.spcTmrSel_Selection.Panel1.ResumeLayout(False)
        Me.spcTmrSel_Selection.Panel2.ResumeLayout(False)
        Me.spcTmrSel_Selection.Panel2.PerformLayout()
        CType(Me.spcTmrSel_Selection, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spcTmrSel_Selection.ResumeLayout(False)
        CType(Me.dgvTmrSel_Timers, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbPointer_Hol, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbPointer_Sun, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbPointer_Sat, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbPointer_Fri, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbPointer_Thu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbPointer_Wed, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbPointer_Tue, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbPointer_Mon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tsTmrSel.ResumeLayout(False)
        Me.tsTmrSel.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents spcTmrSel_Control As System.Windows.Forms.SplitContainer
    Friend WithEvents spcTmrSel_Selection As System.Windows.Forms.SplitContainer
    Friend WithEvents lblTmrSel_Title As System.Windows.Forms.Label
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
    Friend WithEvents txtTmrSel_TmrHol As System.Windows.Forms.TextBox
    Friend WithEvents lblTmrSel_TitleHol As System.Windows.Forms.Label
    Friend WithEvents tsTmrSel As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbtnTmrSel_Prev As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnTmrSel_Next As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnTmrSel_OK As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnTmrSel_Cancel As System.Windows.Forms.ToolStripButton
    Friend WithEvents dgvTmrSel_Timers As System.Windows.Forms.DataGridView
    Friend WithEvents colTmrTag As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents pbPointer_Mon As System.Windows.Forms.PictureBox
    Friend WithEvents pbPointer_Hol As System.Windows.Forms.PictureBox
    Friend WithEvents pbPointer_Sun As System.Windows.Forms.PictureBox
    Friend WithEvents pbPointer_Sat As System.Windows.Forms.PictureBox
    Friend WithEvents pbPointer_Fri As System.Windows.Forms.PictureBox
    Friend WithEvents pbPointer_Thu As System.Windows.Forms.PictureBox
    Friend WithEvents pbPointer_Wed As System.Windows.Forms.PictureBox
    Friend WithEvents pbPointer_Tue As System.Windows.Forms.PictureBox
End Class
