Partial Class frmCards
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCards))
        Me.scAll = New System.Windows.Forms.SplitContainer
        Me.tcCards = New System.Windows.Forms.TabControl
        Me.tbCards = New System.Windows.Forms.TabPage
        Me.scCards = New System.Windows.Forms.SplitContainer
        Me.dgvCards_CardInfo = New System.Windows.Forms.DataGridView
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.cbbCard_SkipAPB = New System.Windows.Forms.ComboBox
        Me.lblCard_SkipAPB = New System.Windows.Forms.Label
        Me.ChkCard_IMXcessMgmt = New System.Windows.Forms.CheckBox
        Me.btnCards_GetCardNo = New System.Windows.Forms.Button
        Me.cboCards_ShowAs = New System.Windows.Forms.ComboBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.btnCards_FlrSelTag = New System.Windows.Forms.Button
        Me.txtCards_FlrSelTag = New System.Windows.Forms.TextBox
        Me.lblCards_FlrSelTag = New System.Windows.Forms.Label
        Me.chkCards_IMX = New System.Windows.Forms.CheckBox
        Me.PnlTrans_Col = New System.Windows.Forms.Panel
        Me.BtnExt_Cards = New System.Windows.Forms.Button
        Me.chkCards_CPAccess = New System.Windows.Forms.CheckBox
        Me.txtCards_UploadedCard = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtCards_TotalCards = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnCards_ResetSkipAPB = New System.Windows.Forms.Button
        Me.cboCards_CardType = New System.Windows.Forms.ComboBox
        Me.lblCards_CardType = New System.Windows.Forms.Label
        Me.btnCards_AddUsrDefInfo = New System.Windows.Forms.Button
        Me.btnCards_SelFlr = New System.Windows.Forms.Button
        Me.btnCards_AccSel = New System.Windows.Forms.Button
        Me.txtCards_LiftAcc = New System.Windows.Forms.TextBox
        Me.txtCards_DoorAcc = New System.Windows.Forms.TextBox
        Me.lblCards_FlrAcc = New System.Windows.Forms.Label
        Me.lblCards_Acc = New System.Windows.Forms.Label
        Me.dtpCards_ExpDate = New System.Windows.Forms.DateTimePicker
        Me.lblCards_ExpDate = New System.Windows.Forms.Label
        Me.dtpCards_StDate = New System.Windows.Forms.DateTimePicker
        Me.lblCards_StDate = New System.Windows.Forms.Label
        Me.txtCards_PIN = New System.Windows.Forms.TextBox
        Me.lblCards_PIN = New System.Windows.Forms.Label
        Me.txtCards_Post = New System.Windows.Forms.TextBox
        Me.txtCards_Dept = New System.Windows.Forms.TextBox
        Me.lblCards_Position = New System.Windows.Forms.Label
        Me.lblCards_Dept = New System.Windows.Forms.Label
        Me.txtCards_Name = New System.Windows.Forms.TextBox
        Me.lblCards_Name = New System.Windows.Forms.Label
        Me.btnCards_StfNoSel = New System.Windows.Forms.Button
        Me.txtCards_StfNo = New System.Windows.Forms.TextBox
        Me.lblCards_CardStf = New System.Windows.Forms.Label
        Me.picCards_CardPhoto = New System.Windows.Forms.PictureBox
        Me.txtCards_CardNo = New System.Windows.Forms.TextBox
        Me.lblCards_CardNo = New System.Windows.Forms.Label
        Me.lblCards_CardInfo = New System.Windows.Forms.Label
        Me.tbPersonnel = New System.Windows.Forms.TabPage
        Me.spconPersonnel = New System.Windows.Forms.SplitContainer
        Me.dgvPersonnel_Info = New System.Windows.Forms.DataGridView
        Me.pnlPersonnel = New System.Windows.Forms.Panel
        Me.cbbPersonnel_Position = New System.Windows.Forms.ComboBox
        Me.cbbPersonnel_Department = New System.Windows.Forms.ComboBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.btnPersonnel_GetMyKad = New System.Windows.Forms.Button
        Me.btnPersonnel_SchdDetails = New System.Windows.Forms.Button
        Me.cboPersonnel_WrkSchd = New System.Windows.Forms.ComboBox
        Me.lblWrkSchedule = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.dtpPersonnel_StfDateJoined = New System.Windows.Forms.DateTimePicker
        Me.lblPersonnel_StfDateJoined = New System.Windows.Forms.Label
        Me.btnPersonnel_StfPhoto = New System.Windows.Forms.Button
        Me.picboxPersonnel_StfPhoto = New System.Windows.Forms.PictureBox
        Me.btnPersonnel_SelPost = New System.Windows.Forms.Button
        Me.lblPersonnel_StfPost = New System.Windows.Forms.Label
        Me.btnPersonnel_SelDept = New System.Windows.Forms.Button
        Me.lblPersonnel_StfDept = New System.Windows.Forms.Label
        Me.txtPersonnel_StfName = New System.Windows.Forms.TextBox
        Me.lblPersonnel_StfName = New System.Windows.Forms.Label
        Me.txtPersonnel_StfNo = New System.Windows.Forms.TextBox
        Me.lblPersonnel_StfNo = New System.Windows.Forms.Label
        Me.lblTitle = New System.Windows.Forms.Label
        Me.pnlPersonn_Optional = New System.Windows.Forms.Panel
        Me.lblPersonnel_StfDOB = New System.Windows.Forms.Label
        Me.dtpPersonnel_DOB = New System.Windows.Forms.DateTimePicker
        Me.lblPersonnel_Email = New System.Windows.Forms.Label
        Me.txtPersonnel_StfICNo = New System.Windows.Forms.TextBox
        Me.lblPersonnel_StfAdd = New System.Windows.Forms.Label
        Me.txtPersonnel_StfEmail = New System.Windows.Forms.TextBox
        Me.txtPersonnel_StfAdd = New System.Windows.Forms.TextBox
        Me.lblPersonnel_StfICNo = New System.Windows.Forms.Label
        Me.txtPersonnel_StfMobile = New System.Windows.Forms.TextBox
        Me.lblPersonnel_StfCont1 = New System.Windows.Forms.Label
        Me.txtPersonnel_StfCon1 = New System.Windows.Forms.TextBox
        Me.lblPersonnel_StfCont2 = New System.Windows.Forms.Label
        Me.btnPersonn_Optional = New System.Windows.Forms.Button
        Me.tbDepartment = New System.Windows.Forms.TabPage
        Me.scDepartment = New System.Windows.Forms.SplitContainer
        Me.dgvDept_Info = New System.Windows.Forms.DataGridView
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.txtDept_DeptID = New System.Windows.Forms.TextBox
        Me.lblDept_DeptID = New System.Windows.Forms.Label
        Me.txtDept_DeptDesc = New System.Windows.Forms.TextBox
        Me.lblDept_DeptDesc = New System.Windows.Forms.Label
        Me.lblDept_Title = New System.Windows.Forms.Label
        Me.tbPosition = New System.Windows.Forms.TabPage
        Me.scPosition = New System.Windows.Forms.SplitContainer
        Me.dgvPost = New System.Windows.Forms.DataGridView
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.txtPost_PostDesc = New System.Windows.Forms.TextBox
        Me.txtPost_PostID = New System.Windows.Forms.TextBox
        Me.lblPost_Desc = New System.Windows.Forms.Label
        Me.lblPost_PostID = New System.Windows.Forms.Label
        Me.lblPost_Title = New System.Windows.Forms.Label
        Me.tsCard = New System.Windows.Forms.ToolStrip
        Me.tsbtnCard_Close = New System.Windows.Forms.ToolStripButton
        Me.tsbtnCards_PersonnelCard = New System.Windows.Forms.ToolStripDropDownButton
        Me.tsbtnCard_Add = New System.Windows.Forms.ToolStripMenuItem
        Me.tsbtnCard_Edit = New System.Windows.Forms.ToolStripMenuItem
        Me.tsbtnCard_Del = New System.Windows.Forms.ToolStripMenuItem
        Me.tsbtnCards_Advance = New System.Windows.Forms.ToolStripDropDownButton
        Me.tsbtnCard_AdvCard = New System.Windows.Forms.ToolStripMenuItem
        Me.tsbtnCard_TempCard = New System.Windows.Forms.ToolStripMenuItem
        Me.tsbtnDateExp_Cards = New System.Windows.Forms.ToolStripMenuItem
        Me.tsbtnSearch_Cards = New System.Windows.Forms.ToolStripMenuItem
        Me.tsbtnCards_Mngt = New System.Windows.Forms.ToolStripDropDownButton
        Me.tsbtnCard_Personnel = New System.Windows.Forms.ToolStripMenuItem
        Me.tsbtnCard_UsrDefFields = New System.Windows.Forms.ToolStripMenuItem
        Me.tsbtnCard_UsrDefTitles = New System.Windows.Forms.ToolStripMenuItem
        Me.CardS_Upload_Remove = New System.Windows.Forms.ToolStripDropDownButton
        Me.tsbtnCard_IssueCard = New System.Windows.Forms.ToolStripMenuItem
        Me.tsbtnCard_Up_Rem = New System.Windows.Forms.ToolStripMenuItem
        Me.tsbtnCard_Report = New System.Windows.Forms.ToolStripButton
        Me.tsbtnCard_Save = New System.Windows.Forms.ToolStripButton
        Me.tsbtnCard_Cancel = New System.Windows.Forms.ToolStripButton
        Me.tsbtnDelCard_batch = New System.Windows.Forms.ToolStripButton
        Me.tsbtnCard_Sorting = New System.Windows.Forms.ToolStripButton
        Me.tsDepartment = New System.Windows.Forms.ToolStrip
        Me.tsbtnDepartment_Add = New System.Windows.Forms.ToolStripButton
        Me.tsbtnDepartment_Edit = New System.Windows.Forms.ToolStripButton
        Me.tsbtnDepartment_Del = New System.Windows.Forms.ToolStripButton
        Me.tsbtnDepartment_Report = New System.Windows.Forms.ToolStripButton
        Me.tsbtnDepartment_Close = New System.Windows.Forms.ToolStripButton
        Me.tsbtnDepartment_Save = New System.Windows.Forms.ToolStripButton
        Me.tsbtnDepartment_Cancel = New System.Windows.Forms.ToolStripButton
        Me.tsbtnDelDept = New System.Windows.Forms.ToolStripButton
        Me.tsbtnDept_Sort = New System.Windows.Forms.ToolStripButton
        Me.tsPosition = New System.Windows.Forms.ToolStrip
        Me.tsbtnPosition_Add = New System.Windows.Forms.ToolStripButton
        Me.tsbtnPosition_Edit = New System.Windows.Forms.ToolStripButton
        Me.tsbtnPosition_Del = New System.Windows.Forms.ToolStripButton
        Me.tsbtnPosition_Report = New System.Windows.Forms.ToolStripButton
        Me.tsbtnPosition_Close = New System.Windows.Forms.ToolStripButton
        Me.tsbtnPosition_Save = New System.Windows.Forms.ToolStripButton
        Me.tsbtnPosition_Cancel = New System.Windows.Forms.ToolStripButton
        Me.tsbtnDelPost = New System.Windows.Forms.ToolStripButton
        Me.tsbtnPost_Sorting = New System.Windows.Forms.ToolStripButton
        Me.tsPersonnel = New System.Windows.Forms.ToolStrip
        Me.tsbtnPersonnel_StfNew = New System.Windows.Forms.ToolStripButton
        Me.tsbtnPersonnel_StfEdit = New System.Windows.Forms.ToolStripButton
        Me.tsbtnPersonnel_StfDel = New System.Windows.Forms.ToolStripButton
        Me.tsbtnPersonnel_StfReport = New System.Windows.Forms.ToolStripButton
        Me.tsbtnPersonnel_Close = New System.Windows.Forms.ToolStripButton
        Me.tsbtnPersonnel_Save = New System.Windows.Forms.ToolStripButton
        Me.tsbtnPersonnel_Cancel = New System.Windows.Forms.ToolStripButton
        Me.tsbtnDelStaff = New System.Windows.Forms.ToolStripButton
        Me.tsbtnPersonnel_Sorting = New System.Windows.Forms.ToolStripButton
        Me.tsbtnPersonnel_SrchMyKad = New System.Windows.Forms.ToolStripButton
        Me.tsbtnPersonnel_Search = New System.Windows.Forms.ToolStripButton
        Me.opfdlgPersonnel_Photo = New System.Windows.Forms.OpenFileDialog
        Me.ttpCards = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnCanc_Cards = New System.Windows.Forms.Button
        Me.btnOK_Cards = New System.Windows.Forms.Button
        Me.btnSrchCanc_Cards = New System.Windows.Forms.Button
        Me.btnSrchOK_Cards = New System.Windows.Forms.Button
        Me.PnlExt_Cards = New System.Windows.Forms.Panel
        Me.nudMonth_Cards = New System.Windows.Forms.NumericUpDown
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.PnlSearch_Cards = New System.Windows.Forms.Panel
        Me.rbtnSrchDept_Cards = New System.Windows.Forms.RadioButton
        Me.rbtnStfNo_Cards = New System.Windows.Forms.RadioButton
        Me.rbtnSrchCardNo_Cards = New System.Windows.Forms.RadioButton
        Me.rbtnSrchName_Cards = New System.Windows.Forms.RadioButton
        Me.txtSrch_Cards = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.lblSearchTag_Cards = New System.Windows.Forms.Label
        Me.pnlPersonnel_Progress = New System.Windows.Forms.Panel
        Me.Label5 = New System.Windows.Forms.Label
        Me.ErrPro_Personnel = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.btn_Refresh = New System.Windows.Forms.Button
        CType(Me.scAll, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.scAll.Panel1.SuspendLayout()
        Me.scAll.Panel2.SuspendLayout()
        Me.scAll.SuspendLayout()
        Me.tcCards.SuspendLayout()
        Me.tbCards.SuspendLayout()
        CType(Me.scCards, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.scCards.Panel1.SuspendLayout()
        Me.scCards.Panel2.SuspendLayout()
        Me.scCards.SuspendLayout()
        CType(Me.dgvCards_CardInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCards_CardPhoto, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbPersonnel.SuspendLayout()
        CType(Me.spconPersonnel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.spconPersonnel.Panel1.SuspendLayout()
        Me.spconPersonnel.Panel2.SuspendLayout()
        Me.spconPersonnel.SuspendLayout()
        CType(Me.dgvPersonnel_Info, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlPersonnel.SuspendLayout()
        CType(Me.picboxPersonnel_StfPhoto, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlPersonn_Optional.SuspendLayout()
        Me.tbDepartment.SuspendLayout()
        CType(Me.scDepartment, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.scDepartment.Panel1.SuspendLayout()
        Me.scDepartment.Panel2.SuspendLayout()
        Me.scDepartment.SuspendLayout()
        CType(Me.dgvDept_Info, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbPosition.SuspendLayout()
        CType(Me.scPosition, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.scPosition.Panel1.SuspendLayout()
        Me.scPosition.Panel2.SuspendLayout()
        Me.scPosition.SuspendLayout()
        CType(Me.dgvPost, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tsCard.SuspendLayout()
        Me.tsDepartment.SuspendLayout()
        Me.tsPosition.SuspendLayout()
        Me.tsPersonnel.SuspendLayout()
        Me.PnlExt_Cards.SuspendLayout()
        CType(Me.nudMonth_Cards, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PnlSearch_Cards.SuspendLayout()
        Me.pnlPersonnel_Progress.SuspendLayout()
        CType(Me.ErrPro_Personnel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'scAll
        '
        Me.scAll.Dock = System.Windows.Forms.DockStyle.Fill
        Me.scAll.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.scAll.IsSplitterFixed = True
        Me.scAll.Location = New System.Drawing.Point(0, 0)
        Me.scAll.Name = "scAll"
        Me.scAll.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'scAll.Panel1
        '
        Me.scAll.Panel1.Controls.Add(Me.tcCards)
        '
        'scAll.Panel2
        '
        Me.scAll.Panel2.Controls.Add(Me.tsCard)
        Me.scAll.Panel2.Controls.Add(Me.tsDepartment)
        Me.scAll.Panel2.Controls.Add(Me.tsPosition)
        Me.scAll.Panel2.Controls.Add(Me.tsPersonnel)
        Me.scAll.Panel2MinSize = 42
        Me.scAll.Size = New System.Drawing.Size(1018, 583)
        Me.scAll.SplitterDistance = 537
        Me.scAll.TabIndex = 0
        '
        'tcCards
        '
        Me.tcCards.Controls.Add(Me.tbCards)
        Me.tcCards.Controls.Add(Me.tbPersonnel)
        Me.tcCards.Controls.Add(Me.tbDepartment)
        Me.tcCards.Controls.Add(Me.tbPosition)
        Me.tcCards.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tcCards.Location = New System.Drawing.Point(0, 0)
        Me.tcCards.Name = "tcCards"
        Me.tcCards.SelectedIndex = 0
        Me.tcCards.Size = New System.Drawing.Size(1018, 537)
        Me.tcCards.TabIndex = 0
        '
        'tbCards
        '
        Me.tbCards.Controls.Add(Me.scCards)
        Me.tbCards.Location = New System.Drawing.Point(4, 22)
        Me.tbCards.Name = "tbCards"
        Me.tbCards.Size = New System.Drawing.Size(1010, 511)
        Me.tbCards.TabIndex = 5
        Me.tbCards.Text = "Cards"
        Me.tbCards.UseVisualStyleBackColor = True
        '
        'scCards
        '
        Me.scCards.Dock = System.Windows.Forms.DockStyle.Fill
        Me.scCards.IsSplitterFixed = True
        Me.scCards.Location = New System.Drawing.Point(0, 0)
        Me.scCards.Name = "scCards"
        Me.scCards.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'scCards.Panel1
        '
        Me.scCards.Panel1.Controls.Add(Me.dgvCards_CardInfo)
        '
        'scCards.Panel2
        '
        Me.scCards.Panel2.Controls.Add(Me.Label18)
        Me.scCards.Panel2.Controls.Add(Me.Label16)
        Me.scCards.Panel2.Controls.Add(Me.Label15)
        Me.scCards.Panel2.Controls.Add(Me.Label14)
        Me.scCards.Panel2.Controls.Add(Me.cbbCard_SkipAPB)
        Me.scCards.Panel2.Controls.Add(Me.lblCard_SkipAPB)
        Me.scCards.Panel2.Controls.Add(Me.ChkCard_IMXcessMgmt)
        Me.scCards.Panel2.Controls.Add(Me.btnCards_GetCardNo)
        Me.scCards.Panel2.Controls.Add(Me.cboCards_ShowAs)
        Me.scCards.Panel2.Controls.Add(Me.Label11)
        Me.scCards.Panel2.Controls.Add(Me.btnCards_FlrSelTag)
        Me.scCards.Panel2.Controls.Add(Me.txtCards_FlrSelTag)
        Me.scCards.Panel2.Controls.Add(Me.lblCards_FlrSelTag)
        Me.scCards.Panel2.Controls.Add(Me.chkCards_IMX)
        Me.scCards.Panel2.Controls.Add(Me.PnlTrans_Col)
        Me.scCards.Panel2.Controls.Add(Me.BtnExt_Cards)
        Me.scCards.Panel2.Controls.Add(Me.chkCards_CPAccess)
        Me.scCards.Panel2.Controls.Add(Me.txtCards_UploadedCard)
        Me.scCards.Panel2.Controls.Add(Me.Label2)
        Me.scCards.Panel2.Controls.Add(Me.txtCards_TotalCards)
        Me.scCards.Panel2.Controls.Add(Me.Label1)
        Me.scCards.Panel2.Controls.Add(Me.btnCards_ResetSkipAPB)
        Me.scCards.Panel2.Controls.Add(Me.cboCards_CardType)
        Me.scCards.Panel2.Controls.Add(Me.lblCards_CardType)
        Me.scCards.Panel2.Controls.Add(Me.btnCards_AddUsrDefInfo)
        Me.scCards.Panel2.Controls.Add(Me.btnCards_SelFlr)
        Me.scCards.Panel2.Controls.Add(Me.btnCards_AccSel)
        Me.scCards.Panel2.Controls.Add(Me.txtCards_LiftAcc)
        Me.scCards.Panel2.Controls.Add(Me.txtCards_DoorAcc)
        Me.scCards.Panel2.Controls.Add(Me.lblCards_FlrAcc)
        Me.scCards.Panel2.Controls.Add(Me.lblCards_Acc)
        Me.scCards.Panel2.Controls.Add(Me.dtpCards_ExpDate)
        Me.scCards.Panel2.Controls.Add(Me.lblCards_ExpDate)
        Me.scCards.Panel2.Controls.Add(Me.dtpCards_StDate)
        Me.scCards.Panel2.Controls.Add(Me.lblCards_StDate)
        Me.scCards.Panel2.Controls.Add(Me.txtCards_PIN)
        Me.scCards.Panel2.Controls.Add(Me.lblCards_PIN)
        Me.scCards.Panel2.Controls.Add(Me.txtCards_Post)
        Me.scCards.Panel2.Controls.Add(Me.txtCards_Dept)
        Me.scCards.Panel2.Controls.Add(Me.lblCards_Position)
        Me.scCards.Panel2.Controls.Add(Me.lblCards_Dept)
        Me.scCards.Panel2.Controls.Add(Me.txtCards_Name)
        Me.scCards.Panel2.Controls.Add(Me.lblCards_Name)
        Me.scCards.Panel2.Controls.Add(Me.btnCards_StfNoSel)
        Me.scCards.Panel2.Controls.Add(Me.txtCards_StfNo)
        Me.scCards.Panel2.Controls.Add(Me.lblCards_CardStf)
        Me.scCards.Panel2.Controls.Add(Me.picCards_CardPhoto)
        Me.scCards.Panel2.Controls.Add(Me.txtCards_CardNo)
        Me.scCards.Panel2.Controls.Add(Me.lblCards_CardNo)
        Me.scCards.Panel2.Controls.Add(Me.lblCards_CardInfo)
        Me.scCards.Size = New System.Drawing.Size(1010, 511)
        Me.scCards.SplitterDistance = 293
        Me.scCards.SplitterWidth = 1
        Me.scCards.TabIndex = 0
        '
        'dgvCards_CardInfo
        '
        Me.dgvCards_CardInfo.AllowUserToAddRows = False
        Me.dgvCards_CardInfo.AllowUserToDeleteRows = False
        Me.dgvCards_CardInfo.AllowUserToOrderColumns = True
        Me.dgvCards_CardInfo.AllowUserToResizeRows = False
        Me.dgvCards_CardInfo.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvCards_CardInfo.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvCards_CardInfo.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvCards_CardInfo.DefaultCellStyle = DataGridViewCellStyle4
        Me.dgvCards_CardInfo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvCards_CardInfo.Location = New System.Drawing.Point(0, 0)
        Me.dgvCards_CardInfo.MultiSelect = False
        Me.dgvCards_CardInfo.Name = "dgvCards_CardInfo"
        Me.dgvCards_CardInfo.ReadOnly = True
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvCards_CardInfo.RowHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvCards_CardInfo.RowHeadersVisible = False
        Me.dgvCards_CardInfo.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvCards_CardInfo.Size = New System.Drawing.Size(1010, 293)
        Me.dgvCards_CardInfo.TabIndex = 1
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.ForeColor = System.Drawing.Color.Red
        Me.Label18.Location = New System.Drawing.Point(328, 136)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(11, 13)
        Me.Label18.TabIndex = 124
        Me.Label18.Text = "*"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.ForeColor = System.Drawing.Color.Red
        Me.Label16.Location = New System.Drawing.Point(328, 28)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(11, 13)
        Me.Label16.TabIndex = 122
        Me.Label16.Text = "*"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.ForeColor = System.Drawing.Color.Red
        Me.Label15.Location = New System.Drawing.Point(31, 56)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(11, 13)
        Me.Label15.TabIndex = 121
        Me.Label15.Text = "*"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.ForeColor = System.Drawing.Color.Red
        Me.Label14.Location = New System.Drawing.Point(31, 31)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(11, 13)
        Me.Label14.TabIndex = 120
        Me.Label14.Text = "*"
        '
        'cbbCard_SkipAPB
        '
        Me.cbbCard_SkipAPB.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbbCard_SkipAPB.FormattingEnabled = True
        Me.cbbCard_SkipAPB.Location = New System.Drawing.Point(838, 159)
        Me.cbbCard_SkipAPB.Name = "cbbCard_SkipAPB"
        Me.cbbCard_SkipAPB.Size = New System.Drawing.Size(143, 21)
        Me.cbbCard_SkipAPB.TabIndex = 19
        '
        'lblCard_SkipAPB
        '
        Me.lblCard_SkipAPB.AutoSize = True
        Me.lblCard_SkipAPB.Location = New System.Drawing.Point(835, 141)
        Me.lblCard_SkipAPB.Name = "lblCard_SkipAPB"
        Me.lblCard_SkipAPB.Size = New System.Drawing.Size(99, 13)
        Me.lblCard_SkipAPB.TabIndex = 118
        Me.lblCard_SkipAPB.Text = "Skip Anti-Passback"
        '
        'ChkCard_IMXcessMgmt
        '
        Me.ChkCard_IMXcessMgmt.AutoSize = True
        Me.ChkCard_IMXcessMgmt.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ChkCard_IMXcessMgmt.Location = New System.Drawing.Point(153, 162)
        Me.ChkCard_IMXcessMgmt.Name = "ChkCard_IMXcessMgmt"
        Me.ChkCard_IMXcessMgmt.Size = New System.Drawing.Size(157, 17)
        Me.ChkCard_IMXcessMgmt.TabIndex = 117
        Me.ChkCard_IMXcessMgmt.Text = "IMXcess Management Card"
        Me.ChkCard_IMXcessMgmt.UseVisualStyleBackColor = True
        '
        'btnCards_GetCardNo
        '
        Me.btnCards_GetCardNo.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnCards_GetCardNo.Location = New System.Drawing.Point(298, 24)
        Me.btnCards_GetCardNo.Name = "btnCards_GetCardNo"
        Me.btnCards_GetCardNo.Size = New System.Drawing.Size(24, 23)
        Me.btnCards_GetCardNo.TabIndex = 1
        Me.btnCards_GetCardNo.Text = "..."
        Me.ttpCards.SetToolTip(Me.btnCards_GetCardNo, "Get the IMXcess Card Number")
        Me.btnCards_GetCardNo.UseVisualStyleBackColor = True
        '
        'cboCards_ShowAs
        '
        Me.cboCards_ShowAs.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCards_ShowAs.FormattingEnabled = True
        Me.cboCards_ShowAs.Items.AddRange(New Object() {"Show Normal Cards", "Show Temp. Cards"})
        Me.cboCards_ShowAs.Location = New System.Drawing.Point(838, 114)
        Me.cboCards_ShowAs.Name = "cboCards_ShowAs"
        Me.cboCards_ShowAs.Size = New System.Drawing.Size(143, 21)
        Me.cboCards_ShowAs.TabIndex = 18
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label11.Location = New System.Drawing.Point(835, 96)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(97, 13)
        Me.Label11.TabIndex = 115
        Me.Label11.Text = "Card table show as"
        '
        'btnCards_FlrSelTag
        '
        Me.btnCards_FlrSelTag.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnCards_FlrSelTag.Location = New System.Drawing.Point(620, 182)
        Me.btnCards_FlrSelTag.Name = "btnCards_FlrSelTag"
        Me.btnCards_FlrSelTag.Size = New System.Drawing.Size(23, 23)
        Me.btnCards_FlrSelTag.TabIndex = 17
        Me.btnCards_FlrSelTag.Text = "+"
        Me.btnCards_FlrSelTag.UseVisualStyleBackColor = True
        Me.btnCards_FlrSelTag.Visible = False
        '
        'txtCards_FlrSelTag
        '
        Me.txtCards_FlrSelTag.Location = New System.Drawing.Point(459, 185)
        Me.txtCards_FlrSelTag.MaxLength = 20
        Me.txtCards_FlrSelTag.Name = "txtCards_FlrSelTag"
        Me.txtCards_FlrSelTag.ReadOnly = True
        Me.txtCards_FlrSelTag.Size = New System.Drawing.Size(155, 20)
        Me.txtCards_FlrSelTag.TabIndex = 16
        Me.txtCards_FlrSelTag.Visible = False
        '
        'lblCards_FlrSelTag
        '
        Me.lblCards_FlrSelTag.AutoSize = True
        Me.lblCards_FlrSelTag.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblCards_FlrSelTag.Location = New System.Drawing.Point(337, 187)
        Me.lblCards_FlrSelTag.Name = "lblCards_FlrSelTag"
        Me.lblCards_FlrSelTag.Size = New System.Drawing.Size(121, 13)
        Me.lblCards_FlrSelTag.TabIndex = 112
        Me.lblCards_FlrSelTag.Text = "IMXcess Floor Selection"
        Me.lblCards_FlrSelTag.Visible = False
        '
        'chkCards_IMX
        '
        Me.chkCards_IMX.AutoSize = True
        Me.chkCards_IMX.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chkCards_IMX.Location = New System.Drawing.Point(42, 189)
        Me.chkCards_IMX.Name = "chkCards_IMX"
        Me.chkCards_IMX.Size = New System.Drawing.Size(67, 17)
        Me.chkCards_IMX.TabIndex = 111
        Me.chkCards_IMX.Text = "IMXcess"
        Me.chkCards_IMX.UseVisualStyleBackColor = True
        '
        'PnlTrans_Col
        '
        Me.PnlTrans_Col.BackColor = System.Drawing.SystemColors.Window
        Me.PnlTrans_Col.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PnlTrans_Col.Location = New System.Drawing.Point(298, 134)
        Me.PnlTrans_Col.Name = "PnlTrans_Col"
        Me.PnlTrans_Col.Size = New System.Drawing.Size(24, 19)
        Me.PnlTrans_Col.TabIndex = 106
        '
        'BtnExt_Cards
        '
        Me.BtnExt_Cards.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnExt_Cards.Location = New System.Drawing.Point(620, 105)
        Me.BtnExt_Cards.Name = "BtnExt_Cards"
        Me.BtnExt_Cards.Size = New System.Drawing.Size(32, 23)
        Me.BtnExt_Cards.TabIndex = 11
        Me.BtnExt_Cards.Text = "Ext"
        Me.ttpCards.SetToolTip(Me.BtnExt_Cards, "Extend the expiry date")
        Me.BtnExt_Cards.UseVisualStyleBackColor = True
        '
        'chkCards_CPAccess
        '
        Me.chkCards_CPAccess.AutoSize = True
        Me.chkCards_CPAccess.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chkCards_CPAccess.Location = New System.Drawing.Point(42, 162)
        Me.chkCards_CPAccess.Name = "chkCards_CPAccess"
        Me.chkCards_CPAccess.Size = New System.Drawing.Size(105, 17)
        Me.chkCards_CPAccess.TabIndex = 103
        Me.chkCards_CPAccess.Text = "Car Park Access"
        Me.chkCards_CPAccess.UseVisualStyleBackColor = True
        '
        'txtCards_UploadedCard
        '
        Me.txtCards_UploadedCard.Location = New System.Drawing.Point(923, 54)
        Me.txtCards_UploadedCard.Name = "txtCards_UploadedCard"
        Me.txtCards_UploadedCard.ReadOnly = True
        Me.txtCards_UploadedCard.Size = New System.Drawing.Size(58, 20)
        Me.txtCards_UploadedCard.TabIndex = 102
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(835, 57)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(83, 13)
        Me.Label2.TabIndex = 101
        Me.Label2.Text = "Uploaded Cards"
        '
        'txtCards_TotalCards
        '
        Me.txtCards_TotalCards.Location = New System.Drawing.Point(923, 28)
        Me.txtCards_TotalCards.Name = "txtCards_TotalCards"
        Me.txtCards_TotalCards.ReadOnly = True
        Me.txtCards_TotalCards.Size = New System.Drawing.Size(58, 20)
        Me.txtCards_TotalCards.TabIndex = 100
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(835, 31)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(61, 13)
        Me.Label1.TabIndex = 99
        Me.Label1.Text = "Total Cards"
        '
        'btnCards_ResetSkipAPB
        '
        Me.btnCards_ResetSkipAPB.Location = New System.Drawing.Point(675, 185)
        Me.btnCards_ResetSkipAPB.Name = "btnCards_ResetSkipAPB"
        Me.btnCards_ResetSkipAPB.Size = New System.Drawing.Size(132, 23)
        Me.btnCards_ResetSkipAPB.TabIndex = 98
        Me.btnCards_ResetSkipAPB.Text = "Reset Anti-Passback"
        Me.btnCards_ResetSkipAPB.UseVisualStyleBackColor = True
        '
        'cboCards_CardType
        '
        Me.cboCards_CardType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCards_CardType.FormattingEnabled = True
        Me.cboCards_CardType.Location = New System.Drawing.Point(137, 132)
        Me.cboCards_CardType.Name = "cboCards_CardType"
        Me.cboCards_CardType.Size = New System.Drawing.Size(155, 21)
        Me.cboCards_CardType.TabIndex = 6
        '
        'lblCards_CardType
        '
        Me.lblCards_CardType.AutoSize = True
        Me.lblCards_CardType.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblCards_CardType.Location = New System.Drawing.Point(39, 136)
        Me.lblCards_CardType.Name = "lblCards_CardType"
        Me.lblCards_CardType.Size = New System.Drawing.Size(74, 13)
        Me.lblCards_CardType.TabIndex = 91
        Me.lblCards_CardType.Text = "Card Category"
        '
        'btnCards_AddUsrDefInfo
        '
        Me.btnCards_AddUsrDefInfo.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnCards_AddUsrDefInfo.Location = New System.Drawing.Point(838, 185)
        Me.btnCards_AddUsrDefInfo.Name = "btnCards_AddUsrDefInfo"
        Me.btnCards_AddUsrDefInfo.Size = New System.Drawing.Size(158, 23)
        Me.btnCards_AddUsrDefInfo.TabIndex = 95
        Me.btnCards_AddUsrDefInfo.Text = "Add User Defined Information"
        Me.btnCards_AddUsrDefInfo.UseVisualStyleBackColor = True
        Me.btnCards_AddUsrDefInfo.Visible = False
        '
        'btnCards_SelFlr
        '
        Me.btnCards_SelFlr.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnCards_SelFlr.Location = New System.Drawing.Point(620, 156)
        Me.btnCards_SelFlr.Name = "btnCards_SelFlr"
        Me.btnCards_SelFlr.Size = New System.Drawing.Size(23, 23)
        Me.btnCards_SelFlr.TabIndex = 15
        Me.btnCards_SelFlr.Text = "+"
        Me.btnCards_SelFlr.UseVisualStyleBackColor = True
        Me.btnCards_SelFlr.Visible = False
        '
        'btnCards_AccSel
        '
        Me.btnCards_AccSel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnCards_AccSel.Location = New System.Drawing.Point(620, 131)
        Me.btnCards_AccSel.Name = "btnCards_AccSel"
        Me.btnCards_AccSel.Size = New System.Drawing.Size(23, 23)
        Me.btnCards_AccSel.TabIndex = 13
        Me.btnCards_AccSel.Text = "+"
        Me.btnCards_AccSel.UseVisualStyleBackColor = True
        '
        'txtCards_LiftAcc
        '
        Me.txtCards_LiftAcc.Location = New System.Drawing.Point(459, 159)
        Me.txtCards_LiftAcc.MaxLength = 20
        Me.txtCards_LiftAcc.Name = "txtCards_LiftAcc"
        Me.txtCards_LiftAcc.ReadOnly = True
        Me.txtCards_LiftAcc.Size = New System.Drawing.Size(155, 20)
        Me.txtCards_LiftAcc.TabIndex = 14
        Me.txtCards_LiftAcc.Visible = False
        '
        'txtCards_DoorAcc
        '
        Me.txtCards_DoorAcc.Location = New System.Drawing.Point(459, 133)
        Me.txtCards_DoorAcc.MaxLength = 25
        Me.txtCards_DoorAcc.Name = "txtCards_DoorAcc"
        Me.txtCards_DoorAcc.ReadOnly = True
        Me.txtCards_DoorAcc.Size = New System.Drawing.Size(155, 20)
        Me.txtCards_DoorAcc.TabIndex = 12
        '
        'lblCards_FlrAcc
        '
        Me.lblCards_FlrAcc.AutoSize = True
        Me.lblCards_FlrAcc.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblCards_FlrAcc.Location = New System.Drawing.Point(337, 161)
        Me.lblCards_FlrAcc.Name = "lblCards_FlrAcc"
        Me.lblCards_FlrAcc.Size = New System.Drawing.Size(81, 13)
        Me.lblCards_FlrAcc.TabIndex = 83
        Me.lblCards_FlrAcc.Text = "Lift Accessibility"
        Me.lblCards_FlrAcc.Visible = False
        '
        'lblCards_Acc
        '
        Me.lblCards_Acc.AutoSize = True
        Me.lblCards_Acc.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblCards_Acc.Location = New System.Drawing.Point(337, 136)
        Me.lblCards_Acc.Name = "lblCards_Acc"
        Me.lblCards_Acc.Size = New System.Drawing.Size(90, 13)
        Me.lblCards_Acc.TabIndex = 81
        Me.lblCards_Acc.Text = "Door Accessibility"
        '
        'dtpCards_ExpDate
        '
        Me.dtpCards_ExpDate.CustomFormat = "dd/MM/yyyy"
        Me.dtpCards_ExpDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpCards_ExpDate.Location = New System.Drawing.Point(459, 106)
        Me.dtpCards_ExpDate.Name = "dtpCards_ExpDate"
        Me.dtpCards_ExpDate.Size = New System.Drawing.Size(155, 20)
        Me.dtpCards_ExpDate.TabIndex = 10
        Me.dtpCards_ExpDate.Value = New Date(2008, 11, 13, 0, 0, 0, 0)
        '
        'lblCards_ExpDate
        '
        Me.lblCards_ExpDate.AutoSize = True
        Me.lblCards_ExpDate.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblCards_ExpDate.Location = New System.Drawing.Point(337, 110)
        Me.lblCards_ExpDate.Name = "lblCards_ExpDate"
        Me.lblCards_ExpDate.Size = New System.Drawing.Size(61, 13)
        Me.lblCards_ExpDate.TabIndex = 78
        Me.lblCards_ExpDate.Text = "Expiry Date"
        '
        'dtpCards_StDate
        '
        Me.dtpCards_StDate.CustomFormat = "dd/MM/yyyy"
        Me.dtpCards_StDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpCards_StDate.Location = New System.Drawing.Point(137, 106)
        Me.dtpCards_StDate.Name = "dtpCards_StDate"
        Me.dtpCards_StDate.Size = New System.Drawing.Size(155, 20)
        Me.dtpCards_StDate.TabIndex = 5
        Me.dtpCards_StDate.Value = New Date(2007, 11, 13, 0, 0, 0, 0)
        '
        'lblCards_StDate
        '
        Me.lblCards_StDate.AutoSize = True
        Me.lblCards_StDate.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblCards_StDate.Location = New System.Drawing.Point(39, 110)
        Me.lblCards_StDate.Name = "lblCards_StDate"
        Me.lblCards_StDate.Size = New System.Drawing.Size(64, 13)
        Me.lblCards_StDate.TabIndex = 75
        Me.lblCards_StDate.Text = "Joined Date"
        '
        'txtCards_PIN
        '
        Me.txtCards_PIN.Location = New System.Drawing.Point(459, 27)
        Me.txtCards_PIN.MaxLength = 10
        Me.txtCards_PIN.Name = "txtCards_PIN"
        Me.txtCards_PIN.Size = New System.Drawing.Size(155, 20)
        Me.txtCards_PIN.TabIndex = 7
        '
        'lblCards_PIN
        '
        Me.lblCards_PIN.AutoSize = True
        Me.lblCards_PIN.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblCards_PIN.Location = New System.Drawing.Point(337, 30)
        Me.lblCards_PIN.Name = "lblCards_PIN"
        Me.lblCards_PIN.Size = New System.Drawing.Size(25, 13)
        Me.lblCards_PIN.TabIndex = 73
        Me.lblCards_PIN.Text = "PIN"
        '
        'txtCards_Post
        '
        Me.txtCards_Post.Location = New System.Drawing.Point(459, 80)
        Me.txtCards_Post.MaxLength = 255
        Me.txtCards_Post.Name = "txtCards_Post"
        Me.txtCards_Post.ReadOnly = True
        Me.txtCards_Post.Size = New System.Drawing.Size(155, 20)
        Me.txtCards_Post.TabIndex = 9
        '
        'txtCards_Dept
        '
        Me.txtCards_Dept.Location = New System.Drawing.Point(137, 79)
        Me.txtCards_Dept.MaxLength = 255
        Me.txtCards_Dept.Name = "txtCards_Dept"
        Me.txtCards_Dept.ReadOnly = True
        Me.txtCards_Dept.Size = New System.Drawing.Size(155, 20)
        Me.txtCards_Dept.TabIndex = 4
        '
        'lblCards_Position
        '
        Me.lblCards_Position.AutoSize = True
        Me.lblCards_Position.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblCards_Position.Location = New System.Drawing.Point(337, 84)
        Me.lblCards_Position.Name = "lblCards_Position"
        Me.lblCards_Position.Size = New System.Drawing.Size(44, 13)
        Me.lblCards_Position.TabIndex = 71
        Me.lblCards_Position.Text = "Position"
        '
        'lblCards_Dept
        '
        Me.lblCards_Dept.AutoSize = True
        Me.lblCards_Dept.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblCards_Dept.Location = New System.Drawing.Point(39, 84)
        Me.lblCards_Dept.Name = "lblCards_Dept"
        Me.lblCards_Dept.Size = New System.Drawing.Size(62, 13)
        Me.lblCards_Dept.TabIndex = 70
        Me.lblCards_Dept.Text = "Department"
        '
        'txtCards_Name
        '
        Me.txtCards_Name.Location = New System.Drawing.Point(459, 54)
        Me.txtCards_Name.MaxLength = 255
        Me.txtCards_Name.Name = "txtCards_Name"
        Me.txtCards_Name.ReadOnly = True
        Me.txtCards_Name.Size = New System.Drawing.Size(155, 20)
        Me.txtCards_Name.TabIndex = 8
        '
        'lblCards_Name
        '
        Me.lblCards_Name.AutoSize = True
        Me.lblCards_Name.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblCards_Name.Location = New System.Drawing.Point(337, 57)
        Me.lblCards_Name.Name = "lblCards_Name"
        Me.lblCards_Name.Size = New System.Drawing.Size(60, 13)
        Me.lblCards_Name.TabIndex = 69
        Me.lblCards_Name.Text = "Staff Name"
        '
        'btnCards_StfNoSel
        '
        Me.btnCards_StfNoSel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnCards_StfNoSel.Location = New System.Drawing.Point(298, 52)
        Me.btnCards_StfNoSel.Name = "btnCards_StfNoSel"
        Me.btnCards_StfNoSel.Size = New System.Drawing.Size(23, 23)
        Me.btnCards_StfNoSel.TabIndex = 3
        Me.btnCards_StfNoSel.Text = "+"
        Me.btnCards_StfNoSel.UseVisualStyleBackColor = True
        '
        'txtCards_StfNo
        '
        Me.txtCards_StfNo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.txtCards_StfNo.Location = New System.Drawing.Point(137, 53)
        Me.txtCards_StfNo.MaxLength = 20
        Me.txtCards_StfNo.Name = "txtCards_StfNo"
        Me.txtCards_StfNo.ReadOnly = True
        Me.txtCards_StfNo.Size = New System.Drawing.Size(155, 20)
        Me.txtCards_StfNo.TabIndex = 2
        '
        'lblCards_CardStf
        '
        Me.lblCards_CardStf.AutoSize = True
        Me.lblCards_CardStf.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblCards_CardStf.Location = New System.Drawing.Point(39, 57)
        Me.lblCards_CardStf.Name = "lblCards_CardStf"
        Me.lblCards_CardStf.Size = New System.Drawing.Size(46, 13)
        Me.lblCards_CardStf.TabIndex = 68
        Me.lblCards_CardStf.Text = "Staff No"
        '
        'picCards_CardPhoto
        '
        Me.picCards_CardPhoto.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picCards_CardPhoto.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.picCards_CardPhoto.Location = New System.Drawing.Point(675, 9)
        Me.picCards_CardPhoto.Name = "picCards_CardPhoto"
        Me.picCards_CardPhoto.Size = New System.Drawing.Size(132, 150)
        Me.picCards_CardPhoto.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picCards_CardPhoto.TabIndex = 67
        Me.picCards_CardPhoto.TabStop = False
        '
        'txtCards_CardNo
        '
        Me.txtCards_CardNo.Location = New System.Drawing.Point(137, 27)
        Me.txtCards_CardNo.MaxLength = 10
        Me.txtCards_CardNo.Name = "txtCards_CardNo"
        Me.txtCards_CardNo.Size = New System.Drawing.Size(155, 20)
        Me.txtCards_CardNo.TabIndex = 0
        '
        'lblCards_CardNo
        '
        Me.lblCards_CardNo.AutoSize = True
        Me.lblCards_CardNo.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblCards_CardNo.Location = New System.Drawing.Point(39, 31)
        Me.lblCards_CardNo.Name = "lblCards_CardNo"
        Me.lblCards_CardNo.Size = New System.Drawing.Size(46, 13)
        Me.lblCards_CardNo.TabIndex = 66
        Me.lblCards_CardNo.Text = "Card No"
        '
        'lblCards_CardInfo
        '
        Me.lblCards_CardInfo.AutoSize = True
        Me.lblCards_CardInfo.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblCards_CardInfo.Location = New System.Drawing.Point(21, 10)
        Me.lblCards_CardInfo.Name = "lblCards_CardInfo"
        Me.lblCards_CardInfo.Size = New System.Drawing.Size(84, 13)
        Me.lblCards_CardInfo.TabIndex = 65
        Me.lblCards_CardInfo.Text = "Card Information"
        '
        'tbPersonnel
        '
        Me.tbPersonnel.Controls.Add(Me.spconPersonnel)
        Me.tbPersonnel.Location = New System.Drawing.Point(4, 22)
        Me.tbPersonnel.Name = "tbPersonnel"
        Me.tbPersonnel.Padding = New System.Windows.Forms.Padding(3)
        Me.tbPersonnel.Size = New System.Drawing.Size(1010, 511)
        Me.tbPersonnel.TabIndex = 0
        Me.tbPersonnel.Text = "Personnel"
        Me.tbPersonnel.UseVisualStyleBackColor = True
        '
        'spconPersonnel
        '
        Me.spconPersonnel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spconPersonnel.IsSplitterFixed = True
        Me.spconPersonnel.Location = New System.Drawing.Point(3, 3)
        Me.spconPersonnel.Name = "spconPersonnel"
        Me.spconPersonnel.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'spconPersonnel.Panel1
        '
        Me.spconPersonnel.Panel1.Controls.Add(Me.dgvPersonnel_Info)
        '
        'spconPersonnel.Panel2
        '
        Me.spconPersonnel.Panel2.Controls.Add(Me.pnlPersonnel)
        Me.spconPersonnel.Size = New System.Drawing.Size(1004, 505)
        Me.spconPersonnel.SplitterDistance = 293
        Me.spconPersonnel.SplitterWidth = 1
        Me.spconPersonnel.TabIndex = 0
        '
        'dgvPersonnel_Info
        '
        Me.dgvPersonnel_Info.AllowUserToAddRows = False
        Me.dgvPersonnel_Info.AllowUserToDeleteRows = False
        Me.dgvPersonnel_Info.AllowUserToOrderColumns = True
        Me.dgvPersonnel_Info.AllowUserToResizeRows = False
        Me.dgvPersonnel_Info.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvPersonnel_Info.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.dgvPersonnel_Info.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvPersonnel_Info.DefaultCellStyle = DataGridViewCellStyle7
        Me.dgvPersonnel_Info.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvPersonnel_Info.Location = New System.Drawing.Point(0, 0)
        Me.dgvPersonnel_Info.MultiSelect = False
        Me.dgvPersonnel_Info.Name = "dgvPersonnel_Info"
        Me.dgvPersonnel_Info.ReadOnly = True
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvPersonnel_Info.RowHeadersDefaultCellStyle = DataGridViewCellStyle9
        Me.dgvPersonnel_Info.RowHeadersVisible = False
        Me.dgvPersonnel_Info.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvPersonnel_Info.Size = New System.Drawing.Size(1004, 293)
        Me.dgvPersonnel_Info.TabIndex = 0
        '
        'pnlPersonnel
        '
        Me.pnlPersonnel.AutoScroll = True
        Me.pnlPersonnel.Controls.Add(Me.cbbPersonnel_Position)
        Me.pnlPersonnel.Controls.Add(Me.cbbPersonnel_Department)
        Me.pnlPersonnel.Controls.Add(Me.Label13)
        Me.pnlPersonnel.Controls.Add(Me.Label12)
        Me.pnlPersonnel.Controls.Add(Me.Label10)
        Me.pnlPersonnel.Controls.Add(Me.Label9)
        Me.pnlPersonnel.Controls.Add(Me.btnPersonnel_GetMyKad)
        Me.pnlPersonnel.Controls.Add(Me.btnPersonnel_SchdDetails)
        Me.pnlPersonnel.Controls.Add(Me.cboPersonnel_WrkSchd)
        Me.pnlPersonnel.Controls.Add(Me.lblWrkSchedule)
        Me.pnlPersonnel.Controls.Add(Me.Label8)
        Me.pnlPersonnel.Controls.Add(Me.dtpPersonnel_StfDateJoined)
        Me.pnlPersonnel.Controls.Add(Me.lblPersonnel_StfDateJoined)
        Me.pnlPersonnel.Controls.Add(Me.btnPersonnel_StfPhoto)
        Me.pnlPersonnel.Controls.Add(Me.picboxPersonnel_StfPhoto)
        Me.pnlPersonnel.Controls.Add(Me.btnPersonnel_SelPost)
        Me.pnlPersonnel.Controls.Add(Me.lblPersonnel_StfPost)
        Me.pnlPersonnel.Controls.Add(Me.btnPersonnel_SelDept)
        Me.pnlPersonnel.Controls.Add(Me.lblPersonnel_StfDept)
        Me.pnlPersonnel.Controls.Add(Me.txtPersonnel_StfName)
        Me.pnlPersonnel.Controls.Add(Me.lblPersonnel_StfName)
        Me.pnlPersonnel.Controls.Add(Me.txtPersonnel_StfNo)
        Me.pnlPersonnel.Controls.Add(Me.lblPersonnel_StfNo)
        Me.pnlPersonnel.Controls.Add(Me.lblTitle)
        Me.pnlPersonnel.Controls.Add(Me.pnlPersonn_Optional)
        Me.pnlPersonnel.Controls.Add(Me.btnPersonn_Optional)
        Me.pnlPersonnel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlPersonnel.Location = New System.Drawing.Point(0, 0)
        Me.pnlPersonnel.Name = "pnlPersonnel"
        Me.pnlPersonnel.Size = New System.Drawing.Size(1004, 211)
        Me.pnlPersonnel.TabIndex = 83
        '
        'cbbPersonnel_Position
        '
        Me.cbbPersonnel_Position.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.cbbPersonnel_Position.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbbPersonnel_Position.FormattingEnabled = True
        Me.cbbPersonnel_Position.Location = New System.Drawing.Point(494, 98)
        Me.cbbPersonnel_Position.MaxLength = 25
        Me.cbbPersonnel_Position.Name = "cbbPersonnel_Position"
        Me.cbbPersonnel_Position.Size = New System.Drawing.Size(196, 21)
        Me.cbbPersonnel_Position.TabIndex = 6
        '
        'cbbPersonnel_Department
        '
        Me.cbbPersonnel_Department.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.cbbPersonnel_Department.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbbPersonnel_Department.FormattingEnabled = True
        Me.cbbPersonnel_Department.Location = New System.Drawing.Point(154, 98)
        Me.cbbPersonnel_Department.MaxLength = 25
        Me.cbbPersonnel_Department.Name = "cbbPersonnel_Department"
        Me.cbbPersonnel_Department.Size = New System.Drawing.Size(196, 21)
        Me.cbbPersonnel_Department.TabIndex = 2
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.ForeColor = System.Drawing.Color.Red
        Me.Label13.Location = New System.Drawing.Point(397, 102)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(11, 13)
        Me.Label13.TabIndex = 111
        Me.Label13.Text = "*"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.ForeColor = System.Drawing.Color.Red
        Me.Label12.Location = New System.Drawing.Point(59, 102)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(11, 13)
        Me.Label12.TabIndex = 110
        Me.Label12.Text = "*"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.ForeColor = System.Drawing.Color.Red
        Me.Label10.Location = New System.Drawing.Point(59, 76)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(11, 13)
        Me.Label10.TabIndex = 109
        Me.Label10.Text = "*"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.ForeColor = System.Drawing.Color.Red
        Me.Label9.Location = New System.Drawing.Point(59, 50)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(11, 13)
        Me.Label9.TabIndex = 108
        Me.Label9.Text = "*"
        '
        'btnPersonnel_GetMyKad
        '
        Me.btnPersonnel_GetMyKad.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnPersonnel_GetMyKad.Location = New System.Drawing.Point(197, 125)
        Me.btnPersonnel_GetMyKad.Name = "btnPersonnel_GetMyKad"
        Me.btnPersonnel_GetMyKad.Size = New System.Drawing.Size(99, 23)
        Me.btnPersonnel_GetMyKad.TabIndex = 3
        Me.btnPersonnel_GetMyKad.Text = "Get MyKad Data"
        Me.btnPersonnel_GetMyKad.UseVisualStyleBackColor = True
        Me.btnPersonnel_GetMyKad.Visible = False
        '
        'btnPersonnel_SchdDetails
        '
        Me.btnPersonnel_SchdDetails.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnPersonnel_SchdDetails.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnPersonnel_SchdDetails.Location = New System.Drawing.Point(649, 46)
        Me.btnPersonnel_SchdDetails.Name = "btnPersonnel_SchdDetails"
        Me.btnPersonnel_SchdDetails.Size = New System.Drawing.Size(71, 20)
        Me.btnPersonnel_SchdDetails.TabIndex = 5
        Me.btnPersonnel_SchdDetails.Text = "Details"
        Me.btnPersonnel_SchdDetails.UseVisualStyleBackColor = True
        '
        'cboPersonnel_WrkSchd
        '
        Me.cboPersonnel_WrkSchd.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPersonnel_WrkSchd.FormattingEnabled = True
        Me.cboPersonnel_WrkSchd.Items.AddRange(New Object() {"Schedule A", "Schedule B", "Schedule C", "Schedule D", "Schedule E", "Schedule F", "Schedule G", "Schedule H", "Schedule I", "Schedule J"})
        Me.cboPersonnel_WrkSchd.Location = New System.Drawing.Point(495, 47)
        Me.cboPersonnel_WrkSchd.Name = "cboPersonnel_WrkSchd"
        Me.cboPersonnel_WrkSchd.Size = New System.Drawing.Size(135, 21)
        Me.cboPersonnel_WrkSchd.TabIndex = 4
        '
        'lblWrkSchedule
        '
        Me.lblWrkSchedule.AutoSize = True
        Me.lblWrkSchedule.Location = New System.Drawing.Point(408, 51)
        Me.lblWrkSchedule.Name = "lblWrkSchedule"
        Me.lblWrkSchedule.Size = New System.Drawing.Size(81, 13)
        Me.lblWrkSchedule.TabIndex = 99
        Me.lblWrkSchedule.Text = "Work Schedule"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label8.Location = New System.Drawing.Point(68, 130)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(70, 13)
        Me.Label8.TabIndex = 98
        Me.Label8.Text = "Optional Info."
        '
        'dtpPersonnel_StfDateJoined
        '
        Me.dtpPersonnel_StfDateJoined.CustomFormat = "dd/MM/yyyy"
        Me.dtpPersonnel_StfDateJoined.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpPersonnel_StfDateJoined.Location = New System.Drawing.Point(495, 126)
        Me.dtpPersonnel_StfDateJoined.Name = "dtpPersonnel_StfDateJoined"
        Me.dtpPersonnel_StfDateJoined.Size = New System.Drawing.Size(135, 20)
        Me.dtpPersonnel_StfDateJoined.TabIndex = 8
        '
        'lblPersonnel_StfDateJoined
        '
        Me.lblPersonnel_StfDateJoined.AutoSize = True
        Me.lblPersonnel_StfDateJoined.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblPersonnel_StfDateJoined.Location = New System.Drawing.Point(408, 130)
        Me.lblPersonnel_StfDateJoined.Name = "lblPersonnel_StfDateJoined"
        Me.lblPersonnel_StfDateJoined.Size = New System.Drawing.Size(64, 13)
        Me.lblPersonnel_StfDateJoined.TabIndex = 96
        Me.lblPersonnel_StfDateJoined.Text = "Date Joined"
        '
        'btnPersonnel_StfPhoto
        '
        Me.btnPersonnel_StfPhoto.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnPersonnel_StfPhoto.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnPersonnel_StfPhoto.Location = New System.Drawing.Point(830, 176)
        Me.btnPersonnel_StfPhoto.Name = "btnPersonnel_StfPhoto"
        Me.btnPersonnel_StfPhoto.Size = New System.Drawing.Size(132, 23)
        Me.btnPersonnel_StfPhoto.TabIndex = 92
        Me.btnPersonnel_StfPhoto.Text = "Photo"
        Me.btnPersonnel_StfPhoto.UseVisualStyleBackColor = True
        '
        'picboxPersonnel_StfPhoto
        '
        Me.picboxPersonnel_StfPhoto.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picboxPersonnel_StfPhoto.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.picboxPersonnel_StfPhoto.Location = New System.Drawing.Point(830, 17)
        Me.picboxPersonnel_StfPhoto.Name = "picboxPersonnel_StfPhoto"
        Me.picboxPersonnel_StfPhoto.Size = New System.Drawing.Size(132, 150)
        Me.picboxPersonnel_StfPhoto.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picboxPersonnel_StfPhoto.TabIndex = 94
        Me.picboxPersonnel_StfPhoto.TabStop = False
        '
        'btnPersonnel_SelPost
        '
        Me.btnPersonnel_SelPost.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnPersonnel_SelPost.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnPersonnel_SelPost.Location = New System.Drawing.Point(696, 99)
        Me.btnPersonnel_SelPost.Name = "btnPersonnel_SelPost"
        Me.btnPersonnel_SelPost.Size = New System.Drawing.Size(24, 20)
        Me.btnPersonnel_SelPost.TabIndex = 7
        Me.btnPersonnel_SelPost.Text = "..."
        Me.btnPersonnel_SelPost.UseVisualStyleBackColor = True
        Me.btnPersonnel_SelPost.Visible = False
        '
        'lblPersonnel_StfPost
        '
        Me.lblPersonnel_StfPost.AutoSize = True
        Me.lblPersonnel_StfPost.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblPersonnel_StfPost.Location = New System.Drawing.Point(408, 103)
        Me.lblPersonnel_StfPost.Name = "lblPersonnel_StfPost"
        Me.lblPersonnel_StfPost.Size = New System.Drawing.Size(44, 13)
        Me.lblPersonnel_StfPost.TabIndex = 91
        Me.lblPersonnel_StfPost.Text = "Position"
        '
        'btnPersonnel_SelDept
        '
        Me.btnPersonnel_SelDept.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnPersonnel_SelDept.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnPersonnel_SelDept.Location = New System.Drawing.Point(357, 99)
        Me.btnPersonnel_SelDept.Name = "btnPersonnel_SelDept"
        Me.btnPersonnel_SelDept.Size = New System.Drawing.Size(24, 20)
        Me.btnPersonnel_SelDept.TabIndex = 89
        Me.btnPersonnel_SelDept.Text = "..."
        Me.btnPersonnel_SelDept.UseVisualStyleBackColor = True
        Me.btnPersonnel_SelDept.Visible = False
        '
        'lblPersonnel_StfDept
        '
        Me.lblPersonnel_StfDept.AutoSize = True
        Me.lblPersonnel_StfDept.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblPersonnel_StfDept.Location = New System.Drawing.Point(67, 103)
        Me.lblPersonnel_StfDept.Name = "lblPersonnel_StfDept"
        Me.lblPersonnel_StfDept.Size = New System.Drawing.Size(62, 13)
        Me.lblPersonnel_StfDept.TabIndex = 88
        Me.lblPersonnel_StfDept.Text = "Department"
        '
        'txtPersonnel_StfName
        '
        Me.txtPersonnel_StfName.Location = New System.Drawing.Point(155, 73)
        Me.txtPersonnel_StfName.MaxLength = 255
        Me.txtPersonnel_StfName.Name = "txtPersonnel_StfName"
        Me.txtPersonnel_StfName.Size = New System.Drawing.Size(566, 20)
        Me.txtPersonnel_StfName.TabIndex = 1
        '
        'lblPersonnel_StfName
        '
        Me.lblPersonnel_StfName.AutoSize = True
        Me.lblPersonnel_StfName.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblPersonnel_StfName.Location = New System.Drawing.Point(67, 77)
        Me.lblPersonnel_StfName.Name = "lblPersonnel_StfName"
        Me.lblPersonnel_StfName.Size = New System.Drawing.Size(35, 13)
        Me.lblPersonnel_StfName.TabIndex = 85
        Me.lblPersonnel_StfName.Text = "Name"
        '
        'txtPersonnel_StfNo
        '
        Me.txtPersonnel_StfNo.Location = New System.Drawing.Point(155, 47)
        Me.txtPersonnel_StfNo.MaxLength = 20
        Me.txtPersonnel_StfNo.Name = "txtPersonnel_StfNo"
        Me.txtPersonnel_StfNo.Size = New System.Drawing.Size(196, 20)
        Me.txtPersonnel_StfNo.TabIndex = 0
        '
        'lblPersonnel_StfNo
        '
        Me.lblPersonnel_StfNo.AutoSize = True
        Me.lblPersonnel_StfNo.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblPersonnel_StfNo.Location = New System.Drawing.Point(67, 51)
        Me.lblPersonnel_StfNo.Name = "lblPersonnel_StfNo"
        Me.lblPersonnel_StfNo.Size = New System.Drawing.Size(46, 13)
        Me.lblPersonnel_StfNo.TabIndex = 84
        Me.lblPersonnel_StfNo.Text = "Staff No"
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblTitle.Location = New System.Drawing.Point(23, 17)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(109, 13)
        Me.lblTitle.TabIndex = 83
        Me.lblTitle.Text = "Personnel Information"
        '
        'pnlPersonn_Optional
        '
        Me.pnlPersonn_Optional.Controls.Add(Me.lblPersonnel_StfDOB)
        Me.pnlPersonn_Optional.Controls.Add(Me.dtpPersonnel_DOB)
        Me.pnlPersonn_Optional.Controls.Add(Me.lblPersonnel_Email)
        Me.pnlPersonn_Optional.Controls.Add(Me.txtPersonnel_StfICNo)
        Me.pnlPersonn_Optional.Controls.Add(Me.lblPersonnel_StfAdd)
        Me.pnlPersonn_Optional.Controls.Add(Me.txtPersonnel_StfEmail)
        Me.pnlPersonn_Optional.Controls.Add(Me.txtPersonnel_StfAdd)
        Me.pnlPersonn_Optional.Controls.Add(Me.lblPersonnel_StfICNo)
        Me.pnlPersonn_Optional.Controls.Add(Me.txtPersonnel_StfMobile)
        Me.pnlPersonn_Optional.Controls.Add(Me.lblPersonnel_StfCont1)
        Me.pnlPersonn_Optional.Controls.Add(Me.txtPersonnel_StfCon1)
        Me.pnlPersonn_Optional.Controls.Add(Me.lblPersonnel_StfCont2)
        Me.pnlPersonn_Optional.Location = New System.Drawing.Point(62, 152)
        Me.pnlPersonn_Optional.Name = "pnlPersonn_Optional"
        Me.pnlPersonn_Optional.Size = New System.Drawing.Size(663, 163)
        Me.pnlPersonn_Optional.TabIndex = 97
        Me.pnlPersonn_Optional.Visible = False
        '
        'lblPersonnel_StfDOB
        '
        Me.lblPersonnel_StfDOB.AutoSize = True
        Me.lblPersonnel_StfDOB.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblPersonnel_StfDOB.Location = New System.Drawing.Point(4, 7)
        Me.lblPersonnel_StfDOB.Name = "lblPersonnel_StfDOB"
        Me.lblPersonnel_StfDOB.Size = New System.Drawing.Size(66, 13)
        Me.lblPersonnel_StfDOB.TabIndex = 5
        Me.lblPersonnel_StfDOB.Text = "Date of Birth"
        '
        'dtpPersonnel_DOB
        '
        Me.dtpPersonnel_DOB.CustomFormat = "dd/MM/yyyy"
        Me.dtpPersonnel_DOB.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpPersonnel_DOB.Location = New System.Drawing.Point(92, 3)
        Me.dtpPersonnel_DOB.Name = "dtpPersonnel_DOB"
        Me.dtpPersonnel_DOB.Size = New System.Drawing.Size(197, 20)
        Me.dtpPersonnel_DOB.TabIndex = 0
        '
        'lblPersonnel_Email
        '
        Me.lblPersonnel_Email.AutoSize = True
        Me.lblPersonnel_Email.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblPersonnel_Email.Location = New System.Drawing.Point(4, 136)
        Me.lblPersonnel_Email.Name = "lblPersonnel_Email"
        Me.lblPersonnel_Email.Size = New System.Drawing.Size(77, 13)
        Me.lblPersonnel_Email.TabIndex = 15
        Me.lblPersonnel_Email.Text = "E-Mail Address"
        '
        'txtPersonnel_StfICNo
        '
        Me.txtPersonnel_StfICNo.Location = New System.Drawing.Point(433, 2)
        Me.txtPersonnel_StfICNo.MaxLength = 12
        Me.txtPersonnel_StfICNo.Name = "txtPersonnel_StfICNo"
        Me.txtPersonnel_StfICNo.Size = New System.Drawing.Size(225, 20)
        Me.txtPersonnel_StfICNo.TabIndex = 0
        '
        'lblPersonnel_StfAdd
        '
        Me.lblPersonnel_StfAdd.AutoSize = True
        Me.lblPersonnel_StfAdd.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblPersonnel_StfAdd.Location = New System.Drawing.Point(4, 29)
        Me.lblPersonnel_StfAdd.Name = "lblPersonnel_StfAdd"
        Me.lblPersonnel_StfAdd.Size = New System.Drawing.Size(45, 13)
        Me.lblPersonnel_StfAdd.TabIndex = 9
        Me.lblPersonnel_StfAdd.Text = "Address"
        '
        'txtPersonnel_StfEmail
        '
        Me.txtPersonnel_StfEmail.Location = New System.Drawing.Point(92, 132)
        Me.txtPersonnel_StfEmail.MaxLength = 50
        Me.txtPersonnel_StfEmail.Name = "txtPersonnel_StfEmail"
        Me.txtPersonnel_StfEmail.Size = New System.Drawing.Size(566, 20)
        Me.txtPersonnel_StfEmail.TabIndex = 4
        '
        'txtPersonnel_StfAdd
        '
        Me.txtPersonnel_StfAdd.Location = New System.Drawing.Point(92, 29)
        Me.txtPersonnel_StfAdd.MaxLength = 255
        Me.txtPersonnel_StfAdd.Multiline = True
        Me.txtPersonnel_StfAdd.Name = "txtPersonnel_StfAdd"
        Me.txtPersonnel_StfAdd.Size = New System.Drawing.Size(566, 71)
        Me.txtPersonnel_StfAdd.TabIndex = 1
        '
        'lblPersonnel_StfICNo
        '
        Me.lblPersonnel_StfICNo.AutoSize = True
        Me.lblPersonnel_StfICNo.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblPersonnel_StfICNo.Location = New System.Drawing.Point(346, 7)
        Me.lblPersonnel_StfICNo.Name = "lblPersonnel_StfICNo"
        Me.lblPersonnel_StfICNo.Size = New System.Drawing.Size(83, 13)
        Me.lblPersonnel_StfICNo.TabIndex = 7
        Me.lblPersonnel_StfICNo.Text = "Identity Card No"
        '
        'txtPersonnel_StfMobile
        '
        Me.txtPersonnel_StfMobile.Location = New System.Drawing.Point(433, 106)
        Me.txtPersonnel_StfMobile.MaxLength = 30
        Me.txtPersonnel_StfMobile.Name = "txtPersonnel_StfMobile"
        Me.txtPersonnel_StfMobile.Size = New System.Drawing.Size(225, 20)
        Me.txtPersonnel_StfMobile.TabIndex = 3
        '
        'lblPersonnel_StfCont1
        '
        Me.lblPersonnel_StfCont1.AutoSize = True
        Me.lblPersonnel_StfCont1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblPersonnel_StfCont1.Location = New System.Drawing.Point(4, 110)
        Me.lblPersonnel_StfCont1.Name = "lblPersonnel_StfCont1"
        Me.lblPersonnel_StfCont1.Size = New System.Drawing.Size(75, 13)
        Me.lblPersonnel_StfCont1.TabIndex = 11
        Me.lblPersonnel_StfCont1.Text = "Telephone No"
        '
        'txtPersonnel_StfCon1
        '
        Me.txtPersonnel_StfCon1.Location = New System.Drawing.Point(92, 106)
        Me.txtPersonnel_StfCon1.MaxLength = 30
        Me.txtPersonnel_StfCon1.Name = "txtPersonnel_StfCon1"
        Me.txtPersonnel_StfCon1.Size = New System.Drawing.Size(197, 20)
        Me.txtPersonnel_StfCon1.TabIndex = 2
        '
        'lblPersonnel_StfCont2
        '
        Me.lblPersonnel_StfCont2.AutoSize = True
        Me.lblPersonnel_StfCont2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblPersonnel_StfCont2.Location = New System.Drawing.Point(340, 110)
        Me.lblPersonnel_StfCont2.Name = "lblPersonnel_StfCont2"
        Me.lblPersonnel_StfCont2.Size = New System.Drawing.Size(89, 13)
        Me.lblPersonnel_StfCont2.TabIndex = 13
        Me.lblPersonnel_StfCont2.Text = "Mobile Phone No"
        '
        'btnPersonn_Optional
        '
        Me.btnPersonn_Optional.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnPersonn_Optional.Location = New System.Drawing.Point(155, 125)
        Me.btnPersonn_Optional.Name = "btnPersonn_Optional"
        Me.btnPersonn_Optional.Size = New System.Drawing.Size(36, 23)
        Me.btnPersonn_Optional.TabIndex = 95
        Me.btnPersonn_Optional.Text = ">>"
        Me.btnPersonn_Optional.UseVisualStyleBackColor = True
        '
        'tbDepartment
        '
        Me.tbDepartment.Controls.Add(Me.scDepartment)
        Me.tbDepartment.Location = New System.Drawing.Point(4, 22)
        Me.tbDepartment.Name = "tbDepartment"
        Me.tbDepartment.Padding = New System.Windows.Forms.Padding(3)
        Me.tbDepartment.Size = New System.Drawing.Size(1010, 511)
        Me.tbDepartment.TabIndex = 2
        Me.tbDepartment.Text = "Department"
        Me.tbDepartment.UseVisualStyleBackColor = True
        '
        'scDepartment
        '
        Me.scDepartment.Dock = System.Windows.Forms.DockStyle.Fill
        Me.scDepartment.IsSplitterFixed = True
        Me.scDepartment.Location = New System.Drawing.Point(3, 3)
        Me.scDepartment.Name = "scDepartment"
        Me.scDepartment.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'scDepartment.Panel1
        '
        Me.scDepartment.Panel1.Controls.Add(Me.dgvDept_Info)
        '
        'scDepartment.Panel2
        '
        Me.scDepartment.Panel2.Controls.Add(Me.Label19)
        Me.scDepartment.Panel2.Controls.Add(Me.Label17)
        Me.scDepartment.Panel2.Controls.Add(Me.txtDept_DeptID)
        Me.scDepartment.Panel2.Controls.Add(Me.lblDept_DeptID)
        Me.scDepartment.Panel2.Controls.Add(Me.txtDept_DeptDesc)
        Me.scDepartment.Panel2.Controls.Add(Me.lblDept_DeptDesc)
        Me.scDepartment.Panel2.Controls.Add(Me.lblDept_Title)
        Me.scDepartment.Size = New System.Drawing.Size(1004, 505)
        Me.scDepartment.SplitterDistance = 401
        Me.scDepartment.SplitterWidth = 1
        Me.scDepartment.TabIndex = 0
        '
        'dgvDept_Info
        '
        Me.dgvDept_Info.AllowUserToAddRows = False
        Me.dgvDept_Info.AllowUserToDeleteRows = False
        Me.dgvDept_Info.AllowUserToOrderColumns = True
        Me.dgvDept_Info.AllowUserToResizeRows = False
        Me.dgvDept_Info.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvDept_Info.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle11
        Me.dgvDept_Info.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle13.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvDept_Info.DefaultCellStyle = DataGridViewCellStyle13
        Me.dgvDept_Info.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvDept_Info.Location = New System.Drawing.Point(0, 0)
        Me.dgvDept_Info.MultiSelect = False
        Me.dgvDept_Info.Name = "dgvDept_Info"
        Me.dgvDept_Info.ReadOnly = True
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle15.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle15.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle15.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle15.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvDept_Info.RowHeadersDefaultCellStyle = DataGridViewCellStyle15
        Me.dgvDept_Info.RowHeadersVisible = False
        Me.dgvDept_Info.RowHeadersWidth = 50
        Me.dgvDept_Info.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvDept_Info.Size = New System.Drawing.Size(1004, 401)
        Me.dgvDept_Info.TabIndex = 12
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.ForeColor = System.Drawing.Color.Red
        Me.Label19.Location = New System.Drawing.Point(96, 74)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(11, 13)
        Me.Label19.TabIndex = 110
        Me.Label19.Text = "*"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.ForeColor = System.Drawing.Color.Red
        Me.Label17.Location = New System.Drawing.Point(96, 44)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(11, 13)
        Me.Label17.TabIndex = 109
        Me.Label17.Text = "*"
        '
        'txtDept_DeptID
        '
        Me.txtDept_DeptID.Location = New System.Drawing.Point(235, 40)
        Me.txtDept_DeptID.MaxLength = 25
        Me.txtDept_DeptID.Name = "txtDept_DeptID"
        Me.txtDept_DeptID.Size = New System.Drawing.Size(327, 20)
        Me.txtDept_DeptID.TabIndex = 17
        Me.ttpCards.SetToolTip(Me.txtDept_DeptID, "Tag for department")
        '
        'lblDept_DeptID
        '
        Me.lblDept_DeptID.AutoSize = True
        Me.lblDept_DeptID.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblDept_DeptID.Location = New System.Drawing.Point(103, 44)
        Me.lblDept_DeptID.Name = "lblDept_DeptID"
        Me.lblDept_DeptID.Size = New System.Drawing.Size(84, 13)
        Me.lblDept_DeptID.TabIndex = 16
        Me.lblDept_DeptID.Text = "Department Tag"
        '
        'txtDept_DeptDesc
        '
        Me.txtDept_DeptDesc.Location = New System.Drawing.Point(235, 70)
        Me.txtDept_DeptDesc.MaxLength = 255
        Me.txtDept_DeptDesc.Name = "txtDept_DeptDesc"
        Me.txtDept_DeptDesc.Size = New System.Drawing.Size(547, 20)
        Me.txtDept_DeptDesc.TabIndex = 18
        Me.ttpCards.SetToolTip(Me.txtDept_DeptDesc, "Enter the description for this department (Required)")
        '
        'lblDept_DeptDesc
        '
        Me.lblDept_DeptDesc.AutoSize = True
        Me.lblDept_DeptDesc.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblDept_DeptDesc.Location = New System.Drawing.Point(103, 74)
        Me.lblDept_DeptDesc.Name = "lblDept_DeptDesc"
        Me.lblDept_DeptDesc.Size = New System.Drawing.Size(118, 13)
        Me.lblDept_DeptDesc.TabIndex = 15
        Me.lblDept_DeptDesc.Text = "Department Description"
        '
        'lblDept_Title
        '
        Me.lblDept_Title.AutoSize = True
        Me.lblDept_Title.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblDept_Title.Location = New System.Drawing.Point(70, 11)
        Me.lblDept_Title.Name = "lblDept_Title"
        Me.lblDept_Title.Size = New System.Drawing.Size(117, 13)
        Me.lblDept_Title.TabIndex = 14
        Me.lblDept_Title.Text = "Department Information"
        '
        'tbPosition
        '
        Me.tbPosition.Controls.Add(Me.scPosition)
        Me.tbPosition.Location = New System.Drawing.Point(4, 22)
        Me.tbPosition.Name = "tbPosition"
        Me.tbPosition.Padding = New System.Windows.Forms.Padding(3)
        Me.tbPosition.Size = New System.Drawing.Size(1010, 511)
        Me.tbPosition.TabIndex = 1
        Me.tbPosition.Text = "Position"
        Me.tbPosition.UseVisualStyleBackColor = True
        '
        'scPosition
        '
        Me.scPosition.Dock = System.Windows.Forms.DockStyle.Fill
        Me.scPosition.IsSplitterFixed = True
        Me.scPosition.Location = New System.Drawing.Point(3, 3)
        Me.scPosition.Name = "scPosition"
        Me.scPosition.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'scPosition.Panel1
        '
        Me.scPosition.Panel1.Controls.Add(Me.dgvPost)
        '
        'scPosition.Panel2
        '
        Me.scPosition.Panel2.Controls.Add(Me.Label21)
        Me.scPosition.Panel2.Controls.Add(Me.Label20)
        Me.scPosition.Panel2.Controls.Add(Me.txtPost_PostDesc)
        Me.scPosition.Panel2.Controls.Add(Me.txtPost_PostID)
        Me.scPosition.Panel2.Controls.Add(Me.lblPost_Desc)
        Me.scPosition.Panel2.Controls.Add(Me.lblPost_PostID)
        Me.scPosition.Panel2.Controls.Add(Me.lblPost_Title)
        Me.scPosition.Size = New System.Drawing.Size(1004, 505)
        Me.scPosition.SplitterDistance = 401
        Me.scPosition.SplitterWidth = 1
        Me.scPosition.TabIndex = 0
        '
        'dgvPost
        '
        Me.dgvPost.AllowUserToAddRows = False
        Me.dgvPost.AllowUserToDeleteRows = False
        Me.dgvPost.AllowUserToOrderColumns = True
        Me.dgvPost.AllowUserToResizeRows = False
        Me.dgvPost.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle17.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle17.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle17.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle17.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle17.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvPost.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle17
        Me.dgvPost.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvPost.DefaultCellStyle = DataGridViewCellStyle3
        Me.dgvPost.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvPost.Location = New System.Drawing.Point(0, 0)
        Me.dgvPost.MultiSelect = False
        Me.dgvPost.Name = "dgvPost"
        Me.dgvPost.ReadOnly = True
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvPost.RowHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.dgvPost.RowHeadersVisible = False
        Me.dgvPost.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvPost.Size = New System.Drawing.Size(1004, 401)
        Me.dgvPost.TabIndex = 0
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.ForeColor = System.Drawing.Color.Red
        Me.Label21.Location = New System.Drawing.Point(96, 74)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(11, 13)
        Me.Label21.TabIndex = 110
        Me.Label21.Text = "*"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.ForeColor = System.Drawing.Color.Red
        Me.Label20.Location = New System.Drawing.Point(96, 44)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(11, 13)
        Me.Label20.TabIndex = 109
        Me.Label20.Text = "*"
        '
        'txtPost_PostDesc
        '
        Me.txtPost_PostDesc.Location = New System.Drawing.Point(235, 70)
        Me.txtPost_PostDesc.MaxLength = 255
        Me.txtPost_PostDesc.Name = "txtPost_PostDesc"
        Me.txtPost_PostDesc.Size = New System.Drawing.Size(547, 20)
        Me.txtPost_PostDesc.TabIndex = 18
        Me.ttpCards.SetToolTip(Me.txtPost_PostDesc, "Enter the description for this position (Required)")
        '
        'txtPost_PostID
        '
        Me.txtPost_PostID.Location = New System.Drawing.Point(235, 40)
        Me.txtPost_PostID.MaxLength = 25
        Me.txtPost_PostID.Name = "txtPost_PostID"
        Me.txtPost_PostID.Size = New System.Drawing.Size(327, 20)
        Me.txtPost_PostID.TabIndex = 17
        Me.ttpCards.SetToolTip(Me.txtPost_PostID, "Tag for the position")
        '
        'lblPost_Desc
        '
        Me.lblPost_Desc.AutoSize = True
        Me.lblPost_Desc.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblPost_Desc.Location = New System.Drawing.Point(103, 74)
        Me.lblPost_Desc.Name = "lblPost_Desc"
        Me.lblPost_Desc.Size = New System.Drawing.Size(100, 13)
        Me.lblPost_Desc.TabIndex = 16
        Me.lblPost_Desc.Text = "Position Description"
        '
        'lblPost_PostID
        '
        Me.lblPost_PostID.AutoSize = True
        Me.lblPost_PostID.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblPost_PostID.Location = New System.Drawing.Point(103, 44)
        Me.lblPost_PostID.Name = "lblPost_PostID"
        Me.lblPost_PostID.Size = New System.Drawing.Size(66, 13)
        Me.lblPost_PostID.TabIndex = 15
        Me.lblPost_PostID.Text = "Position Tag"
        '
        'lblPost_Title
        '
        Me.lblPost_Title.AutoSize = True
        Me.lblPost_Title.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblPost_Title.Location = New System.Drawing.Point(70, 11)
        Me.lblPost_Title.Name = "lblPost_Title"
        Me.lblPost_Title.Size = New System.Drawing.Size(99, 13)
        Me.lblPost_Title.TabIndex = 14
        Me.lblPost_Title.Text = "Position Information"
        '
        'tsCard
        '
        Me.tsCard.AutoSize = False
        Me.tsCard.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tsCard.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsCard.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.tsCard.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbtnCard_Close, Me.tsbtnCards_PersonnelCard, Me.tsbtnCards_Advance, Me.tsbtnCards_Mngt, Me.CardS_Upload_Remove, Me.tsbtnCard_Report, Me.tsbtnCard_Save, Me.tsbtnCard_Cancel, Me.tsbtnDelCard_batch, Me.tsbtnCard_Sorting})
        Me.tsCard.Location = New System.Drawing.Point(0, 0)
        Me.tsCard.Name = "tsCard"
        Me.tsCard.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.tsCard.Size = New System.Drawing.Size(1018, 42)
        Me.tsCard.TabIndex = 100
        Me.tsCard.Text = "ToolStrip1"
        '
        'tsbtnCard_Close
        '
        Me.tsbtnCard_Close.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbtnCard_Close.AutoSize = False
        Me.tsbtnCard_Close.Image = CType(resources.GetObject("tsbtnCard_Close.Image"), System.Drawing.Image)
        Me.tsbtnCard_Close.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnCard_Close.Name = "tsbtnCard_Close"
        Me.tsbtnCard_Close.Size = New System.Drawing.Size(100, 42)
        Me.tsbtnCard_Close.Text = "&Close"
        Me.tsbtnCard_Close.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbtnCards_PersonnelCard
        '
        Me.tsbtnCards_PersonnelCard.AutoSize = False
        Me.tsbtnCards_PersonnelCard.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbtnCard_Add, Me.tsbtnCard_Edit, Me.tsbtnCard_Del})
        Me.tsbtnCards_PersonnelCard.Image = CType(resources.GetObject("tsbtnCards_PersonnelCard.Image"), System.Drawing.Image)
        Me.tsbtnCards_PersonnelCard.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnCards_PersonnelCard.Name = "tsbtnCards_PersonnelCard"
        Me.tsbtnCards_PersonnelCard.Size = New System.Drawing.Size(100, 42)
        Me.tsbtnCards_PersonnelCard.Text = "Personnel Card"
        Me.tsbtnCards_PersonnelCard.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbtnCard_Add
        '
        Me.tsbtnCard_Add.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbtnCard_Add.Name = "tsbtnCard_Add"
        Me.tsbtnCard_Add.Size = New System.Drawing.Size(135, 22)
        Me.tsbtnCard_Add.Text = "&New Card"
        '
        'tsbtnCard_Edit
        '
        Me.tsbtnCard_Edit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbtnCard_Edit.Name = "tsbtnCard_Edit"
        Me.tsbtnCard_Edit.Size = New System.Drawing.Size(135, 22)
        Me.tsbtnCard_Edit.Text = "Edit Card"
        '
        'tsbtnCard_Del
        '
        Me.tsbtnCard_Del.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbtnCard_Del.Name = "tsbtnCard_Del"
        Me.tsbtnCard_Del.Size = New System.Drawing.Size(135, 22)
        Me.tsbtnCard_Del.Text = "Delete Card"
        '
        'tsbtnCards_Advance
        '
        Me.tsbtnCards_Advance.AutoSize = False
        Me.tsbtnCards_Advance.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbtnCard_AdvCard, Me.tsbtnCard_TempCard, Me.tsbtnDateExp_Cards, Me.tsbtnSearch_Cards})
        Me.tsbtnCards_Advance.Image = CType(resources.GetObject("tsbtnCards_Advance.Image"), System.Drawing.Image)
        Me.tsbtnCards_Advance.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnCards_Advance.Name = "tsbtnCards_Advance"
        Me.tsbtnCards_Advance.Size = New System.Drawing.Size(100, 42)
        Me.tsbtnCards_Advance.Text = "Advance "
        Me.tsbtnCards_Advance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbtnCard_AdvCard
        '
        Me.tsbtnCard_AdvCard.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbtnCard_AdvCard.Name = "tsbtnCard_AdvCard"
        Me.tsbtnCard_AdvCard.Size = New System.Drawing.Size(160, 22)
        Me.tsbtnCard_AdvCard.Text = "Advance Card"
        '
        'tsbtnCard_TempCard
        '
        Me.tsbtnCard_TempCard.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbtnCard_TempCard.Name = "tsbtnCard_TempCard"
        Me.tsbtnCard_TempCard.Size = New System.Drawing.Size(160, 22)
        Me.tsbtnCard_TempCard.Text = "Temporary Card"
        '
        'tsbtnDateExp_Cards
        '
        Me.tsbtnDateExp_Cards.Name = "tsbtnDateExp_Cards"
        Me.tsbtnDateExp_Cards.Size = New System.Drawing.Size(160, 22)
        Me.tsbtnDateExp_Cards.Text = "Date Extension"
        '
        'tsbtnSearch_Cards
        '
        Me.tsbtnSearch_Cards.Name = "tsbtnSearch_Cards"
        Me.tsbtnSearch_Cards.Size = New System.Drawing.Size(160, 22)
        Me.tsbtnSearch_Cards.Text = "Search Card"
        '
        'tsbtnCards_Mngt
        '
        Me.tsbtnCards_Mngt.AutoSize = False
        Me.tsbtnCards_Mngt.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbtnCard_Personnel, Me.tsbtnCard_UsrDefFields, Me.tsbtnCard_UsrDefTitles})
        Me.tsbtnCards_Mngt.Image = CType(resources.GetObject("tsbtnCards_Mngt.Image"), System.Drawing.Image)
        Me.tsbtnCards_Mngt.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnCards_Mngt.Name = "tsbtnCards_Mngt"
        Me.tsbtnCards_Mngt.Size = New System.Drawing.Size(100, 42)
        Me.tsbtnCards_Mngt.Text = "Management"
        Me.tsbtnCards_Mngt.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbtnCard_Personnel
        '
        Me.tsbtnCard_Personnel.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbtnCard_Personnel.Name = "tsbtnCard_Personnel"
        Me.tsbtnCard_Personnel.Size = New System.Drawing.Size(167, 22)
        Me.tsbtnCard_Personnel.Text = "Personnel"
        '
        'tsbtnCard_UsrDefFields
        '
        Me.tsbtnCard_UsrDefFields.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbtnCard_UsrDefFields.Enabled = False
        Me.tsbtnCard_UsrDefFields.Name = "tsbtnCard_UsrDefFields"
        Me.tsbtnCard_UsrDefFields.Size = New System.Drawing.Size(167, 22)
        Me.tsbtnCard_UsrDefFields.Text = "User Define Fields"
        '
        'tsbtnCard_UsrDefTitles
        '
        Me.tsbtnCard_UsrDefTitles.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbtnCard_UsrDefTitles.Name = "tsbtnCard_UsrDefTitles"
        Me.tsbtnCard_UsrDefTitles.Size = New System.Drawing.Size(167, 22)
        Me.tsbtnCard_UsrDefTitles.Text = "User Define Titles"
        '
        'CardS_Upload_Remove
        '
        Me.CardS_Upload_Remove.AutoSize = False
        Me.CardS_Upload_Remove.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbtnCard_IssueCard, Me.tsbtnCard_Up_Rem})
        Me.CardS_Upload_Remove.Image = CType(resources.GetObject("CardS_Upload_Remove.Image"), System.Drawing.Image)
        Me.CardS_Upload_Remove.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CardS_Upload_Remove.Name = "CardS_Upload_Remove"
        Me.CardS_Upload_Remove.Size = New System.Drawing.Size(100, 42)
        Me.CardS_Upload_Remove.Text = "Upload/Remove"
        Me.CardS_Upload_Remove.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbtnCard_IssueCard
        '
        Me.tsbtnCard_IssueCard.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbtnCard_IssueCard.Name = "tsbtnCard_IssueCard"
        Me.tsbtnCard_IssueCard.Size = New System.Drawing.Size(188, 22)
        Me.tsbtnCard_IssueCard.Text = "Issue Card"
        '
        'tsbtnCard_Up_Rem
        '
        Me.tsbtnCard_Up_Rem.Name = "tsbtnCard_Up_Rem"
        Me.tsbtnCard_Up_Rem.Size = New System.Drawing.Size(188, 22)
        Me.tsbtnCard_Up_Rem.Text = "Upload/Remove Card"
        '
        'tsbtnCard_Report
        '
        Me.tsbtnCard_Report.AutoSize = False
        Me.tsbtnCard_Report.Image = CType(resources.GetObject("tsbtnCard_Report.Image"), System.Drawing.Image)
        Me.tsbtnCard_Report.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnCard_Report.Name = "tsbtnCard_Report"
        Me.tsbtnCard_Report.Size = New System.Drawing.Size(100, 42)
        Me.tsbtnCard_Report.Text = "Card Report"
        Me.tsbtnCard_Report.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbtnCard_Save
        '
        Me.tsbtnCard_Save.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbtnCard_Save.AutoSize = False
        Me.tsbtnCard_Save.Image = CType(resources.GetObject("tsbtnCard_Save.Image"), System.Drawing.Image)
        Me.tsbtnCard_Save.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnCard_Save.Name = "tsbtnCard_Save"
        Me.tsbtnCard_Save.Size = New System.Drawing.Size(100, 42)
        Me.tsbtnCard_Save.Text = "&Save"
        Me.tsbtnCard_Save.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbtnCard_Cancel
        '
        Me.tsbtnCard_Cancel.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbtnCard_Cancel.AutoSize = False
        Me.tsbtnCard_Cancel.Image = CType(resources.GetObject("tsbtnCard_Cancel.Image"), System.Drawing.Image)
        Me.tsbtnCard_Cancel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnCard_Cancel.Name = "tsbtnCard_Cancel"
        Me.tsbtnCard_Cancel.Size = New System.Drawing.Size(100, 42)
        Me.tsbtnCard_Cancel.Text = "C&ancel"
        Me.tsbtnCard_Cancel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbtnDelCard_batch
        '
        Me.tsbtnDelCard_batch.AutoSize = False
        Me.tsbtnDelCard_batch.BackColor = System.Drawing.SystemColors.Control
        Me.tsbtnDelCard_batch.Image = CType(resources.GetObject("tsbtnDelCard_batch.Image"), System.Drawing.Image)
        Me.tsbtnDelCard_batch.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnDelCard_batch.Name = "tsbtnDelCard_batch"
        Me.tsbtnDelCard_batch.Size = New System.Drawing.Size(100, 42)
        Me.tsbtnDelCard_batch.Text = "Delete Cards"
        Me.tsbtnDelCard_batch.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbtnCard_Sorting
        '
        Me.tsbtnCard_Sorting.AutoSize = False
        Me.tsbtnCard_Sorting.Image = CType(resources.GetObject("tsbtnCard_Sorting.Image"), System.Drawing.Image)
        Me.tsbtnCard_Sorting.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnCard_Sorting.Name = "tsbtnCard_Sorting"
        Me.tsbtnCard_Sorting.Size = New System.Drawing.Size(100, 42)
        Me.tsbtnCard_Sorting.Text = "Sorting"
        Me.tsbtnCard_Sorting.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsDepartment
        '
        Me.tsDepartment.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tsDepartment.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsDepartment.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.tsDepartment.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbtnDepartment_Add, Me.tsbtnDepartment_Edit, Me.tsbtnDepartment_Del, Me.tsbtnDepartment_Report, Me.tsbtnDepartment_Close, Me.tsbtnDepartment_Save, Me.tsbtnDepartment_Cancel, Me.tsbtnDelDept, Me.tsbtnDept_Sort})
        Me.tsDepartment.Location = New System.Drawing.Point(0, 0)
        Me.tsDepartment.Name = "tsDepartment"
        Me.tsDepartment.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.tsDepartment.Size = New System.Drawing.Size(1018, 42)
        Me.tsDepartment.TabIndex = 3
        Me.tsDepartment.Text = "ToolStrip1"
        '
        'tsbtnDepartment_Add
        '
        Me.tsbtnDepartment_Add.AutoSize = False
        Me.tsbtnDepartment_Add.Image = CType(resources.GetObject("tsbtnDepartment_Add.Image"), System.Drawing.Image)
        Me.tsbtnDepartment_Add.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnDepartment_Add.Name = "tsbtnDepartment_Add"
        Me.tsbtnDepartment_Add.Size = New System.Drawing.Size(100, 42)
        Me.tsbtnDepartment_Add.Text = "&New Department"
        Me.tsbtnDepartment_Add.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbtnDepartment_Edit
        '
        Me.tsbtnDepartment_Edit.AutoSize = False
        Me.tsbtnDepartment_Edit.Image = CType(resources.GetObject("tsbtnDepartment_Edit.Image"), System.Drawing.Image)
        Me.tsbtnDepartment_Edit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnDepartment_Edit.Name = "tsbtnDepartment_Edit"
        Me.tsbtnDepartment_Edit.Size = New System.Drawing.Size(100, 42)
        Me.tsbtnDepartment_Edit.Text = "Edit Department"
        Me.tsbtnDepartment_Edit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbtnDepartment_Del
        '
        Me.tsbtnDepartment_Del.AutoSize = False
        Me.tsbtnDepartment_Del.Image = CType(resources.GetObject("tsbtnDepartment_Del.Image"), System.Drawing.Image)
        Me.tsbtnDepartment_Del.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnDepartment_Del.Name = "tsbtnDepartment_Del"
        Me.tsbtnDepartment_Del.Size = New System.Drawing.Size(110, 42)
        Me.tsbtnDepartment_Del.Text = "Delete Department"
        Me.tsbtnDepartment_Del.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbtnDepartment_Report
        '
        Me.tsbtnDepartment_Report.AutoSize = False
        Me.tsbtnDepartment_Report.Image = CType(resources.GetObject("tsbtnDepartment_Report.Image"), System.Drawing.Image)
        Me.tsbtnDepartment_Report.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnDepartment_Report.Name = "tsbtnDepartment_Report"
        Me.tsbtnDepartment_Report.Size = New System.Drawing.Size(105, 42)
        Me.tsbtnDepartment_Report.Text = "Department Report"
        Me.tsbtnDepartment_Report.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbtnDepartment_Close
        '
        Me.tsbtnDepartment_Close.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbtnDepartment_Close.AutoSize = False
        Me.tsbtnDepartment_Close.Image = CType(resources.GetObject("tsbtnDepartment_Close.Image"), System.Drawing.Image)
        Me.tsbtnDepartment_Close.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnDepartment_Close.Name = "tsbtnDepartment_Close"
        Me.tsbtnDepartment_Close.Size = New System.Drawing.Size(100, 42)
        Me.tsbtnDepartment_Close.Text = "&Close"
        Me.tsbtnDepartment_Close.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbtnDepartment_Save
        '
        Me.tsbtnDepartment_Save.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbtnDepartment_Save.AutoSize = False
        Me.tsbtnDepartment_Save.Image = CType(resources.GetObject("tsbtnDepartment_Save.Image"), System.Drawing.Image)
        Me.tsbtnDepartment_Save.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnDepartment_Save.Name = "tsbtnDepartment_Save"
        Me.tsbtnDepartment_Save.Size = New System.Drawing.Size(100, 42)
        Me.tsbtnDepartment_Save.Text = "&Save"
        Me.tsbtnDepartment_Save.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbtnDepartment_Cancel
        '
        Me.tsbtnDepartment_Cancel.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbtnDepartment_Cancel.AutoSize = False
        Me.tsbtnDepartment_Cancel.Image = CType(resources.GetObject("tsbtnDepartment_Cancel.Image"), System.Drawing.Image)
        Me.tsbtnDepartment_Cancel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnDepartment_Cancel.Name = "tsbtnDepartment_Cancel"
        Me.tsbtnDepartment_Cancel.Size = New System.Drawing.Size(100, 42)
        Me.tsbtnDepartment_Cancel.Text = "C&ancel"
        Me.tsbtnDepartment_Cancel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbtnDelDept
        '
        Me.tsbtnDelDept.AutoSize = False
        Me.tsbtnDelDept.Image = CType(resources.GetObject("tsbtnDelDept.Image"), System.Drawing.Image)
        Me.tsbtnDelDept.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnDelDept.Name = "tsbtnDelDept"
        Me.tsbtnDelDept.Size = New System.Drawing.Size(107, 42)
        Me.tsbtnDelDept.Text = "Delete Departments"
        Me.tsbtnDelDept.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbtnDept_Sort
        '
        Me.tsbtnDept_Sort.AutoSize = False
        Me.tsbtnDept_Sort.Image = My.Resources.Resources.Sorting
        Me.tsbtnDept_Sort.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnDept_Sort.Name = "tsbtnDept_Sort"
        Me.tsbtnDept_Sort.Size = New System.Drawing.Size(100, 42)
        Me.tsbtnDept_Sort.Text = "Sorting"
        Me.tsbtnDept_Sort.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsPosition
        '
        Me.tsPosition.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tsPosition.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsPosition.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.tsPosition.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbtnPosition_Add, Me.tsbtnPosition_Edit, Me.tsbtnPosition_Del, Me.tsbtnPosition_Report, Me.tsbtnPosition_Close, Me.tsbtnPosition_Save, Me.tsbtnPosition_Cancel, Me.tsbtnDelPost, Me.tsbtnPost_Sorting})
        Me.tsPosition.Location = New System.Drawing.Point(0, 0)
        Me.tsPosition.Name = "tsPosition"
        Me.tsPosition.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.tsPosition.Size = New System.Drawing.Size(1018, 42)
        Me.tsPosition.TabIndex = 2
        Me.tsPosition.Text = "ToolStrip1"
        '
        'tsbtnPosition_Add
        '
        Me.tsbtnPosition_Add.AutoSize = False
        Me.tsbtnPosition_Add.Image = CType(resources.GetObject("tsbtnPosition_Add.Image"), System.Drawing.Image)
        Me.tsbtnPosition_Add.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnPosition_Add.Name = "tsbtnPosition_Add"
        Me.tsbtnPosition_Add.Size = New System.Drawing.Size(90, 42)
        Me.tsbtnPosition_Add.Text = "&New Position"
        Me.tsbtnPosition_Add.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbtnPosition_Edit
        '
        Me.tsbtnPosition_Edit.AutoSize = False
        Me.tsbtnPosition_Edit.Image = CType(resources.GetObject("tsbtnPosition_Edit.Image"), System.Drawing.Image)
        Me.tsbtnPosition_Edit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnPosition_Edit.Name = "tsbtnPosition_Edit"
        Me.tsbtnPosition_Edit.Size = New System.Drawing.Size(100, 42)
        Me.tsbtnPosition_Edit.Text = "Edit Position"
        Me.tsbtnPosition_Edit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbtnPosition_Del
        '
        Me.tsbtnPosition_Del.AutoSize = False
        Me.tsbtnPosition_Del.Image = CType(resources.GetObject("tsbtnPosition_Del.Image"), System.Drawing.Image)
        Me.tsbtnPosition_Del.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnPosition_Del.Name = "tsbtnPosition_Del"
        Me.tsbtnPosition_Del.Size = New System.Drawing.Size(100, 42)
        Me.tsbtnPosition_Del.Text = "Delete Position"
        Me.tsbtnPosition_Del.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbtnPosition_Report
        '
        Me.tsbtnPosition_Report.AutoSize = False
        Me.tsbtnPosition_Report.Image = CType(resources.GetObject("tsbtnPosition_Report.Image"), System.Drawing.Image)
        Me.tsbtnPosition_Report.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnPosition_Report.Name = "tsbtnPosition_Report"
        Me.tsbtnPosition_Report.Size = New System.Drawing.Size(100, 42)
        Me.tsbtnPosition_Report.Text = "Position Report"
        Me.tsbtnPosition_Report.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbtnPosition_Close
        '
        Me.tsbtnPosition_Close.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbtnPosition_Close.AutoSize = False
        Me.tsbtnPosition_Close.Image = CType(resources.GetObject("tsbtnPosition_Close.Image"), System.Drawing.Image)
        Me.tsbtnPosition_Close.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnPosition_Close.Name = "tsbtnPosition_Close"
        Me.tsbtnPosition_Close.Size = New System.Drawing.Size(100, 42)
        Me.tsbtnPosition_Close.Text = "&Close"
        Me.tsbtnPosition_Close.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbtnPosition_Save
        '
        Me.tsbtnPosition_Save.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbtnPosition_Save.AutoSize = False
        Me.tsbtnPosition_Save.Image = CType(resources.GetObject("tsbtnPosition_Save.Image"), System.Drawing.Image)
        Me.tsbtnPosition_Save.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnPosition_Save.Name = "tsbtnPosition_Save"
        Me.tsbtnPosition_Save.Size = New System.Drawing.Size(100, 42)
        Me.tsbtnPosition_Save.Text = "&Save"
        Me.tsbtnPosition_Save.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbtnPosition_Cancel
        '
        Me.tsbtnPosition_Cancel.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbtnPosition_Cancel.AutoSize = False
        Me.tsbtnPosition_Cancel.Image = CType(resources.GetObject("tsbtnPosition_Cancel.Image"), System.Drawing.Image)
        Me.tsbtnPosition_Cancel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnPosition_Cancel.Name = "tsbtnPosition_Cancel"
        Me.tsbtnPosition_Cancel.Size = New System.Drawing.Size(100, 42)
        Me.tsbtnPosition_Cancel.Text = "C&ancel"
        Me.tsbtnPosition_Cancel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbtnDelPost
        '
        Me.tsbtnDelPost.AutoSize = False
        Me.tsbtnDelPost.Image = CType(resources.GetObject("tsbtnDelPost.Image"), System.Drawing.Image)
        Me.tsbtnDelPost.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnDelPost.Name = "tsbtnDelPost"
        Me.tsbtnDelPost.Size = New System.Drawing.Size(100, 42)
        Me.tsbtnDelPost.Text = "Delete Position"
        Me.tsbtnDelPost.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbtnPost_Sorting
        '
        Me.tsbtnPost_Sorting.AutoSize = False
        Me.tsbtnPost_Sorting.Image = My.Resources.Resources.Sorting
        Me.tsbtnPost_Sorting.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnPost_Sorting.Name = "tsbtnPost_Sorting"
        Me.tsbtnPost_Sorting.Size = New System.Drawing.Size(100, 42)
        Me.tsbtnPost_Sorting.Text = "Sorting"
        Me.tsbtnPost_Sorting.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsPersonnel
        '
        Me.tsPersonnel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tsPersonnel.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsPersonnel.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.tsPersonnel.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbtnPersonnel_StfNew, Me.tsbtnPersonnel_StfEdit, Me.tsbtnPersonnel_StfDel, Me.tsbtnPersonnel_StfReport, Me.tsbtnPersonnel_Close, Me.tsbtnPersonnel_Save, Me.tsbtnPersonnel_Cancel, Me.tsbtnDelStaff, Me.tsbtnPersonnel_Sorting, Me.tsbtnPersonnel_SrchMyKad, Me.tsbtnPersonnel_Search})
        Me.tsPersonnel.Location = New System.Drawing.Point(0, 0)
        Me.tsPersonnel.Name = "tsPersonnel"
        Me.tsPersonnel.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.tsPersonnel.Size = New System.Drawing.Size(1018, 42)
        Me.tsPersonnel.TabIndex = 1
        Me.tsPersonnel.Text = "ToolStrip1"
        '
        'tsbtnPersonnel_StfNew
        '
        Me.tsbtnPersonnel_StfNew.AutoSize = False
        Me.tsbtnPersonnel_StfNew.Image = CType(resources.GetObject("tsbtnPersonnel_StfNew.Image"), System.Drawing.Image)
        Me.tsbtnPersonnel_StfNew.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnPersonnel_StfNew.Name = "tsbtnPersonnel_StfNew"
        Me.tsbtnPersonnel_StfNew.Size = New System.Drawing.Size(100, 42)
        Me.tsbtnPersonnel_StfNew.Text = "&New Staff"
        Me.tsbtnPersonnel_StfNew.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbtnPersonnel_StfEdit
        '
        Me.tsbtnPersonnel_StfEdit.AutoSize = False
        Me.tsbtnPersonnel_StfEdit.Image = CType(resources.GetObject("tsbtnPersonnel_StfEdit.Image"), System.Drawing.Image)
        Me.tsbtnPersonnel_StfEdit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnPersonnel_StfEdit.Name = "tsbtnPersonnel_StfEdit"
        Me.tsbtnPersonnel_StfEdit.Size = New System.Drawing.Size(90, 42)
        Me.tsbtnPersonnel_StfEdit.Text = "Edit Staff"
        Me.tsbtnPersonnel_StfEdit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbtnPersonnel_StfDel
        '
        Me.tsbtnPersonnel_StfDel.AutoSize = False
        Me.tsbtnPersonnel_StfDel.Image = CType(resources.GetObject("tsbtnPersonnel_StfDel.Image"), System.Drawing.Image)
        Me.tsbtnPersonnel_StfDel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnPersonnel_StfDel.Name = "tsbtnPersonnel_StfDel"
        Me.tsbtnPersonnel_StfDel.Size = New System.Drawing.Size(90, 42)
        Me.tsbtnPersonnel_StfDel.Text = "Delete Staff"
        Me.tsbtnPersonnel_StfDel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbtnPersonnel_StfReport
        '
        Me.tsbtnPersonnel_StfReport.AutoSize = False
        Me.tsbtnPersonnel_StfReport.Image = CType(resources.GetObject("tsbtnPersonnel_StfReport.Image"), System.Drawing.Image)
        Me.tsbtnPersonnel_StfReport.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnPersonnel_StfReport.Name = "tsbtnPersonnel_StfReport"
        Me.tsbtnPersonnel_StfReport.Size = New System.Drawing.Size(90, 42)
        Me.tsbtnPersonnel_StfReport.Text = "Staff Report"
        Me.tsbtnPersonnel_StfReport.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbtnPersonnel_Close
        '
        Me.tsbtnPersonnel_Close.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbtnPersonnel_Close.AutoSize = False
        Me.tsbtnPersonnel_Close.Image = CType(resources.GetObject("tsbtnPersonnel_Close.Image"), System.Drawing.Image)
        Me.tsbtnPersonnel_Close.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnPersonnel_Close.Name = "tsbtnPersonnel_Close"
        Me.tsbtnPersonnel_Close.Size = New System.Drawing.Size(90, 42)
        Me.tsbtnPersonnel_Close.Text = "&Close"
        Me.tsbtnPersonnel_Close.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbtnPersonnel_Save
        '
        Me.tsbtnPersonnel_Save.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbtnPersonnel_Save.AutoSize = False
        Me.tsbtnPersonnel_Save.Image = CType(resources.GetObject("tsbtnPersonnel_Save.Image"), System.Drawing.Image)
        Me.tsbtnPersonnel_Save.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnPersonnel_Save.Name = "tsbtnPersonnel_Save"
        Me.tsbtnPersonnel_Save.Size = New System.Drawing.Size(90, 42)
        Me.tsbtnPersonnel_Save.Text = "&Save"
        Me.tsbtnPersonnel_Save.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbtnPersonnel_Cancel
        '
        Me.tsbtnPersonnel_Cancel.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbtnPersonnel_Cancel.AutoSize = False
        Me.tsbtnPersonnel_Cancel.Image = CType(resources.GetObject("tsbtnPersonnel_Cancel.Image"), System.Drawing.Image)
        Me.tsbtnPersonnel_Cancel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnPersonnel_Cancel.Name = "tsbtnPersonnel_Cancel"
        Me.tsbtnPersonnel_Cancel.Size = New System.Drawing.Size(90, 42)
        Me.tsbtnPersonnel_Cancel.Text = "C&ancel"
        Me.tsbtnPersonnel_Cancel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbtnDelStaff
        '
        Me.tsbtnDelStaff.AutoSize = False
        Me.tsbtnDelStaff.Image = CType(resources.GetObject("tsbtnDelStaff.Image"), System.Drawing.Image)
        Me.tsbtnDelStaff.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnDelStaff.Name = "tsbtnDelStaff"
        Me.tsbtnDelStaff.Size = New System.Drawing.Size(90, 42)
        Me.tsbtnDelStaff.Text = "Batch Delete"
        Me.tsbtnDelStaff.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbtnPersonnel_Sorting
        '
        Me.tsbtnPersonnel_Sorting.AutoSize = False
        Me.tsbtnPersonnel_Sorting.Image = My.Resources.Resources.Sorting
        Me.tsbtnPersonnel_Sorting.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnPersonnel_Sorting.Name = "tsbtnPersonnel_Sorting"
        Me.tsbtnPersonnel_Sorting.Size = New System.Drawing.Size(90, 42)
        Me.tsbtnPersonnel_Sorting.Text = "Sorting"
        Me.tsbtnPersonnel_Sorting.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbtnPersonnel_SrchMyKad
        '
        Me.tsbtnPersonnel_SrchMyKad.AutoSize = False
        Me.tsbtnPersonnel_SrchMyKad.Image = My.Resources.Resources.MyKad
        Me.tsbtnPersonnel_SrchMyKad.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.tsbtnPersonnel_SrchMyKad.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnPersonnel_SrchMyKad.Name = "tsbtnPersonnel_SrchMyKad"
        Me.tsbtnPersonnel_SrchMyKad.Size = New System.Drawing.Size(90, 42)
        Me.tsbtnPersonnel_SrchMyKad.Text = "Search MyKad Data"
        Me.tsbtnPersonnel_SrchMyKad.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.tsbtnPersonnel_SrchMyKad.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tsbtnPersonnel_SrchMyKad.ToolTipText = "Search the personnel info via MyKad"
        Me.tsbtnPersonnel_SrchMyKad.Visible = False
        '
        'tsbtnPersonnel_Search
        '
        Me.tsbtnPersonnel_Search.AutoSize = False
        Me.tsbtnPersonnel_Search.Image = CType(resources.GetObject("tsbtnPersonnel_Search.Image"), System.Drawing.Image)
        Me.tsbtnPersonnel_Search.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnPersonnel_Search.Name = "tsbtnPersonnel_Search"
        Me.tsbtnPersonnel_Search.Size = New System.Drawing.Size(90, 42)
        Me.tsbtnPersonnel_Search.Text = "Search"
        Me.tsbtnPersonnel_Search.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'opfdlgPersonnel_Photo
        '
        Me.opfdlgPersonnel_Photo.FileName = "OpenFileDialog1"
        Me.opfdlgPersonnel_Photo.Filter = "JPG|*.jpg|BMP|*.bmp|ALL|*.*"
        '
        'ttpCards
        '
        Me.ttpCards.ShowAlways = True
        '
        'btnCanc_Cards
        '
        Me.btnCanc_Cards.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnCanc_Cards.Location = New System.Drawing.Point(93, 52)
        Me.btnCanc_Cards.Name = "btnCanc_Cards"
        Me.btnCanc_Cards.Size = New System.Drawing.Size(48, 23)
        Me.btnCanc_Cards.TabIndex = 106
        Me.btnCanc_Cards.Text = "Cancel"
        Me.ttpCards.SetToolTip(Me.btnCanc_Cards, "Extend Days")
        Me.btnCanc_Cards.UseVisualStyleBackColor = True
        '
        'btnOK_Cards
        '
        Me.btnOK_Cards.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnOK_Cards.Location = New System.Drawing.Point(36, 52)
        Me.btnOK_Cards.Name = "btnOK_Cards"
        Me.btnOK_Cards.Size = New System.Drawing.Size(48, 23)
        Me.btnOK_Cards.TabIndex = 105
        Me.btnOK_Cards.Text = "Save"
        Me.ttpCards.SetToolTip(Me.btnOK_Cards, "Extend Days")
        Me.btnOK_Cards.UseVisualStyleBackColor = True
        '
        'btnSrchCanc_Cards
        '
        Me.btnSrchCanc_Cards.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnSrchCanc_Cards.Location = New System.Drawing.Point(107, 94)
        Me.btnSrchCanc_Cards.Name = "btnSrchCanc_Cards"
        Me.btnSrchCanc_Cards.Size = New System.Drawing.Size(48, 23)
        Me.btnSrchCanc_Cards.TabIndex = 2
        Me.btnSrchCanc_Cards.Text = "Cancel"
        Me.ttpCards.SetToolTip(Me.btnSrchCanc_Cards, "Extend Days")
        Me.btnSrchCanc_Cards.UseVisualStyleBackColor = True
        '
        'btnSrchOK_Cards
        '
        Me.btnSrchOK_Cards.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnSrchOK_Cards.Location = New System.Drawing.Point(53, 94)
        Me.btnSrchOK_Cards.Name = "btnSrchOK_Cards"
        Me.btnSrchOK_Cards.Size = New System.Drawing.Size(48, 23)
        Me.btnSrchOK_Cards.TabIndex = 1
        Me.btnSrchOK_Cards.Text = "OK"
        Me.ttpCards.SetToolTip(Me.btnSrchOK_Cards, "Extend Days")
        Me.btnSrchOK_Cards.UseVisualStyleBackColor = True
        '
        'PnlExt_Cards
        '
        Me.PnlExt_Cards.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PnlExt_Cards.Controls.Add(Me.nudMonth_Cards)
        Me.PnlExt_Cards.Controls.Add(Me.btnCanc_Cards)
        Me.PnlExt_Cards.Controls.Add(Me.btnOK_Cards)
        Me.PnlExt_Cards.Controls.Add(Me.Label6)
        Me.PnlExt_Cards.Controls.Add(Me.Label4)
        Me.PnlExt_Cards.Location = New System.Drawing.Point(437, 253)
        Me.PnlExt_Cards.Name = "PnlExt_Cards"
        Me.PnlExt_Cards.Size = New System.Drawing.Size(177, 80)
        Me.PnlExt_Cards.TabIndex = 108
        '
        'nudMonth_Cards
        '
        Me.nudMonth_Cards.Location = New System.Drawing.Point(41, 26)
        Me.nudMonth_Cards.Maximum = New Decimal(New Integer() {120, 0, 0, 0})
        Me.nudMonth_Cards.Name = "nudMonth_Cards"
        Me.nudMonth_Cards.Size = New System.Drawing.Size(52, 20)
        Me.nudMonth_Cards.TabIndex = 107
        Me.nudMonth_Cards.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label6.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label6.Location = New System.Drawing.Point(4, 7)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(166, 13)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "Period of extend expiry date"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label4.Location = New System.Drawing.Point(97, 30)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(37, 13)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Month"
        '
        'PnlSearch_Cards
        '
        Me.PnlSearch_Cards.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PnlSearch_Cards.Controls.Add(Me.rbtnSrchDept_Cards)
        Me.PnlSearch_Cards.Controls.Add(Me.rbtnStfNo_Cards)
        Me.PnlSearch_Cards.Controls.Add(Me.rbtnSrchCardNo_Cards)
        Me.PnlSearch_Cards.Controls.Add(Me.rbtnSrchName_Cards)
        Me.PnlSearch_Cards.Controls.Add(Me.txtSrch_Cards)
        Me.PnlSearch_Cards.Controls.Add(Me.btnSrchCanc_Cards)
        Me.PnlSearch_Cards.Controls.Add(Me.btnSrchOK_Cards)
        Me.PnlSearch_Cards.Controls.Add(Me.Label3)
        Me.PnlSearch_Cards.Controls.Add(Me.lblSearchTag_Cards)
        Me.PnlSearch_Cards.Location = New System.Drawing.Point(404, 229)
        Me.PnlSearch_Cards.Name = "PnlSearch_Cards"
        Me.PnlSearch_Cards.Size = New System.Drawing.Size(210, 126)
        Me.PnlSearch_Cards.TabIndex = 109
        '
        'rbtnSrchDept_Cards
        '
        Me.rbtnSrchDept_Cards.AutoSize = True
        Me.rbtnSrchDept_Cards.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.rbtnSrchDept_Cards.Location = New System.Drawing.Point(107, 47)
        Me.rbtnSrchDept_Cards.Name = "rbtnSrchDept_Cards"
        Me.rbtnSrchDept_Cards.Size = New System.Drawing.Size(95, 17)
        Me.rbtnSrchDept_Cards.TabIndex = 112
        Me.rbtnSrchDept_Cards.Text = "By Department"
        Me.rbtnSrchDept_Cards.UseVisualStyleBackColor = True
        '
        'rbtnStfNo_Cards
        '
        Me.rbtnStfNo_Cards.AutoSize = True
        Me.rbtnStfNo_Cards.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.rbtnStfNo_Cards.Location = New System.Drawing.Point(107, 22)
        Me.rbtnStfNo_Cards.Name = "rbtnStfNo_Cards"
        Me.rbtnStfNo_Cards.Size = New System.Drawing.Size(82, 17)
        Me.rbtnStfNo_Cards.TabIndex = 110
        Me.rbtnStfNo_Cards.Text = "By Staff No."
        Me.rbtnStfNo_Cards.UseVisualStyleBackColor = True
        '
        'rbtnSrchCardNo_Cards
        '
        Me.rbtnSrchCardNo_Cards.AutoSize = True
        Me.rbtnSrchCardNo_Cards.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.rbtnSrchCardNo_Cards.Location = New System.Drawing.Point(9, 47)
        Me.rbtnSrchCardNo_Cards.Name = "rbtnSrchCardNo_Cards"
        Me.rbtnSrchCardNo_Cards.Size = New System.Drawing.Size(82, 17)
        Me.rbtnSrchCardNo_Cards.TabIndex = 109
        Me.rbtnSrchCardNo_Cards.Text = "By Card No."
        Me.rbtnSrchCardNo_Cards.UseVisualStyleBackColor = True
        '
        'rbtnSrchName_Cards
        '
        Me.rbtnSrchName_Cards.AutoSize = True
        Me.rbtnSrchName_Cards.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.rbtnSrchName_Cards.Location = New System.Drawing.Point(9, 22)
        Me.rbtnSrchName_Cards.Name = "rbtnSrchName_Cards"
        Me.rbtnSrchName_Cards.Size = New System.Drawing.Size(68, 17)
        Me.rbtnSrchName_Cards.TabIndex = 108
        Me.rbtnSrchName_Cards.Text = "By Name"
        Me.rbtnSrchName_Cards.UseVisualStyleBackColor = True
        '
        'txtSrch_Cards
        '
        Me.txtSrch_Cards.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtSrch_Cards.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtSrch_Cards.Location = New System.Drawing.Point(71, 68)
        Me.txtSrch_Cards.MaxLength = 10
        Me.txtSrch_Cards.Name = "txtSrch_Cards"
        Me.txtSrch_Cards.Size = New System.Drawing.Size(131, 20)
        Me.txtSrch_Cards.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label3.Location = New System.Drawing.Point(4, 7)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(83, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Search Cards"
        '
        'lblSearchTag_Cards
        '
        Me.lblSearchTag_Cards.AutoSize = True
        Me.lblSearchTag_Cards.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblSearchTag_Cards.Location = New System.Drawing.Point(6, 71)
        Me.lblSearchTag_Cards.Name = "lblSearchTag_Cards"
        Me.lblSearchTag_Cards.Size = New System.Drawing.Size(65, 13)
        Me.lblSearchTag_Cards.TabIndex = 4
        Me.lblSearchTag_Cards.Text = "SearchType"
        '
        'pnlPersonnel_Progress
        '
        Me.pnlPersonnel_Progress.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlPersonnel_Progress.Controls.Add(Me.Label5)
        Me.pnlPersonnel_Progress.Location = New System.Drawing.Point(407, 272)
        Me.pnlPersonnel_Progress.Name = "pnlPersonnel_Progress"
        Me.pnlPersonnel_Progress.Size = New System.Drawing.Size(165, 28)
        Me.pnlPersonnel_Progress.TabIndex = 110
        Me.pnlPersonnel_Progress.Visible = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(2, 3)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(163, 20)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Please wait 10 sec "
        '
        'ErrPro_Personnel
        '
        Me.ErrPro_Personnel.ContainerControl = Me
        '
        'btn_Refresh
        '
        Me.btn_Refresh.BackgroundImage = CType(resources.GetObject("btn_Refresh.BackgroundImage"), System.Drawing.Image)
        Me.btn_Refresh.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_Refresh.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Refresh.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btn_Refresh.Location = New System.Drawing.Point(981, 286)
        Me.btn_Refresh.Name = "btn_Refresh"
        Me.btn_Refresh.Size = New System.Drawing.Size(30, 30)
        Me.btn_Refresh.TabIndex = 111
        Me.btn_Refresh.UseVisualStyleBackColor = True
        Me.btn_Refresh.Visible = False
        '
        'frmCards
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1018, 583)
        Me.Controls.Add(Me.PnlSearch_Cards)
        Me.Controls.Add(Me.btn_Refresh)
        Me.Controls.Add(Me.PnlExt_Cards)
        Me.Controls.Add(Me.pnlPersonnel_Progress)
        Me.Controls.Add(Me.scAll)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCards"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Card Settings"
        Me.scAll.Panel1.ResumeLayout(False)
        Me.scAll.Panel2.ResumeLayout(False)
        Me.scAll.Panel2.PerformLayout()
        CType(Me.scAll, System.ComponentModel.ISupportInitialize).EndInit()
        Me.scAll.ResumeLayout(False)
        Me.tcCards.ResumeLayout(False)
        Me.tbCards.ResumeLayout(False)
        Me.scCards.Panel1.ResumeLayout(False)
        Me.scCards.Panel2.ResumeLayout(False)
        Me.scCards.Panel2.PerformLayout()
        CType(Me.scCards, System.ComponentModel.ISupportInitialize).EndInit()
        Me.scCards.ResumeLayout(False)
        CType(Me.dgvCards_CardInfo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCards_CardPhoto, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbPersonnel.ResumeLayout(False)
        Me.spconPersonnel.Panel1.ResumeLayout(False)
        Me.spconPersonnel.Panel2.ResumeLayout(False)
        CType(Me.spconPersonnel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spconPersonnel.ResumeLayout(False)
        CType(Me.dgvPersonnel_Info, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlPersonnel.ResumeLayout(False)
        Me.pnlPersonnel.PerformLayout()
        CType(Me.picboxPersonnel_StfPhoto, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlPersonn_Optional.ResumeLayout(False)
        Me.pnlPersonn_Optional.PerformLayout()
        Me.tbDepartment.ResumeLayout(False)
        Me.scDepartment.Panel1.ResumeLayout(False)
        Me.scDepartment.Panel2.ResumeLayout(False)
        Me.scDepartment.Panel2.PerformLayout()
        CType(Me.scDepartment, System.ComponentModel.ISupportInitialize).EndInit()
        Me.scDepartment.ResumeLayout(False)
        CType(Me.dgvDept_Info, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbPosition.ResumeLayout(False)
        Me.scPosition.Panel1.ResumeLayout(False)
        Me.scPosition.Panel2.ResumeLayout(False)
        Me.scPosition.Panel2.PerformLayout()
        CType(Me.scPosition, System.ComponentModel.ISupportInitialize).EndInit()
        Me.scPosition.ResumeLayout(False)
        CType(Me.dgvPost, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tsCard.ResumeLayout(False)
        Me.tsCard.PerformLayout()
        Me.tsDepartment.ResumeLayout(False)
        Me.tsDepartment.PerformLayout()
        Me.tsPosition.ResumeLayout(False)
        Me.tsPosition.PerformLayout()
        Me.tsPersonnel.ResumeLayout(False)
        Me.tsPersonnel.PerformLayout()
        Me.PnlExt_Cards.ResumeLayout(False)
        Me.PnlExt_Cards.PerformLayout()
        CType(Me.nudMonth_Cards, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PnlSearch_Cards.ResumeLayout(False)
        Me.PnlSearch_Cards.PerformLayout()
        Me.pnlPersonnel_Progress.ResumeLayout(False)
        Me.pnlPersonnel_Progress.PerformLayout()
        CType(Me.ErrPro_Personnel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
