<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fSelectUser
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
        Me.spcSelectUser = New System.Windows.Forms.SplitContainer
        Me.dgvSelectUser = New System.Windows.Forms.DataGridView
        Me.pnlSelectUser = New System.Windows.Forms.Panel
        Me.btnSearch = New System.Windows.Forms.Button
        Me.txtSelectUser_Search = New System.Windows.Forms.TextBox
        Me.lblSelectUser_Search = New System.Windows.Forms.Label
        Me.cboSelectUser_FilterPost = New System.Windows.Forms.ComboBox
        Me.lblSelectUser_FilterPost = New System.Windows.Forms.Label
        Me.cboSelectUser_FilterDept = New System.Windows.Forms.ComboBox
        Me.lblSelectUser_FilterDept = New System.Windows.Forms.Label
        Me.lblSelectUser_Filter = New System.Windows.Forms.Label
        Me.btnSelect_Select = New System.Windows.Forms.Button
        Me.btnSelect_Cancel = New System.Windows.Forms.Button
        Me.spcSelectUser.Panel1.SuspendLayout()
        Me.spcSelectUser.Panel2.SuspendLayout()
        Me.spcSelectUser.SuspendLayout()
        CType(Me.dgvSelectUser, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlSelectUser.SuspendLayout()
        Me.SuspendLayout()
        '
        'spcSelectUser
        '
        Me.spcSelectUser.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.spcSelectUser.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spcSelectUser.Location = New System.Drawing.Point(0, 0)
        Me.spcSelectUser.Name = "spcSelectUser"
        Me.spcSelectUser.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'spcSelectUser.Panel1
        '
        Me.spcSelectUser.Panel1.Controls.Add(Me.dgvSelectUser)
        Me.spcSelectUser.Panel1.Controls.Add(Me.pnlSelectUser)
        '
        'spcSelectUser.Panel2
        '
        Me.spcSelectUser.Panel2.Controls.Add(Me.btnSelect_Select)
        Me.spcSelectUser.Panel2.Controls.Add(Me.btnSelect_Cancel)
        Me.spcSelectUser.Size = New System.Drawing.Size(618, 571)
        Me.spcSelectUser.SplitterDistance = 513
        Me.spcSelectUser.TabIndex = 0
        '
        'dgvSelectUser
        '
        Me.dgvSelectUser.AllowUserToAddRows = False
        Me.dgvSelectUser.AllowUserToDeleteRows = False
        Me.dgvSelectUser.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvSelectUser.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvSelectUser.Location = New System.Drawing.Point(0, 73)
        Me.dgvSelectUser.Name = "dgvSelectUser"
        Me.dgvSelectUser.ReadOnly = True
        Me.dgvSelectUser.RowHeadersVisible = False
        Me.dgvSelectUser.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvSelectUser.Size = New System.Drawing.Size(616, 438)
        Me.dgvSelectUser.TabIndex = 1
        '
        'pnlSelectUser
        '
        Me.pnlSelectUser.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlSelectUser.Controls.Add(Me.btnSearch)
        Me.pnlSelectUser.Controls.Add(Me.txtSelectUser_Search)
        Me.pnlSelectUser.Controls.Add(Me.lblSelectUser_Search)
        Me.pnlSelectUser.Controls.Add(Me.cboSelectUser_FilterPost)
        Me.pnlSelectUser.Controls.Add(Me.lblSelectUser_FilterPost)
        Me.pnlSelectUser.Controls.Add(Me.cboSelectUser_FilterDept)
        Me.pnlSelectUser.Controls.Add(Me.lblSelectUser_FilterDept)
        Me.pnlSelectUser.Controls.Add(Me.lblSelectUser_Filter)
        Me.pnlSelectUser.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlSelectUser.Location = New System.Drawing.Point(0, 0)
        Me.pnlSelectUser.Name = "pnlSelectUser"
        Me.pnlSelectUser.Size = New System.Drawing.Size(616, 73)
        Me.pnlSelectUser.TabIndex = 0
        '
        'btnSearch
        '
        Me.btnSearch.Location = New System.Drawing.Point(459, 40)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(75, 23)
        Me.btnSearch.TabIndex = 7
        Me.btnSearch.Text = "Search"
        Me.btnSearch.UseVisualStyleBackColor = True
        '
        'txtSelectUser_Search
        '
        Me.txtSelectUser_Search.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtSelectUser_Search.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtSelectUser_Search.Location = New System.Drawing.Point(147, 41)
        Me.txtSelectUser_Search.Name = "txtSelectUser_Search"
        Me.txtSelectUser_Search.Size = New System.Drawing.Size(266, 20)
        Me.txtSelectUser_Search.TabIndex = 6
        '
        'lblSelectUser_Search
        '
        Me.lblSelectUser_Search.AutoSize = True
        Me.lblSelectUser_Search.Location = New System.Drawing.Point(14, 45)
        Me.lblSelectUser_Search.Name = "lblSelectUser_Search"
        Me.lblSelectUser_Search.Size = New System.Drawing.Size(111, 13)
        Me.lblSelectUser_Search.TabIndex = 5
        Me.lblSelectUser_Search.Text = "Search by Staff Name"
        '
        'cboSelectUser_FilterPost
        '
        Me.cboSelectUser_FilterPost.FormattingEnabled = True
        Me.cboSelectUser_FilterPost.Location = New System.Drawing.Point(413, 8)
        Me.cboSelectUser_FilterPost.Name = "cboSelectUser_FilterPost"
        Me.cboSelectUser_FilterPost.Size = New System.Drawing.Size(157, 21)
        Me.cboSelectUser_FilterPost.TabIndex = 4
        '
        'lblSelectUser_FilterPost
        '
        Me.lblSelectUser_FilterPost.AutoSize = True
        Me.lblSelectUser_FilterPost.Location = New System.Drawing.Point(345, 11)
        Me.lblSelectUser_FilterPost.Name = "lblSelectUser_FilterPost"
        Me.lblSelectUser_FilterPost.Size = New System.Drawing.Size(44, 13)
        Me.lblSelectUser_FilterPost.TabIndex = 3
        Me.lblSelectUser_FilterPost.Text = "Position"
        '
        'cboSelectUser_FilterDept
        '
        Me.cboSelectUser_FilterDept.FormattingEnabled = True
        Me.cboSelectUser_FilterDept.Location = New System.Drawing.Point(147, 7)
        Me.cboSelectUser_FilterDept.Name = "cboSelectUser_FilterDept"
        Me.cboSelectUser_FilterDept.Size = New System.Drawing.Size(157, 21)
        Me.cboSelectUser_FilterDept.TabIndex = 2
        '
        'lblSelectUser_FilterDept
        '
        Me.lblSelectUser_FilterDept.AutoSize = True
        Me.lblSelectUser_FilterDept.Location = New System.Drawing.Point(79, 11)
        Me.lblSelectUser_FilterDept.Name = "lblSelectUser_FilterDept"
        Me.lblSelectUser_FilterDept.Size = New System.Drawing.Size(62, 13)
        Me.lblSelectUser_FilterDept.TabIndex = 1
        Me.lblSelectUser_FilterDept.Text = "Department"
        '
        'lblSelectUser_Filter
        '
        Me.lblSelectUser_Filter.AutoSize = True
        Me.lblSelectUser_Filter.Location = New System.Drawing.Point(11, 11)
        Me.lblSelectUser_Filter.Name = "lblSelectUser_Filter"
        Me.lblSelectUser_Filter.Size = New System.Drawing.Size(44, 13)
        Me.lblSelectUser_Filter.TabIndex = 0
        Me.lblSelectUser_Filter.Text = "Filter By"
        '
        'btnSelect_Select
        '
        Me.btnSelect_Select.Location = New System.Drawing.Point(332, 7)
        Me.btnSelect_Select.Name = "btnSelect_Select"
        Me.btnSelect_Select.Size = New System.Drawing.Size(105, 31)
        Me.btnSelect_Select.TabIndex = 1
        Me.btnSelect_Select.Text = "Select"
        Me.btnSelect_Select.UseVisualStyleBackColor = True
        '
        'btnSelect_Cancel
        '
        Me.btnSelect_Cancel.Location = New System.Drawing.Point(500, 7)
        Me.btnSelect_Cancel.Name = "btnSelect_Cancel"
        Me.btnSelect_Cancel.Size = New System.Drawing.Size(105, 31)
        Me.btnSelect_Cancel.TabIndex = 0
        Me.btnSelect_Cancel.Text = "Cancel"
        Me.btnSelect_Cancel.UseVisualStyleBackColor = True
        '
        'fSelectUser
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(618, 571)
        Me.Controls.Add(Me.spcSelectUser)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "fSelectUser"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Select User"
        Me.spcSelectUser.Panel1.ResumeLayout(False)
        Me.spcSelectUser.Panel2.ResumeLayout(False)
        Me.spcSelectUser.ResumeLayout(False)
        CType(Me.dgvSelectUser, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlSelectUser.ResumeLayout(False)
        Me.pnlSelectUser.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents spcSelectUser As System.Windows.Forms.SplitContainer
    Friend WithEvents btnSelect_Select As System.Windows.Forms.Button
    Friend WithEvents btnSelect_Cancel As System.Windows.Forms.Button
    Friend WithEvents dgvSelectUser As System.Windows.Forms.DataGridView
    Friend WithEvents pnlSelectUser As System.Windows.Forms.Panel
    Friend WithEvents cboSelectUser_FilterPost As System.Windows.Forms.ComboBox
    Friend WithEvents lblSelectUser_FilterPost As System.Windows.Forms.Label
    Friend WithEvents cboSelectUser_FilterDept As System.Windows.Forms.ComboBox
    Friend WithEvents lblSelectUser_FilterDept As System.Windows.Forms.Label
    Friend WithEvents lblSelectUser_Filter As System.Windows.Forms.Label
    Friend WithEvents txtSelectUser_Search As System.Windows.Forms.TextBox
    Friend WithEvents lblSelectUser_Search As System.Windows.Forms.Label
    Friend WithEvents btnSearch As System.Windows.Forms.Button
End Class
