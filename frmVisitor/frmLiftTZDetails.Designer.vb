<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLiftTZDetails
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
        Dim TreeNode1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Lift Timezone")
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.dgvLiftTimer = New System.Windows.Forms.DataGridView()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TimerTag = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tvLiftTZDetails_VS = New System.Windows.Forms.TreeView()
        Me.btnLZDetails_CloseVS = New System.Windows.Forms.Button()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.dgvLiftTimer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.IsSplitterFixed = True
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.Panel1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.tvLiftTZDetails_VS)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.btnLZDetails_CloseVS)
        Me.SplitContainer1.Size = New System.Drawing.Size(718, 258)
        Me.SplitContainer1.SplitterDistance = 220
        Me.SplitContainer1.TabIndex = 1
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.Window
        Me.Panel1.Controls.Add(Me.dgvLiftTimer)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(171, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(547, 220)
        Me.Panel1.TabIndex = 1
        '
        'dgvLiftTimer
        '
        Me.dgvLiftTimer.AllowUserToAddRows = False
        Me.dgvLiftTimer.AllowUserToDeleteRows = False
        Me.dgvLiftTimer.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvLiftTimer.ColumnHeadersHeight = 25
        Me.dgvLiftTimer.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column5, Me.TimerTag, Me.Column1, Me.Column2, Me.Column3, Me.Column4})
        Me.dgvLiftTimer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvLiftTimer.Location = New System.Drawing.Point(0, 0)
        Me.dgvLiftTimer.Name = "dgvLiftTimer"
        Me.dgvLiftTimer.ReadOnly = True
        Me.dgvLiftTimer.RowHeadersVisible = False
        Me.dgvLiftTimer.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvLiftTimer.Size = New System.Drawing.Size(547, 220)
        Me.dgvLiftTimer.TabIndex = 1
        '
        'Column5
        '
        Me.Column5.FillWeight = 80.0!
        Me.Column5.HeaderText = "Day"
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = True
        '
        'TimerTag
        '
        Me.TimerTag.FillWeight = 125.0!
        Me.TimerTag.HeaderText = "Timer Tag"
        Me.TimerTag.Name = "TimerTag"
        Me.TimerTag.ReadOnly = True
        '
        'Column1
        '
        Me.Column1.HeaderText = "Timer Set 1 Start"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        '
        'Column2
        '
        Me.Column2.HeaderText = "Timer Set 1 End"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        '
        'Column3
        '
        Me.Column3.HeaderText = "Timer Set 2 Start"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        '
        'Column4
        '
        Me.Column4.HeaderText = "Timer Set 2 End"
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        '
        'tvLiftTZDetails_VS
        '
        Me.tvLiftTZDetails_VS.Dock = System.Windows.Forms.DockStyle.Left
        Me.tvLiftTZDetails_VS.Location = New System.Drawing.Point(0, 0)
        Me.tvLiftTZDetails_VS.Name = "tvLiftTZDetails_VS"
        TreeNode1.Name = "nodeMain"
        TreeNode1.Text = "Lift Timezone"
        Me.tvLiftTZDetails_VS.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode1})
        Me.tvLiftTZDetails_VS.Size = New System.Drawing.Size(171, 220)
        Me.tvLiftTZDetails_VS.TabIndex = 0
        '
        'btnLZDetails_CloseVS
        '
        Me.btnLZDetails_CloseVS.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnLZDetails_CloseVS.Location = New System.Drawing.Point(337, 8)
        Me.btnLZDetails_CloseVS.Name = "btnLZDetails_CloseVS"
        Me.btnLZDetails_CloseVS.Size = New System.Drawing.Size(75, 23)
        Me.btnLZDetails_CloseVS.TabIndex = 0
        Me.btnLZDetails_CloseVS.Text = "Close"
        Me.btnLZDetails_CloseVS.UseVisualStyleBackColor = True
        '
        'frmLiftTZDetails
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(718, 258)
        Me.Controls.Add(Me.SplitContainer1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLiftTZDetails"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmLZDetails"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        CType(Me.dgvLiftTimer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents tvLiftTZDetails_VS As System.Windows.Forms.TreeView
    Friend WithEvents btnLZDetails_CloseVS As System.Windows.Forms.Button
    Friend WithEvents dgvLiftTimer As System.Windows.Forms.DataGridView
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TimerTag As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
