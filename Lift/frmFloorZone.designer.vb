<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFloorZone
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFloorZone))
        Me.spcFlrZone = New System.Windows.Forms.SplitContainer()
        Me.dgvFloorzone = New System.Windows.Forms.DataGridView()
        Me.tsFZ = New System.Windows.Forms.ToolStrip()
        Me.tsbtnFlrZone_Add = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnFlrZone_Edit = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnFlrZone_Delete = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnFlrZone_Report = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnFlrZone_Close = New System.Windows.Forms.ToolStripButton()
        Me.spcFlrZone.Panel1.SuspendLayout()
        Me.spcFlrZone.Panel2.SuspendLayout()
        Me.spcFlrZone.SuspendLayout()
        CType(Me.dgvFloorzone, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tsFZ.SuspendLayout()
        Me.SuspendLayout()
        '
        'spcFlrZone
        '
        Me.spcFlrZone.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.spcFlrZone, "spcFlrZone")
        Me.spcFlrZone.Name = "spcFlrZone"
        '
        'spcFlrZone.Panel1
        '
        Me.spcFlrZone.Panel1.Controls.Add(Me.dgvFloorzone)
        '
        'spcFlrZone.Panel2
        '
        Me.spcFlrZone.Panel2.Controls.Add(Me.tsFZ)
        '
        'dgvFloorzone
        '
        Me.dgvFloorzone.AllowUserToAddRows = False
        Me.dgvFloorzone.AllowUserToDeleteRows = False
        Me.dgvFloorzone.AllowUserToResizeRows = False
        Me.dgvFloorzone.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvFloorzone.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        resources.ApplyResources(Me.dgvFloorzone, "dgvFloorzone")
        Me.dgvFloorzone.Name = "dgvFloorzone"
        Me.dgvFloorzone.ReadOnly = True
        Me.dgvFloorzone.RowHeadersVisible = False
        Me.dgvFloorzone.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'tsFZ
        '
        resources.ApplyResources(Me.tsFZ, "tsFZ")
        Me.tsFZ.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsFZ.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.tsFZ.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbtnFlrZone_Add, Me.tsbtnFlrZone_Edit, Me.tsbtnFlrZone_Delete, Me.tsbtnFlrZone_Report, Me.tsbtnFlrZone_Close})
        Me.tsFZ.Name = "tsFZ"
        '
        'tsbtnFlrZone_Add
        '
        resources.ApplyResources(Me.tsbtnFlrZone_Add, "tsbtnFlrZone_Add")
        Me.tsbtnFlrZone_Add.Name = "tsbtnFlrZone_Add"
        '
        'tsbtnFlrZone_Edit
        '
        resources.ApplyResources(Me.tsbtnFlrZone_Edit, "tsbtnFlrZone_Edit")
        Me.tsbtnFlrZone_Edit.Name = "tsbtnFlrZone_Edit"
        '
        'tsbtnFlrZone_Delete
        '
        resources.ApplyResources(Me.tsbtnFlrZone_Delete, "tsbtnFlrZone_Delete")
        Me.tsbtnFlrZone_Delete.Name = "tsbtnFlrZone_Delete"
        '
        'tsbtnFlrZone_Report
        '
        resources.ApplyResources(Me.tsbtnFlrZone_Report, "tsbtnFlrZone_Report")
        Me.tsbtnFlrZone_Report.Margin = New System.Windows.Forms.Padding(100, 1, 0, 2)
        Me.tsbtnFlrZone_Report.Name = "tsbtnFlrZone_Report"
        '
        'tsbtnFlrZone_Close
        '
        Me.tsbtnFlrZone_Close.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        resources.ApplyResources(Me.tsbtnFlrZone_Close, "tsbtnFlrZone_Close")
        Me.tsbtnFlrZone_Close.Name = "tsbtnFlrZone_Close"
        '
        'frmFloorZone
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.spcFlrZone)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmFloorZone"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.spcFlrZone.Panel1.ResumeLayout(False)
        Me.spcFlrZone.Panel2.ResumeLayout(False)
        Me.spcFlrZone.ResumeLayout(False)
        CType(Me.dgvFloorzone, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tsFZ.ResumeLayout(False)
        Me.tsFZ.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents spcFlrZone As System.Windows.Forms.SplitContainer
    Friend WithEvents tsFZ As System.Windows.Forms.ToolStrip
    Friend WithEvents dgvFloorzone As System.Windows.Forms.DataGridView
    Friend WithEvents tsbtnFlrZone_Add As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnFlrZone_Edit As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnFlrZone_Delete As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnFlrZone_Report As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnFlrZone_Close As System.Windows.Forms.ToolStripButton
End Class
