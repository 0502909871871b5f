<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDataFormat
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDataFormat))
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.cbbImp_CardType = New System.Windows.Forms.ComboBox
        Me.rbtnImp_No = New System.Windows.Forms.RadioButton
        Me.rbtnImp_Yes = New System.Windows.Forms.RadioButton
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.cbbImp_LiftAccTag = New System.Windows.Forms.ComboBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.cbbImp_DoorAccTag = New System.Windows.Forms.ComboBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.cbbImp_Post = New System.Windows.Forms.ComboBox
        Me.lblImp_Post = New System.Windows.Forms.Label
        Me.cbbImp_Dept = New System.Windows.Forms.ComboBox
        Me.lblImp_Dept = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.dtpImp_EDate = New System.Windows.Forms.DateTimePicker
        Me.dtpImp_SDate = New System.Windows.Forms.DateTimePicker
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtImp_StfName = New System.Windows.Forms.TextBox
        Me.lblImp_StfName = New System.Windows.Forms.Label
        Me.txtImp_StfNo = New System.Windows.Forms.TextBox
        Me.lblImp_StfNo = New System.Windows.Forms.Label
        Me.txtImp_CardNo = New System.Windows.Forms.TextBox
        Me.lblImp_CardNo = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.chkImp_VST = New System.Windows.Forms.CheckBox
        Me.chkImp_LiftAcc = New System.Windows.Forms.CheckBox
        Me.chkImp_DoorAcc = New System.Windows.Forms.CheckBox
        Me.chkImp_CPAcc = New System.Windows.Forms.CheckBox
        Me.tsCard = New System.Windows.Forms.ToolStrip
        Me.tsbtnCard_Cancel = New System.Windows.Forms.ToolStripButton
        Me.tsbtnCard_Save = New System.Windows.Forms.ToolStripButton
        Me.sfdExpCard = New System.Windows.Forms.SaveFileDialog
        Me.ErrProviderIMP = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.tsCard.SuspendLayout()
        CType(Me.ErrProviderIMP, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.GroupBox2)
        Me.SplitContainer1.Panel1.Controls.Add(Me.GroupBox1)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.tsCard)
        Me.SplitContainer1.Size = New System.Drawing.Size(506, 541)
        Me.SplitContainer1.SplitterDistance = 490
        Me.SplitContainer1.TabIndex = 0
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.cbbImp_CardType)
        Me.GroupBox2.Controls.Add(Me.rbtnImp_No)
        Me.GroupBox2.Controls.Add(Me.rbtnImp_Yes)
        Me.GroupBox2.Controls.Add(Me.Label24)
        Me.GroupBox2.Controls.Add(Me.Label25)
        Me.GroupBox2.Controls.Add(Me.cbbImp_LiftAccTag)
        Me.GroupBox2.Controls.Add(Me.Label20)
        Me.GroupBox2.Controls.Add(Me.Label22)
        Me.GroupBox2.Controls.Add(Me.cbbImp_DoorAccTag)
        Me.GroupBox2.Controls.Add(Me.Label16)
        Me.GroupBox2.Controls.Add(Me.Label15)
        Me.GroupBox2.Controls.Add(Me.Label18)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.Label23)
        Me.GroupBox2.Controls.Add(Me.cbbImp_Post)
        Me.GroupBox2.Controls.Add(Me.lblImp_Post)
        Me.GroupBox2.Controls.Add(Me.cbbImp_Dept)
        Me.GroupBox2.Controls.Add(Me.lblImp_Dept)
        Me.GroupBox2.Controls.Add(Me.Label17)
        Me.GroupBox2.Controls.Add(Me.Label14)
        Me.GroupBox2.Controls.Add(Me.dtpImp_EDate)
        Me.GroupBox2.Controls.Add(Me.dtpImp_SDate)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.txtImp_StfName)
        Me.GroupBox2.Controls.Add(Me.lblImp_StfName)
        Me.GroupBox2.Controls.Add(Me.txtImp_StfNo)
        Me.GroupBox2.Controls.Add(Me.lblImp_StfNo)
        Me.GroupBox2.Controls.Add(Me.txtImp_CardNo)
        Me.GroupBox2.Controls.Add(Me.lblImp_CardNo)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 62)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(482, 425)
        Me.GroupBox2.TabIndex = 9
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Import Format"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(102, 69)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(369, 13)
        Me.Label2.TabIndex = 117
        Me.Label2.Text = "(USR=User Card; GRD=Guard Card;VST=Visitor Card;TMP=Temporary Card)"
        '
        'cbbImp_CardType
        '
        Me.cbbImp_CardType.FormattingEnabled = True
        Me.cbbImp_CardType.Location = New System.Drawing.Point(105, 45)
        Me.cbbImp_CardType.Name = "cbbImp_CardType"
        Me.cbbImp_CardType.Size = New System.Drawing.Size(121, 21)
        Me.cbbImp_CardType.TabIndex = 116
        '
        'rbtnImp_No
        '
        Me.rbtnImp_No.AutoSize = True
        Me.rbtnImp_No.Location = New System.Drawing.Point(167, 93)
        Me.rbtnImp_No.Name = "rbtnImp_No"
        Me.rbtnImp_No.Size = New System.Drawing.Size(39, 17)
        Me.rbtnImp_No.TabIndex = 115
        Me.rbtnImp_No.Text = "No"
        Me.rbtnImp_No.UseVisualStyleBackColor = True
        '
        'rbtnImp_Yes
        '
        Me.rbtnImp_Yes.AutoSize = True
        Me.rbtnImp_Yes.Checked = True
        Me.rbtnImp_Yes.Location = New System.Drawing.Point(105, 93)
        Me.rbtnImp_Yes.Name = "rbtnImp_Yes"
        Me.rbtnImp_Yes.Size = New System.Drawing.Size(43, 17)
        Me.rbtnImp_Yes.TabIndex = 114
        Me.rbtnImp_Yes.TabStop = True
        Me.rbtnImp_Yes.Text = "Yes"
        Me.rbtnImp_Yes.UseVisualStyleBackColor = True
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.ForeColor = System.Drawing.Color.Red
        Me.Label24.Location = New System.Drawing.Point(6, 389)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(11, 13)
        Me.Label24.TabIndex = 113
        Me.Label24.Text = "*"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(102, 410)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(268, 13)
        Me.Label25.TabIndex = 112
        Me.Label25.Text = "(Note : Value must be unique. Max 25 character lenght)"
        '
        'cbbImp_LiftAccTag
        '
        Me.cbbImp_LiftAccTag.Enabled = False
        Me.cbbImp_LiftAccTag.FormattingEnabled = True
        Me.cbbImp_LiftAccTag.Location = New System.Drawing.Point(105, 386)
        Me.cbbImp_LiftAccTag.Name = "cbbImp_LiftAccTag"
        Me.cbbImp_LiftAccTag.Size = New System.Drawing.Size(204, 21)
        Me.cbbImp_LiftAccTag.TabIndex = 111
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.ForeColor = System.Drawing.Color.Red
        Me.Label20.Location = New System.Drawing.Point(6, 342)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(11, 13)
        Me.Label20.TabIndex = 110
        Me.Label20.Text = "*"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(102, 363)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(268, 13)
        Me.Label22.TabIndex = 109
        Me.Label22.Text = "(Note : Value must be unique. Max 25 character lenght)"
        '
        'cbbImp_DoorAccTag
        '
        Me.cbbImp_DoorAccTag.FormattingEnabled = True
        Me.cbbImp_DoorAccTag.Location = New System.Drawing.Point(105, 339)
        Me.cbbImp_DoorAccTag.Name = "cbbImp_DoorAccTag"
        Me.cbbImp_DoorAccTag.Size = New System.Drawing.Size(204, 21)
        Me.cbbImp_DoorAccTag.TabIndex = 108
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.ForeColor = System.Drawing.Color.Red
        Me.Label16.Location = New System.Drawing.Point(6, 291)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(11, 13)
        Me.Label16.TabIndex = 107
        Me.Label16.Text = "*"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.ForeColor = System.Drawing.Color.Red
        Me.Label15.Location = New System.Drawing.Point(6, 242)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(11, 13)
        Me.Label15.TabIndex = 105
        Me.Label15.Text = "*"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(102, 312)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(268, 13)
        Me.Label18.TabIndex = 104
        Me.Label18.Text = "(Note : Value must be unique. Max 25 character lenght)"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(102, 263)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(268, 13)
        Me.Label1.TabIndex = 103
        Me.Label1.Text = "(Note : Value must be unique. Max 25 character lenght)"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(15, 389)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(84, 13)
        Me.Label23.TabIndex = 100
        Me.Label23.Text = "Lift Accessibility "
        '
        'cbbImp_Post
        '
        Me.cbbImp_Post.FormattingEnabled = True
        Me.cbbImp_Post.Location = New System.Drawing.Point(105, 288)
        Me.cbbImp_Post.Name = "cbbImp_Post"
        Me.cbbImp_Post.Size = New System.Drawing.Size(204, 21)
        Me.cbbImp_Post.TabIndex = 98
        '
        'lblImp_Post
        '
        Me.lblImp_Post.AutoSize = True
        Me.lblImp_Post.Location = New System.Drawing.Point(13, 291)
        Me.lblImp_Post.Name = "lblImp_Post"
        Me.lblImp_Post.Size = New System.Drawing.Size(44, 13)
        Me.lblImp_Post.TabIndex = 97
        Me.lblImp_Post.Text = "Position"
        '
        'cbbImp_Dept
        '
        Me.cbbImp_Dept.FormattingEnabled = True
        Me.cbbImp_Dept.Location = New System.Drawing.Point(105, 239)
        Me.cbbImp_Dept.Name = "cbbImp_Dept"
        Me.cbbImp_Dept.Size = New System.Drawing.Size(204, 21)
        Me.cbbImp_Dept.TabIndex = 95
        '
        'lblImp_Dept
        '
        Me.lblImp_Dept.AutoSize = True
        Me.lblImp_Dept.Location = New System.Drawing.Point(13, 242)
        Me.lblImp_Dept.Name = "lblImp_Dept"
        Me.lblImp_Dept.Size = New System.Drawing.Size(62, 13)
        Me.lblImp_Dept.TabIndex = 94
        Me.lblImp_Dept.Text = "Department"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(13, 95)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(52, 13)
        Me.Label17.TabIndex = 91
        Me.Label17.Text = "Skip APB"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(13, 48)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(56, 13)
        Me.Label14.TabIndex = 88
        Me.Label14.Text = "Card Type"
        '
        'dtpImp_EDate
        '
        Me.dtpImp_EDate.CustomFormat = "dd/MM/yyyy"
        Me.dtpImp_EDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpImp_EDate.Location = New System.Drawing.Point(336, 19)
        Me.dtpImp_EDate.Name = "dtpImp_EDate"
        Me.dtpImp_EDate.Size = New System.Drawing.Size(121, 20)
        Me.dtpImp_EDate.TabIndex = 86
        Me.dtpImp_EDate.Value = New Date(2007, 11, 13, 0, 0, 0, 0)
        '
        'dtpImp_SDate
        '
        Me.dtpImp_SDate.CustomFormat = "dd/MM/yyyy"
        Me.dtpImp_SDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpImp_SDate.Location = New System.Drawing.Point(105, 19)
        Me.dtpImp_SDate.Name = "dtpImp_SDate"
        Me.dtpImp_SDate.Size = New System.Drawing.Size(121, 20)
        Me.dtpImp_SDate.TabIndex = 85
        Me.dtpImp_SDate.Value = New Date(2007, 11, 13, 0, 0, 0, 0)
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.ForeColor = System.Drawing.Color.Red
        Me.Label12.Location = New System.Drawing.Point(6, 216)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(11, 13)
        Me.Label12.TabIndex = 16
        Me.Label12.Text = "*"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.ForeColor = System.Drawing.Color.Red
        Me.Label11.Location = New System.Drawing.Point(6, 169)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(11, 13)
        Me.Label11.TabIndex = 15
        Me.Label11.Text = "*"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.ForeColor = System.Drawing.Color.Red
        Me.Label10.Location = New System.Drawing.Point(6, 121)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(11, 13)
        Me.Label10.TabIndex = 14
        Me.Label10.Text = "*"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(102, 189)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(268, 13)
        Me.Label9.TabIndex = 13
        Me.Label9.Text = "(Note : Value must be unique. Max 20 character lenght)"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(102, 141)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(150, 13)
        Me.Label8.TabIndex = 12
        Me.Label8.Text = "(Note : Value must be unique.)"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(13, 342)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(90, 13)
        Me.Label7.TabIndex = 10
        Me.Label7.Text = "Door Accessibility"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(251, 23)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(61, 13)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "Expiry Date"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(13, 23)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(64, 13)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "Date Joined"
        '
        'txtImp_StfName
        '
        Me.txtImp_StfName.Location = New System.Drawing.Point(105, 213)
        Me.txtImp_StfName.Name = "txtImp_StfName"
        Me.txtImp_StfName.Size = New System.Drawing.Size(204, 20)
        Me.txtImp_StfName.TabIndex = 5
        Me.txtImp_StfName.Text = "Stf Name 01"
        '
        'lblImp_StfName
        '
        Me.lblImp_StfName.AutoSize = True
        Me.lblImp_StfName.Location = New System.Drawing.Point(13, 216)
        Me.lblImp_StfName.Name = "lblImp_StfName"
        Me.lblImp_StfName.Size = New System.Drawing.Size(60, 13)
        Me.lblImp_StfName.TabIndex = 4
        Me.lblImp_StfName.Text = "Staff Name"
        '
        'txtImp_StfNo
        '
        Me.txtImp_StfNo.Location = New System.Drawing.Point(105, 166)
        Me.txtImp_StfNo.Name = "txtImp_StfNo"
        Me.txtImp_StfNo.Size = New System.Drawing.Size(121, 20)
        Me.txtImp_StfNo.TabIndex = 3
        Me.txtImp_StfNo.Text = "Stf 01"
        '
        'lblImp_StfNo
        '
        Me.lblImp_StfNo.AutoSize = True
        Me.lblImp_StfNo.Location = New System.Drawing.Point(13, 169)
        Me.lblImp_StfNo.Name = "lblImp_StfNo"
        Me.lblImp_StfNo.Size = New System.Drawing.Size(46, 13)
        Me.lblImp_StfNo.TabIndex = 2
        Me.lblImp_StfNo.Text = "Staff No"
        '
        'txtImp_CardNo
        '
        Me.txtImp_CardNo.Location = New System.Drawing.Point(105, 118)
        Me.txtImp_CardNo.MaxLength = 10
        Me.txtImp_CardNo.Name = "txtImp_CardNo"
        Me.txtImp_CardNo.Size = New System.Drawing.Size(121, 20)
        Me.txtImp_CardNo.TabIndex = 1
        Me.txtImp_CardNo.Text = "123456"
        '
        'lblImp_CardNo
        '
        Me.lblImp_CardNo.AutoSize = True
        Me.lblImp_CardNo.Location = New System.Drawing.Point(13, 121)
        Me.lblImp_CardNo.Name = "lblImp_CardNo"
        Me.lblImp_CardNo.Size = New System.Drawing.Size(46, 13)
        Me.lblImp_CardNo.TabIndex = 0
        Me.lblImp_CardNo.Text = "Card No"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkImp_VST)
        Me.GroupBox1.Controls.Add(Me.chkImp_LiftAcc)
        Me.GroupBox1.Controls.Add(Me.chkImp_DoorAcc)
        Me.GroupBox1.Controls.Add(Me.chkImp_CPAcc)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 2)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(482, 54)
        Me.GroupBox1.TabIndex = 8
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "License Types"
        '
        'chkImp_VST
        '
        Me.chkImp_VST.AutoSize = True
        Me.chkImp_VST.Location = New System.Drawing.Point(300, 31)
        Me.chkImp_VST.Name = "chkImp_VST"
        Me.chkImp_VST.Size = New System.Drawing.Size(119, 17)
        Me.chkImp_VST.TabIndex = 3
        Me.chkImp_VST.Text = "Visitor Management"
        Me.chkImp_VST.UseVisualStyleBackColor = True
        Me.chkImp_VST.Visible = False
        '
        'chkImp_LiftAcc
        '
        Me.chkImp_LiftAcc.AutoSize = True
        Me.chkImp_LiftAcc.Location = New System.Drawing.Point(216, 31)
        Me.chkImp_LiftAcc.Name = "chkImp_LiftAcc"
        Me.chkImp_LiftAcc.Size = New System.Drawing.Size(78, 17)
        Me.chkImp_LiftAcc.TabIndex = 2
        Me.chkImp_LiftAcc.Text = "Lift Access"
        Me.chkImp_LiftAcc.UseVisualStyleBackColor = True
        '
        'chkImp_DoorAcc
        '
        Me.chkImp_DoorAcc.AutoSize = True
        Me.chkImp_DoorAcc.Checked = True
        Me.chkImp_DoorAcc.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkImp_DoorAcc.Enabled = False
        Me.chkImp_DoorAcc.Location = New System.Drawing.Point(12, 31)
        Me.chkImp_DoorAcc.Name = "chkImp_DoorAcc"
        Me.chkImp_DoorAcc.Size = New System.Drawing.Size(87, 17)
        Me.chkImp_DoorAcc.TabIndex = 1
        Me.chkImp_DoorAcc.Text = "Door Access"
        Me.chkImp_DoorAcc.UseVisualStyleBackColor = True
        '
        'chkImp_CPAcc
        '
        Me.chkImp_CPAcc.AutoSize = True
        Me.chkImp_CPAcc.Location = New System.Drawing.Point(105, 31)
        Me.chkImp_CPAcc.Name = "chkImp_CPAcc"
        Me.chkImp_CPAcc.Size = New System.Drawing.Size(105, 17)
        Me.chkImp_CPAcc.TabIndex = 0
        Me.chkImp_CPAcc.Text = "Car Park Access"
        Me.chkImp_CPAcc.UseVisualStyleBackColor = True
        '
        'tsCard
        '
        Me.tsCard.AutoSize = False
        Me.tsCard.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tsCard.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsCard.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.tsCard.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbtnCard_Cancel, Me.tsbtnCard_Save})
        Me.tsCard.Location = New System.Drawing.Point(0, 0)
        Me.tsCard.Name = "tsCard"
        Me.tsCard.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.tsCard.Size = New System.Drawing.Size(506, 47)
        Me.tsCard.TabIndex = 101
        Me.tsCard.Text = "ToolStrip1"
        '
        'tsbtnCard_Cancel
        '
        Me.tsbtnCard_Cancel.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbtnCard_Cancel.AutoSize = False
        Me.tsbtnCard_Cancel.Image = CType(resources.GetObject("tsbtnCard_Cancel.Image"), System.Drawing.Image)
        Me.tsbtnCard_Cancel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnCard_Cancel.Name = "tsbtnCard_Cancel"
        Me.tsbtnCard_Cancel.Size = New System.Drawing.Size(100, 42)
        Me.tsbtnCard_Cancel.Text = "Cancel"
        Me.tsbtnCard_Cancel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbtnCard_Save
        '
        Me.tsbtnCard_Save.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbtnCard_Save.AutoSize = False
        Me.tsbtnCard_Save.Image = CType(resources.GetObject("tsbtnCard_Save.Image"), System.Drawing.Image)
        Me.tsbtnCard_Save.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnCard_Save.Name = "tsbtnCard_Save"
        Me.tsbtnCard_Save.Size = New System.Drawing.Size(100, 42)
        Me.tsbtnCard_Save.Text = "&Save Data Format"
        Me.tsbtnCard_Save.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'sfdExpCard
        '
        Me.sfdExpCard.DefaultExt = "csv"
        Me.sfdExpCard.Filter = "CSV Files|*.csv|All Files|*.*"
        Me.sfdExpCard.Title = "Export Card(s)"
        '
        'ErrProviderIMP
        '
        Me.ErrProviderIMP.ContainerControl = Me
        '
        'frmDataFormat
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(506, 541)
        Me.Controls.Add(Me.SplitContainer1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmDataFormat"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Import Data Format"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.tsCard.ResumeLayout(False)
        Me.tsCard.PerformLayout()
        CType(Me.ErrProviderIMP, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents rbtnImp_No As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnImp_Yes As System.Windows.Forms.RadioButton
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents cbbImp_LiftAccTag As System.Windows.Forms.ComboBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents cbbImp_DoorAccTag As System.Windows.Forms.ComboBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents cbbImp_Post As System.Windows.Forms.ComboBox
    Friend WithEvents lblImp_Post As System.Windows.Forms.Label
    Friend WithEvents cbbImp_Dept As System.Windows.Forms.ComboBox
    Friend WithEvents lblImp_Dept As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents dtpImp_EDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpImp_SDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtImp_StfName As System.Windows.Forms.TextBox
    Friend WithEvents lblImp_StfName As System.Windows.Forms.Label
    Friend WithEvents txtImp_StfNo As System.Windows.Forms.TextBox
    Friend WithEvents lblImp_StfNo As System.Windows.Forms.Label
    Friend WithEvents txtImp_CardNo As System.Windows.Forms.TextBox
    Friend WithEvents lblImp_CardNo As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents chkImp_VST As System.Windows.Forms.CheckBox
    Friend WithEvents chkImp_LiftAcc As System.Windows.Forms.CheckBox
    Friend WithEvents chkImp_DoorAcc As System.Windows.Forms.CheckBox
    Friend WithEvents chkImp_CPAcc As System.Windows.Forms.CheckBox
    Friend WithEvents tsCard As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbtnCard_Save As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnCard_Cancel As System.Windows.Forms.ToolStripButton
    Friend WithEvents sfdExpCard As System.Windows.Forms.SaveFileDialog
    Friend WithEvents cbbImp_CardType As System.Windows.Forms.ComboBox
    Friend WithEvents ErrProviderIMP As System.Windows.Forms.ErrorProvider
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
