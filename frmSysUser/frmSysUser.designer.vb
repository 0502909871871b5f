Imports frmReport

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSysUser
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSysUser))
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.dgvSysUsr = New System.Windows.Forms.DataGridView()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cboSysUsr_SysGrp = New System.Windows.Forms.ComboBox()
        Me.txtSysUsr_Desc = New System.Windows.Forms.TextBox()
        Me.txtSysUsr_ConPwd = New System.Windows.Forms.TextBox()
        Me.txtSysUsr_Pwd = New System.Windows.Forms.TextBox()
        Me.txtSysUsr_Name = New System.Windows.Forms.TextBox()
        Me.lblDesc = New System.Windows.Forms.Label()
        Me.lblSysGrp = New System.Windows.Forms.Label()
        Me.lblPsswrd = New System.Windows.Forms.Label()
        Me.lblPasswrd = New System.Windows.Forms.Label()
        Me.lblSysUsr_Name = New System.Windows.Forms.Label()
        Me.txtSysUsr_UsrName = New System.Windows.Forms.TextBox()
        Me.lblSysUsr_UsrName = New System.Windows.Forms.Label()
        Me.lblSysUsr_Title = New System.Windows.Forms.Label()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.TsNew = New System.Windows.Forms.ToolStripButton()
        Me.TsEdit = New System.Windows.Forms.ToolStripButton()
        Me.TsDelete = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.TsReport = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.TsSave = New System.Windows.Forms.ToolStripButton()
        Me.TsCancel = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.TsClose = New System.Windows.Forms.ToolStripButton()
        Me.TsReset = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        CType(Me.dgvSysUsr, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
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
        Me.SplitContainer1.Panel1.Controls.Add(Me.SplitContainer2)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.ToolStrip1)
        Me.SplitContainer1.Panel2MinSize = 42
        Me.SplitContainer1.Size = New System.Drawing.Size(739, 558)
        Me.SplitContainer1.SplitterDistance = 511
        Me.SplitContainer1.TabIndex = 0
        '
        'SplitContainer2
        '
        Me.SplitContainer2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.IsSplitterFixed = True
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.SplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.dgvSysUsr)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.Label3)
        Me.SplitContainer2.Panel2.Controls.Add(Me.Label2)
        Me.SplitContainer2.Panel2.Controls.Add(Me.Label1)
        Me.SplitContainer2.Panel2.Controls.Add(Me.Label9)
        Me.SplitContainer2.Panel2.Controls.Add(Me.cboSysUsr_SysGrp)
        Me.SplitContainer2.Panel2.Controls.Add(Me.txtSysUsr_Desc)
        Me.SplitContainer2.Panel2.Controls.Add(Me.txtSysUsr_ConPwd)
        Me.SplitContainer2.Panel2.Controls.Add(Me.txtSysUsr_Pwd)
        Me.SplitContainer2.Panel2.Controls.Add(Me.txtSysUsr_Name)
        Me.SplitContainer2.Panel2.Controls.Add(Me.lblDesc)
        Me.SplitContainer2.Panel2.Controls.Add(Me.lblSysGrp)
        Me.SplitContainer2.Panel2.Controls.Add(Me.lblPsswrd)
        Me.SplitContainer2.Panel2.Controls.Add(Me.lblPasswrd)
        Me.SplitContainer2.Panel2.Controls.Add(Me.lblSysUsr_Name)
        Me.SplitContainer2.Panel2.Controls.Add(Me.txtSysUsr_UsrName)
        Me.SplitContainer2.Panel2.Controls.Add(Me.lblSysUsr_UsrName)
        Me.SplitContainer2.Panel2.Controls.Add(Me.lblSysUsr_Title)
        Me.SplitContainer2.Size = New System.Drawing.Size(739, 511)
        Me.SplitContainer2.SplitterDistance = 270
        Me.SplitContainer2.TabIndex = 0
        '
        'dgvSysUsr
        '
        Me.dgvSysUsr.AllowUserToAddRows = False
        Me.dgvSysUsr.AllowUserToDeleteRows = False
        Me.dgvSysUsr.AllowUserToOrderColumns = True
        Me.dgvSysUsr.AllowUserToResizeRows = False
        Me.dgvSysUsr.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvSysUsr.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgvSysUsr.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvSysUsr.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvSysUsr.Location = New System.Drawing.Point(0, 0)
        Me.dgvSysUsr.Name = "dgvSysUsr"
        Me.dgvSysUsr.ReadOnly = True
        Me.dgvSysUsr.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.dgvSysUsr.RowHeadersVisible = False
        Me.dgvSysUsr.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvSysUsr.Size = New System.Drawing.Size(737, 268)
        Me.dgvSysUsr.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.Red
        Me.Label3.Location = New System.Drawing.Point(77, 117)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(11, 13)
        Me.Label3.TabIndex = 112
        Me.Label3.Text = "*"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.Red
        Me.Label2.Location = New System.Drawing.Point(77, 91)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(11, 13)
        Me.Label2.TabIndex = 111
        Me.Label2.Text = "*"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Red
        Me.Label1.Location = New System.Drawing.Point(77, 65)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(11, 13)
        Me.Label1.TabIndex = 110
        Me.Label1.Text = "*"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.ForeColor = System.Drawing.Color.Red
        Me.Label9.Location = New System.Drawing.Point(77, 39)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(11, 13)
        Me.Label9.TabIndex = 109
        Me.Label9.Text = "*"
        '
        'cboSysUsr_SysGrp
        '
        Me.cboSysUsr_SysGrp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSysUsr_SysGrp.FormattingEnabled = True
        Me.cboSysUsr_SysGrp.Location = New System.Drawing.Point(216, 143)
        Me.cboSysUsr_SysGrp.Name = "cboSysUsr_SysGrp"
        Me.cboSysUsr_SysGrp.Size = New System.Drawing.Size(261, 21)
        Me.cboSysUsr_SysGrp.TabIndex = 25
        '
        'txtSysUsr_Desc
        '
        Me.txtSysUsr_Desc.Location = New System.Drawing.Point(216, 170)
        Me.txtSysUsr_Desc.MaxLength = 255
        Me.txtSysUsr_Desc.Multiline = True
        Me.txtSysUsr_Desc.Name = "txtSysUsr_Desc"
        Me.txtSysUsr_Desc.Size = New System.Drawing.Size(261, 57)
        Me.txtSysUsr_Desc.TabIndex = 24
        '
        'txtSysUsr_ConPwd
        '
        Me.txtSysUsr_ConPwd.Location = New System.Drawing.Point(216, 117)
        Me.txtSysUsr_ConPwd.MaxLength = 30
        Me.txtSysUsr_ConPwd.Name = "txtSysUsr_ConPwd"
        Me.txtSysUsr_ConPwd.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtSysUsr_ConPwd.Size = New System.Drawing.Size(261, 20)
        Me.txtSysUsr_ConPwd.TabIndex = 23
        '
        'txtSysUsr_Pwd
        '
        Me.txtSysUsr_Pwd.Location = New System.Drawing.Point(216, 91)
        Me.txtSysUsr_Pwd.MaxLength = 30
        Me.txtSysUsr_Pwd.Name = "txtSysUsr_Pwd"
        Me.txtSysUsr_Pwd.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtSysUsr_Pwd.Size = New System.Drawing.Size(261, 20)
        Me.txtSysUsr_Pwd.TabIndex = 22
        '
        'txtSysUsr_Name
        '
        Me.txtSysUsr_Name.Location = New System.Drawing.Point(216, 65)
        Me.txtSysUsr_Name.MaxLength = 255
        Me.txtSysUsr_Name.Name = "txtSysUsr_Name"
        Me.txtSysUsr_Name.Size = New System.Drawing.Size(261, 20)
        Me.txtSysUsr_Name.TabIndex = 21
        '
        'lblDesc
        '
        Me.lblDesc.AutoSize = True
        Me.lblDesc.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblDesc.Location = New System.Drawing.Point(84, 170)
        Me.lblDesc.Name = "lblDesc"
        Me.lblDesc.Size = New System.Drawing.Size(60, 13)
        Me.lblDesc.TabIndex = 20
        Me.lblDesc.Text = "Description"
        '
        'lblSysGrp
        '
        Me.lblSysGrp.AutoSize = True
        Me.lblSysGrp.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblSysGrp.Location = New System.Drawing.Point(84, 143)
        Me.lblSysGrp.Name = "lblSysGrp"
        Me.lblSysGrp.Size = New System.Drawing.Size(73, 13)
        Me.lblSysGrp.TabIndex = 19
        Me.lblSysGrp.Text = "System Group"
        '
        'lblPsswrd
        '
        Me.lblPsswrd.AutoSize = True
        Me.lblPsswrd.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblPsswrd.Location = New System.Drawing.Point(84, 117)
        Me.lblPsswrd.Name = "lblPsswrd"
        Me.lblPsswrd.Size = New System.Drawing.Size(91, 13)
        Me.lblPsswrd.TabIndex = 18
        Me.lblPsswrd.Text = "Confirm Password"
        '
        'lblPasswrd
        '
        Me.lblPasswrd.AutoSize = True
        Me.lblPasswrd.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblPasswrd.Location = New System.Drawing.Point(84, 91)
        Me.lblPasswrd.Name = "lblPasswrd"
        Me.lblPasswrd.Size = New System.Drawing.Size(53, 13)
        Me.lblPasswrd.TabIndex = 17
        Me.lblPasswrd.Text = "Password"
        '
        'lblSysUsr_Name
        '
        Me.lblSysUsr_Name.AutoSize = True
        Me.lblSysUsr_Name.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblSysUsr_Name.Location = New System.Drawing.Point(84, 65)
        Me.lblSysUsr_Name.Name = "lblSysUsr_Name"
        Me.lblSysUsr_Name.Size = New System.Drawing.Size(35, 13)
        Me.lblSysUsr_Name.TabIndex = 16
        Me.lblSysUsr_Name.Text = "Name"
        '
        'txtSysUsr_UsrName
        '
        Me.txtSysUsr_UsrName.Location = New System.Drawing.Point(216, 39)
        Me.txtSysUsr_UsrName.MaxLength = 25
        Me.txtSysUsr_UsrName.Name = "txtSysUsr_UsrName"
        Me.txtSysUsr_UsrName.Size = New System.Drawing.Size(261, 20)
        Me.txtSysUsr_UsrName.TabIndex = 15
        '
        'lblSysUsr_UsrName
        '
        Me.lblSysUsr_UsrName.AutoSize = True
        Me.lblSysUsr_UsrName.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblSysUsr_UsrName.Location = New System.Drawing.Point(84, 39)
        Me.lblSysUsr_UsrName.Name = "lblSysUsr_UsrName"
        Me.lblSysUsr_UsrName.Size = New System.Drawing.Size(60, 13)
        Me.lblSysUsr_UsrName.TabIndex = 14
        Me.lblSysUsr_UsrName.Text = "User Name"
        '
        'lblSysUsr_Title
        '
        Me.lblSysUsr_Title.AutoSize = True
        Me.lblSysUsr_Title.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblSysUsr_Title.Location = New System.Drawing.Point(23, 9)
        Me.lblSysUsr_Title.Name = "lblSysUsr_Title"
        Me.lblSysUsr_Title.Size = New System.Drawing.Size(121, 13)
        Me.lblSysUsr_Title.TabIndex = 13
        Me.lblSysUsr_Title.Text = "System User Information"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TsNew, Me.TsEdit, Me.TsDelete, Me.ToolStripSeparator3, Me.TsReport, Me.ToolStripSeparator4, Me.TsSave, Me.TsCancel, Me.ToolStripSeparator1, Me.TsClose, Me.TsReset})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.ToolStrip1.Size = New System.Drawing.Size(739, 43)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'TsNew
        '
        Me.TsNew.AutoSize = False
        Me.TsNew.Image = CType(resources.GetObject("TsNew.Image"), System.Drawing.Image)
        Me.TsNew.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsNew.Name = "TsNew"
        Me.TsNew.Size = New System.Drawing.Size(100, 42)
        Me.TsNew.Text = "New User"
        Me.TsNew.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'TsEdit
        '
        Me.TsEdit.Image = CType(resources.GetObject("TsEdit.Image"), System.Drawing.Image)
        Me.TsEdit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsEdit.Name = "TsEdit"
        Me.TsEdit.Size = New System.Drawing.Size(57, 40)
        Me.TsEdit.Text = "Edit User"
        Me.TsEdit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'TsDelete
        '
        Me.TsDelete.AutoSize = False
        Me.TsDelete.Image = CType(resources.GetObject("TsDelete.Image"), System.Drawing.Image)
        Me.TsDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsDelete.Name = "TsDelete"
        Me.TsDelete.Size = New System.Drawing.Size(100, 42)
        Me.TsDelete.Text = "Delete User"
        Me.TsDelete.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 43)
        '
        'TsReport
        '
        Me.TsReport.AutoSize = False
        Me.TsReport.Image = CType(resources.GetObject("TsReport.Image"), System.Drawing.Image)
        Me.TsReport.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsReport.Name = "TsReport"
        Me.TsReport.Size = New System.Drawing.Size(100, 42)
        Me.TsReport.Text = "Report"
        Me.TsReport.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 43)
        '
        'TsSave
        '
        Me.TsSave.AutoSize = False
        Me.TsSave.Image = CType(resources.GetObject("TsSave.Image"), System.Drawing.Image)
        Me.TsSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsSave.Name = "TsSave"
        Me.TsSave.Size = New System.Drawing.Size(100, 42)
        Me.TsSave.Text = "Save"
        Me.TsSave.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'TsCancel
        '
        Me.TsCancel.Image = CType(resources.GetObject("TsCancel.Image"), System.Drawing.Image)
        Me.TsCancel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsCancel.Name = "TsCancel"
        Me.TsCancel.Size = New System.Drawing.Size(47, 40)
        Me.TsCancel.Text = "Cancel"
        Me.TsCancel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 43)
        '
        'TsClose
        '
        Me.TsClose.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.TsClose.AutoSize = False
        Me.TsClose.Image = CType(resources.GetObject("TsClose.Image"), System.Drawing.Image)
        Me.TsClose.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsClose.Name = "TsClose"
        Me.TsClose.Size = New System.Drawing.Size(100, 42)
        Me.TsClose.Text = "Close"
        Me.TsClose.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'TsReset
        '
        Me.TsReset.Image = CType(resources.GetObject("TsReset.Image"), System.Drawing.Image)
        Me.TsReset.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsReset.Name = "TsReset"
        Me.TsReset.Size = New System.Drawing.Size(98, 40)
        Me.TsReset.Text = "Reset User Login"
        Me.TsReset.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.AutoSize = False
        Me.ToolStripButton3.Image = CType(resources.GetObject("ToolStripButton3.Image"), System.Drawing.Image)
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(100, 42)
        Me.ToolStripButton3.Text = "Edit System User"
        Me.ToolStripButton3.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'frmSysUser
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(739, 558)
        Me.Controls.Add(Me.SplitContainer1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSysUser"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "System User"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.Panel2.PerformLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        Me.SplitContainer2.Panel2.PerformLayout()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        CType(Me.dgvSysUsr, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents dgvSysUsr As System.Windows.Forms.DataGridView
    Friend WithEvents cboSysUsr_SysGrp As System.Windows.Forms.ComboBox
    Friend WithEvents txtSysUsr_Desc As System.Windows.Forms.TextBox
    Friend WithEvents txtSysUsr_ConPwd As System.Windows.Forms.TextBox
    Friend WithEvents txtSysUsr_Pwd As System.Windows.Forms.TextBox
    Friend WithEvents txtSysUsr_Name As System.Windows.Forms.TextBox
    Friend WithEvents lblDesc As System.Windows.Forms.Label
    Friend WithEvents lblSysGrp As System.Windows.Forms.Label
    Friend WithEvents lblPsswrd As System.Windows.Forms.Label
    Friend WithEvents lblPasswrd As System.Windows.Forms.Label
    Friend WithEvents lblSysUsr_Name As System.Windows.Forms.Label
    Friend WithEvents lblSysUsr_UsrName As System.Windows.Forms.Label
    Friend WithEvents lblSysUsr_Title As System.Windows.Forms.Label
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents TsNew As System.Windows.Forms.ToolStripButton
    Friend WithEvents TsDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents TsReport As System.Windows.Forms.ToolStripButton
    Friend WithEvents TsClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents TsSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents TsCancel As System.Windows.Forms.ToolStripButton
    Friend WithEvents TsEdit As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents txtSysUsr_UsrName As System.Windows.Forms.TextBox
    Friend WithEvents TsReset As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
End Class
