<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDelCards_Sort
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
        Me.GrpBoxCards = New System.Windows.Forms.GroupBox
        Me.cbbLiftAccE = New System.Windows.Forms.ComboBox
        Me.cbbLiftAccS = New System.Windows.Forms.ComboBox
        Me.chkLiftAcc = New System.Windows.Forms.CheckBox
        Me.cbbDoorAccE = New System.Windows.Forms.ComboBox
        Me.cbbDoorAccS = New System.Windows.Forms.ComboBox
        Me.chkDoorAcc = New System.Windows.Forms.CheckBox
        Me.cbbCards_PostE = New System.Windows.Forms.ComboBox
        Me.cbbCards_PostS = New System.Windows.Forms.ComboBox
        Me.chkCards_Post = New System.Windows.Forms.CheckBox
        Me.cbbCards_DeptE = New System.Windows.Forms.ComboBox
        Me.cbbCards_DeptS = New System.Windows.Forms.ComboBox
        Me.chkCards_Dept = New System.Windows.Forms.CheckBox
        Me.DtpExpDateE = New System.Windows.Forms.DateTimePicker
        Me.DtpExpDateS = New System.Windows.Forms.DateTimePicker
        Me.CbbCardTypeE = New System.Windows.Forms.ComboBox
        Me.CbbCardTypeS = New System.Windows.Forms.ComboBox
        Me.ChkCardType = New System.Windows.Forms.CheckBox
        Me.CbbStfNameCardE = New System.Windows.Forms.ComboBox
        Me.CbbStfNameCardS = New System.Windows.Forms.ComboBox
        Me.ChkStfNameCard = New System.Windows.Forms.CheckBox
        Me.CbbStfnoCardE = New System.Windows.Forms.ComboBox
        Me.CbbStfnoCardS = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.CbbCardnoE = New System.Windows.Forms.ComboBox
        Me.CbbCardnoS = New System.Windows.Forms.ComboBox
        Me.ChkExpiryDate = New System.Windows.Forms.CheckBox
        Me.ChkStfNoCard = New System.Windows.Forms.CheckBox
        Me.ChkCardNo = New System.Windows.Forms.CheckBox
        Me.BtnDone = New System.Windows.Forms.Button
        Me.GrpBoxPersonnel = New System.Windows.Forms.GroupBox
        Me.CbbDeptTagPerE = New System.Windows.Forms.ComboBox
        Me.CbbDeptTagPerS = New System.Windows.Forms.ComboBox
        Me.ChkDeptTagPer = New System.Windows.Forms.CheckBox
        Me.CbbPostTagPerE = New System.Windows.Forms.ComboBox
        Me.CbbStfnamePerE = New System.Windows.Forms.ComboBox
        Me.CbbStfnamePerS = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.CbbStfnoPerE = New System.Windows.Forms.ComboBox
        Me.CbbStfnoPerS = New System.Windows.Forms.ComboBox
        Me.ChkPostTagPer = New System.Windows.Forms.CheckBox
        Me.ChkStfnamePer = New System.Windows.Forms.CheckBox
        Me.ChkStfnoPer = New System.Windows.Forms.CheckBox
        Me.CbbPostTagPerS = New System.Windows.Forms.ComboBox
        Me.GrpBoxDept = New System.Windows.Forms.GroupBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.CbbDeptTagDeptE = New System.Windows.Forms.ComboBox
        Me.CbbDeptTagDeptS = New System.Windows.Forms.ComboBox
        Me.ChkDeptTagDept = New System.Windows.Forms.CheckBox
        Me.GrpBoxPost = New System.Windows.Forms.GroupBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.CbbPostTagPostE = New System.Windows.Forms.ComboBox
        Me.CbbPostTagPostS = New System.Windows.Forms.ComboBox
        Me.ChkPostTagPost = New System.Windows.Forms.CheckBox
        Me.GrpBoxCards.SuspendLayout()
        Me.GrpBoxPersonnel.SuspendLayout()
        Me.GrpBoxDept.SuspendLayout()
        Me.GrpBoxPost.SuspendLayout()
        Me.SuspendLayout()
        '
        'GrpBoxCards
        '
        Me.GrpBoxCards.Controls.Add(Me.cbbLiftAccE)
        Me.GrpBoxCards.Controls.Add(Me.cbbLiftAccS)
        Me.GrpBoxCards.Controls.Add(Me.chkLiftAcc)
        Me.GrpBoxCards.Controls.Add(Me.cbbDoorAccE)
        Me.GrpBoxCards.Controls.Add(Me.cbbDoorAccS)
        Me.GrpBoxCards.Controls.Add(Me.chkDoorAcc)
        Me.GrpBoxCards.Controls.Add(Me.cbbCards_PostE)
        Me.GrpBoxCards.Controls.Add(Me.cbbCards_PostS)
        Me.GrpBoxCards.Controls.Add(Me.chkCards_Post)
        Me.GrpBoxCards.Controls.Add(Me.cbbCards_DeptE)
        Me.GrpBoxCards.Controls.Add(Me.cbbCards_DeptS)
        Me.GrpBoxCards.Controls.Add(Me.chkCards_Dept)
        Me.GrpBoxCards.Controls.Add(Me.DtpExpDateE)
        Me.GrpBoxCards.Controls.Add(Me.DtpExpDateS)
        Me.GrpBoxCards.Controls.Add(Me.CbbCardTypeE)
        Me.GrpBoxCards.Controls.Add(Me.CbbCardTypeS)
        Me.GrpBoxCards.Controls.Add(Me.ChkCardType)
        Me.GrpBoxCards.Controls.Add(Me.CbbStfNameCardE)
        Me.GrpBoxCards.Controls.Add(Me.CbbStfNameCardS)
        Me.GrpBoxCards.Controls.Add(Me.ChkStfNameCard)
        Me.GrpBoxCards.Controls.Add(Me.CbbStfnoCardE)
        Me.GrpBoxCards.Controls.Add(Me.CbbStfnoCardS)
        Me.GrpBoxCards.Controls.Add(Me.Label2)
        Me.GrpBoxCards.Controls.Add(Me.Label1)
        Me.GrpBoxCards.Controls.Add(Me.CbbCardnoE)
        Me.GrpBoxCards.Controls.Add(Me.CbbCardnoS)
        Me.GrpBoxCards.Controls.Add(Me.ChkExpiryDate)
        Me.GrpBoxCards.Controls.Add(Me.ChkStfNoCard)
        Me.GrpBoxCards.Controls.Add(Me.ChkCardNo)
        Me.GrpBoxCards.Location = New System.Drawing.Point(12, 3)
        Me.GrpBoxCards.Name = "GrpBoxCards"
        Me.GrpBoxCards.Size = New System.Drawing.Size(521, 263)
        Me.GrpBoxCards.TabIndex = 0
        Me.GrpBoxCards.TabStop = False
        Me.GrpBoxCards.Text = "Cards"
        '
        'cbbLiftAccE
        '
        Me.cbbLiftAccE.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbbLiftAccE.Enabled = False
        Me.cbbLiftAccE.FormattingEnabled = True
        Me.cbbLiftAccE.Location = New System.Drawing.Point(333, 232)
        Me.cbbLiftAccE.Name = "cbbLiftAccE"
        Me.cbbLiftAccE.Size = New System.Drawing.Size(155, 21)
        Me.cbbLiftAccE.TabIndex = 36
        '
        'cbbLiftAccS
        '
        Me.cbbLiftAccS.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbbLiftAccS.Enabled = False
        Me.cbbLiftAccS.FormattingEnabled = True
        Me.cbbLiftAccS.Location = New System.Drawing.Point(132, 232)
        Me.cbbLiftAccS.Name = "cbbLiftAccS"
        Me.cbbLiftAccS.Size = New System.Drawing.Size(155, 21)
        Me.cbbLiftAccS.TabIndex = 35
        '
        'chkLiftAcc
        '
        Me.chkLiftAcc.AutoSize = True
        Me.chkLiftAcc.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.chkLiftAcc.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chkLiftAcc.Location = New System.Drawing.Point(24, 234)
        Me.chkLiftAcc.Name = "chkLiftAcc"
        Me.chkLiftAcc.Size = New System.Drawing.Size(100, 17)
        Me.chkLiftAcc.TabIndex = 34
        Me.chkLiftAcc.Text = "Lift Accessibility"
        Me.chkLiftAcc.UseVisualStyleBackColor = True
        '
        'cbbDoorAccE
        '
        Me.cbbDoorAccE.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbbDoorAccE.Enabled = False
        Me.cbbDoorAccE.FormattingEnabled = True
        Me.cbbDoorAccE.Location = New System.Drawing.Point(333, 206)
        Me.cbbDoorAccE.Name = "cbbDoorAccE"
        Me.cbbDoorAccE.Size = New System.Drawing.Size(155, 21)
        Me.cbbDoorAccE.TabIndex = 33
        '
        'cbbDoorAccS
        '
        Me.cbbDoorAccS.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbbDoorAccS.Enabled = False
        Me.cbbDoorAccS.FormattingEnabled = True
        Me.cbbDoorAccS.Location = New System.Drawing.Point(132, 206)
        Me.cbbDoorAccS.Name = "cbbDoorAccS"
        Me.cbbDoorAccS.Size = New System.Drawing.Size(155, 21)
        Me.cbbDoorAccS.TabIndex = 32
        '
        'chkDoorAcc
        '
        Me.chkDoorAcc.AutoSize = True
        Me.chkDoorAcc.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.chkDoorAcc.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chkDoorAcc.Location = New System.Drawing.Point(24, 208)
        Me.chkDoorAcc.Name = "chkDoorAcc"
        Me.chkDoorAcc.Size = New System.Drawing.Size(109, 17)
        Me.chkDoorAcc.TabIndex = 31
        Me.chkDoorAcc.Text = "Door Accessibility"
        Me.chkDoorAcc.UseVisualStyleBackColor = True
        '
        'cbbCards_PostE
        '
        Me.cbbCards_PostE.Enabled = False
        Me.cbbCards_PostE.FormattingEnabled = True
        Me.cbbCards_PostE.Location = New System.Drawing.Point(332, 156)
        Me.cbbCards_PostE.Name = "cbbCards_PostE"
        Me.cbbCards_PostE.Size = New System.Drawing.Size(155, 21)
        Me.cbbCards_PostE.TabIndex = 30
        '
        'cbbCards_PostS
        '
        Me.cbbCards_PostS.Enabled = False
        Me.cbbCards_PostS.FormattingEnabled = True
        Me.cbbCards_PostS.Location = New System.Drawing.Point(132, 156)
        Me.cbbCards_PostS.Name = "cbbCards_PostS"
        Me.cbbCards_PostS.Size = New System.Drawing.Size(155, 21)
        Me.cbbCards_PostS.TabIndex = 29
        '
        'chkCards_Post
        '
        Me.chkCards_Post.AutoSize = True
        Me.chkCards_Post.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.chkCards_Post.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chkCards_Post.Location = New System.Drawing.Point(24, 158)
        Me.chkCards_Post.Name = "chkCards_Post"
        Me.chkCards_Post.Size = New System.Drawing.Size(63, 17)
        Me.chkCards_Post.TabIndex = 28
        Me.chkCards_Post.Text = "Position"
        Me.chkCards_Post.UseVisualStyleBackColor = True
        '
        'cbbCards_DeptE
        '
        Me.cbbCards_DeptE.Enabled = False
        Me.cbbCards_DeptE.FormattingEnabled = True
        Me.cbbCards_DeptE.Location = New System.Drawing.Point(332, 130)
        Me.cbbCards_DeptE.Name = "cbbCards_DeptE"
        Me.cbbCards_DeptE.Size = New System.Drawing.Size(155, 21)
        Me.cbbCards_DeptE.TabIndex = 27
        '
        'cbbCards_DeptS
        '
        Me.cbbCards_DeptS.Enabled = False
        Me.cbbCards_DeptS.FormattingEnabled = True
        Me.cbbCards_DeptS.Location = New System.Drawing.Point(132, 130)
        Me.cbbCards_DeptS.Name = "cbbCards_DeptS"
        Me.cbbCards_DeptS.Size = New System.Drawing.Size(155, 21)
        Me.cbbCards_DeptS.TabIndex = 26
        '
        'chkCards_Dept
        '
        Me.chkCards_Dept.AutoSize = True
        Me.chkCards_Dept.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.chkCards_Dept.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chkCards_Dept.Location = New System.Drawing.Point(24, 132)
        Me.chkCards_Dept.Name = "chkCards_Dept"
        Me.chkCards_Dept.Size = New System.Drawing.Size(81, 17)
        Me.chkCards_Dept.TabIndex = 25
        Me.chkCards_Dept.Text = "Department"
        Me.chkCards_Dept.UseVisualStyleBackColor = True
        '
        'DtpExpDateE
        '
        Me.DtpExpDateE.CustomFormat = "dd/MM/yyyy"
        Me.DtpExpDateE.Enabled = False
        Me.DtpExpDateE.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtpExpDateE.Location = New System.Drawing.Point(332, 105)
        Me.DtpExpDateE.Name = "DtpExpDateE"
        Me.DtpExpDateE.Size = New System.Drawing.Size(155, 20)
        Me.DtpExpDateE.TabIndex = 18
        Me.DtpExpDateE.Value = New Date(2008, 11, 27, 0, 0, 0, 0)
        '
        'DtpExpDateS
        '
        Me.DtpExpDateS.CustomFormat = "dd/MM/yyyy"
        Me.DtpExpDateS.Enabled = False
        Me.DtpExpDateS.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtpExpDateS.Location = New System.Drawing.Point(132, 105)
        Me.DtpExpDateS.Name = "DtpExpDateS"
        Me.DtpExpDateS.Size = New System.Drawing.Size(155, 20)
        Me.DtpExpDateS.TabIndex = 17
        Me.DtpExpDateS.Value = New Date(2008, 11, 27, 0, 0, 0, 0)
        '
        'CbbCardTypeE
        '
        Me.CbbCardTypeE.Enabled = False
        Me.CbbCardTypeE.FormattingEnabled = True
        Me.CbbCardTypeE.Location = New System.Drawing.Point(332, 180)
        Me.CbbCardTypeE.Name = "CbbCardTypeE"
        Me.CbbCardTypeE.Size = New System.Drawing.Size(155, 21)
        Me.CbbCardTypeE.TabIndex = 16
        '
        'CbbCardTypeS
        '
        Me.CbbCardTypeS.Enabled = False
        Me.CbbCardTypeS.FormattingEnabled = True
        Me.CbbCardTypeS.Location = New System.Drawing.Point(132, 180)
        Me.CbbCardTypeS.Name = "CbbCardTypeS"
        Me.CbbCardTypeS.Size = New System.Drawing.Size(155, 21)
        Me.CbbCardTypeS.TabIndex = 15
        '
        'ChkCardType
        '
        Me.ChkCardType.AutoSize = True
        Me.ChkCardType.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ChkCardType.Location = New System.Drawing.Point(24, 182)
        Me.ChkCardType.Name = "ChkCardType"
        Me.ChkCardType.Size = New System.Drawing.Size(75, 17)
        Me.ChkCardType.TabIndex = 14
        Me.ChkCardType.Text = "Card Type"
        Me.ChkCardType.UseVisualStyleBackColor = True
        '
        'CbbStfNameCardE
        '
        Me.CbbStfNameCardE.Enabled = False
        Me.CbbStfNameCardE.FormattingEnabled = True
        Me.CbbStfNameCardE.Location = New System.Drawing.Point(332, 79)
        Me.CbbStfNameCardE.Name = "CbbStfNameCardE"
        Me.CbbStfNameCardE.Size = New System.Drawing.Size(155, 21)
        Me.CbbStfNameCardE.TabIndex = 13
        '
        'CbbStfNameCardS
        '
        Me.CbbStfNameCardS.Enabled = False
        Me.CbbStfNameCardS.FormattingEnabled = True
        Me.CbbStfNameCardS.Location = New System.Drawing.Point(132, 79)
        Me.CbbStfNameCardS.Name = "CbbStfNameCardS"
        Me.CbbStfNameCardS.Size = New System.Drawing.Size(155, 21)
        Me.CbbStfNameCardS.TabIndex = 12
        '
        'ChkStfNameCard
        '
        Me.ChkStfNameCard.AutoSize = True
        Me.ChkStfNameCard.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ChkStfNameCard.Location = New System.Drawing.Point(24, 81)
        Me.ChkStfNameCard.Name = "ChkStfNameCard"
        Me.ChkStfNameCard.Size = New System.Drawing.Size(79, 17)
        Me.ChkStfNameCard.TabIndex = 11
        Me.ChkStfNameCard.Text = "Staff Name"
        Me.ChkStfNameCard.UseVisualStyleBackColor = True
        '
        'CbbStfnoCardE
        '
        Me.CbbStfnoCardE.Enabled = False
        Me.CbbStfnoCardE.FormattingEnabled = True
        Me.CbbStfnoCardE.Location = New System.Drawing.Point(332, 53)
        Me.CbbStfnoCardE.Name = "CbbStfnoCardE"
        Me.CbbStfnoCardE.Size = New System.Drawing.Size(155, 21)
        Me.CbbStfnoCardE.TabIndex = 8
        '
        'CbbStfnoCardS
        '
        Me.CbbStfnoCardS.Enabled = False
        Me.CbbStfnoCardS.FormattingEnabled = True
        Me.CbbStfnoCardS.Location = New System.Drawing.Point(132, 53)
        Me.CbbStfnoCardS.Name = "CbbStfnoCardS"
        Me.CbbStfnoCardS.Size = New System.Drawing.Size(155, 21)
        Me.CbbStfnoCardS.TabIndex = 7
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(377, 11)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(26, 13)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "End"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(167, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(29, 13)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Start"
        '
        'CbbCardnoE
        '
        Me.CbbCardnoE.Enabled = False
        Me.CbbCardnoE.FormattingEnabled = True
        Me.CbbCardnoE.Location = New System.Drawing.Point(332, 27)
        Me.CbbCardnoE.Name = "CbbCardnoE"
        Me.CbbCardnoE.Size = New System.Drawing.Size(155, 21)
        Me.CbbCardnoE.TabIndex = 4
        '
        'CbbCardnoS
        '
        Me.CbbCardnoS.Enabled = False
        Me.CbbCardnoS.FormattingEnabled = True
        Me.CbbCardnoS.Location = New System.Drawing.Point(132, 27)
        Me.CbbCardnoS.Name = "CbbCardnoS"
        Me.CbbCardnoS.Size = New System.Drawing.Size(155, 21)
        Me.CbbCardnoS.TabIndex = 3
        '
        'ChkExpiryDate
        '
        Me.ChkExpiryDate.AutoSize = True
        Me.ChkExpiryDate.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ChkExpiryDate.Location = New System.Drawing.Point(25, 108)
        Me.ChkExpiryDate.Name = "ChkExpiryDate"
        Me.ChkExpiryDate.Size = New System.Drawing.Size(105, 17)
        Me.ChkExpiryDate.TabIndex = 2
        Me.ChkExpiryDate.Text = "Card Expiry Date"
        Me.ChkExpiryDate.UseVisualStyleBackColor = True
        '
        'ChkStfNoCard
        '
        Me.ChkStfNoCard.AutoSize = True
        Me.ChkStfNoCard.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ChkStfNoCard.Location = New System.Drawing.Point(24, 53)
        Me.ChkStfNoCard.Name = "ChkStfNoCard"
        Me.ChkStfNoCard.Size = New System.Drawing.Size(65, 17)
        Me.ChkStfNoCard.TabIndex = 1
        Me.ChkStfNoCard.Text = "Staff No"
        Me.ChkStfNoCard.UseVisualStyleBackColor = True
        '
        'ChkCardNo
        '
        Me.ChkCardNo.AutoSize = True
        Me.ChkCardNo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ChkCardNo.Location = New System.Drawing.Point(24, 29)
        Me.ChkCardNo.Name = "ChkCardNo"
        Me.ChkCardNo.Size = New System.Drawing.Size(65, 17)
        Me.ChkCardNo.TabIndex = 0
        Me.ChkCardNo.Text = "Card No"
        Me.ChkCardNo.UseVisualStyleBackColor = True
        '
        'BtnDone
        '
        Me.BtnDone.Location = New System.Drawing.Point(227, 270)
        Me.BtnDone.Name = "BtnDone"
        Me.BtnDone.Size = New System.Drawing.Size(100, 35)
        Me.BtnDone.TabIndex = 1
        Me.BtnDone.Text = "Done"
        Me.BtnDone.UseVisualStyleBackColor = True
        '
        'GrpBoxPersonnel
        '
        Me.GrpBoxPersonnel.Controls.Add(Me.CbbDeptTagPerE)
        Me.GrpBoxPersonnel.Controls.Add(Me.CbbDeptTagPerS)
        Me.GrpBoxPersonnel.Controls.Add(Me.ChkDeptTagPer)
        Me.GrpBoxPersonnel.Controls.Add(Me.CbbPostTagPerE)
        Me.GrpBoxPersonnel.Controls.Add(Me.CbbStfnamePerE)
        Me.GrpBoxPersonnel.Controls.Add(Me.CbbStfnamePerS)
        Me.GrpBoxPersonnel.Controls.Add(Me.Label3)
        Me.GrpBoxPersonnel.Controls.Add(Me.Label4)
        Me.GrpBoxPersonnel.Controls.Add(Me.CbbStfnoPerE)
        Me.GrpBoxPersonnel.Controls.Add(Me.CbbStfnoPerS)
        Me.GrpBoxPersonnel.Controls.Add(Me.ChkPostTagPer)
        Me.GrpBoxPersonnel.Controls.Add(Me.ChkStfnamePer)
        Me.GrpBoxPersonnel.Controls.Add(Me.ChkStfnoPer)
        Me.GrpBoxPersonnel.Controls.Add(Me.CbbPostTagPerS)
        Me.GrpBoxPersonnel.Location = New System.Drawing.Point(12, 12)
        Me.GrpBoxPersonnel.Name = "GrpBoxPersonnel"
        Me.GrpBoxPersonnel.Size = New System.Drawing.Size(521, 230)
        Me.GrpBoxPersonnel.TabIndex = 2
        Me.GrpBoxPersonnel.TabStop = False
        Me.GrpBoxPersonnel.Text = "Personnel"
        '
        'CbbDeptTagPerE
        '
        Me.CbbDeptTagPerE.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbbDeptTagPerE.FormattingEnabled = True
        Me.CbbDeptTagPerE.Location = New System.Drawing.Point(338, 116)
        Me.CbbDeptTagPerE.Name = "CbbDeptTagPerE"
        Me.CbbDeptTagPerE.Size = New System.Drawing.Size(121, 21)
        Me.CbbDeptTagPerE.TabIndex = 13
        '
        'CbbDeptTagPerS
        '
        Me.CbbDeptTagPerS.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbbDeptTagPerS.FormattingEnabled = True
        Me.CbbDeptTagPerS.Location = New System.Drawing.Point(138, 116)
        Me.CbbDeptTagPerS.Name = "CbbDeptTagPerS"
        Me.CbbDeptTagPerS.Size = New System.Drawing.Size(121, 21)
        Me.CbbDeptTagPerS.TabIndex = 12
        '
        'ChkDeptTagPer
        '
        Me.ChkDeptTagPer.AutoSize = True
        Me.ChkDeptTagPer.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ChkDeptTagPer.Checked = True
        Me.ChkDeptTagPer.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkDeptTagPer.Location = New System.Drawing.Point(31, 120)
        Me.ChkDeptTagPer.Name = "ChkDeptTagPer"
        Me.ChkDeptTagPer.Size = New System.Drawing.Size(103, 17)
        Me.ChkDeptTagPer.TabIndex = 11
        Me.ChkDeptTagPer.Text = "Department Tag"
        Me.ChkDeptTagPer.UseVisualStyleBackColor = True
        '
        'CbbPostTagPerE
        '
        Me.CbbPostTagPerE.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbbPostTagPerE.FormattingEnabled = True
        Me.CbbPostTagPerE.Location = New System.Drawing.Point(338, 152)
        Me.CbbPostTagPerE.Name = "CbbPostTagPerE"
        Me.CbbPostTagPerE.Size = New System.Drawing.Size(121, 21)
        Me.CbbPostTagPerE.TabIndex = 10
        '
        'CbbStfnamePerE
        '
        Me.CbbStfnamePerE.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbbStfnamePerE.FormattingEnabled = True
        Me.CbbStfnamePerE.Location = New System.Drawing.Point(338, 82)
        Me.CbbStfnamePerE.Name = "CbbStfnamePerE"
        Me.CbbStfnamePerE.Size = New System.Drawing.Size(121, 21)
        Me.CbbStfnamePerE.TabIndex = 8
        '
        'CbbStfnamePerS
        '
        Me.CbbStfnamePerS.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbbStfnamePerS.FormattingEnabled = True
        Me.CbbStfnamePerS.Location = New System.Drawing.Point(138, 82)
        Me.CbbStfnamePerS.Name = "CbbStfnamePerS"
        Me.CbbStfnamePerS.Size = New System.Drawing.Size(121, 21)
        Me.CbbStfnamePerS.TabIndex = 7
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(377, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(26, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "End"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(167, 16)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(29, 13)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "Start"
        '
        'CbbStfnoPerE
        '
        Me.CbbStfnoPerE.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbbStfnoPerE.FormattingEnabled = True
        Me.CbbStfnoPerE.Location = New System.Drawing.Point(338, 47)
        Me.CbbStfnoPerE.Name = "CbbStfnoPerE"
        Me.CbbStfnoPerE.Size = New System.Drawing.Size(121, 21)
        Me.CbbStfnoPerE.TabIndex = 4
        '
        'CbbStfnoPerS
        '
        Me.CbbStfnoPerS.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbbStfnoPerS.FormattingEnabled = True
        Me.CbbStfnoPerS.Location = New System.Drawing.Point(138, 45)
        Me.CbbStfnoPerS.Name = "CbbStfnoPerS"
        Me.CbbStfnoPerS.Size = New System.Drawing.Size(121, 21)
        Me.CbbStfnoPerS.TabIndex = 3
        '
        'ChkPostTagPer
        '
        Me.ChkPostTagPer.AutoSize = True
        Me.ChkPostTagPer.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ChkPostTagPer.Checked = True
        Me.ChkPostTagPer.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkPostTagPer.Location = New System.Drawing.Point(31, 152)
        Me.ChkPostTagPer.Name = "ChkPostTagPer"
        Me.ChkPostTagPer.Size = New System.Drawing.Size(85, 17)
        Me.ChkPostTagPer.TabIndex = 2
        Me.ChkPostTagPer.Text = "Position Tag"
        Me.ChkPostTagPer.UseVisualStyleBackColor = True
        '
        'ChkStfnamePer
        '
        Me.ChkStfnamePer.AutoSize = True
        Me.ChkStfnamePer.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ChkStfnamePer.Checked = True
        Me.ChkStfnamePer.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkStfnamePer.Location = New System.Drawing.Point(31, 86)
        Me.ChkStfnamePer.Name = "ChkStfnamePer"
        Me.ChkStfnamePer.Size = New System.Drawing.Size(79, 17)
        Me.ChkStfnamePer.TabIndex = 1
        Me.ChkStfnamePer.Text = "Staff Name"
        Me.ChkStfnamePer.UseVisualStyleBackColor = True
        '
        'ChkStfnoPer
        '
        Me.ChkStfnoPer.AutoSize = True
        Me.ChkStfnoPer.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ChkStfnoPer.Checked = True
        Me.ChkStfnoPer.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkStfnoPer.Location = New System.Drawing.Point(31, 51)
        Me.ChkStfnoPer.Name = "ChkStfnoPer"
        Me.ChkStfnoPer.Size = New System.Drawing.Size(68, 17)
        Me.ChkStfnoPer.TabIndex = 0
        Me.ChkStfnoPer.Text = "Staff No."
        Me.ChkStfnoPer.UseVisualStyleBackColor = True
        '
        'CbbPostTagPerS
        '
        Me.CbbPostTagPerS.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbbPostTagPerS.FormattingEnabled = True
        Me.CbbPostTagPerS.Location = New System.Drawing.Point(138, 152)
        Me.CbbPostTagPerS.Name = "CbbPostTagPerS"
        Me.CbbPostTagPerS.Size = New System.Drawing.Size(121, 21)
        Me.CbbPostTagPerS.TabIndex = 9
        '
        'GrpBoxDept
        '
        Me.GrpBoxDept.Controls.Add(Me.Label5)
        Me.GrpBoxDept.Controls.Add(Me.Label6)
        Me.GrpBoxDept.Controls.Add(Me.CbbDeptTagDeptE)
        Me.GrpBoxDept.Controls.Add(Me.CbbDeptTagDeptS)
        Me.GrpBoxDept.Controls.Add(Me.ChkDeptTagDept)
        Me.GrpBoxDept.Location = New System.Drawing.Point(12, 12)
        Me.GrpBoxDept.Name = "GrpBoxDept"
        Me.GrpBoxDept.Size = New System.Drawing.Size(521, 230)
        Me.GrpBoxDept.TabIndex = 14
        Me.GrpBoxDept.TabStop = False
        Me.GrpBoxDept.Text = "Department"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(377, 16)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(26, 13)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "End"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(167, 16)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(29, 13)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "Start"
        '
        'CbbDeptTagDeptE
        '
        Me.CbbDeptTagDeptE.FormattingEnabled = True
        Me.CbbDeptTagDeptE.Location = New System.Drawing.Point(332, 53)
        Me.CbbDeptTagDeptE.Name = "CbbDeptTagDeptE"
        Me.CbbDeptTagDeptE.Size = New System.Drawing.Size(121, 21)
        Me.CbbDeptTagDeptE.TabIndex = 4
        '
        'CbbDeptTagDeptS
        '
        Me.CbbDeptTagDeptS.FormattingEnabled = True
        Me.CbbDeptTagDeptS.Location = New System.Drawing.Point(132, 51)
        Me.CbbDeptTagDeptS.Name = "CbbDeptTagDeptS"
        Me.CbbDeptTagDeptS.Size = New System.Drawing.Size(121, 21)
        Me.CbbDeptTagDeptS.TabIndex = 3
        '
        'ChkDeptTagDept
        '
        Me.ChkDeptTagDept.AutoSize = True
        Me.ChkDeptTagDept.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ChkDeptTagDept.Checked = True
        Me.ChkDeptTagDept.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkDeptTagDept.Location = New System.Drawing.Point(25, 57)
        Me.ChkDeptTagDept.Name = "ChkDeptTagDept"
        Me.ChkDeptTagDept.Size = New System.Drawing.Size(103, 17)
        Me.ChkDeptTagDept.TabIndex = 0
        Me.ChkDeptTagDept.Text = "Department Tag"
        Me.ChkDeptTagDept.UseVisualStyleBackColor = True
        '
        'GrpBoxPost
        '
        Me.GrpBoxPost.Controls.Add(Me.Label9)
        Me.GrpBoxPost.Controls.Add(Me.Label10)
        Me.GrpBoxPost.Controls.Add(Me.CbbPostTagPostE)
        Me.GrpBoxPost.Controls.Add(Me.CbbPostTagPostS)
        Me.GrpBoxPost.Controls.Add(Me.ChkPostTagPost)
        Me.GrpBoxPost.Location = New System.Drawing.Point(12, 12)
        Me.GrpBoxPost.Name = "GrpBoxPost"
        Me.GrpBoxPost.Size = New System.Drawing.Size(521, 230)
        Me.GrpBoxPost.TabIndex = 15
        Me.GrpBoxPost.TabStop = False
        Me.GrpBoxPost.Text = "Position"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(377, 16)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(26, 13)
        Me.Label9.TabIndex = 6
        Me.Label9.Text = "End"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(167, 16)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(29, 13)
        Me.Label10.TabIndex = 5
        Me.Label10.Text = "Start"
        '
        'CbbPostTagPostE
        '
        Me.CbbPostTagPostE.FormattingEnabled = True
        Me.CbbPostTagPostE.Location = New System.Drawing.Point(332, 53)
        Me.CbbPostTagPostE.Name = "CbbPostTagPostE"
        Me.CbbPostTagPostE.Size = New System.Drawing.Size(121, 21)
        Me.CbbPostTagPostE.TabIndex = 4
        '
        'CbbPostTagPostS
        '
        Me.CbbPostTagPostS.FormattingEnabled = True
        Me.CbbPostTagPostS.Location = New System.Drawing.Point(132, 51)
        Me.CbbPostTagPostS.Name = "CbbPostTagPostS"
        Me.CbbPostTagPostS.Size = New System.Drawing.Size(121, 21)
        Me.CbbPostTagPostS.TabIndex = 3
        '
        'ChkPostTagPost
        '
        Me.ChkPostTagPost.AutoSize = True
        Me.ChkPostTagPost.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ChkPostTagPost.Checked = True
        Me.ChkPostTagPost.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkPostTagPost.Location = New System.Drawing.Point(25, 57)
        Me.ChkPostTagPost.Name = "ChkPostTagPost"
        Me.ChkPostTagPost.Size = New System.Drawing.Size(85, 17)
        Me.ChkPostTagPost.TabIndex = 0
        Me.ChkPostTagPost.Text = "Position Tag"
        Me.ChkPostTagPost.UseVisualStyleBackColor = True
        '
        'frmDelCards_Sort
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(545, 307)
        Me.Controls.Add(Me.GrpBoxCards)
        Me.Controls.Add(Me.BtnDone)
        Me.Controls.Add(Me.GrpBoxPersonnel)
        Me.Controls.Add(Me.GrpBoxPost)
        Me.Controls.Add(Me.GrpBoxDept)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDelCards_Sort"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmDelCards_Sort"
        Me.GrpBoxCards.ResumeLayout(False)
        Me.GrpBoxCards.PerformLayout()
        Me.GrpBoxPersonnel.ResumeLayout(False)
        Me.GrpBoxPersonnel.PerformLayout()
        Me.GrpBoxDept.ResumeLayout(False)
        Me.GrpBoxDept.PerformLayout()
        Me.GrpBoxPost.ResumeLayout(False)
        Me.GrpBoxPost.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GrpBoxCards As System.Windows.Forms.GroupBox
    Friend WithEvents BtnDone As System.Windows.Forms.Button
    Friend WithEvents ChkExpiryDate As System.Windows.Forms.CheckBox
    Friend WithEvents ChkStfNoCard As System.Windows.Forms.CheckBox
    Friend WithEvents ChkCardNo As System.Windows.Forms.CheckBox
    Friend WithEvents CbbCardnoE As System.Windows.Forms.ComboBox
    Friend WithEvents CbbCardnoS As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CbbStfNameCardE As System.Windows.Forms.ComboBox
    Friend WithEvents CbbStfNameCardS As System.Windows.Forms.ComboBox
    Friend WithEvents ChkStfNameCard As System.Windows.Forms.CheckBox
    Friend WithEvents CbbStfnoCardE As System.Windows.Forms.ComboBox
    Friend WithEvents CbbStfnoCardS As System.Windows.Forms.ComboBox
    Friend WithEvents GrpBoxPersonnel As System.Windows.Forms.GroupBox
    Friend WithEvents CbbDeptTagPerE As System.Windows.Forms.ComboBox
    Friend WithEvents CbbDeptTagPerS As System.Windows.Forms.ComboBox
    Friend WithEvents ChkDeptTagPer As System.Windows.Forms.CheckBox
    Friend WithEvents CbbPostTagPerE As System.Windows.Forms.ComboBox
    Friend WithEvents CbbPostTagPerS As System.Windows.Forms.ComboBox
    Friend WithEvents CbbStfnamePerE As System.Windows.Forms.ComboBox
    Friend WithEvents CbbStfnamePerS As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents CbbStfnoPerE As System.Windows.Forms.ComboBox
    Friend WithEvents CbbStfnoPerS As System.Windows.Forms.ComboBox
    Friend WithEvents ChkPostTagPer As System.Windows.Forms.CheckBox
    Friend WithEvents ChkStfnamePer As System.Windows.Forms.CheckBox
    Friend WithEvents ChkStfnoPer As System.Windows.Forms.CheckBox
    Friend WithEvents GrpBoxDept As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents CbbDeptTagDeptE As System.Windows.Forms.ComboBox
    Friend WithEvents CbbDeptTagDeptS As System.Windows.Forms.ComboBox
    Friend WithEvents ChkDeptTagDept As System.Windows.Forms.CheckBox
    Friend WithEvents GrpBoxPost As System.Windows.Forms.GroupBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents CbbPostTagPostE As System.Windows.Forms.ComboBox
    Friend WithEvents CbbPostTagPostS As System.Windows.Forms.ComboBox
    Friend WithEvents ChkPostTagPost As System.Windows.Forms.CheckBox
    Friend WithEvents CbbCardTypeE As System.Windows.Forms.ComboBox
    Friend WithEvents CbbCardTypeS As System.Windows.Forms.ComboBox
    Friend WithEvents ChkCardType As System.Windows.Forms.CheckBox
    Friend WithEvents DtpExpDateE As System.Windows.Forms.DateTimePicker
    Friend WithEvents DtpExpDateS As System.Windows.Forms.DateTimePicker
    Friend WithEvents cbbCards_PostE As System.Windows.Forms.ComboBox
    Friend WithEvents cbbCards_PostS As System.Windows.Forms.ComboBox
    Friend WithEvents chkCards_Post As System.Windows.Forms.CheckBox
    Friend WithEvents cbbCards_DeptE As System.Windows.Forms.ComboBox
    Friend WithEvents cbbCards_DeptS As System.Windows.Forms.ComboBox
    Friend WithEvents chkCards_Dept As System.Windows.Forms.CheckBox
    Friend WithEvents cbbLiftAccE As System.Windows.Forms.ComboBox
    Friend WithEvents cbbLiftAccS As System.Windows.Forms.ComboBox
    Friend WithEvents chkLiftAcc As System.Windows.Forms.CheckBox
    Friend WithEvents cbbDoorAccE As System.Windows.Forms.ComboBox
    Friend WithEvents cbbDoorAccS As System.Windows.Forms.ComboBox
    Friend WithEvents chkDoorAcc As System.Windows.Forms.CheckBox
End Class
