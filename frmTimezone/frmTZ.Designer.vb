<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTZ
    Inherits System.Windows.Forms.Form

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then components.Dispose()
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Private Sub InitializeComponent()
        Me.tsTZ = New System.Windows.Forms.ToolStrip
        Me.tsbtnTZ_New = New System.Windows.Forms.ToolStripButton
        Me.tsbtnTZ_Edit = New System.Windows.Forms.ToolStripButton
        Me.tsbtnTZ_Del = New System.Windows.Forms.ToolStripButton
        Me.tsbtnTZ_Close = New System.Windows.Forms.ToolStripButton
        Me.dgvTZ = New System.Windows.Forms.DataGridView
        Me.tsTZ.SuspendLayout()
        CType(Me.dgvTZ, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        Me.tsTZ.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbtnTZ_New, Me.tsbtnTZ_Edit, Me.tsbtnTZ_Del, Me.tsbtnTZ_Close})
        Me.tsTZ.Name = "tsTZ"
        Me.tsbtnTZ_New.Name = "tsbtnTZ_New"
        Me.tsbtnTZ_New.Text = "New"
        Me.tsbtnTZ_Edit.Name = "tsbtnTZ_Edit"
        Me.tsbtnTZ_Edit.Text = "Edit"
        Me.tsbtnTZ_Del.Name = "tsbtnTZ_Del"
        Me.tsbtnTZ_Del.Text = "Delete"
        Me.tsbtnTZ_Close.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbtnTZ_Close.Name = "tsbtnTZ_Close"
        Me.tsbtnTZ_Close.Text = "Close"
        Me.dgvTZ.AllowUserToAddRows = False
        Me.dgvTZ.AllowUserToDeleteRows = False
        Me.dgvTZ.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvTZ.MultiSelect = False
        Me.dgvTZ.Name = "dgvTZ"
        Me.dgvTZ.ReadOnly = True
        Me.dgvTZ.RowHeadersVisible = False
        Me.dgvTZ.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.ClientSize = New System.Drawing.Size(760, 380)
        Me.Controls.Add(Me.dgvTZ)
        Me.Controls.Add(Me.tsTZ)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTZ"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Timezone"
        Me.tsTZ.ResumeLayout(False)
        Me.tsTZ.PerformLayout()
        CType(Me.dgvTZ, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents tsTZ As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbtnTZ_New As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnTZ_Edit As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnTZ_Del As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnTZ_Close As System.Windows.Forms.ToolStripButton
    Friend WithEvents dgvTZ As System.Windows.Forms.DataGridView
End Class
