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
        Me.SplitContainer1.Location = New System.Drawing.Point(8, 8)
        Me.SplitContainer1.Size = New System.Drawing.Size(180, 24)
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
        Me.Panel1.Location = New System.Drawing.Point(8, 8)
        Me.Panel1.Size = New System.Drawing.Size(180, 24)
        Me.Panel1.Name = "Panel1"
        '
        'dgvLZDetails
        '
        Me.dgvLZDetails.AllowUserToAddRows = False
        Me.dgvLZDetails.AllowUserToDeleteRows = False
        Me.dgvLZDetails.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvLZDetails.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colDay, Me.colFlrSelTag, Me.colFlr1})
        Me.dgvLZDetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvLZDetails.MultiSelect = False
        Me.dgvLZDetails.Name = "dgvLZDetails"
        Me.dgvLZDetails.ReadOnly = True
        Me.dgvLZDetails.RowHeadersVisible = False
        '
        'colDay
        '
        Me.colDay.HeaderText = "col Day"
        Me.colDay.Name = "colDay"
        Me.colDay.ReadOnly = True
        '
        'colFlrSelTag
        '
        Me.colFlrSelTag.HeaderText = "col Flr Sel Tag"
        Me.colFlrSelTag.Name = "colFlrSelTag"
        Me.colFlrSelTag.ReadOnly = True
        '
        'colFlr1
        '
        Me.colFlr1.HeaderText = "col Flr1"
        Me.colFlr1.Name = "colFlr1"
        Me.colFlr1.ReadOnly = True
        '
        'tvLZDetails
        '
        Me.tvLZDetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tvLZDetails.Name = "tvLZDetails"
        Me.tvLZDetails.Nodes.AddRange(New System.Windows.Forms.TreeNode() {New System.Windows.Forms.TreeNode("All")})
        '
        'btnLZDetails_Close
        '
        Me.btnLZDetails_Close.Location = New System.Drawing.Point(8, 8)
        Me.btnLZDetails_Close.Size = New System.Drawing.Size(180, 24)
        Me.btnLZDetails_Close.Text = "Close"
        Me.btnLZDetails_Close.Name = "btnLZDetails_Close"
        Me.btnLZDetails_Close.UseVisualStyleBackColor = True
        '
        'frmLiftzoneDetails
        '
        Me.ClientSize = New System.Drawing.Size(760, 540)
        Me.Text = "Liftzone Details"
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
