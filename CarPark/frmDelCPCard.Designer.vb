<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDelCPCard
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
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.PrgBarDelCard = New System.Windows.Forms.ProgressBar
        Me.lblPrgBarDelCard = New System.Windows.Forms.Label
        Me.PicCMoveAllToTop = New System.Windows.Forms.PictureBox
        Me.BtnCP_Cancel = New System.Windows.Forms.Button
        Me.BtnCP_DelCards = New System.Windows.Forms.Button
        Me.PicMoveAllToBtm = New System.Windows.Forms.PictureBox
        Me.PicMoveOneToBtm = New System.Windows.Forms.PictureBox
        Me.BtnCP_Sorting = New System.Windows.Forms.Button
        Me.PicMoveOneToTop = New System.Windows.Forms.PictureBox
        Me.lblRemoveRec = New System.Windows.Forms.Label
        Me.SelTab = New System.Windows.Forms.TabControl
        Me.TabCards = New System.Windows.Forms.TabPage
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.dgvRmvCP_Info = New System.Windows.Forms.DataGridView
        Me.lblActualDgv = New System.Windows.Forms.Label
        Me.dgvActualCP_Info = New System.Windows.Forms.DataGridView
        Me.Panel2.SuspendLayout()
        CType(Me.PicCMoveAllToTop, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicMoveAllToBtm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicMoveOneToBtm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicMoveOneToTop, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SelTab.SuspendLayout()
        Me.TabCards.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.dgvRmvCP_Info, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvActualCP_Info, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.PrgBarDelCard)
        Me.Panel2.Controls.Add(Me.lblPrgBarDelCard)
        Me.Panel2.Location = New System.Drawing.Point(156, 209)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(347, 56)
        Me.Panel2.TabIndex = 10
        Me.Panel2.Visible = False
        '
        'PrgBarDelCard
        '
        Me.PrgBarDelCard.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.PrgBarDelCard.Location = New System.Drawing.Point(3, 3)
        Me.PrgBarDelCard.Name = "PrgBarDelCard"
        Me.PrgBarDelCard.Size = New System.Drawing.Size(339, 23)
        Me.PrgBarDelCard.TabIndex = 9
        '
        'lblPrgBarDelCard
        '
        Me.lblPrgBarDelCard.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblPrgBarDelCard.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblPrgBarDelCard.Location = New System.Drawing.Point(3, 29)
        Me.lblPrgBarDelCard.Name = "lblPrgBarDelCard"
        Me.lblPrgBarDelCard.Size = New System.Drawing.Size(339, 23)
        Me.lblPrgBarDelCard.TabIndex = 10
        Me.lblPrgBarDelCard.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PicCMoveAllToTop
        '
        Me.PicCMoveAllToTop.BackColor = System.Drawing.Color.Transparent
        Me.PicCMoveAllToTop.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PicCMoveAllToTop.Image = My.Resources.Resources.ups
        Me.PicCMoveAllToTop.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.PicCMoveAllToTop.InitialImage = Nothing
        Me.PicCMoveAllToTop.Location = New System.Drawing.Point(214, 196)
        Me.PicCMoveAllToTop.Name = "PicCMoveAllToTop"
        Me.PicCMoveAllToTop.Size = New System.Drawing.Size(43, 26)
        Me.PicCMoveAllToTop.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicCMoveAllToTop.TabIndex = 8
        Me.PicCMoveAllToTop.TabStop = False
        '
        'BtnCP_Cancel
        '
        Me.BtnCP_Cancel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnCP_Cancel.Location = New System.Drawing.Point(571, 436)
        Me.BtnCP_Cancel.Name = "BtnCP_Cancel"
        Me.BtnCP_Cancel.Size = New System.Drawing.Size(85, 34)
        Me.BtnCP_Cancel.TabIndex = 8
        Me.BtnCP_Cancel.Text = "&Cancel"
        Me.BtnCP_Cancel.UseVisualStyleBackColor = True
        '
        'BtnCP_DelCards
        '
        Me.BtnCP_DelCards.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnCP_DelCards.Location = New System.Drawing.Point(473, 436)
        Me.BtnCP_DelCards.Name = "BtnCP_DelCards"
        Me.BtnCP_DelCards.Size = New System.Drawing.Size(85, 34)
        Me.BtnCP_DelCards.TabIndex = 7
        Me.BtnCP_DelCards.Text = "&Delete"
        Me.BtnCP_DelCards.UseVisualStyleBackColor = True
        '
        'PicMoveAllToBtm
        '
        Me.PicMoveAllToBtm.BackColor = System.Drawing.Color.Transparent
        Me.PicMoveAllToBtm.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PicMoveAllToBtm.Image = My.Resources.Resources.downs
        Me.PicMoveAllToBtm.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.PicMoveAllToBtm.Location = New System.Drawing.Point(398, 196)
        Me.PicMoveAllToBtm.Name = "PicMoveAllToBtm"
        Me.PicMoveAllToBtm.Size = New System.Drawing.Size(43, 26)
        Me.PicMoveAllToBtm.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicMoveAllToBtm.TabIndex = 7
        Me.PicMoveAllToBtm.TabStop = False
        '
        'PicMoveOneToBtm
        '
        Me.PicMoveOneToBtm.BackColor = System.Drawing.Color.Transparent
        Me.PicMoveOneToBtm.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PicMoveOneToBtm.Image = My.Resources.Resources.down
        Me.PicMoveOneToBtm.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.PicMoveOneToBtm.InitialImage = Nothing
        Me.PicMoveOneToBtm.Location = New System.Drawing.Point(339, 196)
        Me.PicMoveOneToBtm.Name = "PicMoveOneToBtm"
        Me.PicMoveOneToBtm.Size = New System.Drawing.Size(43, 26)
        Me.PicMoveOneToBtm.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicMoveOneToBtm.TabIndex = 6
        Me.PicMoveOneToBtm.TabStop = False
        '
        'BtnCP_Sorting
        '
        Me.BtnCP_Sorting.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnCP_Sorting.Location = New System.Drawing.Point(19, 436)
        Me.BtnCP_Sorting.Name = "BtnCP_Sorting"
        Me.BtnCP_Sorting.Size = New System.Drawing.Size(85, 34)
        Me.BtnCP_Sorting.TabIndex = 10
        Me.BtnCP_Sorting.Text = "Sorting"
        Me.BtnCP_Sorting.UseVisualStyleBackColor = True
        '
        'PicMoveOneToTop
        '
        Me.PicMoveOneToTop.BackColor = System.Drawing.Color.Transparent
        Me.PicMoveOneToTop.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PicMoveOneToTop.Image = My.Resources.Resources.up
        Me.PicMoveOneToTop.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.PicMoveOneToTop.Location = New System.Drawing.Point(275, 196)
        Me.PicMoveOneToTop.Name = "PicMoveOneToTop"
        Me.PicMoveOneToTop.Size = New System.Drawing.Size(43, 26)
        Me.PicMoveOneToTop.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicMoveOneToTop.TabIndex = 5
        Me.PicMoveOneToTop.TabStop = False
        '
        'lblRemoveRec
        '
        Me.lblRemoveRec.AutoSize = True
        Me.lblRemoveRec.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblRemoveRec.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblRemoveRec.Location = New System.Drawing.Point(3, 220)
        Me.lblRemoveRec.Name = "lblRemoveRec"
        Me.lblRemoveRec.Size = New System.Drawing.Size(111, 13)
        Me.lblRemoveRec.TabIndex = 3
        Me.lblRemoveRec.Text = "Removed Records"
        '
        'SelTab
        '
        Me.SelTab.Controls.Add(Me.TabCards)
        Me.SelTab.Location = New System.Drawing.Point(12, 1)
        Me.SelTab.Name = "SelTab"
        Me.SelTab.SelectedIndex = 0
        Me.SelTab.Size = New System.Drawing.Size(651, 429)
        Me.SelTab.TabIndex = 9
        '
        'TabCards
        '
        Me.TabCards.Controls.Add(Me.Panel1)
        Me.TabCards.Location = New System.Drawing.Point(4, 22)
        Me.TabCards.Name = "TabCards"
        Me.TabCards.Padding = New System.Windows.Forms.Padding(3)
        Me.TabCards.Size = New System.Drawing.Size(643, 403)
        Me.TabCards.TabIndex = 0
        Me.TabCards.Text = "Car Park"
        Me.TabCards.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.PicCMoveAllToTop)
        Me.Panel1.Controls.Add(Me.PicMoveAllToBtm)
        Me.Panel1.Controls.Add(Me.PicMoveOneToBtm)
        Me.Panel1.Controls.Add(Me.PicMoveOneToTop)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Controls.Add(Me.dgvRmvCP_Info)
        Me.Panel1.Controls.Add(Me.lblRemoveRec)
        Me.Panel1.Controls.Add(Me.lblActualDgv)
        Me.Panel1.Controls.Add(Me.dgvActualCP_Info)
        Me.Panel1.Location = New System.Drawing.Point(0, 2)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(643, 405)
        Me.Panel1.TabIndex = 1
        '
        'dgvRmvCP_Info
        '
        Me.dgvRmvCP_Info.AllowUserToAddRows = False
        Me.dgvRmvCP_Info.AllowUserToDeleteRows = False
        Me.dgvRmvCP_Info.AllowUserToOrderColumns = True
        Me.dgvRmvCP_Info.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvRmvCP_Info.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvRmvCP_Info.Location = New System.Drawing.Point(3, 236)
        Me.dgvRmvCP_Info.MultiSelect = False
        Me.dgvRmvCP_Info.Name = "dgvRmvCP_Info"
        Me.dgvRmvCP_Info.ReadOnly = True
        Me.dgvRmvCP_Info.RowHeadersVisible = False
        Me.dgvRmvCP_Info.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvRmvCP_Info.Size = New System.Drawing.Size(637, 165)
        Me.dgvRmvCP_Info.TabIndex = 4
        '
        'lblActualDgv
        '
        Me.lblActualDgv.AutoSize = True
        Me.lblActualDgv.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblActualDgv.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblActualDgv.Location = New System.Drawing.Point(3, 3)
        Me.lblActualDgv.Name = "lblActualDgv"
        Me.lblActualDgv.Size = New System.Drawing.Size(94, 13)
        Me.lblActualDgv.TabIndex = 2
        Me.lblActualDgv.Text = "Actual Records"
        '
        'dgvActualCP_Info
        '
        Me.dgvActualCP_Info.AllowUserToAddRows = False
        Me.dgvActualCP_Info.AllowUserToDeleteRows = False
        Me.dgvActualCP_Info.AllowUserToOrderColumns = True
        Me.dgvActualCP_Info.AllowUserToResizeRows = False
        Me.dgvActualCP_Info.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvActualCP_Info.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvActualCP_Info.Location = New System.Drawing.Point(3, 19)
        Me.dgvActualCP_Info.MultiSelect = False
        Me.dgvActualCP_Info.Name = "dgvActualCP_Info"
        Me.dgvActualCP_Info.ReadOnly = True
        Me.dgvActualCP_Info.RowHeadersVisible = False
        Me.dgvActualCP_Info.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvActualCP_Info.Size = New System.Drawing.Size(637, 165)
        Me.dgvActualCP_Info.TabIndex = 1
        '
        'frmDelCPCard
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(678, 473)
        Me.Controls.Add(Me.BtnCP_Cancel)
        Me.Controls.Add(Me.BtnCP_DelCards)
        Me.Controls.Add(Me.BtnCP_Sorting)
        Me.Controls.Add(Me.SelTab)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MinimizeBox = False
        Me.Name = "frmDelCPCard"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Delete : Car Park Card(s)"
        Me.Panel2.ResumeLayout(False)
        CType(Me.PicCMoveAllToTop, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicMoveAllToBtm, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicMoveOneToBtm, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicMoveOneToTop, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SelTab.ResumeLayout(False)
        Me.TabCards.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.dgvRmvCP_Info, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvActualCP_Info, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents PrgBarDelCard As System.Windows.Forms.ProgressBar
    Friend WithEvents lblPrgBarDelCard As System.Windows.Forms.Label
    Friend WithEvents PicCMoveAllToTop As System.Windows.Forms.PictureBox
    Friend WithEvents BtnCP_Cancel As System.Windows.Forms.Button
    Friend WithEvents BtnCP_DelCards As System.Windows.Forms.Button
    Friend WithEvents PicMoveAllToBtm As System.Windows.Forms.PictureBox
    Friend WithEvents PicMoveOneToBtm As System.Windows.Forms.PictureBox
    Friend WithEvents BtnCP_Sorting As System.Windows.Forms.Button
    Friend WithEvents PicMoveOneToTop As System.Windows.Forms.PictureBox
    Friend WithEvents lblRemoveRec As System.Windows.Forms.Label
    Friend WithEvents SelTab As System.Windows.Forms.TabControl
    Friend WithEvents TabCards As System.Windows.Forms.TabPage
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents dgvRmvCP_Info As System.Windows.Forms.DataGridView
    Friend WithEvents lblActualDgv As System.Windows.Forms.Label
    Friend WithEvents dgvActualCP_Info As System.Windows.Forms.DataGridView
End Class
