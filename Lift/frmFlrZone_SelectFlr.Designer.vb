<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFlrZone_SelectFlr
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFlrZone_SelectFlr))
        Me.spcFlrSel_Selection = New System.Windows.Forms.SplitContainer()
        Me.dgvFlrSel = New System.Windows.Forms.DataGridView()
        Me.colFlrSelTag = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.txtFlrSel_Hol = New System.Windows.Forms.TextBox()
        Me.lblFlrSel_Hol = New System.Windows.Forms.Label()
        Me.txtFlrSel_Sun = New System.Windows.Forms.TextBox()
        Me.lblFlrSel_Sun = New System.Windows.Forms.Label()
        Me.txtFlrSel_Sat = New System.Windows.Forms.TextBox()
        Me.lblFlrSel_Sat = New System.Windows.Forms.Label()
        Me.txtFlrSel_Fri = New System.Windows.Forms.TextBox()
        Me.lblFlrSel_Fri = New System.Windows.Forms.Label()
        Me.txtFlrSel_Thu = New System.Windows.Forms.TextBox()
        Me.lblFlrSel_Thu = New System.Windows.Forms.Label()
        Me.txtFlrSel_Wed = New System.Windows.Forms.TextBox()
        Me.lblFlrSel_Wed = New System.Windows.Forms.Label()
        Me.txtFlrSel_Tue = New System.Windows.Forms.TextBox()
        Me.lblFlrSel_Tue = New System.Windows.Forms.Label()
        Me.txtFlrSel_Mon = New System.Windows.Forms.TextBox()
        Me.lblFlrSel_Mon = New System.Windows.Forms.Label()
        Me.lblFlrSel_Title = New System.Windows.Forms.Label()
        Me.spcFlrSelect_Control = New System.Windows.Forms.SplitContainer()
        Me.tsFlrSel = New System.Windows.Forms.ToolStrip()
        Me.tsFlrSel_Prev = New System.Windows.Forms.ToolStripButton()
        Me.tsFlrSel_Next = New System.Windows.Forms.ToolStripButton()
        Me.tsFlrSel_OK = New System.Windows.Forms.ToolStripButton()
        Me.tsFlrSel_Cancel = New System.Windows.Forms.ToolStripButton()
        CType(Me.spcFlrSel_Selection, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.spcFlrSel_Selection.Panel1.SuspendLayout()
        Me.spcFlrSel_Selection.Panel2.SuspendLayout()
        Me.spcFlrSel_Selection.SuspendLayout()
        CType(Me.dgvFlrSel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spcFlrSelect_Control, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.spcFlrSelect_Control.Panel1.SuspendLayout()
        Me.spcFlrSelect_Control.Panel2.SuspendLayout()
        Me.spcFlrSelect_Control.SuspendLayout()
        Me.tsFlrSel.SuspendLayout()
        Me.SuspendLayout()
        '
        'spcFlrSel_Selection
        '
        Me.spcFlrSel_Selection.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.spcFlrSel_Selection, "spcFlrSel_Selection")
        Me.spcFlrSel_Selection.Name = "spcFlrSel_Selection"
        '
        'spcFlrSel_Selection.Panel1
        '
        Me.spcFlrSel_Selection.Panel1.Controls.Add(Me.dgvFlrSel)
        '
        'spcFlrSel_Selection.Panel2
        '
        Me.spcFlrSel_Selection.Panel2.Controls.Add(Me.txtFlrSel_Hol)
        Me.spcFlrSel_Selection.Panel2.Controls.Add(Me.lblFlrSel_Hol)
        Me.spcFlrSel_Selection.Panel2.Controls.Add(Me.txtFlrSel_Sun)
        Me.spcFlrSel_Selection.Panel2.Controls.Add(Me.lblFlrSel_Sun)
        Me.spcFlrSel_Selection.Panel2.Controls.Add(Me.txtFlrSel_Sat)
        Me.spcFlrSel_Selection.Panel2.Controls.Add(Me.lblFlrSel_Sat)
        Me.spcFlrSel_Selection.Panel2.Controls.Add(Me.txtFlrSel_Fri)
        Me.spcFlrSel_Selection.Panel2.Controls.Add(Me.lblFlrSel_Fri)
        Me.spcFlrSel_Selection.Panel2.Controls.Add(Me.txtFlrSel_Thu)
        Me.spcFlrSel_Selection.Panel2.Controls.Add(Me.lblFlrSel_Thu)
        Me.spcFlrSel_Selection.Panel2.Controls.Add(Me.txtFlrSel_Wed)
        Me.spcFlrSel_Selection.Panel2.Controls.Add(Me.lblFlrSel_Wed)
        Me.spcFlrSel_Selection.Panel2.Controls.Add(Me.txtFlrSel_Tue)
        Me.spcFlrSel_Selection.Panel2.Controls.Add(Me.lblFlrSel_Tue)
        Me.spcFlrSel_Selection.Panel2.Controls.Add(Me.txtFlrSel_Mon)
        Me.spcFlrSel_Selection.Panel2.Controls.Add(Me.lblFlrSel_Mon)
        Me.spcFlrSel_Selection.Panel2.Controls.Add(Me.lblFlrSel_Title)
        '
        'dgvFlrSel
        '
        Me.dgvFlrSel.AllowUserToAddRows = False
        Me.dgvFlrSel.AllowUserToDeleteRows = False
        Me.dgvFlrSel.AllowUserToResizeColumns = False
        Me.dgvFlrSel.AllowUserToResizeRows = False
        Me.dgvFlrSel.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.ColumnHeader
        Me.dgvFlrSel.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dgvFlrSel.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvFlrSel.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colFlrSelTag})
        resources.ApplyResources(Me.dgvFlrSel, "dgvFlrSel")
        Me.dgvFlrSel.MultiSelect = False
        Me.dgvFlrSel.Name = "dgvFlrSel"
        Me.dgvFlrSel.ReadOnly = True
        Me.dgvFlrSel.RowHeadersVisible = False
        Me.dgvFlrSel.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'colFlrSelTag
        '
        resources.ApplyResources(Me.colFlrSelTag, "colFlrSelTag")
        Me.colFlrSelTag.Name = "colFlrSelTag"
        Me.colFlrSelTag.ReadOnly = True
        '
        'txtFlrSel_Hol
        '
        Me.txtFlrSel_Hol.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtFlrSel_Hol, "txtFlrSel_Hol")
        Me.txtFlrSel_Hol.Name = "txtFlrSel_Hol"
        Me.txtFlrSel_Hol.ReadOnly = True
        '
        'lblFlrSel_Hol
        '
        resources.ApplyResources(Me.lblFlrSel_Hol, "lblFlrSel_Hol")
        Me.lblFlrSel_Hol.Name = "lblFlrSel_Hol"
        '
        'txtFlrSel_Sun
        '
        Me.txtFlrSel_Sun.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtFlrSel_Sun, "txtFlrSel_Sun")
        Me.txtFlrSel_Sun.Name = "txtFlrSel_Sun"
        Me.txtFlrSel_Sun.ReadOnly = True
        '
        'lblFlrSel_Sun
        '
        resources.ApplyResources(Me.lblFlrSel_Sun, "lblFlrSel_Sun")
        Me.lblFlrSel_Sun.Name = "lblFlrSel_Sun"
        '
        'txtFlrSel_Sat
        '
        Me.txtFlrSel_Sat.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtFlrSel_Sat, "txtFlrSel_Sat")
        Me.txtFlrSel_Sat.Name = "txtFlrSel_Sat"
        Me.txtFlrSel_Sat.ReadOnly = True
        '
        'lblFlrSel_Sat
        '
        resources.ApplyResources(Me.lblFlrSel_Sat, "lblFlrSel_Sat")
        Me.lblFlrSel_Sat.Name = "lblFlrSel_Sat"
        '
        'txtFlrSel_Fri
        '
        Me.txtFlrSel_Fri.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtFlrSel_Fri, "txtFlrSel_Fri")
        Me.txtFlrSel_Fri.Name = "txtFlrSel_Fri"
        Me.txtFlrSel_Fri.ReadOnly = True
        '
        'lblFlrSel_Fri
        '
        resources.ApplyResources(Me.lblFlrSel_Fri, "lblFlrSel_Fri")
        Me.lblFlrSel_Fri.Name = "lblFlrSel_Fri"
        '
        'txtFlrSel_Thu
        '
        Me.txtFlrSel_Thu.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtFlrSel_Thu, "txtFlrSel_Thu")
        Me.txtFlrSel_Thu.Name = "txtFlrSel_Thu"
        Me.txtFlrSel_Thu.ReadOnly = True
        '
        'lblFlrSel_Thu
        '
        resources.ApplyResources(Me.lblFlrSel_Thu, "lblFlrSel_Thu")
        Me.lblFlrSel_Thu.Name = "lblFlrSel_Thu"
        '
        'txtFlrSel_Wed
        '
        Me.txtFlrSel_Wed.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtFlrSel_Wed, "txtFlrSel_Wed")
        Me.txtFlrSel_Wed.Name = "txtFlrSel_Wed"
        Me.txtFlrSel_Wed.ReadOnly = True
        '
        'lblFlrSel_Wed
        '
        resources.ApplyResources(Me.lblFlrSel_Wed, "lblFlrSel_Wed")
        Me.lblFlrSel_Wed.Name = "lblFlrSel_Wed"
        '
        'txtFlrSel_Tue
        '
        Me.txtFlrSel_Tue.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtFlrSel_Tue, "txtFlrSel_Tue")
        Me.txtFlrSel_Tue.Name = "txtFlrSel_Tue"
        Me.txtFlrSel_Tue.ReadOnly = True
        '
        'lblFlrSel_Tue
        '
        resources.ApplyResources(Me.lblFlrSel_Tue, "lblFlrSel_Tue")
        Me.lblFlrSel_Tue.Name = "lblFlrSel_Tue"
        '
        'txtFlrSel_Mon
        '
        Me.txtFlrSel_Mon.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtFlrSel_Mon, "txtFlrSel_Mon")
        Me.txtFlrSel_Mon.Name = "txtFlrSel_Mon"
        Me.txtFlrSel_Mon.ReadOnly = True
        '
        'lblFlrSel_Mon
        '
        resources.ApplyResources(Me.lblFlrSel_Mon, "lblFlrSel_Mon")
        Me.lblFlrSel_Mon.Name = "lblFlrSel_Mon"
        '
        'lblFlrSel_Title
        '
        resources.ApplyResources(Me.lblFlrSel_Title, "lblFlrSel_Title")
        Me.lblFlrSel_Title.Name = "lblFlrSel_Title"
        '
        'spcFlrSelect_Control
        '
        Me.spcFlrSelect_Control.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.spcFlrSelect_Control, "spcFlrSelect_Control")
        Me.spcFlrSelect_Control.Name = "spcFlrSelect_Control"
        '
        'spcFlrSelect_Control.Panel1
        '
        Me.spcFlrSelect_Control.Panel1.Controls.Add(Me.spcFlrSel_Selection)
        '
        'spcFlrSelect_Control.Panel2
        '
        Me.spcFlrSelect_Control.Panel2.Controls.Add(Me.tsFlrSel)
        '
        'tsFlrSel
        '
        resources.ApplyResources(Me.tsFlrSel, "tsFlrSel")
        Me.tsFlrSel.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsFlrSel.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.tsFlrSel.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsFlrSel_Prev, Me.tsFlrSel_Next, Me.tsFlrSel_OK, Me.tsFlrSel_Cancel})
        Me.tsFlrSel.Name = "tsFlrSel"
        '
        'tsFlrSel_Prev
        '
        resources.ApplyResources(Me.tsFlrSel_Prev, "tsFlrSel_Prev")
        Me.tsFlrSel_Prev.Margin = New System.Windows.Forms.Padding(120, 1, 0, 2)
        Me.tsFlrSel_Prev.Name = "tsFlrSel_Prev"
        '
        'tsFlrSel_Next
        '
        resources.ApplyResources(Me.tsFlrSel_Next, "tsFlrSel_Next")
        Me.tsFlrSel_Next.Margin = New System.Windows.Forms.Padding(50, 1, 0, 2)
        Me.tsFlrSel_Next.Name = "tsFlrSel_Next"
        '
        'tsFlrSel_OK
        '
        Me.tsFlrSel_OK.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        resources.ApplyResources(Me.tsFlrSel_OK, "tsFlrSel_OK")
        Me.tsFlrSel_OK.Name = "tsFlrSel_OK"
        '
        'tsFlrSel_Cancel
        '
        Me.tsFlrSel_Cancel.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        resources.ApplyResources(Me.tsFlrSel_Cancel, "tsFlrSel_Cancel")
        Me.tsFlrSel_Cancel.Name = "tsFlrSel_Cancel"
        '
        'frmFlrZone_SelectFlr
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.spcFlrSelect_Control)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmFlrZone_SelectFlr"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.spcFlrSel_Selection.Panel1.ResumeLayout(False)
        Me.spcFlrSel_Selection.Panel2.ResumeLayout(False)
        Me.spcFlrSel_Selection.Panel2.PerformLayout()
        CType(Me.spcFlrSel_Selection, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spcFlrSel_Selection.ResumeLayout(False)
        CType(Me.dgvFlrSel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spcFlrSelect_Control.Panel1.ResumeLayout(False)
        Me.spcFlrSelect_Control.Panel2.ResumeLayout(False)
        CType(Me.spcFlrSelect_Control, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spcFlrSelect_Control.ResumeLayout(False)
        Me.tsFlrSel.ResumeLayout(False)
        Me.tsFlrSel.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents spcFlrSelect_Control As System.Windows.Forms.SplitContainer
    Friend WithEvents spcFlrSel_Selection As System.Windows.Forms.SplitContainer
    Friend WithEvents dgvFlrSel As System.Windows.Forms.DataGridView
    Friend WithEvents tsFlrSel As System.Windows.Forms.ToolStrip
    Friend WithEvents colFlrSelTag As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents tsFlrSel_Prev As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsFlrSel_Next As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsFlrSel_OK As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsFlrSel_Cancel As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblFlrSel_Title As System.Windows.Forms.Label
    Friend WithEvents lblFlrSel_Mon As System.Windows.Forms.Label
    Friend WithEvents txtFlrSel_Mon As System.Windows.Forms.TextBox
    Friend WithEvents txtFlrSel_Hol As System.Windows.Forms.TextBox
    Friend WithEvents lblFlrSel_Hol As System.Windows.Forms.Label
    Friend WithEvents txtFlrSel_Sun As System.Windows.Forms.TextBox
    Friend WithEvents lblFlrSel_Sun As System.Windows.Forms.Label
    Friend WithEvents txtFlrSel_Sat As System.Windows.Forms.TextBox
    Friend WithEvents lblFlrSel_Sat As System.Windows.Forms.Label
    Friend WithEvents txtFlrSel_Fri As System.Windows.Forms.TextBox
    Friend WithEvents lblFlrSel_Fri As System.Windows.Forms.Label
    Friend WithEvents txtFlrSel_Thu As System.Windows.Forms.TextBox
    Friend WithEvents lblFlrSel_Thu As System.Windows.Forms.Label
    Friend WithEvents txtFlrSel_Wed As System.Windows.Forms.TextBox
    Friend WithEvents lblFlrSel_Wed As System.Windows.Forms.Label
    Friend WithEvents txtFlrSel_Tue As System.Windows.Forms.TextBox
    Friend WithEvents lblFlrSel_Tue As System.Windows.Forms.Label
End Class
