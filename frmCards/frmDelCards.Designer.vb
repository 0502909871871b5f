<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDelCards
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
        Me.BtnDelCards = New System.Windows.Forms.Button()
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.SelTab = New System.Windows.Forms.TabControl()
        Me.TabCards = New System.Windows.Forms.TabPage()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.PrgBarDelCard = New System.Windows.Forms.ProgressBar()
        Me.lblPrgBarDelCard = New System.Windows.Forms.Label()
        Me.PicCMoveAllToTop = New System.Windows.Forms.PictureBox()
        Me.PicMoveAllToBtm = New System.Windows.Forms.PictureBox()
        Me.PicMoveOneToBtm = New System.Windows.Forms.PictureBox()
        Me.PicMoveOneToTop = New System.Windows.Forms.PictureBox()
        Me.dgvRmvCards_Info = New System.Windows.Forms.DataGridView()
        Me.lblRemoveRec = New System.Windows.Forms.Label()
        Me.lblActualDgv = New System.Windows.Forms.Label()
        Me.dgvActualCards_Info = New System.Windows.Forms.DataGridView()
        Me.TabPersonnel = New System.Windows.Forms.TabPage()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.lblDelPersonnel = New System.Windows.Forms.Label()
        Me.PrgbarDelPersonnel = New System.Windows.Forms.ProgressBar()
        Me.PicPMoveAllToTop = New System.Windows.Forms.PictureBox()
        Me.PicPMoveAllToBtm = New System.Windows.Forms.PictureBox()
        Me.PicPMoveOneToBtm = New System.Windows.Forms.PictureBox()
        Me.PicPMoveOneToTop = New System.Windows.Forms.PictureBox()
        Me.dgvRmvPersonnel_Info = New System.Windows.Forms.DataGridView()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.dgvActualPersonnel_Info = New System.Windows.Forms.DataGridView()
        Me.TabDept = New System.Windows.Forms.TabPage()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.PrgbarDelDept = New System.Windows.Forms.ProgressBar()
        Me.lblDelDept = New System.Windows.Forms.Label()
        Me.PicDMoveAllToTop = New System.Windows.Forms.PictureBox()
        Me.PicDMoveAllToBtm = New System.Windows.Forms.PictureBox()
        Me.PicDMoveOneToBtm = New System.Windows.Forms.PictureBox()
        Me.PicDMoveOneToTop = New System.Windows.Forms.PictureBox()
        Me.dgvRmvDept_Info = New System.Windows.Forms.DataGridView()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.dgvActualDept_Info = New System.Windows.Forms.DataGridView()
        Me.TabPost = New System.Windows.Forms.TabPage()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.lblDelPost = New System.Windows.Forms.Label()
        Me.PrgbarDelPost = New System.Windows.Forms.ProgressBar()
        Me.PicPoMoveAllToTop = New System.Windows.Forms.PictureBox()
        Me.PicPoMoveAllToBtm = New System.Windows.Forms.PictureBox()
        Me.PicPoMoveOneToBtm = New System.Windows.Forms.PictureBox()
        Me.PicPoMoveOneToTop = New System.Windows.Forms.PictureBox()
        Me.dgvRmvPost_Info = New System.Windows.Forms.DataGridView()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.dgvActualPost_Info = New System.Windows.Forms.DataGridView()
        Me.BtnSorting = New System.Windows.Forms.Button()
        Me.SelTab.SuspendLayout()
        Me.TabCards.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.PicCMoveAllToTop, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicMoveAllToBtm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicMoveOneToBtm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicMoveOneToTop, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvRmvCards_Info, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvActualCards_Info, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPersonnel.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        CType(Me.PicPMoveAllToTop, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicPMoveAllToBtm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicPMoveOneToBtm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicPMoveOneToTop, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvRmvPersonnel_Info, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvActualPersonnel_Info, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabDept.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel6.SuspendLayout()
        CType(Me.PicDMoveAllToTop, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicDMoveAllToBtm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicDMoveOneToBtm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicDMoveOneToTop, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvRmvDept_Info, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvActualDept_Info, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPost.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel8.SuspendLayout()
        CType(Me.PicPoMoveAllToTop, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicPoMoveAllToBtm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicPoMoveOneToBtm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicPoMoveOneToTop, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvRmvPost_Info, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvActualPost_Info, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BtnDelCards
        '
        Me.BtnDelCards.Location = New System.Drawing.Point(465, 437)
        Me.BtnDelCards.Name = "BtnDelCards"
        Me.BtnDelCards.Size = New System.Drawing.Size(85, 34)
        Me.BtnDelCards.TabIndex = 3
        Me.BtnDelCards.Text = "&Delete"
        Me.BtnDelCards.UseVisualStyleBackColor = True
        '
        'BtnCancel
        '
        Me.BtnCancel.Location = New System.Drawing.Point(563, 437)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(85, 34)
        Me.BtnCancel.TabIndex = 4
        Me.BtnCancel.Text = "&Cancel"
        Me.BtnCancel.UseVisualStyleBackColor = True
        '
        'SelTab
        '
        Me.SelTab.Controls.Add(Me.TabCards)
        Me.SelTab.Controls.Add(Me.TabPersonnel)
        Me.SelTab.Controls.Add(Me.TabDept)
        Me.SelTab.Controls.Add(Me.TabPost)
        Me.SelTab.Location = New System.Drawing.Point(4, 2)
        Me.SelTab.Name = "SelTab"
        Me.SelTab.SelectedIndex = 0
        Me.SelTab.Size = New System.Drawing.Size(651, 429)
        Me.SelTab.TabIndex = 5
        '
        'TabCards
        '
        Me.TabCards.Controls.Add(Me.Panel1)
        Me.TabCards.Location = New System.Drawing.Point(4, 22)
        Me.TabCards.Name = "TabCards"
        Me.TabCards.Padding = New System.Windows.Forms.Padding(3)
        Me.TabCards.Size = New System.Drawing.Size(643, 403)
        Me.TabCards.TabIndex = 0
        Me.TabCards.Text = "Cards"
        Me.TabCards.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Controls.Add(Me.PicCMoveAllToTop)
        Me.Panel1.Controls.Add(Me.PicMoveAllToBtm)
        Me.Panel1.Controls.Add(Me.PicMoveOneToBtm)
        Me.Panel1.Controls.Add(Me.PicMoveOneToTop)
        Me.Panel1.Controls.Add(Me.dgvRmvCards_Info)
        Me.Panel1.Controls.Add(Me.lblRemoveRec)
        Me.Panel1.Controls.Add(Me.lblActualDgv)
        Me.Panel1.Controls.Add(Me.dgvActualCards_Info)
        Me.Panel1.Location = New System.Drawing.Point(0, 2)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(643, 405)
        Me.Panel1.TabIndex = 1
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
        Me.PrgBarDelCard.Location = New System.Drawing.Point(3, 3)
        Me.PrgBarDelCard.Name = "PrgBarDelCard"
        Me.PrgBarDelCard.Size = New System.Drawing.Size(339, 23)
        Me.PrgBarDelCard.TabIndex = 9
        '
        'lblPrgBarDelCard
        '
        Me.lblPrgBarDelCard.FlatStyle = System.Windows.Forms.FlatStyle.Flat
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
        Me.PicCMoveAllToTop.Enabled = False
        Me.PicCMoveAllToTop.Image = My.Resources.Resources.ups
        Me.PicCMoveAllToTop.InitialImage = Nothing
        Me.PicCMoveAllToTop.Location = New System.Drawing.Point(214, 196)
        Me.PicCMoveAllToTop.Name = "PicCMoveAllToTop"
        Me.PicCMoveAllToTop.Size = New System.Drawing.Size(43, 26)
        Me.PicCMoveAllToTop.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicCMoveAllToTop.TabIndex = 8
        Me.PicCMoveAllToTop.TabStop = False
        '
        'PicMoveAllToBtm
        '
        Me.PicMoveAllToBtm.BackColor = System.Drawing.Color.Transparent
        Me.PicMoveAllToBtm.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PicMoveAllToBtm.Enabled = False
        Me.PicMoveAllToBtm.Image = My.Resources.Resources.downs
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
        Me.PicMoveOneToBtm.Enabled = False
        Me.PicMoveOneToBtm.Image = My.Resources.Resources.down
        Me.PicMoveOneToBtm.InitialImage = Nothing
        Me.PicMoveOneToBtm.Location = New System.Drawing.Point(339, 196)
        Me.PicMoveOneToBtm.Name = "PicMoveOneToBtm"
        Me.PicMoveOneToBtm.Size = New System.Drawing.Size(43, 26)
        Me.PicMoveOneToBtm.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicMoveOneToBtm.TabIndex = 6
        Me.PicMoveOneToBtm.TabStop = False
        '
        'PicMoveOneToTop
        '
        Me.PicMoveOneToTop.BackColor = System.Drawing.Color.Transparent
        Me.PicMoveOneToTop.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PicMoveOneToTop.Enabled = False
        Me.PicMoveOneToTop.Image = My.Resources.Resources.up
        Me.PicMoveOneToTop.Location = New System.Drawing.Point(275, 196)
        Me.PicMoveOneToTop.Name = "PicMoveOneToTop"
        Me.PicMoveOneToTop.Size = New System.Drawing.Size(43, 26)
        Me.PicMoveOneToTop.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicMoveOneToTop.TabIndex = 5
        Me.PicMoveOneToTop.TabStop = False
        '
        'dgvRmvCards_Info
        '
        Me.dgvRmvCards_Info.AllowUserToAddRows = False
        Me.dgvRmvCards_Info.AllowUserToDeleteRows = False
        Me.dgvRmvCards_Info.AllowUserToOrderColumns = True
        Me.dgvRmvCards_Info.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvRmvCards_Info.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvRmvCards_Info.Location = New System.Drawing.Point(3, 236)
        Me.dgvRmvCards_Info.MultiSelect = False
        Me.dgvRmvCards_Info.Name = "dgvRmvCards_Info"
        Me.dgvRmvCards_Info.RowHeadersVisible = False
        Me.dgvRmvCards_Info.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvRmvCards_Info.Size = New System.Drawing.Size(637, 165)
        Me.dgvRmvCards_Info.TabIndex = 4
        '
        'lblRemoveRec
        '
        Me.lblRemoveRec.AutoSize = True
        Me.lblRemoveRec.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRemoveRec.Location = New System.Drawing.Point(3, 220)
        Me.lblRemoveRec.Name = "lblRemoveRec"
        Me.lblRemoveRec.Size = New System.Drawing.Size(111, 13)
        Me.lblRemoveRec.TabIndex = 3
        Me.lblRemoveRec.Text = "Removed Records"
        '
        'lblActualDgv
        '
        Me.lblActualDgv.AutoSize = True
        Me.lblActualDgv.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblActualDgv.Location = New System.Drawing.Point(3, 3)
        Me.lblActualDgv.Name = "lblActualDgv"
        Me.lblActualDgv.Size = New System.Drawing.Size(94, 13)
        Me.lblActualDgv.TabIndex = 2
        Me.lblActualDgv.Text = "Actual Records"
        '
        'dgvActualCards_Info
        '
        Me.dgvActualCards_Info.AllowUserToAddRows = False
        Me.dgvActualCards_Info.AllowUserToDeleteRows = False
        Me.dgvActualCards_Info.AllowUserToOrderColumns = True
        Me.dgvActualCards_Info.AllowUserToResizeRows = False
        Me.dgvActualCards_Info.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvActualCards_Info.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvActualCards_Info.Location = New System.Drawing.Point(3, 19)
        Me.dgvActualCards_Info.MultiSelect = False
        Me.dgvActualCards_Info.Name = "dgvActualCards_Info"
        Me.dgvActualCards_Info.RowHeadersVisible = False
        Me.dgvActualCards_Info.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvActualCards_Info.Size = New System.Drawing.Size(637, 165)
        Me.dgvActualCards_Info.TabIndex = 1
        '
        'TabPersonnel
        '
        Me.TabPersonnel.Controls.Add(Me.Panel3)
        Me.TabPersonnel.Location = New System.Drawing.Point(4, 22)
        Me.TabPersonnel.Name = "TabPersonnel"
        Me.TabPersonnel.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPersonnel.Size = New System.Drawing.Size(643, 403)
        Me.TabPersonnel.TabIndex = 1
        Me.TabPersonnel.Text = "Personnel"
        Me.TabPersonnel.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Panel4)
        Me.Panel3.Controls.Add(Me.PicPMoveAllToTop)
        Me.Panel3.Controls.Add(Me.PicPMoveAllToBtm)
        Me.Panel3.Controls.Add(Me.PicPMoveOneToBtm)
        Me.Panel3.Controls.Add(Me.PicPMoveOneToTop)
        Me.Panel3.Controls.Add(Me.dgvRmvPersonnel_Info)
        Me.Panel3.Controls.Add(Me.Label1)
        Me.Panel3.Controls.Add(Me.Label2)
        Me.Panel3.Controls.Add(Me.dgvActualPersonnel_Info)
        Me.Panel3.Location = New System.Drawing.Point(0, -1)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(643, 405)
        Me.Panel3.TabIndex = 2
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.Transparent
        Me.Panel4.Controls.Add(Me.lblDelPersonnel)
        Me.Panel4.Controls.Add(Me.PrgbarDelPersonnel)
        Me.Panel4.Location = New System.Drawing.Point(156, 209)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(347, 56)
        Me.Panel4.TabIndex = 10
        Me.Panel4.Visible = False
        '
        'lblDelPersonnel
        '
        Me.lblDelPersonnel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblDelPersonnel.Location = New System.Drawing.Point(3, 29)
        Me.lblDelPersonnel.Name = "lblDelPersonnel"
        Me.lblDelPersonnel.Size = New System.Drawing.Size(339, 23)
        Me.lblDelPersonnel.TabIndex = 10
        Me.lblDelPersonnel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PrgbarDelPersonnel
        '
        Me.PrgbarDelPersonnel.Location = New System.Drawing.Point(3, 3)
        Me.PrgbarDelPersonnel.Name = "PrgbarDelPersonnel"
        Me.PrgbarDelPersonnel.Size = New System.Drawing.Size(339, 23)
        Me.PrgbarDelPersonnel.TabIndex = 9
        '
        'PicPMoveAllToTop
        '
        Me.PicPMoveAllToTop.BackColor = System.Drawing.Color.Transparent
        Me.PicPMoveAllToTop.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PicPMoveAllToTop.Enabled = False
        Me.PicPMoveAllToTop.Image = My.Resources.Resources.ups
        Me.PicPMoveAllToTop.Location = New System.Drawing.Point(214, 196)
        Me.PicPMoveAllToTop.Name = "PicPMoveAllToTop"
        Me.PicPMoveAllToTop.Size = New System.Drawing.Size(43, 26)
        Me.PicPMoveAllToTop.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicPMoveAllToTop.TabIndex = 8
        Me.PicPMoveAllToTop.TabStop = False
        '
        'PicPMoveAllToBtm
        '
        Me.PicPMoveAllToBtm.BackColor = System.Drawing.Color.Transparent
        Me.PicPMoveAllToBtm.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PicPMoveAllToBtm.Enabled = False
        Me.PicPMoveAllToBtm.Image = My.Resources.Resources.downs
        Me.PicPMoveAllToBtm.Location = New System.Drawing.Point(398, 196)
        Me.PicPMoveAllToBtm.Name = "PicPMoveAllToBtm"
        Me.PicPMoveAllToBtm.Size = New System.Drawing.Size(43, 26)
        Me.PicPMoveAllToBtm.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicPMoveAllToBtm.TabIndex = 7
        Me.PicPMoveAllToBtm.TabStop = False
        '
        'PicPMoveOneToBtm
        '
        Me.PicPMoveOneToBtm.BackColor = System.Drawing.Color.Transparent
        Me.PicPMoveOneToBtm.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PicPMoveOneToBtm.Enabled = False
        Me.PicPMoveOneToBtm.Image = My.Resources.Resources.down
        Me.PicPMoveOneToBtm.Location = New System.Drawing.Point(339, 196)
        Me.PicPMoveOneToBtm.Name = "PicPMoveOneToBtm"
        Me.PicPMoveOneToBtm.Size = New System.Drawing.Size(43, 26)
        Me.PicPMoveOneToBtm.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicPMoveOneToBtm.TabIndex = 6
        Me.PicPMoveOneToBtm.TabStop = False
        '
        'PicPMoveOneToTop
        '
        Me.PicPMoveOneToTop.BackColor = System.Drawing.Color.Transparent
        Me.PicPMoveOneToTop.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PicPMoveOneToTop.Enabled = False
        Me.PicPMoveOneToTop.Image = My.Resources.Resources.up
        Me.PicPMoveOneToTop.Location = New System.Drawing.Point(275, 196)
        Me.PicPMoveOneToTop.Name = "PicPMoveOneToTop"
        Me.PicPMoveOneToTop.Size = New System.Drawing.Size(43, 26)
        Me.PicPMoveOneToTop.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicPMoveOneToTop.TabIndex = 5
        Me.PicPMoveOneToTop.TabStop = False
        '
        'dgvRmvPersonnel_Info
        '
        Me.dgvRmvPersonnel_Info.AllowUserToAddRows = False
        Me.dgvRmvPersonnel_Info.AllowUserToDeleteRows = False
        Me.dgvRmvPersonnel_Info.AllowUserToOrderColumns = True
        Me.dgvRmvPersonnel_Info.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvRmvPersonnel_Info.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvRmvPersonnel_Info.Location = New System.Drawing.Point(3, 236)
        Me.dgvRmvPersonnel_Info.MultiSelect = False
        Me.dgvRmvPersonnel_Info.Name = "dgvRmvPersonnel_Info"
        Me.dgvRmvPersonnel_Info.RowHeadersVisible = False
        Me.dgvRmvPersonnel_Info.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvRmvPersonnel_Info.Size = New System.Drawing.Size(637, 165)
        Me.dgvRmvPersonnel_Info.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(3, 220)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(111, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Removed Records"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(3, 3)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(94, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Actual Records"
        '
        'dgvActualPersonnel_Info
        '
        Me.dgvActualPersonnel_Info.AllowUserToAddRows = False
        Me.dgvActualPersonnel_Info.AllowUserToDeleteRows = False
        Me.dgvActualPersonnel_Info.AllowUserToOrderColumns = True
        Me.dgvActualPersonnel_Info.AllowUserToResizeRows = False
        Me.dgvActualPersonnel_Info.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvActualPersonnel_Info.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvActualPersonnel_Info.Location = New System.Drawing.Point(3, 19)
        Me.dgvActualPersonnel_Info.MultiSelect = False
        Me.dgvActualPersonnel_Info.Name = "dgvActualPersonnel_Info"
        Me.dgvActualPersonnel_Info.RowHeadersVisible = False
        Me.dgvActualPersonnel_Info.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvActualPersonnel_Info.Size = New System.Drawing.Size(637, 165)
        Me.dgvActualPersonnel_Info.TabIndex = 1
        '
        'TabDept
        '
        Me.TabDept.Controls.Add(Me.Panel5)
        Me.TabDept.Location = New System.Drawing.Point(4, 22)
        Me.TabDept.Name = "TabDept"
        Me.TabDept.Size = New System.Drawing.Size(643, 403)
        Me.TabDept.TabIndex = 2
        Me.TabDept.Text = "Department"
        Me.TabDept.UseVisualStyleBackColor = True
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.Panel6)
        Me.Panel5.Controls.Add(Me.PicDMoveAllToTop)
        Me.Panel5.Controls.Add(Me.PicDMoveAllToBtm)
        Me.Panel5.Controls.Add(Me.PicDMoveOneToBtm)
        Me.Panel5.Controls.Add(Me.PicDMoveOneToTop)
        Me.Panel5.Controls.Add(Me.dgvRmvDept_Info)
        Me.Panel5.Controls.Add(Me.Label4)
        Me.Panel5.Controls.Add(Me.Label5)
        Me.Panel5.Controls.Add(Me.dgvActualDept_Info)
        Me.Panel5.Location = New System.Drawing.Point(0, -1)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(643, 405)
        Me.Panel5.TabIndex = 2
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.Transparent
        Me.Panel6.Controls.Add(Me.PrgbarDelDept)
        Me.Panel6.Controls.Add(Me.lblDelDept)
        Me.Panel6.Location = New System.Drawing.Point(156, 209)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(347, 56)
        Me.Panel6.TabIndex = 10
        Me.Panel6.Visible = False
        '
        'PrgbarDelDept
        '
        Me.PrgbarDelDept.Location = New System.Drawing.Point(3, 3)
        Me.PrgbarDelDept.Name = "PrgbarDelDept"
        Me.PrgbarDelDept.Size = New System.Drawing.Size(339, 23)
        Me.PrgbarDelDept.TabIndex = 9
        '
        'lblDelDept
        '
        Me.lblDelDept.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblDelDept.Location = New System.Drawing.Point(3, 29)
        Me.lblDelDept.Name = "lblDelDept"
        Me.lblDelDept.Size = New System.Drawing.Size(339, 23)
        Me.lblDelDept.TabIndex = 10
        Me.lblDelDept.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PicDMoveAllToTop
        '
        Me.PicDMoveAllToTop.BackColor = System.Drawing.Color.Transparent
        Me.PicDMoveAllToTop.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PicDMoveAllToTop.Enabled = False
        Me.PicDMoveAllToTop.Image = My.Resources.Resources.ups
        Me.PicDMoveAllToTop.Location = New System.Drawing.Point(214, 196)
        Me.PicDMoveAllToTop.Name = "PicDMoveAllToTop"
        Me.PicDMoveAllToTop.Size = New System.Drawing.Size(43, 26)
        Me.PicDMoveAllToTop.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicDMoveAllToTop.TabIndex = 8
        Me.PicDMoveAllToTop.TabStop = False
        '
        'PicDMoveAllToBtm
        '
        Me.PicDMoveAllToBtm.BackColor = System.Drawing.Color.Transparent
        Me.PicDMoveAllToBtm.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PicDMoveAllToBtm.Enabled = False
        Me.PicDMoveAllToBtm.Image = My.Resources.Resources.downs
        Me.PicDMoveAllToBtm.Location = New System.Drawing.Point(398, 196)
        Me.PicDMoveAllToBtm.Name = "PicDMoveAllToBtm"
        Me.PicDMoveAllToBtm.Size = New System.Drawing.Size(43, 26)
        Me.PicDMoveAllToBtm.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicDMoveAllToBtm.TabIndex = 7
        Me.PicDMoveAllToBtm.TabStop = False
        '
        'PicDMoveOneToBtm
        '
        Me.PicDMoveOneToBtm.BackColor = System.Drawing.Color.Transparent
        Me.PicDMoveOneToBtm.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PicDMoveOneToBtm.Enabled = False
        Me.PicDMoveOneToBtm.Image = My.Resources.Resources.down
        Me.PicDMoveOneToBtm.Location = New System.Drawing.Point(339, 196)
        Me.PicDMoveOneToBtm.Name = "PicDMoveOneToBtm"
        Me.PicDMoveOneToBtm.Size = New System.Drawing.Size(43, 26)
        Me.PicDMoveOneToBtm.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicDMoveOneToBtm.TabIndex = 6
        Me.PicDMoveOneToBtm.TabStop = False
        '
        'PicDMoveOneToTop
        '
        Me.PicDMoveOneToTop.BackColor = System.Drawing.Color.Transparent
        Me.PicDMoveOneToTop.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PicDMoveOneToTop.Enabled = False
        Me.PicDMoveOneToTop.Image = My.Resources.Resources.up
        Me.PicDMoveOneToTop.Location = New System.Drawing.Point(275, 196)
        Me.PicDMoveOneToTop.Name = "PicDMoveOneToTop"
        Me.PicDMoveOneToTop.Size = New System.Drawing.Size(43, 26)
        Me.PicDMoveOneToTop.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicDMoveOneToTop.TabIndex = 5
        Me.PicDMoveOneToTop.TabStop = False
        '
        'dgvRmvDept_Info
        '
        Me.dgvRmvDept_Info.AllowUserToAddRows = False
        Me.dgvRmvDept_Info.AllowUserToDeleteRows = False
        Me.dgvRmvDept_Info.AllowUserToOrderColumns = True
        Me.dgvRmvDept_Info.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvRmvDept_Info.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvRmvDept_Info.Location = New System.Drawing.Point(3, 236)
        Me.dgvRmvDept_Info.MultiSelect = False
        Me.dgvRmvDept_Info.Name = "dgvRmvDept_Info"
        Me.dgvRmvDept_Info.RowHeadersVisible = False
        Me.dgvRmvDept_Info.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvRmvDept_Info.Size = New System.Drawing.Size(637, 165)
        Me.dgvRmvDept_Info.TabIndex = 4
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(3, 220)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(111, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Removed Records"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(3, 3)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(94, 13)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "Actual Records"
        '
        'dgvActualDept_Info
        '
        Me.dgvActualDept_Info.AllowUserToAddRows = False
        Me.dgvActualDept_Info.AllowUserToDeleteRows = False
        Me.dgvActualDept_Info.AllowUserToOrderColumns = True
        Me.dgvActualDept_Info.AllowUserToResizeRows = False
        Me.dgvActualDept_Info.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvActualDept_Info.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvActualDept_Info.Location = New System.Drawing.Point(3, 19)
        Me.dgvActualDept_Info.MultiSelect = False
        Me.dgvActualDept_Info.Name = "dgvActualDept_Info"
        Me.dgvActualDept_Info.RowHeadersVisible = False
        Me.dgvActualDept_Info.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvActualDept_Info.Size = New System.Drawing.Size(637, 165)
        Me.dgvActualDept_Info.TabIndex = 1
        '
        'TabPost
        '
        Me.TabPost.Controls.Add(Me.Panel7)
        Me.TabPost.Location = New System.Drawing.Point(4, 22)
        Me.TabPost.Name = "TabPost"
        Me.TabPost.Size = New System.Drawing.Size(643, 403)
        Me.TabPost.TabIndex = 3
        Me.TabPost.Text = "Position"
        Me.TabPost.UseVisualStyleBackColor = True
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.Panel8)
        Me.Panel7.Controls.Add(Me.PicPoMoveAllToTop)
        Me.Panel7.Controls.Add(Me.PicPoMoveAllToBtm)
        Me.Panel7.Controls.Add(Me.PicPoMoveOneToBtm)
        Me.Panel7.Controls.Add(Me.PicPoMoveOneToTop)
        Me.Panel7.Controls.Add(Me.dgvRmvPost_Info)
        Me.Panel7.Controls.Add(Me.Label7)
        Me.Panel7.Controls.Add(Me.Label8)
        Me.Panel7.Controls.Add(Me.dgvActualPost_Info)
        Me.Panel7.Location = New System.Drawing.Point(0, -1)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(643, 405)
        Me.Panel7.TabIndex = 2
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.Color.Transparent
        Me.Panel8.Controls.Add(Me.lblDelPost)
        Me.Panel8.Controls.Add(Me.PrgbarDelPost)
        Me.Panel8.Location = New System.Drawing.Point(156, 209)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(347, 56)
        Me.Panel8.TabIndex = 10
        Me.Panel8.Visible = False
        '
        'lblDelPost
        '
        Me.lblDelPost.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblDelPost.Location = New System.Drawing.Point(3, 29)
        Me.lblDelPost.Name = "lblDelPost"
        Me.lblDelPost.Size = New System.Drawing.Size(339, 23)
        Me.lblDelPost.TabIndex = 10
        Me.lblDelPost.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PrgbarDelPost
        '
        Me.PrgbarDelPost.Location = New System.Drawing.Point(3, 3)
        Me.PrgbarDelPost.Name = "PrgbarDelPost"
        Me.PrgbarDelPost.Size = New System.Drawing.Size(339, 23)
        Me.PrgbarDelPost.TabIndex = 9
        '
        'PicPoMoveAllToTop
        '
        Me.PicPoMoveAllToTop.BackColor = System.Drawing.Color.Transparent
        Me.PicPoMoveAllToTop.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PicPoMoveAllToTop.Enabled = False
        Me.PicPoMoveAllToTop.Image = My.Resources.Resources.ups
        Me.PicPoMoveAllToTop.Location = New System.Drawing.Point(214, 196)
        Me.PicPoMoveAllToTop.Name = "PicPoMoveAllToTop"
        Me.PicPoMoveAllToTop.Size = New System.Drawing.Size(43, 26)
        Me.PicPoMoveAllToTop.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicPoMoveAllToTop.TabIndex = 8
        Me.PicPoMoveAllToTop.TabStop = False
        '
        'PicPoMoveAllToBtm
        '
        Me.PicPoMoveAllToBtm.BackColor = System.Drawing.Color.Transparent
        Me.PicPoMoveAllToBtm.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PicPoMoveAllToBtm.Enabled = False
        Me.PicPoMoveAllToBtm.Image = My.Resources.Resources.downs
        Me.PicPoMoveAllToBtm.Location = New System.Drawing.Point(398, 196)
        Me.PicPoMoveAllToBtm.Name = "PicPoMoveAllToBtm"
        Me.PicPoMoveAllToBtm.Size = New System.Drawing.Size(43, 26)
        Me.PicPoMoveAllToBtm.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicPoMoveAllToBtm.TabIndex = 7
        Me.PicPoMoveAllToBtm.TabStop = False
        '
        'PicPoMoveOneToBtm
        '
        Me.PicPoMoveOneToBtm.BackColor = System.Drawing.Color.Transparent
        Me.PicPoMoveOneToBtm.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PicPoMoveOneToBtm.Enabled = False
        Me.PicPoMoveOneToBtm.Image = My.Resources.Resources.down
        Me.PicPoMoveOneToBtm.Location = New System.Drawing.Point(339, 196)
        Me.PicPoMoveOneToBtm.Name = "PicPoMoveOneToBtm"
        Me.PicPoMoveOneToBtm.Size = New System.Drawing.Size(43, 26)
        Me.PicPoMoveOneToBtm.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicPoMoveOneToBtm.TabIndex = 6
        Me.PicPoMoveOneToBtm.TabStop = False
        '
        'PicPoMoveOneToTop
        '
        Me.PicPoMoveOneToTop.BackColor = System.Drawing.Color.Transparent
        Me.PicPoMoveOneToTop.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PicPoMoveOneToTop.Enabled = False
        Me.PicPoMoveOneToTop.Image = My.Resources.Resources.up
        Me.PicPoMoveOneToTop.Location = New System.Drawing.Point(275, 196)
        Me.PicPoMoveOneToTop.Name = "PicPoMoveOneToTop"
        Me.PicPoMoveOneToTop.Size = New System.Drawing.Size(43, 26)
        Me.PicPoMoveOneToTop.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicPoMoveOneToTop.TabIndex = 5
        Me.PicPoMoveOneToTop.TabStop = False
        '
        'dgvRmvPost_Info
        '
        Me.dgvRmvPost_Info.AllowUserToAddRows = False
        Me.dgvRmvPost_Info.AllowUserToDeleteRows = False
        Me.dgvRmvPost_Info.AllowUserToOrderColumns = True
        Me.dgvRmvPost_Info.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvRmvPost_Info.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvRmvPost_Info.Location = New System.Drawing.Point(3, 236)
        Me.dgvRmvPost_Info.MultiSelect = False
        Me.dgvRmvPost_Info.Name = "dgvRmvPost_Info"
        Me.dgvRmvPost_Info.RowHeadersVisible = False
        Me.dgvRmvPost_Info.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvRmvPost_Info.Size = New System.Drawing.Size(637, 165)
        Me.dgvRmvPost_Info.TabIndex = 4
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(3, 220)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(111, 13)
        Me.Label7.TabIndex = 3
        Me.Label7.Text = "Removed Records"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(3, 3)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(94, 13)
        Me.Label8.TabIndex = 2
        Me.Label8.Text = "Actual Records"
        '
        'dgvActualPost_Info
        '
        Me.dgvActualPost_Info.AllowUserToAddRows = False
        Me.dgvActualPost_Info.AllowUserToDeleteRows = False
        Me.dgvActualPost_Info.AllowUserToOrderColumns = True
        Me.dgvActualPost_Info.AllowUserToResizeRows = False
        Me.dgvActualPost_Info.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvActualPost_Info.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvActualPost_Info.Location = New System.Drawing.Point(3, 19)
        Me.dgvActualPost_Info.MultiSelect = False
        Me.dgvActualPost_Info.Name = "dgvActualPost_Info"
        Me.dgvActualPost_Info.RowHeadersVisible = False
        Me.dgvActualPost_Info.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvActualPost_Info.Size = New System.Drawing.Size(637, 165)
        Me.dgvActualPost_Info.TabIndex = 1
        '
        'BtnSorting
        '
        Me.BtnSorting.Location = New System.Drawing.Point(11, 437)
        Me.BtnSorting.Name = "BtnSorting"
        Me.BtnSorting.Size = New System.Drawing.Size(85, 34)
        Me.BtnSorting.TabIndex = 6
        Me.BtnSorting.Text = "Sorting"
        Me.BtnSorting.UseVisualStyleBackColor = True
        '
        'frmDelCards
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(667, 476)
        Me.Controls.Add(Me.BtnSorting)
        Me.Controls.Add(Me.SelTab)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.BtnDelCards)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDelCards"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Batch Delete"
        Me.SelTab.ResumeLayout(False)
        Me.TabCards.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        CType(Me.PicCMoveAllToTop, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicMoveAllToBtm, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicMoveOneToBtm, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicMoveOneToTop, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvRmvCards_Info, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvActualCards_Info, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPersonnel.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        CType(Me.PicPMoveAllToTop, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicPMoveAllToBtm, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicPMoveOneToBtm, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicPMoveOneToTop, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvRmvPersonnel_Info, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvActualPersonnel_Info, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabDept.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        CType(Me.PicDMoveAllToTop, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicDMoveAllToBtm, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicDMoveOneToBtm, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicDMoveOneToTop, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvRmvDept_Info, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvActualDept_Info, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPost.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.Panel8.ResumeLayout(False)
        CType(Me.PicPoMoveAllToTop, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicPoMoveAllToBtm, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicPoMoveOneToBtm, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicPoMoveOneToTop, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvRmvPost_Info, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvActualPost_Info, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents BtnDelCards As System.Windows.Forms.Button
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
    Friend WithEvents SelTab As System.Windows.Forms.TabControl
    Friend WithEvents TabCards As System.Windows.Forms.TabPage
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents PicCMoveAllToTop As System.Windows.Forms.PictureBox
    Friend WithEvents PicMoveAllToBtm As System.Windows.Forms.PictureBox
    Friend WithEvents PicMoveOneToBtm As System.Windows.Forms.PictureBox
    Friend WithEvents PicMoveOneToTop As System.Windows.Forms.PictureBox
    Friend WithEvents dgvRmvCards_Info As System.Windows.Forms.DataGridView
    Friend WithEvents lblRemoveRec As System.Windows.Forms.Label
    Friend WithEvents lblActualDgv As System.Windows.Forms.Label
    Friend WithEvents dgvActualCards_Info As System.Windows.Forms.DataGridView
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents lblPrgBarDelCard As System.Windows.Forms.Label
    Friend WithEvents PrgBarDelCard As System.Windows.Forms.ProgressBar
    Friend WithEvents TabPersonnel As System.Windows.Forms.TabPage
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents PicPMoveAllToTop As System.Windows.Forms.PictureBox
    Friend WithEvents PicPMoveAllToBtm As System.Windows.Forms.PictureBox
    Friend WithEvents PicPMoveOneToBtm As System.Windows.Forms.PictureBox
    Friend WithEvents PicPMoveOneToTop As System.Windows.Forms.PictureBox
    Friend WithEvents dgvRmvPersonnel_Info As System.Windows.Forms.DataGridView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dgvActualPersonnel_Info As System.Windows.Forms.DataGridView
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents lblDelPersonnel As System.Windows.Forms.Label
    Friend WithEvents PrgbarDelPersonnel As System.Windows.Forms.ProgressBar
    Friend WithEvents TabDept As System.Windows.Forms.TabPage
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents PicDMoveAllToTop As System.Windows.Forms.PictureBox
    Friend WithEvents PicDMoveAllToBtm As System.Windows.Forms.PictureBox
    Friend WithEvents PicDMoveOneToBtm As System.Windows.Forms.PictureBox
    Friend WithEvents PicDMoveOneToTop As System.Windows.Forms.PictureBox
    Friend WithEvents dgvRmvDept_Info As System.Windows.Forms.DataGridView
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents dgvActualDept_Info As System.Windows.Forms.DataGridView
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents lblDelDept As System.Windows.Forms.Label
    Friend WithEvents PrgbarDelDept As System.Windows.Forms.ProgressBar
    Friend WithEvents TabPost As System.Windows.Forms.TabPage
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents PicPoMoveAllToTop As System.Windows.Forms.PictureBox
    Friend WithEvents PicPoMoveAllToBtm As System.Windows.Forms.PictureBox
    Friend WithEvents PicPoMoveOneToBtm As System.Windows.Forms.PictureBox
    Friend WithEvents PicPoMoveOneToTop As System.Windows.Forms.PictureBox
    Friend WithEvents dgvRmvPost_Info As System.Windows.Forms.DataGridView
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents dgvActualPost_Info As System.Windows.Forms.DataGridView
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents lblDelPost As System.Windows.Forms.Label
    Friend WithEvents PrgbarDelPost As System.Windows.Forms.ProgressBar
    Friend WithEvents BtnSorting As System.Windows.Forms.Button
End Class
