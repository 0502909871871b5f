<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLiftzoneDetails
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLiftzoneDetails))
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.dgvLZDetails = New System.Windows.Forms.DataGridView
        Me.colDay = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colFlrSelTag = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colFlr1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.tvLZDetails = New System.Windows.Forms.TreeView
        Me.btnLZDetails_Close = New System.Windows.Forms.Button
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.dgvLZDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        resources.ApplyResources(Me.SplitContainer1, "SplitContainer1")
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.Panel1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.tvLZDetails)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.btnLZDetails_Close)
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.Window
        Me.Panel1.Controls.Add(Me.dgvLZDetails)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'dgvLZDetails
        '
        Me.dgvLZDetails.AllowUserToAddRows = False
        Me.dgvLZDetails.AllowUserToDeleteRows = False
        Me.dgvLZDetails.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvLZDetails.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colDay, Me.colFlrSelTag, Me.colFlr1})
        resources.ApplyResources(Me.dgvLZDetails, "dgvLZDetails")
        Me.dgvLZDetails.MultiSelect = False
        Me.dgvLZDetails.Name = "dgvLZDetails"
        Me.dgvLZDetails.ReadOnly = True
        Me.dgvLZDetails.RowHeadersVisible = False
        '
        'colDay
        '
        resources.ApplyResources(Me.colDay, "colDay")
        Me.colDay.Name = "colDay"
        Me.colDay.ReadOnly = True
        '
        'colFlrSelTag
        '
        resources.ApplyResources(Me.colFlrSelTag, "colFlrSelTag")
        Me.colFlrSelTag.Name = "colFlrSelTag"
        Me.colFlrSelTag.ReadOnly = True
        '
        'colFlr1
        '
        resources.ApplyResources(Me.colFlr1, "colFlr1")
        Me.colFlr1.Name = "colFlr1"
        Me.colFlr1.ReadOnly = True
        '
        'tvLZDetails
        '
        resources.ApplyResources(Me.tvLZDetails, "tvLZDetails")
        Me.tvLZDetails.Name = "tvLZDetails"
        Me.tvLZDetails.Nodes.AddRange(New System.Windows.Forms.TreeNode() {CType(resources.GetObject("tvLZDetails.Nodes"), System.Windows.Forms.TreeNode)})
        '
        'btnLZDetails_Close
        '
        resources.ApplyResources(Me.btnLZDetails_Close, "btnLZDetails_Close")
        Me.btnLZDetails_Close.Name = "btnLZDetails_Close"
        Me.btnLZDetails_Close.UseVisualStyleBackColor = True
        '
        'frmLiftzoneDetails
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.SplitContainer1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLiftzoneDetails"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        CType(Me.dgvLZDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents btnLZDetails_Close As System.Windows.Forms.Button
    Friend WithEvents tvLZDetails As System.Windows.Forms.TreeView
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents dgvLZDetails As System.Windows.Forms.DataGridView
    Friend WithEvents colDay As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colFlrSelTag As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colFlr1 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
