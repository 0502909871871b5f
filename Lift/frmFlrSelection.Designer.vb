<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFlrSelection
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFlrSelection))
        Me.spcFlrSelection = New System.Windows.Forms.SplitContainer
        Me.dgvFlrSelection = New System.Windows.Forms.DataGridView
        Me.pnlFlrSelection = New System.Windows.Forms.Panel
        Me.lblFlrSelection_Hint = New System.Windows.Forms.Label
        Me.txtFlrSelection_Floors = New System.Windows.Forms.TextBox
        Me.txtFlrSelection_Tag = New System.Windows.Forms.TextBox
        Me.lblFlrSelection_FlrTitle = New System.Windows.Forms.Label
        Me.lblFlrSelection_SelTag = New System.Windows.Forms.Label
        Me.tsFlrSelection = New System.Windows.Forms.ToolStrip
        Me.tsbtnFlrSelection_Add = New System.Windows.Forms.ToolStripButton
        Me.tsbtnFlrSelection_Edit = New System.Windows.Forms.ToolStripButton
        Me.tsbtnFlrSelection_Delete = New System.Windows.Forms.ToolStripButton
        Me.tsbtnFlrSelection_Report = New System.Windows.Forms.ToolStripButton
        Me.tsbtnFlrSelection_Cancel = New System.Windows.Forms.ToolStripButton
        Me.tsbtnFlrSelection_Save = New System.Windows.Forms.ToolStripButton
        Me.tsbtnFlrSelection_Close = New System.Windows.Forms.ToolStripButton
        Me.spcFlrSelection.Panel1.SuspendLayout()
        Me.spcFlrSelection.Panel2.SuspendLayout()
        Me.spcFlrSelection.SuspendLayout()
        CType(Me.dgvFlrSelection, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlFlrSelection.SuspendLayout()
        Me.tsFlrSelection.SuspendLayout()
        Me.SuspendLayout()
        '
        'spcFlrSelection
        '
        Me.spcFlrSelection.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.spcFlrSelection, "spcFlrSelection")
        Me.spcFlrSelection.Name = "spcFlrSelection"
        '
        'spcFlrSelection.Panel1
        '
        Me.spcFlrSelection.Panel1.Controls.Add(Me.dgvFlrSelection)
        '
        'spcFlrSelection.Panel2
        '
        Me.spcFlrSelection.Panel2.Controls.Add(Me.pnlFlrSelection)
        Me.spcFlrSelection.Panel2.Controls.Add(Me.tsFlrSelection)
        '
        'dgvFlrSelection
        '
        Me.dgvFlrSelection.AllowDrop = True
        Me.dgvFlrSelection.AllowUserToAddRows = False
        Me.dgvFlrSelection.AllowUserToDeleteRows = False
        Me.dgvFlrSelection.AllowUserToResizeColumns = False
        Me.dgvFlrSelection.AllowUserToResizeRows = False
        Me.dgvFlrSelection.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvFlrSelection.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvFlrSelection.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        resources.ApplyResources(Me.dgvFlrSelection, "dgvFlrSelection")
        Me.dgvFlrSelection.Name = "dgvFlrSelection"
        Me.dgvFlrSelection.ReadOnly = True
        Me.dgvFlrSelection.RowHeadersVisible = False
        Me.dgvFlrSelection.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'pnlFlrSelection
        '
        Me.pnlFlrSelection.Controls.Add(Me.lblFlrSelection_Hint)
        Me.pnlFlrSelection.Controls.Add(Me.txtFlrSelection_Floors)
        Me.pnlFlrSelection.Controls.Add(Me.txtFlrSelection_Tag)
        Me.pnlFlrSelection.Controls.Add(Me.lblFlrSelection_FlrTitle)
        Me.pnlFlrSelection.Controls.Add(Me.lblFlrSelection_SelTag)
        resources.ApplyResources(Me.pnlFlrSelection, "pnlFlrSelection")
        Me.pnlFlrSelection.Name = "pnlFlrSelection"
        '
        'lblFlrSelection_Hint
        '
        resources.ApplyResources(Me.lblFlrSelection_Hint, "lblFlrSelection_Hint")
        Me.lblFlrSelection_Hint.Name = "lblFlrSelection_Hint"
        '
        'txtFlrSelection_Floors
        '
        Me.txtFlrSelection_Floors.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtFlrSelection_Floors, "txtFlrSelection_Floors")
        Me.txtFlrSelection_Floors.Name = "txtFlrSelection_Floors"
        Me.txtFlrSelection_Floors.ReadOnly = True
        '
        'txtFlrSelection_Tag
        '
        Me.txtFlrSelection_Tag.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtFlrSelection_Tag, "txtFlrSelection_Tag")
        Me.txtFlrSelection_Tag.Name = "txtFlrSelection_Tag"
        Me.txtFlrSelection_Tag.ReadOnly = True
        '
        'lblFlrSelection_FlrTitle
        '
        resources.ApplyResources(Me.lblFlrSelection_FlrTitle, "lblFlrSelection_FlrTitle")
        Me.lblFlrSelection_FlrTitle.Name = "lblFlrSelection_FlrTitle"
        '
        'lblFlrSelection_SelTag
        '
        resources.ApplyResources(Me.lblFlrSelection_SelTag, "lblFlrSelection_SelTag")
        Me.lblFlrSelection_SelTag.Name = "lblFlrSelection_SelTag"
        '
        'tsFlrSelection
        '
        resources.ApplyResources(Me.tsFlrSelection, "tsFlrSelection")
        Me.tsFlrSelection.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsFlrSelection.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.tsFlrSelection.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbtnFlrSelection_Add, Me.tsbtnFlrSelection_Edit, Me.tsbtnFlrSelection_Delete, Me.tsbtnFlrSelection_Report, Me.tsbtnFlrSelection_Cancel, Me.tsbtnFlrSelection_Save, Me.tsbtnFlrSelection_Close})
        Me.tsFlrSelection.Name = "tsFlrSelection"
        '
        'tsbtnFlrSelection_Add
        '
        resources.ApplyResources(Me.tsbtnFlrSelection_Add, "tsbtnFlrSelection_Add")
        Me.tsbtnFlrSelection_Add.Name = "tsbtnFlrSelection_Add"
        '
        'tsbtnFlrSelection_Edit
        '
        resources.ApplyResources(Me.tsbtnFlrSelection_Edit, "tsbtnFlrSelection_Edit")
        Me.tsbtnFlrSelection_Edit.Name = "tsbtnFlrSelection_Edit"
        '
        'tsbtnFlrSelection_Delete
        '
        resources.ApplyResources(Me.tsbtnFlrSelection_Delete, "tsbtnFlrSelection_Delete")
        Me.tsbtnFlrSelection_Delete.Name = "tsbtnFlrSelection_Delete"
        '
        'tsbtnFlrSelection_Report
        '
        resources.ApplyResources(Me.tsbtnFlrSelection_Report, "tsbtnFlrSelection_Report")
        Me.tsbtnFlrSelection_Report.Name = "tsbtnFlrSelection_Report"
        '
        'tsbtnFlrSelection_Cancel
        '
        resources.ApplyResources(Me.tsbtnFlrSelection_Cancel, "tsbtnFlrSelection_Cancel")
        Me.tsbtnFlrSelection_Cancel.Name = "tsbtnFlrSelection_Cancel"
        '
        'tsbtnFlrSelection_Save
        '
        resources.ApplyResources(Me.tsbtnFlrSelection_Save, "tsbtnFlrSelection_Save")
        Me.tsbtnFlrSelection_Save.Name = "tsbtnFlrSelection_Save"
        '
        'tsbtnFlrSelection_Close
        '
        resources.ApplyResources(Me.tsbtnFlrSelection_Close, "tsbtnFlrSelection_Close")
        Me.tsbtnFlrSelection_Close.Name = "tsbtnFlrSelection_Close"
        '
        'frmFlrSelection
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.spcFlrSelection)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmFlrSelection"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.spcFlrSelection.Panel1.ResumeLayout(False)
        Me.spcFlrSelection.Panel2.ResumeLayout(False)
        Me.spcFlrSelection.ResumeLayout(False)
        CType(Me.dgvFlrSelection, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlFlrSelection.ResumeLayout(False)
        Me.pnlFlrSelection.PerformLayout()
        Me.tsFlrSelection.ResumeLayout(False)
        Me.tsFlrSelection.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents spcFlrSelection As System.Windows.Forms.SplitContainer
    Friend WithEvents dgvFlrSelection As System.Windows.Forms.DataGridView
    Friend WithEvents tsFlrSelection As System.Windows.Forms.ToolStrip
    Friend WithEvents pnlFlrSelection As System.Windows.Forms.Panel
    Friend WithEvents lblFlrSelection_SelTag As System.Windows.Forms.Label
    Friend WithEvents lblFlrSelection_FlrTitle As System.Windows.Forms.Label
    Friend WithEvents txtFlrSelection_Floors As System.Windows.Forms.TextBox
    Friend WithEvents txtFlrSelection_Tag As System.Windows.Forms.TextBox
    Friend WithEvents lblFlrSelection_Hint As System.Windows.Forms.Label
    Friend WithEvents tsbtnFlrSelection_Add As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnFlrSelection_Edit As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnFlrSelection_Delete As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnFlrSelection_Close As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnFlrSelection_Report As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnFlrSelection_Cancel As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnFlrSelection_Save As System.Windows.Forms.ToolStripButton
End Class
