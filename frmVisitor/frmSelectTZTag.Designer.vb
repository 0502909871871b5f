<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSelectTZTag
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
        Me.scSel_CardInfo = New System.Windows.Forms.SplitContainer()
        Me.btnSearch = New System.Windows.Forms.Button()
        Me.txtSearch = New System.Windows.Forms.TextBox()
        Me.dgvSel_TZInfo = New System.Windows.Forms.DataGridView()
        Me.btnSel_TZInfo_Close = New System.Windows.Forms.Button()
        Me.btnSel_TZInfo_Add = New System.Windows.Forms.Button()
        CType(Me.scSel_CardInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.scSel_CardInfo.Panel1.SuspendLayout()
        Me.scSel_CardInfo.Panel2.SuspendLayout()
        Me.scSel_CardInfo.SuspendLayout()
        CType(Me.dgvSel_TZInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'scSel_CardInfo
        '
        Me.scSel_CardInfo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.scSel_CardInfo.IsSplitterFixed = True
        Me.scSel_CardInfo.Location = New System.Drawing.Point(0, 0)
        Me.scSel_CardInfo.Name = "scSel_CardInfo"
        Me.scSel_CardInfo.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'scSel_CardInfo.Panel1
        '
        Me.scSel_CardInfo.Panel1.Controls.Add(Me.btnSearch)
        Me.scSel_CardInfo.Panel1.Controls.Add(Me.txtSearch)
        Me.scSel_CardInfo.Panel1.Controls.Add(Me.dgvSel_TZInfo)
        '
        'scSel_CardInfo.Panel2
        '
        Me.scSel_CardInfo.Panel2.Controls.Add(Me.btnSel_TZInfo_Close)
        Me.scSel_CardInfo.Panel2.Controls.Add(Me.btnSel_TZInfo_Add)
        Me.scSel_CardInfo.Panel2MinSize = 42
        Me.scSel_CardInfo.Size = New System.Drawing.Size(310, 405)
        Me.scSel_CardInfo.SplitterDistance = 359
        Me.scSel_CardInfo.SplitterWidth = 1
        Me.scSel_CardInfo.TabIndex = 1
        '
        'btnSearch
        '
        Me.btnSearch.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnSearch.Location = New System.Drawing.Point(232, 8)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(68, 20)
        Me.btnSearch.TabIndex = 6
        Me.btnSearch.Text = "Search"
        Me.btnSearch.UseVisualStyleBackColor = True
        '
        'txtSearch
        '
        Me.txtSearch.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtSearch.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtSearch.Location = New System.Drawing.Point(12, 8)
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Size = New System.Drawing.Size(214, 20)
        Me.txtSearch.TabIndex = 5
        '
        'dgvSel_TZInfo
        '
        Me.dgvSel_TZInfo.AllowUserToAddRows = False
        Me.dgvSel_TZInfo.AllowUserToDeleteRows = False
        Me.dgvSel_TZInfo.AllowUserToResizeRows = False
        Me.dgvSel_TZInfo.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvSel_TZInfo.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvSel_TZInfo.Location = New System.Drawing.Point(0, 37)
        Me.dgvSel_TZInfo.Name = "dgvSel_TZInfo"
        Me.dgvSel_TZInfo.ReadOnly = True
        Me.dgvSel_TZInfo.RowHeadersVisible = False
        Me.dgvSel_TZInfo.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvSel_TZInfo.Size = New System.Drawing.Size(312, 324)
        Me.dgvSel_TZInfo.TabIndex = 4
        '
        'btnSel_TZInfo_Close
        '
        Me.btnSel_TZInfo_Close.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnSel_TZInfo_Close.Location = New System.Drawing.Point(223, 11)
        Me.btnSel_TZInfo_Close.Name = "btnSel_TZInfo_Close"
        Me.btnSel_TZInfo_Close.Size = New System.Drawing.Size(75, 23)
        Me.btnSel_TZInfo_Close.TabIndex = 7
        Me.btnSel_TZInfo_Close.Text = "Cancel"
        Me.btnSel_TZInfo_Close.UseVisualStyleBackColor = True
        '
        'btnSel_TZInfo_Add
        '
        Me.btnSel_TZInfo_Add.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnSel_TZInfo_Add.Location = New System.Drawing.Point(12, 11)
        Me.btnSel_TZInfo_Add.Name = "btnSel_TZInfo_Add"
        Me.btnSel_TZInfo_Add.Size = New System.Drawing.Size(75, 23)
        Me.btnSel_TZInfo_Add.TabIndex = 6
        Me.btnSel_TZInfo_Add.Text = "Add"
        Me.btnSel_TZInfo_Add.UseVisualStyleBackColor = True
        '
        'frmSelectTZTag
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(310, 405)
        Me.Controls.Add(Me.scSel_CardInfo)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSelectTZTag"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Select Timezone"
        Me.scSel_CardInfo.Panel1.ResumeLayout(False)
        Me.scSel_CardInfo.Panel1.PerformLayout()
        Me.scSel_CardInfo.Panel2.ResumeLayout(False)
        CType(Me.scSel_CardInfo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.scSel_CardInfo.ResumeLayout(False)
        CType(Me.dgvSel_TZInfo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents scSel_CardInfo As System.Windows.Forms.SplitContainer
    Friend WithEvents btnSearch As System.Windows.Forms.Button
    Friend WithEvents txtSearch As System.Windows.Forms.TextBox
    Friend WithEvents dgvSel_TZInfo As System.Windows.Forms.DataGridView
    Friend WithEvents btnSel_TZInfo_Close As System.Windows.Forms.Button
    Friend WithEvents btnSel_TZInfo_Add As System.Windows.Forms.Button
End Class
