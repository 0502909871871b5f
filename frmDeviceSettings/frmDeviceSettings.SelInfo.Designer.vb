<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDeviceSettings_SelInfo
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
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.btnDevSet_SelInfo_Search = New System.Windows.Forms.Button
        Me.txtDevSet_SelInfo_Search = New System.Windows.Forms.TextBox
        Me.dgvDevSet_SelInfo_View = New System.Windows.Forms.DataGridView
        Me.btnDevSet_SelInfo_Close = New System.Windows.Forms.Button
        Me.btnDevSet_SelInfo_Reset = New System.Windows.Forms.Button
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.dgvDevSet_SelInfo_View, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.SplitContainer1.Panel1.Controls.Add(Me.dgvDevSet_SelInfo_View)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.btnDevSet_SelInfo_Close)
        Me.SplitContainer1.Panel2.Controls.Add(Me.btnDevSet_SelInfo_Reset)
        Me.SplitContainer1.Panel2MinSize = 42
        Me.SplitContainer1.Size = New System.Drawing.Size(312, 407)
        Me.SplitContainer1.SplitterDistance = 361
        Me.SplitContainer1.TabIndex = 0
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnDevSet_SelInfo_Search)
        Me.Panel1.Controls.Add(Me.txtDevSet_SelInfo_Search)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(312, 36)
        Me.Panel1.TabIndex = 5
        '
        'btnDevSet_SelInfo_Search
        '
        Me.btnDevSet_SelInfo_Search.Location = New System.Drawing.Point(225, 5)
        Me.btnDevSet_SelInfo_Search.Name = "btnDevSet_SelInfo_Search"
        Me.btnDevSet_SelInfo_Search.Size = New System.Drawing.Size(75, 23)
        Me.btnDevSet_SelInfo_Search.TabIndex = 1
        Me.btnDevSet_SelInfo_Search.Text = "Search"
        Me.btnDevSet_SelInfo_Search.UseVisualStyleBackColor = True
        '
        'txtDevSet_SelInfo_Search
        '
        Me.txtDevSet_SelInfo_Search.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtDevSet_SelInfo_Search.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtDevSet_SelInfo_Search.Location = New System.Drawing.Point(12, 8)
        Me.txtDevSet_SelInfo_Search.Name = "txtDevSet_SelInfo_Search"
        Me.txtDevSet_SelInfo_Search.Size = New System.Drawing.Size(207, 20)
        Me.txtDevSet_SelInfo_Search.TabIndex = 0
        '
        'dgvDevSet_SelInfo_View
        '
        Me.dgvDevSet_SelInfo_View.AllowUserToAddRows = False
        Me.dgvDevSet_SelInfo_View.AllowUserToDeleteRows = False
        Me.dgvDevSet_SelInfo_View.AllowUserToOrderColumns = True
        Me.dgvDevSet_SelInfo_View.AllowUserToResizeRows = False
        Me.dgvDevSet_SelInfo_View.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvDevSet_SelInfo_View.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvDevSet_SelInfo_View.Location = New System.Drawing.Point(0, 35)
        Me.dgvDevSet_SelInfo_View.Name = "dgvDevSet_SelInfo_View"
        Me.dgvDevSet_SelInfo_View.ReadOnly = True
        Me.dgvDevSet_SelInfo_View.RowHeadersVisible = False
        Me.dgvDevSet_SelInfo_View.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvDevSet_SelInfo_View.Size = New System.Drawing.Size(312, 327)
        Me.dgvDevSet_SelInfo_View.TabIndex = 3
        '
        'btnDevSet_SelInfo_Close
        '
        Me.btnDevSet_SelInfo_Close.Location = New System.Drawing.Point(225, 10)
        Me.btnDevSet_SelInfo_Close.Name = "btnDevSet_SelInfo_Close"
        Me.btnDevSet_SelInfo_Close.Size = New System.Drawing.Size(75, 23)
        Me.btnDevSet_SelInfo_Close.TabIndex = 3
        Me.btnDevSet_SelInfo_Close.Text = "Close"
        Me.btnDevSet_SelInfo_Close.UseVisualStyleBackColor = True
        '
        'btnDevSet_SelInfo_Reset
        '
        Me.btnDevSet_SelInfo_Reset.Location = New System.Drawing.Point(12, 10)
        Me.btnDevSet_SelInfo_Reset.Name = "btnDevSet_SelInfo_Reset"
        Me.btnDevSet_SelInfo_Reset.Size = New System.Drawing.Size(75, 23)
        Me.btnDevSet_SelInfo_Reset.TabIndex = 2
        Me.btnDevSet_SelInfo_Reset.Text = "Reset"
        Me.btnDevSet_SelInfo_Reset.UseVisualStyleBackColor = True
        '
        'frmDeviceSettings_SelInfo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(312, 407)
        Me.Controls.Add(Me.SplitContainer1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDeviceSettings_SelInfo"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frm"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.dgvDevSet_SelInfo_View, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents dgvDevSet_SelInfo_View As System.Windows.Forms.DataGridView
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnDevSet_SelInfo_Search As System.Windows.Forms.Button
    Friend WithEvents txtDevSet_SelInfo_Search As System.Windows.Forms.TextBox
    Friend WithEvents btnDevSet_SelInfo_Close As System.Windows.Forms.Button
    Friend WithEvents btnDevSet_SelInfo_Reset As System.Windows.Forms.Button
End Class
