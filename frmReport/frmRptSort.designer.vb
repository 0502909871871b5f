Partial Class frmRptSort
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.pnlRptSort_DoorTimer = New System.Windows.Forms.Panel
        Me.chkRptSort_DoorTmrShowAll = New System.Windows.Forms.CheckBox
        Me.cboRptSort_DoorTmrEnd = New System.Windows.Forms.ComboBox
        Me.cboRptSort_DoorTmrStart = New System.Windows.Forms.ComboBox
        Me.lblRptSort_DoorTZEnd = New System.Windows.Forms.Label
        Me.lblRptSort_DoorTZStart = New System.Windows.Forms.Label
        Me.lblRptSort_DoorTmrTtl = New System.Windows.Forms.Label
        Me.btnRptSort_Cancel = New System.Windows.Forms.Button
        Me.btnRptSort_View = New System.Windows.Forms.Button
        Me.pnlRptSort_DoorTZ = New System.Windows.Forms.Panel
        Me.chkRptSort_DoorTZShowall = New System.Windows.Forms.CheckBox
        Me.cboRptSort_DoorTZEnd = New System.Windows.Forms.ComboBox
        Me.cboRptSort_DoorTZStart = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.pnlRptSort_DoorAcc = New System.Windows.Forms.Panel
        Me.chkRptSort_DoorAccShowall = New System.Windows.Forms.CheckBox
        Me.cboRptSort_DoorAccEnd = New System.Windows.Forms.ComboBox
        Me.cboRptSort_DoorAccStart = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.pnlRptSort_Person = New System.Windows.Forms.Panel
        Me.nudRptSort_PersonWorkEnd = New System.Windows.Forms.NumericUpDown
        Me.nudRptSort_PersonWorkStart = New System.Windows.Forms.NumericUpDown
        Me.dtpRptSort_PersonJoinedEnd = New System.Windows.Forms.DateTimePicker
        Me.dtpRptSort_PersonJoinedStart = New System.Windows.Forms.DateTimePicker
        Me.cboRptSort_PersonPostEnd = New System.Windows.Forms.ComboBox
        Me.cboRptSort_PersonDeptEnd = New System.Windows.Forms.ComboBox
        Me.cboRptSort_PersonNameEnd = New System.Windows.Forms.ComboBox
        Me.cboRptSort_PersonStfNoEnd = New System.Windows.Forms.ComboBox
        Me.cboRptSort_PersonPostStart = New System.Windows.Forms.ComboBox
        Me.cboRptSort_PersonDeptStart = New System.Windows.Forms.ComboBox
        Me.cboRptSort_PersonNameStart = New System.Windows.Forms.ComboBox
        Me.cboRptSort_PersonStfNoStart = New System.Windows.Forms.ComboBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.chkRptSort_PersonWorkSchd = New System.Windows.Forms.CheckBox
        Me.chkRptSort_PersonDateJoined = New System.Windows.Forms.CheckBox
        Me.chkRptSort_PersonPost = New System.Windows.Forms.CheckBox
        Me.chkRptSort_PersonDept = New System.Windows.Forms.CheckBox
        Me.chkRptSort_PersonName = New System.Windows.Forms.CheckBox
        Me.chkRptSort_PersonStfNo = New System.Windows.Forms.CheckBox
        Me.pnlRptSort_Cards = New System.Windows.Forms.Panel
        Me.chkRptSort_CPAcc = New System.Windows.Forms.CheckBox
        Me.cboRptSort_CPAcc = New System.Windows.Forms.ComboBox
        Me.cboCardRptOrderBy = New System.Windows.Forms.ComboBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.cboRptSort_CardCategoryE = New System.Windows.Forms.ComboBox
        Me.cboRptSort_CardCategoryS = New System.Windows.Forms.ComboBox
        Me.cboRptSort_LiftAccE = New System.Windows.Forms.ComboBox
        Me.chkRptSort_CardCategory = New System.Windows.Forms.CheckBox
        Me.cboRptSort_LiftAccS = New System.Windows.Forms.ComboBox
        Me.chkRptSort_LiftAcc = New System.Windows.Forms.CheckBox
        Me.cboRptSort_CardsAccEnd = New System.Windows.Forms.ComboBox
        Me.cboRptSort_CardsAccStart = New System.Windows.Forms.ComboBox
        Me.cboRptSort_CardsPostEnd = New System.Windows.Forms.ComboBox
        Me.cboRptSort_CardsPostStart = New System.Windows.Forms.ComboBox
        Me.cboRptSort_CardsDeptEnd = New System.Windows.Forms.ComboBox
        Me.cboRptSort_CardsNameEnd = New System.Windows.Forms.ComboBox
        Me.cboRptSort_CardsStfNoEnd = New System.Windows.Forms.ComboBox
        Me.cboRptSort_CardsCardEnd = New System.Windows.Forms.ComboBox
        Me.cboRptSort_CardsDeptStart = New System.Windows.Forms.ComboBox
        Me.cboRptSort_CardsNameStart = New System.Windows.Forms.ComboBox
        Me.cboRptSort_CardsStfNoStart = New System.Windows.Forms.ComboBox
        Me.cboRptSort_CardsCardStart = New System.Windows.Forms.ComboBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.chkRptSort_CardsAcc = New System.Windows.Forms.CheckBox
        Me.chkRptSort_CardsPost = New System.Windows.Forms.CheckBox
        Me.chkRptSort_CardsDept = New System.Windows.Forms.CheckBox
        Me.chkRptSort_CardsName = New System.Windows.Forms.CheckBox
        Me.chkRptSort_CardsStaff = New System.Windows.Forms.CheckBox
        Me.chkRptSort_CardsCard = New System.Windows.Forms.CheckBox
        Me.pnlRptSort_TempCards = New System.Windows.Forms.Panel
        Me.dtpRptSort_TmpCardEDateEnd = New System.Windows.Forms.DateTimePicker
        Me.dtpRptSort_TmpCardEDateStart = New System.Windows.Forms.DateTimePicker
        Me.dtpRptSort_TmpCardSDateEnd = New System.Windows.Forms.DateTimePicker
        Me.dtpRptSort_TmpCardSDateStart = New System.Windows.Forms.DateTimePicker
        Me.cboRptSort_TmpCardNoEnd = New System.Windows.Forms.ComboBox
        Me.cboRptSort_TmpCardStaffNoEnd = New System.Windows.Forms.ComboBox
        Me.cboRptSort_TmpCardNoStart = New System.Windows.Forms.ComboBox
        Me.cboRptSort_TmpCardStaffNoStart = New System.Windows.Forms.ComboBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.chkRptSort_TmpCardExpDate = New System.Windows.Forms.CheckBox
        Me.chkRptSort_TmpCardStartDate = New System.Windows.Forms.CheckBox
        Me.chkRptSort_TmpCardNo = New System.Windows.Forms.CheckBox
        Me.chkRptSort_TmpCardStaffNo = New System.Windows.Forms.CheckBox
        Me.pnlRptSort_CardLoc = New System.Windows.Forms.Panel
        Me.dtpRptSort_CardLocDateEnd = New System.Windows.Forms.DateTimePicker
        Me.dtpRptSort_CardLocDateStart = New System.Windows.Forms.DateTimePicker
        Me.dtpRptSort_CardLocTimeEnd = New System.Windows.Forms.DateTimePicker
        Me.dtpRptSort_CardLocTimeStart = New System.Windows.Forms.DateTimePicker
        Me.cboRptSort_CardLocAreaEnd = New System.Windows.Forms.ComboBox
        Me.cboRptSort_CardLocAreaStart = New System.Windows.Forms.ComboBox
        Me.cboRptSort_CardLocCardNoEnd = New System.Windows.Forms.ComboBox
        Me.cboRptSort_CardLocCardNoStart = New System.Windows.Forms.ComboBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.chkRptSort_CardLocArea = New System.Windows.Forms.CheckBox
        Me.chkRptSort_CardLocTime = New System.Windows.Forms.CheckBox
        Me.chkRptSort_CardLocDate = New System.Windows.Forms.CheckBox
        Me.chkRptSort_CardLocCardNo = New System.Windows.Forms.CheckBox
        Me.pnlRptSort_SysUsr = New System.Windows.Forms.Panel
        Me.cboRptSort_SysUsrNameEnd = New System.Windows.Forms.ComboBox
        Me.cboRptSort_SysUsrNameStart = New System.Windows.Forms.ComboBox
        Me.cboRptSort_SysUsrGrpEnd = New System.Windows.Forms.ComboBox
        Me.cboRptSort_SysUsrGrpStart = New System.Windows.Forms.ComboBox
        Me.cboRptSort_SysUsrUNameEnd = New System.Windows.Forms.ComboBox
        Me.cboRptSort_SysUsrUNameStart = New System.Windows.Forms.ComboBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.chkRptSort_SysUsrGrp = New System.Windows.Forms.CheckBox
        Me.chkRptSort_SysUsrName = New System.Windows.Forms.CheckBox
        Me.chkRptSort_SysUsrUName = New System.Windows.Forms.CheckBox
        Me.pnlRptSort_SysGrp = New System.Windows.Forms.Panel
        Me.chkRptSort_SysGrpAll = New System.Windows.Forms.CheckBox
        Me.cboRptSort_SysGrpEnd = New System.Windows.Forms.ComboBox
        Me.cboRptSort_SysGrpStart = New System.Windows.Forms.ComboBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.pnlRptSort_AuditTrail = New System.Windows.Forms.Panel
        Me.dtpRptSort_AuditTrail_DateEnd = New System.Windows.Forms.DateTimePicker
        Me.dtpRptSort_AuditTrail_DateStart = New System.Windows.Forms.DateTimePicker
        Me.chkRptSort_AuditTrail_Date = New System.Windows.Forms.CheckBox
        Me.cboRptSort_AuditTrail_UsrEnd = New System.Windows.Forms.ComboBox
        Me.cboRptSort_AuditTrail_UsrStart = New System.Windows.Forms.ComboBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.PnlRptSort_Unreg = New System.Windows.Forms.Panel
        Me.Label29 = New System.Windows.Forms.Label
        Me.cboRptSort_ETag = New System.Windows.Forms.ComboBox
        Me.cboRptSort_STag = New System.Windows.Forms.ComboBox
        Me.dtpRptSort_ETime = New System.Windows.Forms.DateTimePicker
        Me.dtpRptSort_STime = New System.Windows.Forms.DateTimePicker
        Me.dtpRptSort_EDate = New System.Windows.Forms.DateTimePicker
        Me.dtpRptSort_SDate = New System.Windows.Forms.DateTimePicker
        Me.chkRptSort_Tag = New System.Windows.Forms.CheckBox
        Me.chkRptSort_Time = New System.Windows.Forms.CheckBox
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.cboRptSort_SortUnreg = New System.Windows.Forms.ComboBox
        Me.pnlRptSort_DevInfo = New System.Windows.Forms.Panel
        Me.Label27 = New System.Windows.Forms.Label
        Me.cbbRpt_SortRdr = New System.Windows.Forms.ComboBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.cbbRpt_AreaOutE = New System.Windows.Forms.ComboBox
        Me.chkRpt_AreaOut = New System.Windows.Forms.CheckBox
        Me.cbbRpt_AreaOutS = New System.Windows.Forms.ComboBox
        Me.cbbRpt_AreaInE = New System.Windows.Forms.ComboBox
        Me.chkRpt_AreaIn = New System.Windows.Forms.CheckBox
        Me.cbbRpt_AreaInS = New System.Windows.Forms.ComboBox
        Me.cbbRpt_CtrlTypeE = New System.Windows.Forms.ComboBox
        Me.cbbRpt_UnitNoE = New System.Windows.Forms.ComboBox
        Me.cbbRpt_RdrTagE = New System.Windows.Forms.ComboBox
        Me.chkRpt_CtrlType = New System.Windows.Forms.CheckBox
        Me.cbbRpt_CtrlTypeS = New System.Windows.Forms.ComboBox
        Me.chkRpt_UnitNo = New System.Windows.Forms.CheckBox
        Me.cbbRpt_UnitNoS = New System.Windows.Forms.ComboBox
        Me.chkRpt_RdrTag = New System.Windows.Forms.CheckBox
        Me.cbbRpt_RdrTagS = New System.Windows.Forms.ComboBox
        Me.PnlRptSort_APBStatus = New System.Windows.Forms.Panel
        Me.cbbAPB_eStfNo = New System.Windows.Forms.ComboBox
        Me.chkAPB_StfNo = New System.Windows.Forms.CheckBox
        Me.cbbAPB_sStfNo = New System.Windows.Forms.ComboBox
        Me.cbbAPB_ePost = New System.Windows.Forms.ComboBox
        Me.cbbAPB_sPost = New System.Windows.Forms.ComboBox
        Me.cbbAPB_eDept = New System.Windows.Forms.ComboBox
        Me.cbbAPB_sDept = New System.Windows.Forms.ComboBox
        Me.chkAPB_Post = New System.Windows.Forms.CheckBox
        Me.chkAPB_Dept = New System.Windows.Forms.CheckBox
        Me.Label35 = New System.Windows.Forms.Label
        Me.dtpAPB_eTime = New System.Windows.Forms.DateTimePicker
        Me.dtpAPB_sTime = New System.Windows.Forms.DateTimePicker
        Me.dtpAPB_eDate = New System.Windows.Forms.DateTimePicker
        Me.dtpAPB_sDate = New System.Windows.Forms.DateTimePicker
        Me.Label32 = New System.Windows.Forms.Label
        Me.cbbAPB_SortBy = New System.Windows.Forms.ComboBox
        Me.Label33 = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.cbbAPB_eDevTag = New System.Windows.Forms.ComboBox
        Me.chkAPB_DevTag = New System.Windows.Forms.CheckBox
        Me.cbbAPB_sDevTag = New System.Windows.Forms.ComboBox
        Me.cbbAPB_eCardNo = New System.Windows.Forms.ComboBox
        Me.chkAPB_CardNo = New System.Windows.Forms.CheckBox
        Me.cbbAPB_sCardNo = New System.Windows.Forms.ComboBox
        Me.chkAPB_Time = New System.Windows.Forms.CheckBox
        Me.pnlSecurityStatus = New System.Windows.Forms.Panel
        Me.cbbSecurity_EDoorTag = New System.Windows.Forms.ComboBox
        Me.chkSecuritySta_DevTag = New System.Windows.Forms.CheckBox
        Me.cbbSecurity_SDoorTag = New System.Windows.Forms.ComboBox
        Me.cbbSecurity_Status = New System.Windows.Forms.ComboBox
        Me.chkSecuritySta_Status = New System.Windows.Forms.CheckBox
        Me.Label36 = New System.Windows.Forms.Label
        Me.dtpSecuritySta_ETime = New System.Windows.Forms.DateTimePicker
        Me.dtpSecuritySta_STime = New System.Windows.Forms.DateTimePicker
        Me.dtpSecuritySta_EDate = New System.Windows.Forms.DateTimePicker
        Me.dtpSecuritySta_SDate = New System.Windows.Forms.DateTimePicker
        Me.Label37 = New System.Windows.Forms.Label
        Me.cbbSecuritySta_OrderBY = New System.Windows.Forms.ComboBox
        Me.Label38 = New System.Windows.Forms.Label
        Me.Label39 = New System.Windows.Forms.Label
        Me.cbbSecurity_EGrpTag = New System.Windows.Forms.ComboBox
        Me.chkSecuritySta_GrpTag = New System.Windows.Forms.CheckBox
        Me.cbbSecurity_SGrpTag = New System.Windows.Forms.ComboBox
        Me.chkSecuritySta_Time = New System.Windows.Forms.CheckBox
        Me.lblIncompProcData_From = New System.Windows.Forms.Label
        Me.pnlRptSort_DoorTimer.SuspendLayout()
        Me.pnlRptSort_DoorTZ.SuspendLayout()
        Me.pnlRptSort_DoorAcc.SuspendLayout()
        Me.pnlRptSort_Person.SuspendLayout()
        CType(Me.nudRptSort_PersonWorkEnd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudRptSort_PersonWorkStart, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlRptSort_Cards.SuspendLayout()
        Me.pnlRptSort_TempCards.SuspendLayout()
        Me.pnlRptSort_CardLoc.SuspendLayout()
        Me.pnlRptSort_SysUsr.SuspendLayout()
        Me.pnlRptSort_SysGrp.SuspendLayout()
        Me.pnlRptSort_AuditTrail.SuspendLayout()
        Me.PnlRptSort_Unreg.SuspendLayout()
        Me.pnlRptSort_DevInfo.SuspendLayout()
        Me.PnlRptSort_APBStatus.SuspendLayout()
        Me.pnlSecurityStatus.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlRptSort_DoorTimer
        '
        Me.pnlRptSort_DoorTimer.Controls.Add(Me.chkRptSort_DoorTmrShowAll)
        Me.pnlRptSort_DoorTimer.Controls.Add(Me.cboRptSort_DoorTmrEnd)
        Me.pnlRptSort_DoorTimer.Controls.Add(Me.cboRptSort_DoorTmrStart)
        Me.pnlRptSort_DoorTimer.Controls.Add(Me.lblRptSort_DoorTZEnd)
        Me.pnlRptSort_DoorTimer.Controls.Add(Me.lblRptSort_DoorTZStart)
        Me.pnlRptSort_DoorTimer.Controls.Add(Me.lblRptSort_DoorTmrTtl)
        Me.pnlRptSort_DoorTimer.Location = New System.Drawing.Point(12, 12)
        Me.pnlRptSort_DoorTimer.Name = "pnlRptSort_DoorTimer"
        Me.pnlRptSort_DoorTimer.Size = New System.Drawing.Size(433, 125)
        Me.pnlRptSort_DoorTimer.TabIndex = 9
        Me.pnlRptSort_DoorTimer.Visible = False
        '
        'chkRptSort_DoorTmrShowAll
        '
        Me.chkRptSort_DoorTmrShowAll.AutoSize = True
        Me.chkRptSort_DoorTmrShowAll.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chkRptSort_DoorTmrShowAll.Location = New System.Drawing.Point(99, 80)
        Me.chkRptSort_DoorTmrShowAll.Name = "chkRptSort_DoorTmrShowAll"
        Me.chkRptSort_DoorTmrShowAll.Size = New System.Drawing.Size(67, 17)
        Me.chkRptSort_DoorTmrShowAll.TabIndex = 7
        Me.chkRptSort_DoorTmrShowAll.Text = "Show All"
        Me.chkRptSort_DoorTmrShowAll.UseVisualStyleBackColor = True
        '
        'cboRptSort_DoorTmrEnd
        '
        Me.cboRptSort_DoorTmrEnd.FormattingEnabled = True
        Me.cboRptSort_DoorTmrEnd.Location = New System.Drawing.Point(268, 42)
        Me.cboRptSort_DoorTmrEnd.Name = "cboRptSort_DoorTmrEnd"
        Me.cboRptSort_DoorTmrEnd.Size = New System.Drawing.Size(154, 21)
        Me.cboRptSort_DoorTmrEnd.TabIndex = 6
        '
        'cboRptSort_DoorTmrStart
        '
        Me.cboRptSort_DoorTmrStart.FormattingEnabled = True
        Me.cboRptSort_DoorTmrStart.Location = New System.Drawing.Point(99, 42)
        Me.cboRptSort_DoorTmrStart.Name = "cboRptSort_DoorTmrStart"
        Me.cboRptSort_DoorTmrStart.Size = New System.Drawing.Size(154, 21)
        Me.cboRptSort_DoorTmrStart.TabIndex = 3
        '
        'lblRptSort_DoorTZEnd
        '
        Me.lblRptSort_DoorTZEnd.AutoSize = True
        Me.lblRptSort_DoorTZEnd.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblRptSort_DoorTZEnd.Location = New System.Drawing.Point(331, 17)
        Me.lblRptSort_DoorTZEnd.Name = "lblRptSort_DoorTZEnd"
        Me.lblRptSort_DoorTZEnd.Size = New System.Drawing.Size(28, 13)
        Me.lblRptSort_DoorTZEnd.TabIndex = 5
        Me.lblRptSort_DoorTZEnd.Text = "Until"
        '
        'lblRptSort_DoorTZStart
        '
        Me.lblRptSort_DoorTZStart.AutoSize = True
        Me.lblRptSort_DoorTZStart.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblRptSort_DoorTZStart.Location = New System.Drawing.Point(149, 17)
        Me.lblRptSort_DoorTZStart.Name = "lblRptSort_DoorTZStart"
        Me.lblRptSort_DoorTZStart.Size = New System.Drawing.Size(55, 13)
        Me.lblRptSort_DoorTZStart.TabIndex = 4
        Me.lblRptSort_DoorTZStart.Text = "Start From"
        '
        'lblRptSort_DoorTmrTtl
        '
        Me.lblRptSort_DoorTmrTtl.AutoSize = True
        Me.lblRptSort_DoorTmrTtl.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblRptSort_DoorTmrTtl.Location = New System.Drawing.Point(32, 45)
        Me.lblRptSort_DoorTmrTtl.Name = "lblRptSort_DoorTmrTtl"
        Me.lblRptSort_DoorTmrTtl.Size = New System.Drawing.Size(30, 13)
        Me.lblRptSort_DoorTmrTtl.TabIndex = 3
        Me.lblRptSort_DoorTmrTtl.Text = "Door"
        '
        'btnRptSort_Cancel
        '
        Me.btnRptSort_Cancel.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnRptSort_Cancel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnRptSort_Cancel.Location = New System.Drawing.Point(250, 296)
        Me.btnRptSort_Cancel.Name = "btnRptSort_Cancel"
        Me.btnRptSort_Cancel.Size = New System.Drawing.Size(119, 23)
        Me.btnRptSort_Cancel.TabIndex = 11
        Me.btnRptSort_Cancel.Text = "Cancel"
        Me.btnRptSort_Cancel.UseVisualStyleBackColor = True
        '
        'btnRptSort_View
        '
        Me.btnRptSort_View.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnRptSort_View.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnRptSort_View.Location = New System.Drawing.Point(90, 296)
        Me.btnRptSort_View.Name = "btnRptSort_View"
        Me.btnRptSort_View.Size = New System.Drawing.Size(119, 23)
        Me.btnRptSort_View.TabIndex = 10
        Me.btnRptSort_View.Text = "View Report"
        Me.btnRptSort_View.UseVisualStyleBackColor = True
        '
        'pnlRptSort_DoorTZ
        '
        Me.pnlRptSort_DoorTZ.Controls.Add(Me.chkRptSort_DoorTZShowall)
        Me.pnlRptSort_DoorTZ.Controls.Add(Me.cboRptSort_DoorTZEnd)
        Me.pnlRptSort_DoorTZ.Controls.Add(Me.cboRptSort_DoorTZStart)
        Me.pnlRptSort_DoorTZ.Controls.Add(Me.Label1)
        Me.pnlRptSort_DoorTZ.Controls.Add(Me.Label2)
        Me.pnlRptSort_DoorTZ.Controls.Add(Me.Label3)
        Me.pnlRptSort_DoorTZ.Location = New System.Drawing.Point(12, 12)
        Me.pnlRptSort_DoorTZ.Name = "pnlRptSort_DoorTZ"
        Me.pnlRptSort_DoorTZ.Size = New System.Drawing.Size(433, 125)
        Me.pnlRptSort_DoorTZ.TabIndex = 12
        Me.pnlRptSort_DoorTZ.Visible = False
        '
        'chkRptSort_DoorTZShowall
        '
        Me.chkRptSort_DoorTZShowall.AutoSize = True
        Me.chkRptSort_DoorTZShowall.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chkRptSort_DoorTZShowall.Location = New System.Drawing.Point(99, 80)
        Me.chkRptSort_DoorTZShowall.Name = "chkRptSort_DoorTZShowall"
        Me.chkRptSort_DoorTZShowall.Size = New System.Drawing.Size(67, 17)
        Me.chkRptSort_DoorTZShowall.TabIndex = 7
        Me.chkRptSort_DoorTZShowall.Text = "Show All"
        Me.chkRptSort_DoorTZShowall.UseVisualStyleBackColor = True
        '
        'cboRptSort_DoorTZEnd
        '
        Me.cboRptSort_DoorTZEnd.FormattingEnabled = True
        Me.cboRptSort_DoorTZEnd.Location = New System.Drawing.Point(268, 42)
        Me.cboRptSort_DoorTZEnd.Name = "cboRptSort_DoorTZEnd"
        Me.cboRptSort_DoorTZEnd.Size = New System.Drawing.Size(154, 21)
        Me.cboRptSort_DoorTZEnd.TabIndex = 6
        '
        'cboRptSort_DoorTZStart
        '
        Me.cboRptSort_DoorTZStart.FormattingEnabled = True
        Me.cboRptSort_DoorTZStart.Location = New System.Drawing.Point(99, 42)
        Me.cboRptSort_DoorTZStart.Name = "cboRptSort_DoorTZStart"
        Me.cboRptSort_DoorTZStart.Size = New System.Drawing.Size(154, 21)
        Me.cboRptSort_DoorTZStart.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label1.Location = New System.Drawing.Point(331, 17)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(28, 13)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Until"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label2.Location = New System.Drawing.Point(149, 17)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(55, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Start From"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label3.Location = New System.Drawing.Point(32, 45)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(30, 13)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Door"
        '
        'pnlRptSort_DoorAcc
        '
        Me.pnlRptSort_DoorAcc.Controls.Add(Me.chkRptSort_DoorAccShowall)
        Me.pnlRptSort_DoorAcc.Controls.Add(Me.cboRptSort_DoorAccEnd)
        Me.pnlRptSort_DoorAcc.Controls.Add(Me.cboRptSort_DoorAccStart)
        Me.pnlRptSort_DoorAcc.Controls.Add(Me.Label4)
        Me.pnlRptSort_DoorAcc.Controls.Add(Me.Label5)
        Me.pnlRptSort_DoorAcc.Controls.Add(Me.Label6)
        Me.pnlRptSort_DoorAcc.Location = New System.Drawing.Point(12, 12)
        Me.pnlRptSort_DoorAcc.Name = "pnlRptSort_DoorAcc"
        Me.pnlRptSort_DoorAcc.Size = New System.Drawing.Size(433, 125)
        Me.pnlRptSort_DoorAcc.TabIndex = 13
        Me.pnlRptSort_DoorAcc.Visible = False
        '
        'chkRptSort_DoorAccShowall
        '
        Me.chkRptSort_DoorAccShowall.AutoSize = True
        Me.chkRptSort_DoorAccShowall.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chkRptSort_DoorAccShowall.Location = New System.Drawing.Point(99, 80)
        Me.chkRptSort_DoorAccShowall.Name = "chkRptSort_DoorAccShowall"
        Me.chkRptSort_DoorAccShowall.Size = New System.Drawing.Size(67, 17)
        Me.chkRptSort_DoorAccShowall.TabIndex = 7
        Me.chkRptSort_DoorAccShowall.Text = "Show All"
        Me.chkRptSort_DoorAccShowall.UseVisualStyleBackColor = True
        '
        'cboRptSort_DoorAccEnd
        '
        Me.cboRptSort_DoorAccEnd.FormattingEnabled = True
        Me.cboRptSort_DoorAccEnd.Location = New System.Drawing.Point(269, 42)
        Me.cboRptSort_DoorAccEnd.Name = "cboRptSort_DoorAccEnd"
        Me.cboRptSort_DoorAccEnd.Size = New System.Drawing.Size(154, 21)
        Me.cboRptSort_DoorAccEnd.TabIndex = 6
        '
        'cboRptSort_DoorAccStart
        '
        Me.cboRptSort_DoorAccStart.FormattingEnabled = True
        Me.cboRptSort_DoorAccStart.Location = New System.Drawing.Point(109, 42)
        Me.cboRptSort_DoorAccStart.Name = "cboRptSort_DoorAccStart"
        Me.cboRptSort_DoorAccStart.Size = New System.Drawing.Size(154, 21)
        Me.cboRptSort_DoorAccStart.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label4.Location = New System.Drawing.Point(332, 17)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(28, 13)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "Until"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label5.Location = New System.Drawing.Point(159, 17)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(55, 13)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Start From"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label6.Location = New System.Drawing.Point(13, 45)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(90, 13)
        Me.Label6.TabIndex = 3
        Me.Label6.Text = "Door Accessibility"
        '
        'pnlRptSort_Person
        '
        Me.pnlRptSort_Person.Controls.Add(Me.nudRptSort_PersonWorkEnd)
        Me.pnlRptSort_Person.Controls.Add(Me.nudRptSort_PersonWorkStart)
        Me.pnlRptSort_Person.Controls.Add(Me.dtpRptSort_PersonJoinedEnd)
        Me.pnlRptSort_Person.Controls.Add(Me.dtpRptSort_PersonJoinedStart)
        Me.pnlRptSort_Person.Controls.Add(Me.cboRptSort_PersonPostEnd)
        Me.pnlRptSort_Person.Controls.Add(Me.cboRptSort_PersonDeptEnd)
        Me.pnlRptSort_Person.Controls.Add(Me.cboRptSort_PersonNameEnd)
        Me.pnlRptSort_Person.Controls.Add(Me.cboRptSort_PersonStfNoEnd)
        Me.pnlRptSort_Person.Controls.Add(Me.cboRptSort_PersonPostStart)
        Me.pnlRptSort_Person.Controls.Add(Me.cboRptSort_PersonDeptStart)
        Me.pnlRptSort_Person.Controls.Add(Me.cboRptSort_PersonNameStart)
        Me.pnlRptSort_Person.Controls.Add(Me.cboRptSort_PersonStfNoStart)
        Me.pnlRptSort_Person.Controls.Add(Me.Label8)
        Me.pnlRptSort_Person.Controls.Add(Me.Label7)
        Me.pnlRptSort_Person.Controls.Add(Me.chkRptSort_PersonWorkSchd)
        Me.pnlRptSort_Person.Controls.Add(Me.chkRptSort_PersonDateJoined)
        Me.pnlRptSort_Person.Controls.Add(Me.chkRptSort_PersonPost)
        Me.pnlRptSort_Person.Controls.Add(Me.chkRptSort_PersonDept)
        Me.pnlRptSort_Person.Controls.Add(Me.chkRptSort_PersonName)
        Me.pnlRptSort_Person.Controls.Add(Me.chkRptSort_PersonStfNo)
        Me.pnlRptSort_Person.Location = New System.Drawing.Point(12, 12)
        Me.pnlRptSort_Person.Name = "pnlRptSort_Person"
        Me.pnlRptSort_Person.Size = New System.Drawing.Size(433, 260)
        Me.pnlRptSort_Person.TabIndex = 14
        Me.pnlRptSort_Person.Visible = False
        '
        'nudRptSort_PersonWorkEnd
        '
        Me.nudRptSort_PersonWorkEnd.Enabled = False
        Me.nudRptSort_PersonWorkEnd.Location = New System.Drawing.Point(319, 219)
        Me.nudRptSort_PersonWorkEnd.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudRptSort_PersonWorkEnd.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudRptSort_PersonWorkEnd.Name = "nudRptSort_PersonWorkEnd"
        Me.nudRptSort_PersonWorkEnd.Size = New System.Drawing.Size(54, 20)
        Me.nudRptSort_PersonWorkEnd.TabIndex = 23
        Me.nudRptSort_PersonWorkEnd.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudRptSort_PersonWorkEnd.Visible = False
        '
        'nudRptSort_PersonWorkStart
        '
        Me.nudRptSort_PersonWorkStart.Enabled = False
        Me.nudRptSort_PersonWorkStart.Location = New System.Drawing.Point(159, 217)
        Me.nudRptSort_PersonWorkStart.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudRptSort_PersonWorkStart.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudRptSort_PersonWorkStart.Name = "nudRptSort_PersonWorkStart"
        Me.nudRptSort_PersonWorkStart.Size = New System.Drawing.Size(54, 20)
        Me.nudRptSort_PersonWorkStart.TabIndex = 22
        Me.nudRptSort_PersonWorkStart.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudRptSort_PersonWorkStart.Visible = False
        '
        'dtpRptSort_PersonJoinedEnd
        '
        Me.dtpRptSort_PersonJoinedEnd.CustomFormat = "dd/MM/yyyy"
        Me.dtpRptSort_PersonJoinedEnd.Enabled = False
        Me.dtpRptSort_PersonJoinedEnd.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpRptSort_PersonJoinedEnd.Location = New System.Drawing.Point(268, 181)
        Me.dtpRptSort_PersonJoinedEnd.Name = "dtpRptSort_PersonJoinedEnd"
        Me.dtpRptSort_PersonJoinedEnd.Size = New System.Drawing.Size(154, 20)
        Me.dtpRptSort_PersonJoinedEnd.TabIndex = 21
        '
        'dtpRptSort_PersonJoinedStart
        '
        Me.dtpRptSort_PersonJoinedStart.CustomFormat = "dd/MM/yyyy"
        Me.dtpRptSort_PersonJoinedStart.Enabled = False
        Me.dtpRptSort_PersonJoinedStart.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpRptSort_PersonJoinedStart.Location = New System.Drawing.Point(109, 181)
        Me.dtpRptSort_PersonJoinedStart.Name = "dtpRptSort_PersonJoinedStart"
        Me.dtpRptSort_PersonJoinedStart.Size = New System.Drawing.Size(154, 20)
        Me.dtpRptSort_PersonJoinedStart.TabIndex = 20
        '
        'cboRptSort_PersonPostEnd
        '
        Me.cboRptSort_PersonPostEnd.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboRptSort_PersonPostEnd.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboRptSort_PersonPostEnd.Enabled = False
        Me.cboRptSort_PersonPostEnd.FormattingEnabled = True
        Me.cboRptSort_PersonPostEnd.Location = New System.Drawing.Point(269, 145)
        Me.cboRptSort_PersonPostEnd.Name = "cboRptSort_PersonPostEnd"
        Me.cboRptSort_PersonPostEnd.Size = New System.Drawing.Size(154, 21)
        Me.cboRptSort_PersonPostEnd.TabIndex = 17
        '
        'cboRptSort_PersonDeptEnd
        '
        Me.cboRptSort_PersonDeptEnd.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboRptSort_PersonDeptEnd.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboRptSort_PersonDeptEnd.Enabled = False
        Me.cboRptSort_PersonDeptEnd.FormattingEnabled = True
        Me.cboRptSort_PersonDeptEnd.Location = New System.Drawing.Point(269, 109)
        Me.cboRptSort_PersonDeptEnd.Name = "cboRptSort_PersonDeptEnd"
        Me.cboRptSort_PersonDeptEnd.Size = New System.Drawing.Size(154, 21)
        Me.cboRptSort_PersonDeptEnd.TabIndex = 16
        '
        'cboRptSort_PersonNameEnd
        '
        Me.cboRptSort_PersonNameEnd.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboRptSort_PersonNameEnd.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboRptSort_PersonNameEnd.Enabled = False
        Me.cboRptSort_PersonNameEnd.FormattingEnabled = True
        Me.cboRptSort_PersonNameEnd.Location = New System.Drawing.Point(269, 72)
        Me.cboRptSort_PersonNameEnd.Name = "cboRptSort_PersonNameEnd"
        Me.cboRptSort_PersonNameEnd.Size = New System.Drawing.Size(154, 21)
        Me.cboRptSort_PersonNameEnd.TabIndex = 15
        '
        'cboRptSort_PersonStfNoEnd
        '
        Me.cboRptSort_PersonStfNoEnd.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboRptSort_PersonStfNoEnd.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboRptSort_PersonStfNoEnd.Enabled = False
        Me.cboRptSort_PersonStfNoEnd.FormattingEnabled = True
        Me.cboRptSort_PersonStfNoEnd.Location = New System.Drawing.Point(269, 35)
        Me.cboRptSort_PersonStfNoEnd.Name = "cboRptSort_PersonStfNoEnd"
        Me.cboRptSort_PersonStfNoEnd.Size = New System.Drawing.Size(154, 21)
        Me.cboRptSort_PersonStfNoEnd.TabIndex = 14
        '
        'cboRptSort_PersonPostStart
        '
        Me.cboRptSort_PersonPostStart.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboRptSort_PersonPostStart.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboRptSort_PersonPostStart.Enabled = False
        Me.cboRptSort_PersonPostStart.FormattingEnabled = True
        Me.cboRptSort_PersonPostStart.Location = New System.Drawing.Point(109, 145)
        Me.cboRptSort_PersonPostStart.Name = "cboRptSort_PersonPostStart"
        Me.cboRptSort_PersonPostStart.Size = New System.Drawing.Size(154, 21)
        Me.cboRptSort_PersonPostStart.TabIndex = 11
        '
        'cboRptSort_PersonDeptStart
        '
        Me.cboRptSort_PersonDeptStart.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboRptSort_PersonDeptStart.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboRptSort_PersonDeptStart.Enabled = False
        Me.cboRptSort_PersonDeptStart.FormattingEnabled = True
        Me.cboRptSort_PersonDeptStart.Location = New System.Drawing.Point(109, 109)
        Me.cboRptSort_PersonDeptStart.Name = "cboRptSort_PersonDeptStart"
        Me.cboRptSort_PersonDeptStart.Size = New System.Drawing.Size(154, 21)
        Me.cboRptSort_PersonDeptStart.TabIndex = 10
        '
        'cboRptSort_PersonNameStart
        '
        Me.cboRptSort_PersonNameStart.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboRptSort_PersonNameStart.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboRptSort_PersonNameStart.Enabled = False
        Me.cboRptSort_PersonNameStart.FormattingEnabled = True
        Me.cboRptSort_PersonNameStart.Location = New System.Drawing.Point(109, 72)
        Me.cboRptSort_PersonNameStart.Name = "cboRptSort_PersonNameStart"
        Me.cboRptSort_PersonNameStart.Size = New System.Drawing.Size(154, 21)
        Me.cboRptSort_PersonNameStart.TabIndex = 9
        '
        'cboRptSort_PersonStfNoStart
        '
        Me.cboRptSort_PersonStfNoStart.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboRptSort_PersonStfNoStart.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboRptSort_PersonStfNoStart.Enabled = False
        Me.cboRptSort_PersonStfNoStart.FormattingEnabled = True
        Me.cboRptSort_PersonStfNoStart.Location = New System.Drawing.Point(109, 35)
        Me.cboRptSort_PersonStfNoStart.Name = "cboRptSort_PersonStfNoStart"
        Me.cboRptSort_PersonStfNoStart.Size = New System.Drawing.Size(154, 21)
        Me.cboRptSort_PersonStfNoStart.TabIndex = 8
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label8.Location = New System.Drawing.Point(332, 11)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(28, 13)
        Me.Label8.TabIndex = 7
        Me.Label8.Text = "Until"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label7.Location = New System.Drawing.Point(159, 11)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(55, 13)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "Start From"
        '
        'chkRptSort_PersonWorkSchd
        '
        Me.chkRptSort_PersonWorkSchd.AutoSize = True
        Me.chkRptSort_PersonWorkSchd.Location = New System.Drawing.Point(12, 219)
        Me.chkRptSort_PersonWorkSchd.Name = "chkRptSort_PersonWorkSchd"
        Me.chkRptSort_PersonWorkSchd.Size = New System.Drawing.Size(100, 17)
        Me.chkRptSort_PersonWorkSchd.TabIndex = 5
        Me.chkRptSort_PersonWorkSchd.Text = "Work Schedule"
        Me.chkRptSort_PersonWorkSchd.UseVisualStyleBackColor = True
        Me.chkRptSort_PersonWorkSchd.Visible = False
        '
        'chkRptSort_PersonDateJoined
        '
        Me.chkRptSort_PersonDateJoined.AutoSize = True
        Me.chkRptSort_PersonDateJoined.Location = New System.Drawing.Point(12, 183)
        Me.chkRptSort_PersonDateJoined.Name = "chkRptSort_PersonDateJoined"
        Me.chkRptSort_PersonDateJoined.Size = New System.Drawing.Size(83, 17)
        Me.chkRptSort_PersonDateJoined.TabIndex = 4
        Me.chkRptSort_PersonDateJoined.Text = "Date Joined"
        Me.chkRptSort_PersonDateJoined.UseVisualStyleBackColor = True
        '
        'chkRptSort_PersonPost
        '
        Me.chkRptSort_PersonPost.AutoSize = True
        Me.chkRptSort_PersonPost.Location = New System.Drawing.Point(12, 147)
        Me.chkRptSort_PersonPost.Name = "chkRptSort_PersonPost"
        Me.chkRptSort_PersonPost.Size = New System.Drawing.Size(63, 17)
        Me.chkRptSort_PersonPost.TabIndex = 3
        Me.chkRptSort_PersonPost.Text = "Position"
        Me.chkRptSort_PersonPost.UseVisualStyleBackColor = True
        '
        'chkRptSort_PersonDept
        '
        Me.chkRptSort_PersonDept.AutoSize = True
        Me.chkRptSort_PersonDept.Location = New System.Drawing.Point(12, 111)
        Me.chkRptSort_PersonDept.Name = "chkRptSort_PersonDept"
        Me.chkRptSort_PersonDept.Size = New System.Drawing.Size(81, 17)
        Me.chkRptSort_PersonDept.TabIndex = 2
        Me.chkRptSort_PersonDept.Text = "Department"
        Me.chkRptSort_PersonDept.UseVisualStyleBackColor = True
        '
        'chkRptSort_PersonName
        '
        Me.chkRptSort_PersonName.AutoSize = True
        Me.chkRptSort_PersonName.Location = New System.Drawing.Point(12, 74)
        Me.chkRptSort_PersonName.Name = "chkRptSort_PersonName"
        Me.chkRptSort_PersonName.Size = New System.Drawing.Size(54, 17)
        Me.chkRptSort_PersonName.TabIndex = 1
        Me.chkRptSort_PersonName.Text = "Name"
        Me.chkRptSort_PersonName.UseVisualStyleBackColor = True
        '
        'chkRptSort_PersonStfNo
        '
        Me.chkRptSort_PersonStfNo.AutoSize = True
        Me.chkRptSort_PersonStfNo.Location = New System.Drawing.Point(12, 37)
        Me.chkRptSort_PersonStfNo.Name = "chkRptSort_PersonStfNo"
        Me.chkRptSort_PersonStfNo.Size = New System.Drawing.Size(65, 17)
        Me.chkRptSort_PersonStfNo.TabIndex = 0
        Me.chkRptSort_PersonStfNo.Text = "Staff No"
        Me.chkRptSort_PersonStfNo.UseVisualStyleBackColor = True
        '
        'pnlRptSort_Cards
        '
        Me.pnlRptSort_Cards.Controls.Add(Me.chkRptSort_CPAcc)
        Me.pnlRptSort_Cards.Controls.Add(Me.cboRptSort_CPAcc)
        Me.pnlRptSort_Cards.Controls.Add(Me.cboCardRptOrderBy)
        Me.pnlRptSort_Cards.Controls.Add(Me.Label23)
        Me.pnlRptSort_Cards.Controls.Add(Me.cboRptSort_CardCategoryE)
        Me.pnlRptSort_Cards.Controls.Add(Me.cboRptSort_CardCategoryS)
        Me.pnlRptSort_Cards.Controls.Add(Me.cboRptSort_LiftAccE)
        Me.pnlRptSort_Cards.Controls.Add(Me.chkRptSort_CardCategory)
        Me.pnlRptSort_Cards.Controls.Add(Me.cboRptSort_LiftAccS)
        Me.pnlRptSort_Cards.Controls.Add(Me.chkRptSort_LiftAcc)
        Me.pnlRptSort_Cards.Controls.Add(Me.cboRptSort_CardsAccEnd)
        Me.pnlRptSort_Cards.Controls.Add(Me.cboRptSort_CardsAccStart)
        Me.pnlRptSort_Cards.Controls.Add(Me.cboRptSort_CardsPostEnd)
        Me.pnlRptSort_Cards.Controls.Add(Me.cboRptSort_CardsPostStart)
        Me.pnlRptSort_Cards.Controls.Add(Me.cboRptSort_CardsDeptEnd)
        Me.pnlRptSort_Cards.Controls.Add(Me.cboRptSort_CardsNameEnd)
        Me.pnlRptSort_Cards.Controls.Add(Me.cboRptSort_CardsStfNoEnd)
        Me.pnlRptSort_Cards.Controls.Add(Me.cboRptSort_CardsCardEnd)
        Me.pnlRptSort_Cards.Controls.Add(Me.cboRptSort_CardsDeptStart)
        Me.pnlRptSort_Cards.Controls.Add(Me.cboRptSort_CardsNameStart)
        Me.pnlRptSort_Cards.Controls.Add(Me.cboRptSort_CardsStfNoStart)
        Me.pnlRptSort_Cards.Controls.Add(Me.cboRptSort_CardsCardStart)
        Me.pnlRptSort_Cards.Controls.Add(Me.Label9)
        Me.pnlRptSort_Cards.Controls.Add(Me.Label10)
        Me.pnlRptSort_Cards.Controls.Add(Me.chkRptSort_CardsAcc)
        Me.pnlRptSort_Cards.Controls.Add(Me.chkRptSort_CardsPost)
        Me.pnlRptSort_Cards.Controls.Add(Me.chkRptSort_CardsDept)
        Me.pnlRptSort_Cards.Controls.Add(Me.chkRptSort_CardsName)
        Me.pnlRptSort_Cards.Controls.Add(Me.chkRptSort_CardsStaff)
        Me.pnlRptSort_Cards.Controls.Add(Me.chkRptSort_CardsCard)
        Me.pnlRptSort_Cards.Location = New System.Drawing.Point(12, 6)
        Me.pnlRptSort_Cards.Name = "pnlRptSort_Cards"
        Me.pnlRptSort_Cards.Size = New System.Drawing.Size(433, 284)
        Me.pnlRptSort_Cards.TabIndex = 15
        Me.pnlRptSort_Cards.Visible = False
        '
        'chkRptSort_CPAcc
        '
        Me.chkRptSort_CPAcc.AutoSize = True
        Me.chkRptSort_CPAcc.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chkRptSort_CPAcc.Location = New System.Drawing.Point(12, 229)
        Me.chkRptSort_CPAcc.Name = "chkRptSort_CPAcc"
        Me.chkRptSort_CPAcc.Size = New System.Drawing.Size(105, 17)
        Me.chkRptSort_CPAcc.TabIndex = 33
        Me.chkRptSort_CPAcc.Text = "Car Park Access"
        Me.chkRptSort_CPAcc.UseVisualStyleBackColor = True
        '
        'cboRptSort_CPAcc
        '
        Me.cboRptSort_CPAcc.Enabled = False
        Me.cboRptSort_CPAcc.FormattingEnabled = True
        Me.cboRptSort_CPAcc.Items.AddRange(New Object() {"Yes", "No"})
        Me.cboRptSort_CPAcc.Location = New System.Drawing.Point(120, 227)
        Me.cboRptSort_CPAcc.Name = "cboRptSort_CPAcc"
        Me.cboRptSort_CPAcc.Size = New System.Drawing.Size(152, 21)
        Me.cboRptSort_CPAcc.TabIndex = 32
        '
        'cboCardRptOrderBy
        '
        Me.cboCardRptOrderBy.FormattingEnabled = True
        Me.cboCardRptOrderBy.Items.AddRange(New Object() {"Card No", "Staff No", "Name", "Department", "Position"})
        Me.cboCardRptOrderBy.Location = New System.Drawing.Point(120, 254)
        Me.cboCardRptOrderBy.Name = "cboCardRptOrderBy"
        Me.cboCardRptOrderBy.Size = New System.Drawing.Size(152, 21)
        Me.cboCardRptOrderBy.TabIndex = 31
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label23.Location = New System.Drawing.Point(16, 257)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(41, 13)
        Me.Label23.TabIndex = 30
        Me.Label23.Text = "Sort By"
        '
        'cboRptSort_CardCategoryE
        '
        Me.cboRptSort_CardCategoryE.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboRptSort_CardCategoryE.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboRptSort_CardCategoryE.Enabled = False
        Me.cboRptSort_CardCategoryE.FormattingEnabled = True
        Me.cboRptSort_CardCategoryE.Location = New System.Drawing.Point(280, 203)
        Me.cboRptSort_CardCategoryE.Name = "cboRptSort_CardCategoryE"
        Me.cboRptSort_CardCategoryE.Size = New System.Drawing.Size(150, 21)
        Me.cboRptSort_CardCategoryE.TabIndex = 24
        '
        'cboRptSort_CardCategoryS
        '
        Me.cboRptSort_CardCategoryS.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboRptSort_CardCategoryS.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboRptSort_CardCategoryS.Enabled = False
        Me.cboRptSort_CardCategoryS.FormattingEnabled = True
        Me.cboRptSort_CardCategoryS.Location = New System.Drawing.Point(120, 203)
        Me.cboRptSort_CardCategoryS.Name = "cboRptSort_CardCategoryS"
        Me.cboRptSort_CardCategoryS.Size = New System.Drawing.Size(150, 21)
        Me.cboRptSort_CardCategoryS.TabIndex = 23
        '
        'cboRptSort_LiftAccE
        '
        Me.cboRptSort_LiftAccE.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboRptSort_LiftAccE.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboRptSort_LiftAccE.Enabled = False
        Me.cboRptSort_LiftAccE.FormattingEnabled = True
        Me.cboRptSort_LiftAccE.Location = New System.Drawing.Point(280, 178)
        Me.cboRptSort_LiftAccE.Name = "cboRptSort_LiftAccE"
        Me.cboRptSort_LiftAccE.Size = New System.Drawing.Size(150, 21)
        Me.cboRptSort_LiftAccE.TabIndex = 24
        '
        'chkRptSort_CardCategory
        '
        Me.chkRptSort_CardCategory.AutoSize = True
        Me.chkRptSort_CardCategory.Location = New System.Drawing.Point(12, 205)
        Me.chkRptSort_CardCategory.Name = "chkRptSort_CardCategory"
        Me.chkRptSort_CardCategory.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkRptSort_CardCategory.Size = New System.Drawing.Size(93, 17)
        Me.chkRptSort_CardCategory.TabIndex = 22
        Me.chkRptSort_CardCategory.Text = "Card Category"
        Me.chkRptSort_CardCategory.UseVisualStyleBackColor = True
        '
        'cboRptSort_LiftAccS
        '
        Me.cboRptSort_LiftAccS.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboRptSort_LiftAccS.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboRptSort_LiftAccS.Enabled = False
        Me.cboRptSort_LiftAccS.FormattingEnabled = True
        Me.cboRptSort_LiftAccS.Location = New System.Drawing.Point(120, 178)
        Me.cboRptSort_LiftAccS.Name = "cboRptSort_LiftAccS"
        Me.cboRptSort_LiftAccS.Size = New System.Drawing.Size(150, 21)
        Me.cboRptSort_LiftAccS.TabIndex = 23
        '
        'chkRptSort_LiftAcc
        '
        Me.chkRptSort_LiftAcc.AutoSize = True
        Me.chkRptSort_LiftAcc.Location = New System.Drawing.Point(12, 182)
        Me.chkRptSort_LiftAcc.Name = "chkRptSort_LiftAcc"
        Me.chkRptSort_LiftAcc.Size = New System.Drawing.Size(100, 17)
        Me.chkRptSort_LiftAcc.TabIndex = 22
        Me.chkRptSort_LiftAcc.Text = "Lift Accessibility"
        Me.chkRptSort_LiftAcc.UseVisualStyleBackColor = True
        '
        'cboRptSort_CardsAccEnd
        '
        Me.cboRptSort_CardsAccEnd.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboRptSort_CardsAccEnd.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboRptSort_CardsAccEnd.Enabled = False
        Me.cboRptSort_CardsAccEnd.FormattingEnabled = True
        Me.cboRptSort_CardsAccEnd.Location = New System.Drawing.Point(280, 154)
        Me.cboRptSort_CardsAccEnd.Name = "cboRptSort_CardsAccEnd"
        Me.cboRptSort_CardsAccEnd.Size = New System.Drawing.Size(150, 21)
        Me.cboRptSort_CardsAccEnd.TabIndex = 21
        '
        'cboRptSort_CardsAccStart
        '
        Me.cboRptSort_CardsAccStart.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboRptSort_CardsAccStart.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboRptSort_CardsAccStart.Enabled = False
        Me.cboRptSort_CardsAccStart.FormattingEnabled = True
        Me.cboRptSort_CardsAccStart.Location = New System.Drawing.Point(120, 154)
        Me.cboRptSort_CardsAccStart.Name = "cboRptSort_CardsAccStart"
        Me.cboRptSort_CardsAccStart.Size = New System.Drawing.Size(150, 21)
        Me.cboRptSort_CardsAccStart.TabIndex = 20
        '
        'cboRptSort_CardsPostEnd
        '
        Me.cboRptSort_CardsPostEnd.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboRptSort_CardsPostEnd.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboRptSort_CardsPostEnd.Enabled = False
        Me.cboRptSort_CardsPostEnd.FormattingEnabled = True
        Me.cboRptSort_CardsPostEnd.Location = New System.Drawing.Point(280, 130)
        Me.cboRptSort_CardsPostEnd.Name = "cboRptSort_CardsPostEnd"
        Me.cboRptSort_CardsPostEnd.Size = New System.Drawing.Size(150, 21)
        Me.cboRptSort_CardsPostEnd.TabIndex = 19
        '
        'cboRptSort_CardsPostStart
        '
        Me.cboRptSort_CardsPostStart.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboRptSort_CardsPostStart.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboRptSort_CardsPostStart.Enabled = False
        Me.cboRptSort_CardsPostStart.FormattingEnabled = True
        Me.cboRptSort_CardsPostStart.Location = New System.Drawing.Point(120, 130)
        Me.cboRptSort_CardsPostStart.Name = "cboRptSort_CardsPostStart"
        Me.cboRptSort_CardsPostStart.Size = New System.Drawing.Size(150, 21)
        Me.cboRptSort_CardsPostStart.TabIndex = 18
        '
        'cboRptSort_CardsDeptEnd
        '
        Me.cboRptSort_CardsDeptEnd.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboRptSort_CardsDeptEnd.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboRptSort_CardsDeptEnd.Enabled = False
        Me.cboRptSort_CardsDeptEnd.FormattingEnabled = True
        Me.cboRptSort_CardsDeptEnd.Location = New System.Drawing.Point(280, 106)
        Me.cboRptSort_CardsDeptEnd.Name = "cboRptSort_CardsDeptEnd"
        Me.cboRptSort_CardsDeptEnd.Size = New System.Drawing.Size(150, 21)
        Me.cboRptSort_CardsDeptEnd.TabIndex = 17
        '
        'cboRptSort_CardsNameEnd
        '
        Me.cboRptSort_CardsNameEnd.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboRptSort_CardsNameEnd.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboRptSort_CardsNameEnd.Enabled = False
        Me.cboRptSort_CardsNameEnd.FormattingEnabled = True
        Me.cboRptSort_CardsNameEnd.Location = New System.Drawing.Point(280, 82)
        Me.cboRptSort_CardsNameEnd.Name = "cboRptSort_CardsNameEnd"
        Me.cboRptSort_CardsNameEnd.Size = New System.Drawing.Size(150, 21)
        Me.cboRptSort_CardsNameEnd.TabIndex = 16
        '
        'cboRptSort_CardsStfNoEnd
        '
        Me.cboRptSort_CardsStfNoEnd.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboRptSort_CardsStfNoEnd.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboRptSort_CardsStfNoEnd.Enabled = False
        Me.cboRptSort_CardsStfNoEnd.FormattingEnabled = True
        Me.cboRptSort_CardsStfNoEnd.Location = New System.Drawing.Point(280, 57)
        Me.cboRptSort_CardsStfNoEnd.Name = "cboRptSort_CardsStfNoEnd"
        Me.cboRptSort_CardsStfNoEnd.Size = New System.Drawing.Size(150, 21)
        Me.cboRptSort_CardsStfNoEnd.TabIndex = 15
        '
        'cboRptSort_CardsCardEnd
        '
        Me.cboRptSort_CardsCardEnd.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboRptSort_CardsCardEnd.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboRptSort_CardsCardEnd.Enabled = False
        Me.cboRptSort_CardsCardEnd.FormattingEnabled = True
        Me.cboRptSort_CardsCardEnd.Location = New System.Drawing.Point(280, 33)
        Me.cboRptSort_CardsCardEnd.Name = "cboRptSort_CardsCardEnd"
        Me.cboRptSort_CardsCardEnd.Size = New System.Drawing.Size(150, 21)
        Me.cboRptSort_CardsCardEnd.TabIndex = 14
        '
        'cboRptSort_CardsDeptStart
        '
        Me.cboRptSort_CardsDeptStart.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboRptSort_CardsDeptStart.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboRptSort_CardsDeptStart.Enabled = False
        Me.cboRptSort_CardsDeptStart.FormattingEnabled = True
        Me.cboRptSort_CardsDeptStart.Location = New System.Drawing.Point(120, 106)
        Me.cboRptSort_CardsDeptStart.Name = "cboRptSort_CardsDeptStart"
        Me.cboRptSort_CardsDeptStart.Size = New System.Drawing.Size(150, 21)
        Me.cboRptSort_CardsDeptStart.TabIndex = 11
        '
        'cboRptSort_CardsNameStart
        '
        Me.cboRptSort_CardsNameStart.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboRptSort_CardsNameStart.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboRptSort_CardsNameStart.Enabled = False
        Me.cboRptSort_CardsNameStart.FormattingEnabled = True
        Me.cboRptSort_CardsNameStart.Location = New System.Drawing.Point(120, 82)
        Me.cboRptSort_CardsNameStart.Name = "cboRptSort_CardsNameStart"
        Me.cboRptSort_CardsNameStart.Size = New System.Drawing.Size(150, 21)
        Me.cboRptSort_CardsNameStart.TabIndex = 10
        '
        'cboRptSort_CardsStfNoStart
        '
        Me.cboRptSort_CardsStfNoStart.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboRptSort_CardsStfNoStart.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboRptSort_CardsStfNoStart.Enabled = False
        Me.cboRptSort_CardsStfNoStart.FormattingEnabled = True
        Me.cboRptSort_CardsStfNoStart.Location = New System.Drawing.Point(120, 57)
        Me.cboRptSort_CardsStfNoStart.Name = "cboRptSort_CardsStfNoStart"
        Me.cboRptSort_CardsStfNoStart.Size = New System.Drawing.Size(150, 21)
        Me.cboRptSort_CardsStfNoStart.TabIndex = 9
        '
        'cboRptSort_CardsCardStart
        '
        Me.cboRptSort_CardsCardStart.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboRptSort_CardsCardStart.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboRptSort_CardsCardStart.Enabled = False
        Me.cboRptSort_CardsCardStart.FormattingEnabled = True
        Me.cboRptSort_CardsCardStart.Location = New System.Drawing.Point(120, 33)
        Me.cboRptSort_CardsCardStart.Name = "cboRptSort_CardsCardStart"
        Me.cboRptSort_CardsCardStart.Size = New System.Drawing.Size(150, 21)
        Me.cboRptSort_CardsCardStart.TabIndex = 8
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label9.Location = New System.Drawing.Point(332, 11)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(28, 13)
        Me.Label9.TabIndex = 7
        Me.Label9.Text = "Until"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label10.Location = New System.Drawing.Point(159, 11)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(55, 13)
        Me.Label10.TabIndex = 6
        Me.Label10.Text = "Start From"
        '
        'chkRptSort_CardsAcc
        '
        Me.chkRptSort_CardsAcc.AutoSize = True
        Me.chkRptSort_CardsAcc.Location = New System.Drawing.Point(12, 158)
        Me.chkRptSort_CardsAcc.Name = "chkRptSort_CardsAcc"
        Me.chkRptSort_CardsAcc.Size = New System.Drawing.Size(109, 17)
        Me.chkRptSort_CardsAcc.TabIndex = 5
        Me.chkRptSort_CardsAcc.Text = "Door Accessibility"
        Me.chkRptSort_CardsAcc.UseVisualStyleBackColor = True
        '
        'chkRptSort_CardsPost
        '
        Me.chkRptSort_CardsPost.AutoSize = True
        Me.chkRptSort_CardsPost.Location = New System.Drawing.Point(12, 134)
        Me.chkRptSort_CardsPost.Name = "chkRptSort_CardsPost"
        Me.chkRptSort_CardsPost.Size = New System.Drawing.Size(63, 17)
        Me.chkRptSort_CardsPost.TabIndex = 4
        Me.chkRptSort_CardsPost.Text = "Position"
        Me.chkRptSort_CardsPost.UseVisualStyleBackColor = True
        '
        'chkRptSort_CardsDept
        '
        Me.chkRptSort_CardsDept.AutoSize = True
        Me.chkRptSort_CardsDept.Location = New System.Drawing.Point(12, 110)
        Me.chkRptSort_CardsDept.Name = "chkRptSort_CardsDept"
        Me.chkRptSort_CardsDept.Size = New System.Drawing.Size(81, 17)
        Me.chkRptSort_CardsDept.TabIndex = 3
        Me.chkRptSort_CardsDept.Text = "Department"
        Me.chkRptSort_CardsDept.UseVisualStyleBackColor = True
        '
        'chkRptSort_CardsName
        '
        Me.chkRptSort_CardsName.AutoSize = True
        Me.chkRptSort_CardsName.Location = New System.Drawing.Point(12, 86)
        Me.chkRptSort_CardsName.Name = "chkRptSort_CardsName"
        Me.chkRptSort_CardsName.Size = New System.Drawing.Size(54, 17)
        Me.chkRptSort_CardsName.TabIndex = 2
        Me.chkRptSort_CardsName.Text = "Name"
        Me.chkRptSort_CardsName.UseVisualStyleBackColor = True
        '
        'chkRptSort_CardsStaff
        '
        Me.chkRptSort_CardsStaff.AutoSize = True
        Me.chkRptSort_CardsStaff.Location = New System.Drawing.Point(12, 61)
        Me.chkRptSort_CardsStaff.Name = "chkRptSort_CardsStaff"
        Me.chkRptSort_CardsStaff.Size = New System.Drawing.Size(65, 17)
        Me.chkRptSort_CardsStaff.TabIndex = 1
        Me.chkRptSort_CardsStaff.Text = "Staff No"
        Me.chkRptSort_CardsStaff.UseVisualStyleBackColor = True
        '
        'chkRptSort_CardsCard
        '
        Me.chkRptSort_CardsCard.AutoSize = True
        Me.chkRptSort_CardsCard.Location = New System.Drawing.Point(12, 37)
        Me.chkRptSort_CardsCard.Name = "chkRptSort_CardsCard"
        Me.chkRptSort_CardsCard.Size = New System.Drawing.Size(65, 17)
        Me.chkRptSort_CardsCard.TabIndex = 0
        Me.chkRptSort_CardsCard.Text = "Card No"
        Me.chkRptSort_CardsCard.UseVisualStyleBackColor = True
        '
        'pnlRptSort_TempCards
        '
        Me.pnlRptSort_TempCards.Controls.Add(Me.dtpRptSort_TmpCardEDateEnd)
        Me.pnlRptSort_TempCards.Controls.Add(Me.dtpRptSort_TmpCardEDateStart)
        Me.pnlRptSort_TempCards.Controls.Add(Me.dtpRptSort_TmpCardSDateEnd)
        Me.pnlRptSort_TempCards.Controls.Add(Me.dtpRptSort_TmpCardSDateStart)
        Me.pnlRptSort_TempCards.Controls.Add(Me.cboRptSort_TmpCardNoEnd)
        Me.pnlRptSort_TempCards.Controls.Add(Me.cboRptSort_TmpCardStaffNoEnd)
        Me.pnlRptSort_TempCards.Controls.Add(Me.cboRptSort_TmpCardNoStart)
        Me.pnlRptSort_TempCards.Controls.Add(Me.cboRptSort_TmpCardStaffNoStart)
        Me.pnlRptSort_TempCards.Controls.Add(Me.Label11)
        Me.pnlRptSort_TempCards.Controls.Add(Me.Label12)
        Me.pnlRptSort_TempCards.Controls.Add(Me.chkRptSort_TmpCardExpDate)
        Me.pnlRptSort_TempCards.Controls.Add(Me.chkRptSort_TmpCardStartDate)
        Me.pnlRptSort_TempCards.Controls.Add(Me.chkRptSort_TmpCardNo)
        Me.pnlRptSort_TempCards.Controls.Add(Me.chkRptSort_TmpCardStaffNo)
        Me.pnlRptSort_TempCards.Location = New System.Drawing.Point(12, 12)
        Me.pnlRptSort_TempCards.Name = "pnlRptSort_TempCards"
        Me.pnlRptSort_TempCards.Size = New System.Drawing.Size(433, 191)
        Me.pnlRptSort_TempCards.TabIndex = 16
        Me.pnlRptSort_TempCards.Visible = False
        '
        'dtpRptSort_TmpCardEDateEnd
        '
        Me.dtpRptSort_TmpCardEDateEnd.CustomFormat = "dd/MM/yyyy"
        Me.dtpRptSort_TmpCardEDateEnd.Enabled = False
        Me.dtpRptSort_TmpCardEDateEnd.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpRptSort_TmpCardEDateEnd.Location = New System.Drawing.Point(269, 145)
        Me.dtpRptSort_TmpCardEDateEnd.Name = "dtpRptSort_TmpCardEDateEnd"
        Me.dtpRptSort_TmpCardEDateEnd.Size = New System.Drawing.Size(154, 20)
        Me.dtpRptSort_TmpCardEDateEnd.TabIndex = 24
        '
        'dtpRptSort_TmpCardEDateStart
        '
        Me.dtpRptSort_TmpCardEDateStart.CustomFormat = "dd/MM/yyyy"
        Me.dtpRptSort_TmpCardEDateStart.Enabled = False
        Me.dtpRptSort_TmpCardEDateStart.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpRptSort_TmpCardEDateStart.Location = New System.Drawing.Point(109, 145)
        Me.dtpRptSort_TmpCardEDateStart.Name = "dtpRptSort_TmpCardEDateStart"
        Me.dtpRptSort_TmpCardEDateStart.Size = New System.Drawing.Size(154, 20)
        Me.dtpRptSort_TmpCardEDateStart.TabIndex = 23
        '
        'dtpRptSort_TmpCardSDateEnd
        '
        Me.dtpRptSort_TmpCardSDateEnd.CustomFormat = "dd/MM/yyyy"
        Me.dtpRptSort_TmpCardSDateEnd.Enabled = False
        Me.dtpRptSort_TmpCardSDateEnd.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpRptSort_TmpCardSDateEnd.Location = New System.Drawing.Point(269, 109)
        Me.dtpRptSort_TmpCardSDateEnd.Name = "dtpRptSort_TmpCardSDateEnd"
        Me.dtpRptSort_TmpCardSDateEnd.Size = New System.Drawing.Size(154, 20)
        Me.dtpRptSort_TmpCardSDateEnd.TabIndex = 22
        '
        'dtpRptSort_TmpCardSDateStart
        '
        Me.dtpRptSort_TmpCardSDateStart.CustomFormat = "dd/MM/yyyy"
        Me.dtpRptSort_TmpCardSDateStart.Enabled = False
        Me.dtpRptSort_TmpCardSDateStart.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpRptSort_TmpCardSDateStart.Location = New System.Drawing.Point(109, 109)
        Me.dtpRptSort_TmpCardSDateStart.Name = "dtpRptSort_TmpCardSDateStart"
        Me.dtpRptSort_TmpCardSDateStart.Size = New System.Drawing.Size(154, 20)
        Me.dtpRptSort_TmpCardSDateStart.TabIndex = 21
        '
        'cboRptSort_TmpCardNoEnd
        '
        Me.cboRptSort_TmpCardNoEnd.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboRptSort_TmpCardNoEnd.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboRptSort_TmpCardNoEnd.Enabled = False
        Me.cboRptSort_TmpCardNoEnd.FormattingEnabled = True
        Me.cboRptSort_TmpCardNoEnd.Location = New System.Drawing.Point(269, 72)
        Me.cboRptSort_TmpCardNoEnd.Name = "cboRptSort_TmpCardNoEnd"
        Me.cboRptSort_TmpCardNoEnd.Size = New System.Drawing.Size(154, 21)
        Me.cboRptSort_TmpCardNoEnd.TabIndex = 15
        '
        'cboRptSort_TmpCardStaffNoEnd
        '
        Me.cboRptSort_TmpCardStaffNoEnd.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboRptSort_TmpCardStaffNoEnd.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboRptSort_TmpCardStaffNoEnd.Enabled = False
        Me.cboRptSort_TmpCardStaffNoEnd.FormattingEnabled = True
        Me.cboRptSort_TmpCardStaffNoEnd.Location = New System.Drawing.Point(269, 35)
        Me.cboRptSort_TmpCardStaffNoEnd.Name = "cboRptSort_TmpCardStaffNoEnd"
        Me.cboRptSort_TmpCardStaffNoEnd.Size = New System.Drawing.Size(154, 21)
        Me.cboRptSort_TmpCardStaffNoEnd.TabIndex = 14
        '
        'cboRptSort_TmpCardNoStart
        '
        Me.cboRptSort_TmpCardNoStart.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboRptSort_TmpCardNoStart.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboRptSort_TmpCardNoStart.Enabled = False
        Me.cboRptSort_TmpCardNoStart.FormattingEnabled = True
        Me.cboRptSort_TmpCardNoStart.Location = New System.Drawing.Point(109, 72)
        Me.cboRptSort_TmpCardNoStart.Name = "cboRptSort_TmpCardNoStart"
        Me.cboRptSort_TmpCardNoStart.Size = New System.Drawing.Size(154, 21)
        Me.cboRptSort_TmpCardNoStart.TabIndex = 9
        '
        'cboRptSort_TmpCardStaffNoStart
        '
        Me.cboRptSort_TmpCardStaffNoStart.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboRptSort_TmpCardStaffNoStart.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboRptSort_TmpCardStaffNoStart.Enabled = False
        Me.cboRptSort_TmpCardStaffNoStart.FormattingEnabled = True
        Me.cboRptSort_TmpCardStaffNoStart.Location = New System.Drawing.Point(109, 35)
        Me.cboRptSort_TmpCardStaffNoStart.Name = "cboRptSort_TmpCardStaffNoStart"
        Me.cboRptSort_TmpCardStaffNoStart.Size = New System.Drawing.Size(154, 21)
        Me.cboRptSort_TmpCardStaffNoStart.TabIndex = 8
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label11.Location = New System.Drawing.Point(332, 11)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(28, 13)
        Me.Label11.TabIndex = 7
        Me.Label11.Text = "Until"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label12.Location = New System.Drawing.Point(159, 11)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(55, 13)
        Me.Label12.TabIndex = 6
        Me.Label12.Text = "Start From"
        '
        'chkRptSort_TmpCardExpDate
        '
        Me.chkRptSort_TmpCardExpDate.AutoSize = True
        Me.chkRptSort_TmpCardExpDate.Location = New System.Drawing.Point(12, 147)
        Me.chkRptSort_TmpCardExpDate.Name = "chkRptSort_TmpCardExpDate"
        Me.chkRptSort_TmpCardExpDate.Size = New System.Drawing.Size(80, 17)
        Me.chkRptSort_TmpCardExpDate.TabIndex = 3
        Me.chkRptSort_TmpCardExpDate.Text = "Expiry Date"
        Me.chkRptSort_TmpCardExpDate.UseVisualStyleBackColor = True
        '
        'chkRptSort_TmpCardStartDate
        '
        Me.chkRptSort_TmpCardStartDate.AutoSize = True
        Me.chkRptSort_TmpCardStartDate.Location = New System.Drawing.Point(12, 111)
        Me.chkRptSort_TmpCardStartDate.Name = "chkRptSort_TmpCardStartDate"
        Me.chkRptSort_TmpCardStartDate.Size = New System.Drawing.Size(74, 17)
        Me.chkRptSort_TmpCardStartDate.TabIndex = 2
        Me.chkRptSort_TmpCardStartDate.Text = "Start Date"
        Me.chkRptSort_TmpCardStartDate.UseVisualStyleBackColor = True
        '
        'chkRptSort_TmpCardNo
        '
        Me.chkRptSort_TmpCardNo.AutoSize = True
        Me.chkRptSort_TmpCardNo.Location = New System.Drawing.Point(12, 74)
        Me.chkRptSort_TmpCardNo.Name = "chkRptSort_TmpCardNo"
        Me.chkRptSort_TmpCardNo.Size = New System.Drawing.Size(95, 17)
        Me.chkRptSort_TmpCardNo.TabIndex = 1
        Me.chkRptSort_TmpCardNo.Text = "Temp Card No"
        Me.chkRptSort_TmpCardNo.UseVisualStyleBackColor = True
        '
        'chkRptSort_TmpCardStaffNo
        '
        Me.chkRptSort_TmpCardStaffNo.AutoSize = True
        Me.chkRptSort_TmpCardStaffNo.Location = New System.Drawing.Point(12, 37)
        Me.chkRptSort_TmpCardStaffNo.Name = "chkRptSort_TmpCardStaffNo"
        Me.chkRptSort_TmpCardStaffNo.Size = New System.Drawing.Size(65, 17)
        Me.chkRptSort_TmpCardStaffNo.TabIndex = 0
        Me.chkRptSort_TmpCardStaffNo.Text = "Staff No"
        Me.chkRptSort_TmpCardStaffNo.UseVisualStyleBackColor = True
        '
        'pnlRptSort_CardLoc
        '
        Me.pnlRptSort_CardLoc.Controls.Add(Me.dtpRptSort_CardLocDateEnd)
        Me.pnlRptSort_CardLoc.Controls.Add(Me.dtpRptSort_CardLocDateStart)
        Me.pnlRptSort_CardLoc.Controls.Add(Me.dtpRptSort_CardLocTimeEnd)
        Me.pnlRptSort_CardLoc.Controls.Add(Me.dtpRptSort_CardLocTimeStart)
        Me.pnlRptSort_CardLoc.Controls.Add(Me.cboRptSort_CardLocAreaEnd)
        Me.pnlRptSort_CardLoc.Controls.Add(Me.cboRptSort_CardLocAreaStart)
        Me.pnlRptSort_CardLoc.Controls.Add(Me.cboRptSort_CardLocCardNoEnd)
        Me.pnlRptSort_CardLoc.Controls.Add(Me.cboRptSort_CardLocCardNoStart)
        Me.pnlRptSort_CardLoc.Controls.Add(Me.Label13)
        Me.pnlRptSort_CardLoc.Controls.Add(Me.Label14)
        Me.pnlRptSort_CardLoc.Controls.Add(Me.chkRptSort_CardLocArea)
        Me.pnlRptSort_CardLoc.Controls.Add(Me.chkRptSort_CardLocTime)
        Me.pnlRptSort_CardLoc.Controls.Add(Me.chkRptSort_CardLocDate)
        Me.pnlRptSort_CardLoc.Controls.Add(Me.chkRptSort_CardLocCardNo)
        Me.pnlRptSort_CardLoc.Location = New System.Drawing.Point(12, 12)
        Me.pnlRptSort_CardLoc.Name = "pnlRptSort_CardLoc"
        Me.pnlRptSort_CardLoc.Size = New System.Drawing.Size(433, 191)
        Me.pnlRptSort_CardLoc.TabIndex = 17
        Me.pnlRptSort_CardLoc.Visible = False
        '
        'dtpRptSort_CardLocDateEnd
        '
        Me.dtpRptSort_CardLocDateEnd.CustomFormat = "dd/MM/yyyy"
        Me.dtpRptSort_CardLocDateEnd.Enabled = False
        Me.dtpRptSort_CardLocDateEnd.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpRptSort_CardLocDateEnd.Location = New System.Drawing.Point(269, 72)
        Me.dtpRptSort_CardLocDateEnd.Name = "dtpRptSort_CardLocDateEnd"
        Me.dtpRptSort_CardLocDateEnd.Size = New System.Drawing.Size(154, 20)
        Me.dtpRptSort_CardLocDateEnd.TabIndex = 23
        '
        'dtpRptSort_CardLocDateStart
        '
        Me.dtpRptSort_CardLocDateStart.CustomFormat = "dd/MM/yyyy"
        Me.dtpRptSort_CardLocDateStart.Enabled = False
        Me.dtpRptSort_CardLocDateStart.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpRptSort_CardLocDateStart.Location = New System.Drawing.Point(109, 72)
        Me.dtpRptSort_CardLocDateStart.Name = "dtpRptSort_CardLocDateStart"
        Me.dtpRptSort_CardLocDateStart.Size = New System.Drawing.Size(154, 20)
        Me.dtpRptSort_CardLocDateStart.TabIndex = 22
        '
        'dtpRptSort_CardLocTimeEnd
        '
        Me.dtpRptSort_CardLocTimeEnd.CustomFormat = "HH:mm"
        Me.dtpRptSort_CardLocTimeEnd.Enabled = False
        Me.dtpRptSort_CardLocTimeEnd.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpRptSort_CardLocTimeEnd.Location = New System.Drawing.Point(269, 109)
        Me.dtpRptSort_CardLocTimeEnd.Name = "dtpRptSort_CardLocTimeEnd"
        Me.dtpRptSort_CardLocTimeEnd.ShowUpDown = True
        Me.dtpRptSort_CardLocTimeEnd.Size = New System.Drawing.Size(154, 20)
        Me.dtpRptSort_CardLocTimeEnd.TabIndex = 21
        '
        'dtpRptSort_CardLocTimeStart
        '
        Me.dtpRptSort_CardLocTimeStart.CustomFormat = "HH:mm"
        Me.dtpRptSort_CardLocTimeStart.Enabled = False
        Me.dtpRptSort_CardLocTimeStart.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpRptSort_CardLocTimeStart.Location = New System.Drawing.Point(109, 109)
        Me.dtpRptSort_CardLocTimeStart.Name = "dtpRptSort_CardLocTimeStart"
        Me.dtpRptSort_CardLocTimeStart.ShowUpDown = True
        Me.dtpRptSort_CardLocTimeStart.Size = New System.Drawing.Size(154, 20)
        Me.dtpRptSort_CardLocTimeStart.TabIndex = 20
        '
        'cboRptSort_CardLocAreaEnd
        '
        Me.cboRptSort_CardLocAreaEnd.Enabled = False
        Me.cboRptSort_CardLocAreaEnd.FormattingEnabled = True
        Me.cboRptSort_CardLocAreaEnd.Location = New System.Drawing.Point(269, 145)
        Me.cboRptSort_CardLocAreaEnd.Name = "cboRptSort_CardLocAreaEnd"
        Me.cboRptSort_CardLocAreaEnd.Size = New System.Drawing.Size(154, 21)
        Me.cboRptSort_CardLocAreaEnd.TabIndex = 19
        '
        'cboRptSort_CardLocAreaStart
        '
        Me.cboRptSort_CardLocAreaStart.Enabled = False
        Me.cboRptSort_CardLocAreaStart.FormattingEnabled = True
        Me.cboRptSort_CardLocAreaStart.Location = New System.Drawing.Point(109, 145)
        Me.cboRptSort_CardLocAreaStart.Name = "cboRptSort_CardLocAreaStart"
        Me.cboRptSort_CardLocAreaStart.Size = New System.Drawing.Size(154, 21)
        Me.cboRptSort_CardLocAreaStart.TabIndex = 17
        '
        'cboRptSort_CardLocCardNoEnd
        '
        Me.cboRptSort_CardLocCardNoEnd.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboRptSort_CardLocCardNoEnd.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboRptSort_CardLocCardNoEnd.Enabled = False
        Me.cboRptSort_CardLocCardNoEnd.FormattingEnabled = True
        Me.cboRptSort_CardLocCardNoEnd.Location = New System.Drawing.Point(269, 35)
        Me.cboRptSort_CardLocCardNoEnd.Name = "cboRptSort_CardLocCardNoEnd"
        Me.cboRptSort_CardLocCardNoEnd.Size = New System.Drawing.Size(154, 21)
        Me.cboRptSort_CardLocCardNoEnd.TabIndex = 14
        '
        'cboRptSort_CardLocCardNoStart
        '
        Me.cboRptSort_CardLocCardNoStart.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboRptSort_CardLocCardNoStart.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboRptSort_CardLocCardNoStart.Enabled = False
        Me.cboRptSort_CardLocCardNoStart.FormattingEnabled = True
        Me.cboRptSort_CardLocCardNoStart.Location = New System.Drawing.Point(109, 35)
        Me.cboRptSort_CardLocCardNoStart.Name = "cboRptSort_CardLocCardNoStart"
        Me.cboRptSort_CardLocCardNoStart.Size = New System.Drawing.Size(154, 21)
        Me.cboRptSort_CardLocCardNoStart.TabIndex = 8
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label13.Location = New System.Drawing.Point(332, 11)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(28, 13)
        Me.Label13.TabIndex = 7
        Me.Label13.Text = "Until"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label14.Location = New System.Drawing.Point(159, 11)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(55, 13)
        Me.Label14.TabIndex = 6
        Me.Label14.Text = "Start From"
        '
        'chkRptSort_CardLocArea
        '
        Me.chkRptSort_CardLocArea.AutoSize = True
        Me.chkRptSort_CardLocArea.Location = New System.Drawing.Point(12, 147)
        Me.chkRptSort_CardLocArea.Name = "chkRptSort_CardLocArea"
        Me.chkRptSort_CardLocArea.Size = New System.Drawing.Size(48, 17)
        Me.chkRptSort_CardLocArea.TabIndex = 3
        Me.chkRptSort_CardLocArea.Text = "Area"
        Me.chkRptSort_CardLocArea.UseVisualStyleBackColor = True
        '
        'chkRptSort_CardLocTime
        '
        Me.chkRptSort_CardLocTime.AutoSize = True
        Me.chkRptSort_CardLocTime.Location = New System.Drawing.Point(12, 111)
        Me.chkRptSort_CardLocTime.Name = "chkRptSort_CardLocTime"
        Me.chkRptSort_CardLocTime.Size = New System.Drawing.Size(49, 17)
        Me.chkRptSort_CardLocTime.TabIndex = 2
        Me.chkRptSort_CardLocTime.Text = "Time"
        Me.chkRptSort_CardLocTime.UseVisualStyleBackColor = True
        '
        'chkRptSort_CardLocDate
        '
        Me.chkRptSort_CardLocDate.AutoSize = True
        Me.chkRptSort_CardLocDate.Location = New System.Drawing.Point(12, 74)
        Me.chkRptSort_CardLocDate.Name = "chkRptSort_CardLocDate"
        Me.chkRptSort_CardLocDate.Size = New System.Drawing.Size(49, 17)
        Me.chkRptSort_CardLocDate.TabIndex = 1
        Me.chkRptSort_CardLocDate.Text = "Date"
        Me.chkRptSort_CardLocDate.UseVisualStyleBackColor = True
        '
        'chkRptSort_CardLocCardNo
        '
        Me.chkRptSort_CardLocCardNo.AutoSize = True
        Me.chkRptSort_CardLocCardNo.Location = New System.Drawing.Point(12, 37)
        Me.chkRptSort_CardLocCardNo.Name = "chkRptSort_CardLocCardNo"
        Me.chkRptSort_CardLocCardNo.Size = New System.Drawing.Size(65, 17)
        Me.chkRptSort_CardLocCardNo.TabIndex = 0
        Me.chkRptSort_CardLocCardNo.Text = "Card No"
        Me.chkRptSort_CardLocCardNo.UseVisualStyleBackColor = True
        '
        'pnlRptSort_SysUsr
        '
        Me.pnlRptSort_SysUsr.Controls.Add(Me.cboRptSort_SysUsrNameEnd)
        Me.pnlRptSort_SysUsr.Controls.Add(Me.cboRptSort_SysUsrNameStart)
        Me.pnlRptSort_SysUsr.Controls.Add(Me.cboRptSort_SysUsrGrpEnd)
        Me.pnlRptSort_SysUsr.Controls.Add(Me.cboRptSort_SysUsrGrpStart)
        Me.pnlRptSort_SysUsr.Controls.Add(Me.cboRptSort_SysUsrUNameEnd)
        Me.pnlRptSort_SysUsr.Controls.Add(Me.cboRptSort_SysUsrUNameStart)
        Me.pnlRptSort_SysUsr.Controls.Add(Me.Label15)
        Me.pnlRptSort_SysUsr.Controls.Add(Me.Label16)
        Me.pnlRptSort_SysUsr.Controls.Add(Me.chkRptSort_SysUsrGrp)
        Me.pnlRptSort_SysUsr.Controls.Add(Me.chkRptSort_SysUsrName)
        Me.pnlRptSort_SysUsr.Controls.Add(Me.chkRptSort_SysUsrUName)
        Me.pnlRptSort_SysUsr.Location = New System.Drawing.Point(12, 12)
        Me.pnlRptSort_SysUsr.Name = "pnlRptSort_SysUsr"
        Me.pnlRptSort_SysUsr.Size = New System.Drawing.Size(433, 191)
        Me.pnlRptSort_SysUsr.TabIndex = 18
        Me.pnlRptSort_SysUsr.Visible = False
        '
        'cboRptSort_SysUsrNameEnd
        '
        Me.cboRptSort_SysUsrNameEnd.Enabled = False
        Me.cboRptSort_SysUsrNameEnd.FormattingEnabled = True
        Me.cboRptSort_SysUsrNameEnd.Location = New System.Drawing.Point(269, 72)
        Me.cboRptSort_SysUsrNameEnd.Name = "cboRptSort_SysUsrNameEnd"
        Me.cboRptSort_SysUsrNameEnd.Size = New System.Drawing.Size(154, 21)
        Me.cboRptSort_SysUsrNameEnd.TabIndex = 21
        '
        'cboRptSort_SysUsrNameStart
        '
        Me.cboRptSort_SysUsrNameStart.Enabled = False
        Me.cboRptSort_SysUsrNameStart.FormattingEnabled = True
        Me.cboRptSort_SysUsrNameStart.Location = New System.Drawing.Point(109, 72)
        Me.cboRptSort_SysUsrNameStart.Name = "cboRptSort_SysUsrNameStart"
        Me.cboRptSort_SysUsrNameStart.Size = New System.Drawing.Size(154, 21)
        Me.cboRptSort_SysUsrNameStart.TabIndex = 20
        '
        'cboRptSort_SysUsrGrpEnd
        '
        Me.cboRptSort_SysUsrGrpEnd.Enabled = False
        Me.cboRptSort_SysUsrGrpEnd.FormattingEnabled = True
        Me.cboRptSort_SysUsrGrpEnd.Location = New System.Drawing.Point(269, 109)
        Me.cboRptSort_SysUsrGrpEnd.Name = "cboRptSort_SysUsrGrpEnd"
        Me.cboRptSort_SysUsrGrpEnd.Size = New System.Drawing.Size(154, 21)
        Me.cboRptSort_SysUsrGrpEnd.TabIndex = 19
        '
        'cboRptSort_SysUsrGrpStart
        '
        Me.cboRptSort_SysUsrGrpStart.Enabled = False
        Me.cboRptSort_SysUsrGrpStart.FormattingEnabled = True
        Me.cboRptSort_SysUsrGrpStart.Location = New System.Drawing.Point(109, 109)
        Me.cboRptSort_SysUsrGrpStart.Name = "cboRptSort_SysUsrGrpStart"
        Me.cboRptSort_SysUsrGrpStart.Size = New System.Drawing.Size(154, 21)
        Me.cboRptSort_SysUsrGrpStart.TabIndex = 17
        '
        'cboRptSort_SysUsrUNameEnd
        '
        Me.cboRptSort_SysUsrUNameEnd.Enabled = False
        Me.cboRptSort_SysUsrUNameEnd.FormattingEnabled = True
        Me.cboRptSort_SysUsrUNameEnd.Location = New System.Drawing.Point(269, 35)
        Me.cboRptSort_SysUsrUNameEnd.Name = "cboRptSort_SysUsrUNameEnd"
        Me.cboRptSort_SysUsrUNameEnd.Size = New System.Drawing.Size(154, 21)
        Me.cboRptSort_SysUsrUNameEnd.TabIndex = 14
        '
        'cboRptSort_SysUsrUNameStart
        '
        Me.cboRptSort_SysUsrUNameStart.Enabled = False
        Me.cboRptSort_SysUsrUNameStart.FormattingEnabled = True
        Me.cboRptSort_SysUsrUNameStart.Location = New System.Drawing.Point(109, 35)
        Me.cboRptSort_SysUsrUNameStart.Name = "cboRptSort_SysUsrUNameStart"
        Me.cboRptSort_SysUsrUNameStart.Size = New System.Drawing.Size(154, 21)
        Me.cboRptSort_SysUsrUNameStart.TabIndex = 8
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label15.Location = New System.Drawing.Point(332, 11)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(28, 13)
        Me.Label15.TabIndex = 7
        Me.Label15.Text = "Until"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label16.Location = New System.Drawing.Point(159, 11)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(55, 13)
        Me.Label16.TabIndex = 6
        Me.Label16.Text = "Start From"
        '
        'chkRptSort_SysUsrGrp
        '
        Me.chkRptSort_SysUsrGrp.AutoSize = True
        Me.chkRptSort_SysUsrGrp.Location = New System.Drawing.Point(12, 111)
        Me.chkRptSort_SysUsrGrp.Name = "chkRptSort_SysUsrGrp"
        Me.chkRptSort_SysUsrGrp.Size = New System.Drawing.Size(92, 17)
        Me.chkRptSort_SysUsrGrp.TabIndex = 3
        Me.chkRptSort_SysUsrGrp.Text = "System Group"
        Me.chkRptSort_SysUsrGrp.UseVisualStyleBackColor = True
        '
        'chkRptSort_SysUsrName
        '
        Me.chkRptSort_SysUsrName.AutoSize = True
        Me.chkRptSort_SysUsrName.Location = New System.Drawing.Point(12, 74)
        Me.chkRptSort_SysUsrName.Name = "chkRptSort_SysUsrName"
        Me.chkRptSort_SysUsrName.Size = New System.Drawing.Size(54, 17)
        Me.chkRptSort_SysUsrName.TabIndex = 1
        Me.chkRptSort_SysUsrName.Text = "Name"
        Me.chkRptSort_SysUsrName.UseVisualStyleBackColor = True
        '
        'chkRptSort_SysUsrUName
        '
        Me.chkRptSort_SysUsrUName.AutoSize = True
        Me.chkRptSort_SysUsrUName.Location = New System.Drawing.Point(12, 37)
        Me.chkRptSort_SysUsrUName.Name = "chkRptSort_SysUsrUName"
        Me.chkRptSort_SysUsrUName.Size = New System.Drawing.Size(74, 17)
        Me.chkRptSort_SysUsrUName.TabIndex = 0
        Me.chkRptSort_SysUsrUName.Text = "Username"
        Me.chkRptSort_SysUsrUName.UseVisualStyleBackColor = True
        '
        'pnlRptSort_SysGrp
        '
        Me.pnlRptSort_SysGrp.Controls.Add(Me.chkRptSort_SysGrpAll)
        Me.pnlRptSort_SysGrp.Controls.Add(Me.cboRptSort_SysGrpEnd)
        Me.pnlRptSort_SysGrp.Controls.Add(Me.cboRptSort_SysGrpStart)
        Me.pnlRptSort_SysGrp.Controls.Add(Me.Label17)
        Me.pnlRptSort_SysGrp.Controls.Add(Me.Label18)
        Me.pnlRptSort_SysGrp.Controls.Add(Me.Label19)
        Me.pnlRptSort_SysGrp.Location = New System.Drawing.Point(12, 12)
        Me.pnlRptSort_SysGrp.Name = "pnlRptSort_SysGrp"
        Me.pnlRptSort_SysGrp.Size = New System.Drawing.Size(433, 125)
        Me.pnlRptSort_SysGrp.TabIndex = 19
        Me.pnlRptSort_SysGrp.Visible = False
        '
        'chkRptSort_SysGrpAll
        '
        Me.chkRptSort_SysGrpAll.AutoSize = True
        Me.chkRptSort_SysGrpAll.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chkRptSort_SysGrpAll.Location = New System.Drawing.Point(99, 80)
        Me.chkRptSort_SysGrpAll.Name = "chkRptSort_SysGrpAll"
        Me.chkRptSort_SysGrpAll.Size = New System.Drawing.Size(67, 17)
        Me.chkRptSort_SysGrpAll.TabIndex = 7
        Me.chkRptSort_SysGrpAll.Text = "Show All"
        Me.chkRptSort_SysGrpAll.UseVisualStyleBackColor = True
        '
        'cboRptSort_SysGrpEnd
        '
        Me.cboRptSort_SysGrpEnd.FormattingEnabled = True
        Me.cboRptSort_SysGrpEnd.Location = New System.Drawing.Point(269, 42)
        Me.cboRptSort_SysGrpEnd.Name = "cboRptSort_SysGrpEnd"
        Me.cboRptSort_SysGrpEnd.Size = New System.Drawing.Size(154, 21)
        Me.cboRptSort_SysGrpEnd.TabIndex = 6
        '
        'cboRptSort_SysGrpStart
        '
        Me.cboRptSort_SysGrpStart.FormattingEnabled = True
        Me.cboRptSort_SysGrpStart.Location = New System.Drawing.Point(109, 42)
        Me.cboRptSort_SysGrpStart.Name = "cboRptSort_SysGrpStart"
        Me.cboRptSort_SysGrpStart.Size = New System.Drawing.Size(154, 21)
        Me.cboRptSort_SysGrpStart.TabIndex = 3
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label17.Location = New System.Drawing.Point(332, 17)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(28, 13)
        Me.Label17.TabIndex = 5
        Me.Label17.Text = "Until"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label18.Location = New System.Drawing.Point(159, 17)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(55, 13)
        Me.Label18.TabIndex = 4
        Me.Label18.Text = "Start From"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label19.Location = New System.Drawing.Point(13, 45)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(73, 13)
        Me.Label19.TabIndex = 3
        Me.Label19.Text = "System Group"
        '
        'pnlRptSort_AuditTrail
        '
        Me.pnlRptSort_AuditTrail.Controls.Add(Me.dtpRptSort_AuditTrail_DateEnd)
        Me.pnlRptSort_AuditTrail.Controls.Add(Me.dtpRptSort_AuditTrail_DateStart)
        Me.pnlRptSort_AuditTrail.Controls.Add(Me.chkRptSort_AuditTrail_Date)
        Me.pnlRptSort_AuditTrail.Controls.Add(Me.cboRptSort_AuditTrail_UsrEnd)
        Me.pnlRptSort_AuditTrail.Controls.Add(Me.cboRptSort_AuditTrail_UsrStart)
        Me.pnlRptSort_AuditTrail.Controls.Add(Me.Label20)
        Me.pnlRptSort_AuditTrail.Controls.Add(Me.Label21)
        Me.pnlRptSort_AuditTrail.Controls.Add(Me.Label22)
        Me.pnlRptSort_AuditTrail.Location = New System.Drawing.Point(12, 12)
        Me.pnlRptSort_AuditTrail.Name = "pnlRptSort_AuditTrail"
        Me.pnlRptSort_AuditTrail.Size = New System.Drawing.Size(433, 140)
        Me.pnlRptSort_AuditTrail.TabIndex = 20
        Me.pnlRptSort_AuditTrail.Visible = False
        '
        'dtpRptSort_AuditTrail_DateEnd
        '
        Me.dtpRptSort_AuditTrail_DateEnd.CustomFormat = "dd/MM/yyyy"
        Me.dtpRptSort_AuditTrail_DateEnd.Enabled = False
        Me.dtpRptSort_AuditTrail_DateEnd.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpRptSort_AuditTrail_DateEnd.Location = New System.Drawing.Point(268, 81)
        Me.dtpRptSort_AuditTrail_DateEnd.Name = "dtpRptSort_AuditTrail_DateEnd"
        Me.dtpRptSort_AuditTrail_DateEnd.Size = New System.Drawing.Size(154, 20)
        Me.dtpRptSort_AuditTrail_DateEnd.TabIndex = 10
        '
        'dtpRptSort_AuditTrail_DateStart
        '
        Me.dtpRptSort_AuditTrail_DateStart.CustomFormat = "dd/MM/yyyy"
        Me.dtpRptSort_AuditTrail_DateStart.Enabled = False
        Me.dtpRptSort_AuditTrail_DateStart.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpRptSort_AuditTrail_DateStart.Location = New System.Drawing.Point(109, 81)
        Me.dtpRptSort_AuditTrail_DateStart.Name = "dtpRptSort_AuditTrail_DateStart"
        Me.dtpRptSort_AuditTrail_DateStart.Size = New System.Drawing.Size(154, 20)
        Me.dtpRptSort_AuditTrail_DateStart.TabIndex = 9
        '
        'chkRptSort_AuditTrail_Date
        '
        Me.chkRptSort_AuditTrail_Date.AutoSize = True
        Me.chkRptSort_AuditTrail_Date.Location = New System.Drawing.Point(16, 83)
        Me.chkRptSort_AuditTrail_Date.Name = "chkRptSort_AuditTrail_Date"
        Me.chkRptSort_AuditTrail_Date.Size = New System.Drawing.Size(49, 17)
        Me.chkRptSort_AuditTrail_Date.TabIndex = 8
        Me.chkRptSort_AuditTrail_Date.Text = "Date"
        Me.chkRptSort_AuditTrail_Date.UseVisualStyleBackColor = True
        '
        'cboRptSort_AuditTrail_UsrEnd
        '
        Me.cboRptSort_AuditTrail_UsrEnd.FormattingEnabled = True
        Me.cboRptSort_AuditTrail_UsrEnd.Location = New System.Drawing.Point(269, 42)
        Me.cboRptSort_AuditTrail_UsrEnd.Name = "cboRptSort_AuditTrail_UsrEnd"
        Me.cboRptSort_AuditTrail_UsrEnd.Size = New System.Drawing.Size(154, 21)
        Me.cboRptSort_AuditTrail_UsrEnd.TabIndex = 6
        '
        'cboRptSort_AuditTrail_UsrStart
        '
        Me.cboRptSort_AuditTrail_UsrStart.FormattingEnabled = True
        Me.cboRptSort_AuditTrail_UsrStart.Location = New System.Drawing.Point(109, 42)
        Me.cboRptSort_AuditTrail_UsrStart.Name = "cboRptSort_AuditTrail_UsrStart"
        Me.cboRptSort_AuditTrail_UsrStart.Size = New System.Drawing.Size(154, 21)
        Me.cboRptSort_AuditTrail_UsrStart.TabIndex = 3
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label20.Location = New System.Drawing.Point(332, 17)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(28, 13)
        Me.Label20.TabIndex = 5
        Me.Label20.Text = "Until"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label21.Location = New System.Drawing.Point(159, 17)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(55, 13)
        Me.Label21.TabIndex = 4
        Me.Label21.Text = "Start From"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label22.Location = New System.Drawing.Point(13, 45)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(66, 13)
        Me.Label22.TabIndex = 3
        Me.Label22.Text = "System User"
        '
        'PnlRptSort_Unreg
        '
        Me.PnlRptSort_Unreg.Controls.Add(Me.Label29)
        Me.PnlRptSort_Unreg.Controls.Add(Me.cboRptSort_ETag)
        Me.PnlRptSort_Unreg.Controls.Add(Me.cboRptSort_STag)
        Me.PnlRptSort_Unreg.Controls.Add(Me.dtpRptSort_ETime)
        Me.PnlRptSort_Unreg.Controls.Add(Me.dtpRptSort_STime)
        Me.PnlRptSort_Unreg.Controls.Add(Me.dtpRptSort_EDate)
        Me.PnlRptSort_Unreg.Controls.Add(Me.dtpRptSort_SDate)
        Me.PnlRptSort_Unreg.Controls.Add(Me.chkRptSort_Tag)
        Me.PnlRptSort_Unreg.Controls.Add(Me.chkRptSort_Time)
        Me.PnlRptSort_Unreg.Controls.Add(Me.Label30)
        Me.PnlRptSort_Unreg.Controls.Add(Me.Label31)
        Me.PnlRptSort_Unreg.Controls.Add(Me.Label28)
        Me.PnlRptSort_Unreg.Controls.Add(Me.cboRptSort_SortUnreg)
        Me.PnlRptSort_Unreg.Location = New System.Drawing.Point(11, 14)
        Me.PnlRptSort_Unreg.Name = "PnlRptSort_Unreg"
        Me.PnlRptSort_Unreg.Size = New System.Drawing.Size(433, 145)
        Me.PnlRptSort_Unreg.TabIndex = 32
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label29.Location = New System.Drawing.Point(24, 27)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(30, 13)
        Me.Label29.TabIndex = 61
        Me.Label29.Text = "Date"
        '
        'cboRptSort_ETag
        '
        Me.cboRptSort_ETag.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboRptSort_ETag.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboRptSort_ETag.Enabled = False
        Me.cboRptSort_ETag.FormattingEnabled = True
        Me.cboRptSort_ETag.Location = New System.Drawing.Point(278, 79)
        Me.cboRptSort_ETag.Name = "cboRptSort_ETag"
        Me.cboRptSort_ETag.Size = New System.Drawing.Size(149, 21)
        Me.cboRptSort_ETag.TabIndex = 60
        '
        'cboRptSort_STag
        '
        Me.cboRptSort_STag.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboRptSort_STag.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboRptSort_STag.Enabled = False
        Me.cboRptSort_STag.FormattingEnabled = True
        Me.cboRptSort_STag.Location = New System.Drawing.Point(120, 79)
        Me.cboRptSort_STag.Name = "cboRptSort_STag"
        Me.cboRptSort_STag.Size = New System.Drawing.Size(149, 21)
        Me.cboRptSort_STag.TabIndex = 59
        '
        'dtpRptSort_ETime
        '
        Me.dtpRptSort_ETime.CustomFormat = "HH:mm"
        Me.dtpRptSort_ETime.Enabled = False
        Me.dtpRptSort_ETime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpRptSort_ETime.Location = New System.Drawing.Point(278, 50)
        Me.dtpRptSort_ETime.Name = "dtpRptSort_ETime"
        Me.dtpRptSort_ETime.ShowUpDown = True
        Me.dtpRptSort_ETime.Size = New System.Drawing.Size(149, 20)
        Me.dtpRptSort_ETime.TabIndex = 58
        '
        'dtpRptSort_STime
        '
        Me.dtpRptSort_STime.CustomFormat = "HH:mm"
        Me.dtpRptSort_STime.Enabled = False
        Me.dtpRptSort_STime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpRptSort_STime.Location = New System.Drawing.Point(120, 50)
        Me.dtpRptSort_STime.Name = "dtpRptSort_STime"
        Me.dtpRptSort_STime.ShowUpDown = True
        Me.dtpRptSort_STime.Size = New System.Drawing.Size(149, 20)
        Me.dtpRptSort_STime.TabIndex = 57
        '
        'dtpRptSort_EDate
        '
        Me.dtpRptSort_EDate.CustomFormat = "dd-MMM-yyyy"
        Me.dtpRptSort_EDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpRptSort_EDate.Location = New System.Drawing.Point(278, 23)
        Me.dtpRptSort_EDate.Name = "dtpRptSort_EDate"
        Me.dtpRptSort_EDate.Size = New System.Drawing.Size(149, 20)
        Me.dtpRptSort_EDate.TabIndex = 56
        '
        'dtpRptSort_SDate
        '
        Me.dtpRptSort_SDate.CustomFormat = "dd-MMM-yyyy"
        Me.dtpRptSort_SDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpRptSort_SDate.Location = New System.Drawing.Point(120, 23)
        Me.dtpRptSort_SDate.Name = "dtpRptSort_SDate"
        Me.dtpRptSort_SDate.Size = New System.Drawing.Size(149, 20)
        Me.dtpRptSort_SDate.TabIndex = 55
        '
        'chkRptSort_Tag
        '
        Me.chkRptSort_Tag.AutoSize = True
        Me.chkRptSort_Tag.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chkRptSort_Tag.Location = New System.Drawing.Point(9, 79)
        Me.chkRptSort_Tag.Name = "chkRptSort_Tag"
        Me.chkRptSort_Tag.Size = New System.Drawing.Size(113, 17)
        Me.chkRptSort_Tag.TabIndex = 54
        Me.chkRptSort_Tag.Text = "Device Tag Name"
        Me.chkRptSort_Tag.UseVisualStyleBackColor = True
        '
        'chkRptSort_Time
        '
        Me.chkRptSort_Time.AutoSize = True
        Me.chkRptSort_Time.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chkRptSort_Time.Location = New System.Drawing.Point(9, 53)
        Me.chkRptSort_Time.Name = "chkRptSort_Time"
        Me.chkRptSort_Time.Size = New System.Drawing.Size(49, 17)
        Me.chkRptSort_Time.TabIndex = 53
        Me.chkRptSort_Time.Text = "Time"
        Me.chkRptSort_Time.UseVisualStyleBackColor = True
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label30.Location = New System.Drawing.Point(338, 7)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(28, 13)
        Me.Label30.TabIndex = 52
        Me.Label30.Text = "Until"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label31.Location = New System.Drawing.Point(167, 7)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(55, 13)
        Me.Label31.TabIndex = 51
        Me.Label31.Text = "Start From"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label28.Location = New System.Drawing.Point(32, 113)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(41, 13)
        Me.Label28.TabIndex = 50
        Me.Label28.Text = "Sort By"
        '
        'cboRptSort_SortUnreg
        '
        Me.cboRptSort_SortUnreg.FormattingEnabled = True
        Me.cboRptSort_SortUnreg.Items.AddRange(New Object() {"Date", "Time", "Device Tag Name"})
        Me.cboRptSort_SortUnreg.Location = New System.Drawing.Point(120, 110)
        Me.cboRptSort_SortUnreg.Name = "cboRptSort_SortUnreg"
        Me.cboRptSort_SortUnreg.Size = New System.Drawing.Size(149, 21)
        Me.cboRptSort_SortUnreg.TabIndex = 49
        '
        'pnlRptSort_DevInfo
        '
        Me.pnlRptSort_DevInfo.Controls.Add(Me.Label27)
        Me.pnlRptSort_DevInfo.Controls.Add(Me.cbbRpt_SortRdr)
        Me.pnlRptSort_DevInfo.Controls.Add(Me.Label26)
        Me.pnlRptSort_DevInfo.Controls.Add(Me.Label25)
        Me.pnlRptSort_DevInfo.Controls.Add(Me.cbbRpt_AreaOutE)
        Me.pnlRptSort_DevInfo.Controls.Add(Me.chkRpt_AreaOut)
        Me.pnlRptSort_DevInfo.Controls.Add(Me.cbbRpt_AreaOutS)
        Me.pnlRptSort_DevInfo.Controls.Add(Me.cbbRpt_AreaInE)
        Me.pnlRptSort_DevInfo.Controls.Add(Me.chkRpt_AreaIn)
        Me.pnlRptSort_DevInfo.Controls.Add(Me.cbbRpt_AreaInS)
        Me.pnlRptSort_DevInfo.Controls.Add(Me.cbbRpt_CtrlTypeE)
        Me.pnlRptSort_DevInfo.Controls.Add(Me.cbbRpt_UnitNoE)
        Me.pnlRptSort_DevInfo.Controls.Add(Me.cbbRpt_RdrTagE)
        Me.pnlRptSort_DevInfo.Controls.Add(Me.chkRpt_CtrlType)
        Me.pnlRptSort_DevInfo.Controls.Add(Me.cbbRpt_CtrlTypeS)
        Me.pnlRptSort_DevInfo.Controls.Add(Me.chkRpt_UnitNo)
        Me.pnlRptSort_DevInfo.Controls.Add(Me.cbbRpt_UnitNoS)
        Me.pnlRptSort_DevInfo.Controls.Add(Me.chkRpt_RdrTag)
        Me.pnlRptSort_DevInfo.Controls.Add(Me.cbbRpt_RdrTagS)
        Me.pnlRptSort_DevInfo.Location = New System.Drawing.Point(13, 13)
        Me.pnlRptSort_DevInfo.Name = "pnlRptSort_DevInfo"
        Me.pnlRptSort_DevInfo.Size = New System.Drawing.Size(432, 221)
        Me.pnlRptSort_DevInfo.TabIndex = 33
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label27.Location = New System.Drawing.Point(21, 193)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(41, 13)
        Me.Label27.TabIndex = 48
        Me.Label27.Text = "Sort By"
        '
        'cbbRpt_SortRdr
        '
        Me.cbbRpt_SortRdr.FormattingEnabled = True
        Me.cbbRpt_SortRdr.Items.AddRange(New Object() {"Reader Tag", "Unit No", "Controller Type", "Area IN", "Area OUT"})
        Me.cbbRpt_SortRdr.Location = New System.Drawing.Point(114, 190)
        Me.cbbRpt_SortRdr.Name = "cbbRpt_SortRdr"
        Me.cbbRpt_SortRdr.Size = New System.Drawing.Size(152, 21)
        Me.cbbRpt_SortRdr.TabIndex = 47
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label26.Location = New System.Drawing.Point(317, 10)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(28, 13)
        Me.Label26.TabIndex = 46
        Me.Label26.Text = "Until"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label25.Location = New System.Drawing.Point(161, 10)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(55, 13)
        Me.Label25.TabIndex = 45
        Me.Label25.Text = "Start From"
        '
        'cbbRpt_AreaOutE
        '
        Me.cbbRpt_AreaOutE.Enabled = False
        Me.cbbRpt_AreaOutE.FormattingEnabled = True
        Me.cbbRpt_AreaOutE.Location = New System.Drawing.Point(272, 162)
        Me.cbbRpt_AreaOutE.Name = "cbbRpt_AreaOutE"
        Me.cbbRpt_AreaOutE.Size = New System.Drawing.Size(152, 21)
        Me.cbbRpt_AreaOutE.Sorted = True
        Me.cbbRpt_AreaOutE.TabIndex = 44
        '
        'chkRpt_AreaOut
        '
        Me.chkRpt_AreaOut.AutoSize = True
        Me.chkRpt_AreaOut.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chkRpt_AreaOut.Location = New System.Drawing.Point(4, 164)
        Me.chkRpt_AreaOut.Name = "chkRpt_AreaOut"
        Me.chkRpt_AreaOut.Size = New System.Drawing.Size(68, 17)
        Me.chkRpt_AreaOut.TabIndex = 43
        Me.chkRpt_AreaOut.Text = "Area Out"
        Me.chkRpt_AreaOut.UseVisualStyleBackColor = True
        '
        'cbbRpt_AreaOutS
        '
        Me.cbbRpt_AreaOutS.Enabled = False
        Me.cbbRpt_AreaOutS.FormattingEnabled = True
        Me.cbbRpt_AreaOutS.Location = New System.Drawing.Point(114, 162)
        Me.cbbRpt_AreaOutS.Name = "cbbRpt_AreaOutS"
        Me.cbbRpt_AreaOutS.Size = New System.Drawing.Size(152, 21)
        Me.cbbRpt_AreaOutS.Sorted = True
        Me.cbbRpt_AreaOutS.TabIndex = 42
        '
        'cbbRpt_AreaInE
        '
        Me.cbbRpt_AreaInE.Enabled = False
        Me.cbbRpt_AreaInE.FormattingEnabled = True
        Me.cbbRpt_AreaInE.Location = New System.Drawing.Point(272, 132)
        Me.cbbRpt_AreaInE.Name = "cbbRpt_AreaInE"
        Me.cbbRpt_AreaInE.Size = New System.Drawing.Size(152, 21)
        Me.cbbRpt_AreaInE.Sorted = True
        Me.cbbRpt_AreaInE.TabIndex = 41
        '
        'chkRpt_AreaIn
        '
        Me.chkRpt_AreaIn.AutoSize = True
        Me.chkRpt_AreaIn.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chkRpt_AreaIn.Location = New System.Drawing.Point(4, 134)
        Me.chkRpt_AreaIn.Name = "chkRpt_AreaIn"
        Me.chkRpt_AreaIn.Size = New System.Drawing.Size(60, 17)
        Me.chkRpt_AreaIn.TabIndex = 40
        Me.chkRpt_AreaIn.Text = "Area In"
        Me.chkRpt_AreaIn.UseVisualStyleBackColor = True
        '
        'cbbRpt_AreaInS
        '
        Me.cbbRpt_AreaInS.Enabled = False
        Me.cbbRpt_AreaInS.FormattingEnabled = True
        Me.cbbRpt_AreaInS.Location = New System.Drawing.Point(114, 132)
        Me.cbbRpt_AreaInS.Name = "cbbRpt_AreaInS"
        Me.cbbRpt_AreaInS.Size = New System.Drawing.Size(152, 21)
        Me.cbbRpt_AreaInS.Sorted = True
        Me.cbbRpt_AreaInS.TabIndex = 39
        '
        'cbbRpt_CtrlTypeE
        '
        Me.cbbRpt_CtrlTypeE.Enabled = False
        Me.cbbRpt_CtrlTypeE.FormattingEnabled = True
        Me.cbbRpt_CtrlTypeE.Items.AddRange(New Object() {"Door Device (DAC 100)", "Door Device (DAC 200)", "CarPark Device (CPA 300)", "Lift Device (LAC 500)"})
        Me.cbbRpt_CtrlTypeE.Location = New System.Drawing.Point(272, 101)
        Me.cbbRpt_CtrlTypeE.Name = "cbbRpt_CtrlTypeE"
        Me.cbbRpt_CtrlTypeE.Size = New System.Drawing.Size(152, 21)
        Me.cbbRpt_CtrlTypeE.TabIndex = 38
        '
        'cbbRpt_UnitNoE
        '
        Me.cbbRpt_UnitNoE.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbbRpt_UnitNoE.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbbRpt_UnitNoE.Enabled = False
        Me.cbbRpt_UnitNoE.FormattingEnabled = True
        Me.cbbRpt_UnitNoE.Location = New System.Drawing.Point(272, 70)
        Me.cbbRpt_UnitNoE.Name = "cbbRpt_UnitNoE"
        Me.cbbRpt_UnitNoE.Size = New System.Drawing.Size(152, 21)
        Me.cbbRpt_UnitNoE.Sorted = True
        Me.cbbRpt_UnitNoE.TabIndex = 37
        '
        'cbbRpt_RdrTagE
        '
        Me.cbbRpt_RdrTagE.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbbRpt_RdrTagE.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbbRpt_RdrTagE.Enabled = False
        Me.cbbRpt_RdrTagE.FormattingEnabled = True
        Me.cbbRpt_RdrTagE.Location = New System.Drawing.Point(272, 38)
        Me.cbbRpt_RdrTagE.Name = "cbbRpt_RdrTagE"
        Me.cbbRpt_RdrTagE.Size = New System.Drawing.Size(152, 21)
        Me.cbbRpt_RdrTagE.Sorted = True
        Me.cbbRpt_RdrTagE.TabIndex = 36
        '
        'chkRpt_CtrlType
        '
        Me.chkRpt_CtrlType.AutoSize = True
        Me.chkRpt_CtrlType.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chkRpt_CtrlType.Location = New System.Drawing.Point(4, 103)
        Me.chkRpt_CtrlType.Name = "chkRpt_CtrlType"
        Me.chkRpt_CtrlType.Size = New System.Drawing.Size(97, 17)
        Me.chkRpt_CtrlType.TabIndex = 35
        Me.chkRpt_CtrlType.Text = "Controller Type"
        Me.chkRpt_CtrlType.UseVisualStyleBackColor = True
        '
        'cbbRpt_CtrlTypeS
        '
        Me.cbbRpt_CtrlTypeS.Enabled = False
        Me.cbbRpt_CtrlTypeS.FormattingEnabled = True
        Me.cbbRpt_CtrlTypeS.Items.AddRange(New Object() {"Door Device (DAC 100)", "Door Device (DAC 200)", "CarPark Device (CPA 300)", "Lift Device (LAC 500)"})
        Me.cbbRpt_CtrlTypeS.Location = New System.Drawing.Point(114, 101)
        Me.cbbRpt_CtrlTypeS.Name = "cbbRpt_CtrlTypeS"
        Me.cbbRpt_CtrlTypeS.Size = New System.Drawing.Size(152, 21)
        Me.cbbRpt_CtrlTypeS.TabIndex = 34
        '
        'chkRpt_UnitNo
        '
        Me.chkRpt_UnitNo.AutoSize = True
        Me.chkRpt_UnitNo.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chkRpt_UnitNo.Location = New System.Drawing.Point(5, 72)
        Me.chkRpt_UnitNo.Name = "chkRpt_UnitNo"
        Me.chkRpt_UnitNo.Size = New System.Drawing.Size(62, 17)
        Me.chkRpt_UnitNo.TabIndex = 33
        Me.chkRpt_UnitNo.Text = "Unit No"
        Me.chkRpt_UnitNo.UseVisualStyleBackColor = True
        '
        'cbbRpt_UnitNoS
        '
        Me.cbbRpt_UnitNoS.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbbRpt_UnitNoS.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbbRpt_UnitNoS.Enabled = False
        Me.cbbRpt_UnitNoS.FormattingEnabled = True
        Me.cbbRpt_UnitNoS.Location = New System.Drawing.Point(114, 70)
        Me.cbbRpt_UnitNoS.Name = "cbbRpt_UnitNoS"
        Me.cbbRpt_UnitNoS.Size = New System.Drawing.Size(152, 21)
        Me.cbbRpt_UnitNoS.Sorted = True
        Me.cbbRpt_UnitNoS.TabIndex = 32
        '
        'chkRpt_RdrTag
        '
        Me.chkRpt_RdrTag.AutoSize = True
        Me.chkRpt_RdrTag.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chkRpt_RdrTag.Location = New System.Drawing.Point(5, 40)
        Me.chkRpt_RdrTag.Name = "chkRpt_RdrTag"
        Me.chkRpt_RdrTag.Size = New System.Drawing.Size(86, 17)
        Me.chkRpt_RdrTag.TabIndex = 31
        Me.chkRpt_RdrTag.Text = "Reader Tag:"
        Me.chkRpt_RdrTag.UseVisualStyleBackColor = True
        '
        'cbbRpt_RdrTagS
        '
        Me.cbbRpt_RdrTagS.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbbRpt_RdrTagS.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbbRpt_RdrTagS.Enabled = False
        Me.cbbRpt_RdrTagS.FormattingEnabled = True
        Me.cbbRpt_RdrTagS.Location = New System.Drawing.Point(114, 38)
        Me.cbbRpt_RdrTagS.Name = "cbbRpt_RdrTagS"
        Me.cbbRpt_RdrTagS.Size = New System.Drawing.Size(152, 21)
        Me.cbbRpt_RdrTagS.Sorted = True
        Me.cbbRpt_RdrTagS.TabIndex = 30
        '
        'PnlRptSort_APBStatus
        '
        Me.PnlRptSort_APBStatus.Controls.Add(Me.cbbAPB_eStfNo)
        Me.PnlRptSort_APBStatus.Controls.Add(Me.chkAPB_StfNo)
        Me.PnlRptSort_APBStatus.Controls.Add(Me.cbbAPB_sStfNo)
        Me.PnlRptSort_APBStatus.Controls.Add(Me.cbbAPB_ePost)
        Me.PnlRptSort_APBStatus.Controls.Add(Me.cbbAPB_sPost)
        Me.PnlRptSort_APBStatus.Controls.Add(Me.cbbAPB_eDept)
        Me.PnlRptSort_APBStatus.Controls.Add(Me.cbbAPB_sDept)
        Me.PnlRptSort_APBStatus.Controls.Add(Me.chkAPB_Post)
        Me.PnlRptSort_APBStatus.Controls.Add(Me.chkAPB_Dept)
        Me.PnlRptSort_APBStatus.Controls.Add(Me.Label35)
        Me.PnlRptSort_APBStatus.Controls.Add(Me.dtpAPB_eTime)
        Me.PnlRptSort_APBStatus.Controls.Add(Me.dtpAPB_sTime)
        Me.PnlRptSort_APBStatus.Controls.Add(Me.dtpAPB_eDate)
        Me.PnlRptSort_APBStatus.Controls.Add(Me.dtpAPB_sDate)
        Me.PnlRptSort_APBStatus.Controls.Add(Me.Label32)
        Me.PnlRptSort_APBStatus.Controls.Add(Me.cbbAPB_SortBy)
        Me.PnlRptSort_APBStatus.Controls.Add(Me.Label33)
        Me.PnlRptSort_APBStatus.Controls.Add(Me.Label34)
        Me.PnlRptSort_APBStatus.Controls.Add(Me.cbbAPB_eDevTag)
        Me.PnlRptSort_APBStatus.Controls.Add(Me.chkAPB_DevTag)
        Me.PnlRptSort_APBStatus.Controls.Add(Me.cbbAPB_sDevTag)
        Me.PnlRptSort_APBStatus.Controls.Add(Me.cbbAPB_eCardNo)
        Me.PnlRptSort_APBStatus.Controls.Add(Me.chkAPB_CardNo)
        Me.PnlRptSort_APBStatus.Controls.Add(Me.cbbAPB_sCardNo)
        Me.PnlRptSort_APBStatus.Controls.Add(Me.chkAPB_Time)
        Me.PnlRptSort_APBStatus.Location = New System.Drawing.Point(12, 6)
        Me.PnlRptSort_APBStatus.Name = "PnlRptSort_APBStatus"
        Me.PnlRptSort_APBStatus.Size = New System.Drawing.Size(432, 275)
        Me.PnlRptSort_APBStatus.TabIndex = 34
        '
        'cbbAPB_eStfNo
        '
        Me.cbbAPB_eStfNo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbbAPB_eStfNo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbbAPB_eStfNo.Enabled = False
        Me.cbbAPB_eStfNo.FormattingEnabled = True
        Me.cbbAPB_eStfNo.Location = New System.Drawing.Point(272, 125)
        Me.cbbAPB_eStfNo.Name = "cbbAPB_eStfNo"
        Me.cbbAPB_eStfNo.Size = New System.Drawing.Size(152, 21)
        Me.cbbAPB_eStfNo.TabIndex = 72
        '
        'chkAPB_StfNo
        '
        Me.chkAPB_StfNo.AutoSize = True
        Me.chkAPB_StfNo.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chkAPB_StfNo.Location = New System.Drawing.Point(4, 127)
        Me.chkAPB_StfNo.Name = "chkAPB_StfNo"
        Me.chkAPB_StfNo.Size = New System.Drawing.Size(68, 17)
        Me.chkAPB_StfNo.TabIndex = 71
        Me.chkAPB_StfNo.Text = "Staff No."
        Me.chkAPB_StfNo.UseVisualStyleBackColor = True
        '
        'cbbAPB_sStfNo
        '
        Me.cbbAPB_sStfNo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbbAPB_sStfNo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbbAPB_sStfNo.Enabled = False
        Me.cbbAPB_sStfNo.FormattingEnabled = True
        Me.cbbAPB_sStfNo.Location = New System.Drawing.Point(114, 125)
        Me.cbbAPB_sStfNo.Name = "cbbAPB_sStfNo"
        Me.cbbAPB_sStfNo.Size = New System.Drawing.Size(152, 21)
        Me.cbbAPB_sStfNo.TabIndex = 70
        '
        'cbbAPB_ePost
        '
        Me.cbbAPB_ePost.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbbAPB_ePost.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbbAPB_ePost.Enabled = False
        Me.cbbAPB_ePost.FormattingEnabled = True
        Me.cbbAPB_ePost.Location = New System.Drawing.Point(272, 179)
        Me.cbbAPB_ePost.Name = "cbbAPB_ePost"
        Me.cbbAPB_ePost.Size = New System.Drawing.Size(152, 21)
        Me.cbbAPB_ePost.TabIndex = 69
        '
        'cbbAPB_sPost
        '
        Me.cbbAPB_sPost.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbbAPB_sPost.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbbAPB_sPost.Enabled = False
        Me.cbbAPB_sPost.FormattingEnabled = True
        Me.cbbAPB_sPost.Location = New System.Drawing.Point(114, 179)
        Me.cbbAPB_sPost.Name = "cbbAPB_sPost"
        Me.cbbAPB_sPost.Size = New System.Drawing.Size(152, 21)
        Me.cbbAPB_sPost.TabIndex = 68
        '
        'cbbAPB_eDept
        '
        Me.cbbAPB_eDept.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbbAPB_eDept.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbbAPB_eDept.Enabled = False
        Me.cbbAPB_eDept.FormattingEnabled = True
        Me.cbbAPB_eDept.Location = New System.Drawing.Point(272, 152)
        Me.cbbAPB_eDept.Name = "cbbAPB_eDept"
        Me.cbbAPB_eDept.Size = New System.Drawing.Size(152, 21)
        Me.cbbAPB_eDept.TabIndex = 67
        '
        'cbbAPB_sDept
        '
        Me.cbbAPB_sDept.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbbAPB_sDept.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbbAPB_sDept.Enabled = False
        Me.cbbAPB_sDept.FormattingEnabled = True
        Me.cbbAPB_sDept.Location = New System.Drawing.Point(114, 152)
        Me.cbbAPB_sDept.Name = "cbbAPB_sDept"
        Me.cbbAPB_sDept.Size = New System.Drawing.Size(152, 21)
        Me.cbbAPB_sDept.TabIndex = 66
        '
        'chkAPB_Post
        '
        Me.chkAPB_Post.AutoSize = True
        Me.chkAPB_Post.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chkAPB_Post.Location = New System.Drawing.Point(5, 181)
        Me.chkAPB_Post.Name = "chkAPB_Post"
        Me.chkAPB_Post.Size = New System.Drawing.Size(63, 17)
        Me.chkAPB_Post.TabIndex = 65
        Me.chkAPB_Post.Text = "Position"
        Me.chkAPB_Post.UseVisualStyleBackColor = True
        '
        'chkAPB_Dept
        '
        Me.chkAPB_Dept.AutoSize = True
        Me.chkAPB_Dept.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chkAPB_Dept.Location = New System.Drawing.Point(5, 153)
        Me.chkAPB_Dept.Name = "chkAPB_Dept"
        Me.chkAPB_Dept.Size = New System.Drawing.Size(81, 17)
        Me.chkAPB_Dept.TabIndex = 64
        Me.chkAPB_Dept.Text = "Department"
        Me.chkAPB_Dept.UseVisualStyleBackColor = True
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label35.Location = New System.Drawing.Point(5, 48)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(30, 13)
        Me.Label35.TabIndex = 63
        Me.Label35.Text = "Date"
        '
        'dtpAPB_eTime
        '
        Me.dtpAPB_eTime.CustomFormat = "HH:mm"
        Me.dtpAPB_eTime.Enabled = False
        Me.dtpAPB_eTime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpAPB_eTime.Location = New System.Drawing.Point(272, 72)
        Me.dtpAPB_eTime.Name = "dtpAPB_eTime"
        Me.dtpAPB_eTime.ShowUpDown = True
        Me.dtpAPB_eTime.Size = New System.Drawing.Size(149, 20)
        Me.dtpAPB_eTime.TabIndex = 62
        '
        'dtpAPB_sTime
        '
        Me.dtpAPB_sTime.CustomFormat = "HH:mm"
        Me.dtpAPB_sTime.Enabled = False
        Me.dtpAPB_sTime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpAPB_sTime.Location = New System.Drawing.Point(114, 72)
        Me.dtpAPB_sTime.Name = "dtpAPB_sTime"
        Me.dtpAPB_sTime.ShowUpDown = True
        Me.dtpAPB_sTime.Size = New System.Drawing.Size(149, 20)
        Me.dtpAPB_sTime.TabIndex = 61
        '
        'dtpAPB_eDate
        '
        Me.dtpAPB_eDate.CustomFormat = "dd-MMM-yyyy"
        Me.dtpAPB_eDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpAPB_eDate.Location = New System.Drawing.Point(272, 45)
        Me.dtpAPB_eDate.Name = "dtpAPB_eDate"
        Me.dtpAPB_eDate.Size = New System.Drawing.Size(149, 20)
        Me.dtpAPB_eDate.TabIndex = 60
        '
        'dtpAPB_sDate
        '
        Me.dtpAPB_sDate.CustomFormat = "dd-MMM-yyyy"
        Me.dtpAPB_sDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpAPB_sDate.Location = New System.Drawing.Point(114, 45)
        Me.dtpAPB_sDate.Name = "dtpAPB_sDate"
        Me.dtpAPB_sDate.Size = New System.Drawing.Size(149, 20)
        Me.dtpAPB_sDate.TabIndex = 59
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label32.Location = New System.Drawing.Point(21, 236)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(41, 13)
        Me.Label32.TabIndex = 48
        Me.Label32.Text = "Sort By"
        '
        'cbbAPB_SortBy
        '
        Me.cbbAPB_SortBy.FormattingEnabled = True
        Me.cbbAPB_SortBy.Items.AddRange(New Object() {"Date", "Time", "Card No", "Device Tag", "Staff No", "Department", "Position"})
        Me.cbbAPB_SortBy.Location = New System.Drawing.Point(114, 233)
        Me.cbbAPB_SortBy.Name = "cbbAPB_SortBy"
        Me.cbbAPB_SortBy.Size = New System.Drawing.Size(152, 21)
        Me.cbbAPB_SortBy.TabIndex = 47
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label33.Location = New System.Drawing.Point(317, 10)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(28, 13)
        Me.Label33.TabIndex = 46
        Me.Label33.Text = "Until"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label34.Location = New System.Drawing.Point(161, 10)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(55, 13)
        Me.Label34.TabIndex = 45
        Me.Label34.Text = "Start From"
        '
        'cbbAPB_eDevTag
        '
        Me.cbbAPB_eDevTag.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbbAPB_eDevTag.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbbAPB_eDevTag.Enabled = False
        Me.cbbAPB_eDevTag.FormattingEnabled = True
        Me.cbbAPB_eDevTag.Location = New System.Drawing.Point(272, 206)
        Me.cbbAPB_eDevTag.Name = "cbbAPB_eDevTag"
        Me.cbbAPB_eDevTag.Size = New System.Drawing.Size(152, 21)
        Me.cbbAPB_eDevTag.Sorted = True
        Me.cbbAPB_eDevTag.TabIndex = 41
        '
        'chkAPB_DevTag
        '
        Me.chkAPB_DevTag.AutoSize = True
        Me.chkAPB_DevTag.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chkAPB_DevTag.Location = New System.Drawing.Point(4, 208)
        Me.chkAPB_DevTag.Name = "chkAPB_DevTag"
        Me.chkAPB_DevTag.Size = New System.Drawing.Size(82, 17)
        Me.chkAPB_DevTag.TabIndex = 40
        Me.chkAPB_DevTag.Text = "Device Tag"
        Me.chkAPB_DevTag.UseVisualStyleBackColor = True
        '
        'cbbAPB_sDevTag
        '
        Me.cbbAPB_sDevTag.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbbAPB_sDevTag.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbbAPB_sDevTag.Enabled = False
        Me.cbbAPB_sDevTag.FormattingEnabled = True
        Me.cbbAPB_sDevTag.Location = New System.Drawing.Point(114, 206)
        Me.cbbAPB_sDevTag.Name = "cbbAPB_sDevTag"
        Me.cbbAPB_sDevTag.Size = New System.Drawing.Size(152, 21)
        Me.cbbAPB_sDevTag.Sorted = True
        Me.cbbAPB_sDevTag.TabIndex = 39
        '
        'cbbAPB_eCardNo
        '
        Me.cbbAPB_eCardNo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbbAPB_eCardNo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbbAPB_eCardNo.Enabled = False
        Me.cbbAPB_eCardNo.FormattingEnabled = True
        Me.cbbAPB_eCardNo.Location = New System.Drawing.Point(272, 98)
        Me.cbbAPB_eCardNo.Name = "cbbAPB_eCardNo"
        Me.cbbAPB_eCardNo.Size = New System.Drawing.Size(152, 21)
        Me.cbbAPB_eCardNo.TabIndex = 38
        '
        'chkAPB_CardNo
        '
        Me.chkAPB_CardNo.AutoSize = True
        Me.chkAPB_CardNo.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chkAPB_CardNo.Location = New System.Drawing.Point(4, 100)
        Me.chkAPB_CardNo.Name = "chkAPB_CardNo"
        Me.chkAPB_CardNo.Size = New System.Drawing.Size(65, 17)
        Me.chkAPB_CardNo.TabIndex = 35
        Me.chkAPB_CardNo.Text = "Card No"
        Me.chkAPB_CardNo.UseVisualStyleBackColor = True
        '
        'cbbAPB_sCardNo
        '
        Me.cbbAPB_sCardNo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbbAPB_sCardNo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbbAPB_sCardNo.Enabled = False
        Me.cbbAPB_sCardNo.FormattingEnabled = True
        Me.cbbAPB_sCardNo.Location = New System.Drawing.Point(114, 98)
        Me.cbbAPB_sCardNo.Name = "cbbAPB_sCardNo"
        Me.cbbAPB_sCardNo.Size = New System.Drawing.Size(152, 21)
        Me.cbbAPB_sCardNo.TabIndex = 34
        '
        'chkAPB_Time
        '
        Me.chkAPB_Time.AutoSize = True
        Me.chkAPB_Time.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chkAPB_Time.Location = New System.Drawing.Point(5, 72)
        Me.chkAPB_Time.Name = "chkAPB_Time"
        Me.chkAPB_Time.Size = New System.Drawing.Size(49, 17)
        Me.chkAPB_Time.TabIndex = 33
        Me.chkAPB_Time.Text = "Time"
        Me.chkAPB_Time.UseVisualStyleBackColor = True
        '
        'pnlSecurityStatus
        '
        Me.pnlSecurityStatus.Controls.Add(Me.cbbSecurity_EDoorTag)
        Me.pnlSecurityStatus.Controls.Add(Me.chkSecuritySta_DevTag)
        Me.pnlSecurityStatus.Controls.Add(Me.cbbSecurity_SDoorTag)
        Me.pnlSecurityStatus.Controls.Add(Me.cbbSecurity_Status)
        Me.pnlSecurityStatus.Controls.Add(Me.chkSecuritySta_Status)
        Me.pnlSecurityStatus.Controls.Add(Me.Label36)
        Me.pnlSecurityStatus.Controls.Add(Me.dtpSecuritySta_ETime)
        Me.pnlSecurityStatus.Controls.Add(Me.dtpSecuritySta_STime)
        Me.pnlSecurityStatus.Controls.Add(Me.dtpSecuritySta_EDate)
        Me.pnlSecurityStatus.Controls.Add(Me.dtpSecuritySta_SDate)
        Me.pnlSecurityStatus.Controls.Add(Me.Label37)
        Me.pnlSecurityStatus.Controls.Add(Me.cbbSecuritySta_OrderBY)
        Me.pnlSecurityStatus.Controls.Add(Me.Label38)
        Me.pnlSecurityStatus.Controls.Add(Me.Label39)
        Me.pnlSecurityStatus.Controls.Add(Me.cbbSecurity_EGrpTag)
        Me.pnlSecurityStatus.Controls.Add(Me.chkSecuritySta_GrpTag)
        Me.pnlSecurityStatus.Controls.Add(Me.cbbSecurity_SGrpTag)
        Me.pnlSecurityStatus.Controls.Add(Me.chkSecuritySta_Time)
        Me.pnlSecurityStatus.Location = New System.Drawing.Point(12, 9)
        Me.pnlSecurityStatus.Name = "pnlSecurityStatus"
        Me.pnlSecurityStatus.Size = New System.Drawing.Size(432, 218)
        Me.pnlSecurityStatus.TabIndex = 35
        '
        'cbbSecurity_EDoorTag
        '
        Me.cbbSecurity_EDoorTag.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbbSecurity_EDoorTag.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbbSecurity_EDoorTag.Enabled = False
        Me.cbbSecurity_EDoorTag.FormattingEnabled = True
        Me.cbbSecurity_EDoorTag.Location = New System.Drawing.Point(272, 125)
        Me.cbbSecurity_EDoorTag.Name = "cbbSecurity_EDoorTag"
        Me.cbbSecurity_EDoorTag.Size = New System.Drawing.Size(152, 21)
        Me.cbbSecurity_EDoorTag.TabIndex = 72
        '
        'chkSecuritySta_DevTag
        '
        Me.chkSecuritySta_DevTag.AutoSize = True
        Me.chkSecuritySta_DevTag.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chkSecuritySta_DevTag.Location = New System.Drawing.Point(4, 127)
        Me.chkSecuritySta_DevTag.Name = "chkSecuritySta_DevTag"
        Me.chkSecuritySta_DevTag.Size = New System.Drawing.Size(82, 17)
        Me.chkSecuritySta_DevTag.TabIndex = 71
        Me.chkSecuritySta_DevTag.Text = "Device Tag"
        Me.chkSecuritySta_DevTag.UseVisualStyleBackColor = True
        '
        'cbbSecurity_SDoorTag
        '
        Me.cbbSecurity_SDoorTag.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbbSecurity_SDoorTag.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbbSecurity_SDoorTag.Enabled = False
        Me.cbbSecurity_SDoorTag.FormattingEnabled = True
        Me.cbbSecurity_SDoorTag.Location = New System.Drawing.Point(114, 125)
        Me.cbbSecurity_SDoorTag.Name = "cbbSecurity_SDoorTag"
        Me.cbbSecurity_SDoorTag.Size = New System.Drawing.Size(152, 21)
        Me.cbbSecurity_SDoorTag.TabIndex = 70
        '
        'cbbSecurity_Status
        '
        Me.cbbSecurity_Status.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbbSecurity_Status.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbbSecurity_Status.Enabled = False
        Me.cbbSecurity_Status.FormattingEnabled = True
        Me.cbbSecurity_Status.Items.AddRange(New Object() {"ON", "OFF"})
        Me.cbbSecurity_Status.Location = New System.Drawing.Point(114, 153)
        Me.cbbSecurity_Status.Name = "cbbSecurity_Status"
        Me.cbbSecurity_Status.Size = New System.Drawing.Size(152, 21)
        Me.cbbSecurity_Status.TabIndex = 68
        '
        'chkSecuritySta_Status
        '
        Me.chkSecuritySta_Status.AutoSize = True
        Me.chkSecuritySta_Status.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chkSecuritySta_Status.Location = New System.Drawing.Point(5, 155)
        Me.chkSecuritySta_Status.Name = "chkSecuritySta_Status"
        Me.chkSecuritySta_Status.Size = New System.Drawing.Size(56, 17)
        Me.chkSecuritySta_Status.TabIndex = 65
        Me.chkSecuritySta_Status.Text = "Status"
        Me.chkSecuritySta_Status.UseVisualStyleBackColor = True
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label36.Location = New System.Drawing.Point(5, 48)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(30, 13)
        Me.Label36.TabIndex = 63
        Me.Label36.Text = "Date"
        '
        'dtpSecuritySta_ETime
        '
        Me.dtpSecuritySta_ETime.CustomFormat = "HH:mm"
        Me.dtpSecuritySta_ETime.Enabled = False
        Me.dtpSecuritySta_ETime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpSecuritySta_ETime.Location = New System.Drawing.Point(272, 72)
        Me.dtpSecuritySta_ETime.Name = "dtpSecuritySta_ETime"
        Me.dtpSecuritySta_ETime.ShowUpDown = True
        Me.dtpSecuritySta_ETime.Size = New System.Drawing.Size(149, 20)
        Me.dtpSecuritySta_ETime.TabIndex = 62
        '
        'dtpSecuritySta_STime
        '
        Me.dtpSecuritySta_STime.CustomFormat = "HH:mm"
        Me.dtpSecuritySta_STime.Enabled = False
        Me.dtpSecuritySta_STime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpSecuritySta_STime.Location = New System.Drawing.Point(114, 72)
        Me.dtpSecuritySta_STime.Name = "dtpSecuritySta_STime"
        Me.dtpSecuritySta_STime.ShowUpDown = True
        Me.dtpSecuritySta_STime.Size = New System.Drawing.Size(152, 20)
        Me.dtpSecuritySta_STime.TabIndex = 61
        '
        'dtpSecuritySta_EDate
        '
        Me.dtpSecuritySta_EDate.CustomFormat = "dd-MMM-yyyy"
        Me.dtpSecuritySta_EDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpSecuritySta_EDate.Location = New System.Drawing.Point(272, 45)
        Me.dtpSecuritySta_EDate.Name = "dtpSecuritySta_EDate"
        Me.dtpSecuritySta_EDate.Size = New System.Drawing.Size(149, 20)
        Me.dtpSecuritySta_EDate.TabIndex = 60
        '
        'dtpSecuritySta_SDate
        '
        Me.dtpSecuritySta_SDate.CustomFormat = "dd-MMM-yyyy"
        Me.dtpSecuritySta_SDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpSecuritySta_SDate.Location = New System.Drawing.Point(114, 45)
        Me.dtpSecuritySta_SDate.Name = "dtpSecuritySta_SDate"
        Me.dtpSecuritySta_SDate.Size = New System.Drawing.Size(152, 20)
        Me.dtpSecuritySta_SDate.TabIndex = 59
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label37.Location = New System.Drawing.Point(21, 185)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(41, 13)
        Me.Label37.TabIndex = 48
        Me.Label37.Text = "Sort By"
        '
        'cbbSecuritySta_OrderBY
        '
        Me.cbbSecuritySta_OrderBY.FormattingEnabled = True
        Me.cbbSecuritySta_OrderBY.Items.AddRange(New Object() {"Time", "Event Group Tag", "Device Tag"})
        Me.cbbSecuritySta_OrderBY.Location = New System.Drawing.Point(114, 182)
        Me.cbbSecuritySta_OrderBY.Name = "cbbSecuritySta_OrderBY"
        Me.cbbSecuritySta_OrderBY.Size = New System.Drawing.Size(152, 21)
        Me.cbbSecuritySta_OrderBY.TabIndex = 47
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label38.Location = New System.Drawing.Point(317, 10)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(28, 13)
        Me.Label38.TabIndex = 46
        Me.Label38.Text = "Until"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label39.Location = New System.Drawing.Point(161, 10)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(55, 13)
        Me.Label39.TabIndex = 45
        Me.Label39.Text = "Start From"
        '
        'cbbSecurity_EGrpTag
        '
        Me.cbbSecurity_EGrpTag.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbbSecurity_EGrpTag.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbbSecurity_EGrpTag.Enabled = False
        Me.cbbSecurity_EGrpTag.FormattingEnabled = True
        Me.cbbSecurity_EGrpTag.Location = New System.Drawing.Point(272, 98)
        Me.cbbSecurity_EGrpTag.Name = "cbbSecurity_EGrpTag"
        Me.cbbSecurity_EGrpTag.Size = New System.Drawing.Size(152, 21)
        Me.cbbSecurity_EGrpTag.TabIndex = 38
        '
        'chkSecuritySta_GrpTag
        '
        Me.chkSecuritySta_GrpTag.AutoSize = True
        Me.chkSecuritySta_GrpTag.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chkSecuritySta_GrpTag.Location = New System.Drawing.Point(4, 100)
        Me.chkSecuritySta_GrpTag.Name = "chkSecuritySta_GrpTag"
        Me.chkSecuritySta_GrpTag.Size = New System.Drawing.Size(108, 17)
        Me.chkSecuritySta_GrpTag.TabIndex = 35
        Me.chkSecuritySta_GrpTag.Text = "Event Group Tag"
        Me.chkSecuritySta_GrpTag.UseVisualStyleBackColor = True
        '
        'cbbSecurity_SGrpTag
        '
        Me.cbbSecurity_SGrpTag.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbbSecurity_SGrpTag.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbbSecurity_SGrpTag.Enabled = False
        Me.cbbSecurity_SGrpTag.FormattingEnabled = True
        Me.cbbSecurity_SGrpTag.Location = New System.Drawing.Point(114, 98)
        Me.cbbSecurity_SGrpTag.Name = "cbbSecurity_SGrpTag"
        Me.cbbSecurity_SGrpTag.Size = New System.Drawing.Size(152, 21)
        Me.cbbSecurity_SGrpTag.TabIndex = 34
        '
        'chkSecuritySta_Time
        '
        Me.chkSecuritySta_Time.AutoSize = True
        Me.chkSecuritySta_Time.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chkSecuritySta_Time.Location = New System.Drawing.Point(5, 72)
        Me.chkSecuritySta_Time.Name = "chkSecuritySta_Time"
        Me.chkSecuritySta_Time.Size = New System.Drawing.Size(49, 17)
        Me.chkSecuritySta_Time.TabIndex = 33
        Me.chkSecuritySta_Time.Text = "Time"
        Me.chkSecuritySta_Time.UseVisualStyleBackColor = True
        '
        'lblIncompProcData_From
        '
        Me.lblIncompProcData_From.AutoSize = True
        Me.lblIncompProcData_From.Location = New System.Drawing.Point(150, 15)
        Me.lblIncompProcData_From.Name = "lblIncompProcData_From"
        Me.lblIncompProcData_From.Size = New System.Drawing.Size(30, 13)
        Me.lblIncompProcData_From.TabIndex = 37
        Me.lblIncompProcData_From.Text = "From"
        '
        'frmRptSort
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(459, 341)
        Me.Controls.Add(Me.pnlRptSort_Cards)
        Me.Controls.Add(Me.btnRptSort_Cancel)
        Me.Controls.Add(Me.btnRptSort_View)
        Me.Controls.Add(Me.pnlSecurityStatus)
        Me.Controls.Add(Me.PnlRptSort_APBStatus)
        Me.Controls.Add(Me.pnlRptSort_CardLoc)
        Me.Controls.Add(Me.pnlRptSort_DoorAcc)
        Me.Controls.Add(Me.pnlRptSort_TempCards)
        Me.Controls.Add(Me.pnlRptSort_DoorTZ)
        Me.Controls.Add(Me.pnlRptSort_SysUsr)
        Me.Controls.Add(Me.pnlRptSort_DoorTimer)
        Me.Controls.Add(Me.pnlRptSort_AuditTrail)
        Me.Controls.Add(Me.pnlRptSort_SysGrp)
        Me.Controls.Add(Me.pnlRptSort_Person)
        Me.Controls.Add(Me.pnlRptSort_DevInfo)
        Me.Controls.Add(Me.PnlRptSort_Unreg)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmRptSort"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmRptSort"
        Me.pnlRptSort_DoorTimer.ResumeLayout(False)
        Me.pnlRptSort_DoorTimer.PerformLayout()
        Me.pnlRptSort_DoorTZ.ResumeLayout(False)
        Me.pnlRptSort_DoorTZ.PerformLayout()
        Me.pnlRptSort_DoorAcc.ResumeLayout(False)
        Me.pnlRptSort_DoorAcc.PerformLayout()
        Me.pnlRptSort_Person.ResumeLayout(False)
        Me.pnlRptSort_Person.PerformLayout()
        CType(Me.nudRptSort_PersonWorkEnd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudRptSort_PersonWorkStart, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlRptSort_Cards.ResumeLayout(False)
        Me.pnlRptSort_Cards.PerformLayout()
        Me.pnlRptSort_TempCards.ResumeLayout(False)
        Me.pnlRptSort_TempCards.PerformLayout()
        Me.pnlRptSort_CardLoc.ResumeLayout(False)
        Me.pnlRptSort_CardLoc.PerformLayout()
        Me.pnlRptSort_SysUsr.ResumeLayout(False)
        Me.pnlRptSort_SysUsr.PerformLayout()
        Me.pnlRptSort_SysGrp.ResumeLayout(False)
        Me.pnlRptSort_SysGrp.PerformLayout()
        Me.pnlRptSort_AuditTrail.ResumeLayout(False)
        Me.pnlRptSort_AuditTrail.PerformLayout()
        Me.PnlRptSort_Unreg.ResumeLayout(False)
        Me.PnlRptSort_Unreg.PerformLayout()
        Me.pnlRptSort_DevInfo.ResumeLayout(False)
        Me.pnlRptSort_DevInfo.PerformLayout()
        Me.PnlRptSort_APBStatus.ResumeLayout(False)
        Me.PnlRptSort_APBStatus.PerformLayout()
        Me.pnlSecurityStatus.ResumeLayout(False)
        Me.pnlSecurityStatus.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
