Partial Class frmTimeAttd
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  Do not modify it
    'using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTimeAttd))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.tabTimeAttd = New System.Windows.Forms.TabControl()
        Me.tbWorkSchd = New System.Windows.Forms.TabPage()
        Me.lblTA_WS_Title = New System.Windows.Forms.Label()
        Me.rdoAttd_WS_Flexible = New System.Windows.Forms.RadioButton()
        Me.rdoAttd_WS_Fix = New System.Windows.Forms.RadioButton()
        Me.btnTA_WS_Update = New System.Windows.Forms.Button()
        Me.btnTA_WS_Close = New System.Windows.Forms.Button()
        Me.btnTA_WS_Default = New System.Windows.Forms.Button()
        Me.btnTA_WS_Edit = New System.Windows.Forms.Button()
        Me.btnTA_WS_Cancel = New System.Windows.Forms.Button()
        Me.cboTA_WS_WSSet = New System.Windows.Forms.ComboBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.pnlAttd_FixedSchd = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.pnlTA_WS = New System.Windows.Forms.Panel()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.txtTA_WS_Sat_OTEnd = New System.Windows.Forms.TextBox()
        Me.nudGraceOTValid = New System.Windows.Forms.NumericUpDown()
        Me.txtTA_WS_Fri_OTEnd = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.nudGraceWLIn = New System.Windows.Forms.NumericUpDown()
        Me.txtTA_WS_Thu_OTEnd = New System.Windows.Forms.TextBox()
        Me.txtTA_WS_Wed_OTEnd = New System.Windows.Forms.TextBox()
        Me.txtTA_WS_Tue_OTEnd = New System.Windows.Forms.TextBox()
        Me.txtTA_WS_Mon_OTEnd = New System.Windows.Forms.TextBox()
        Me.txtTA_WS_Sun_OTEnd = New System.Windows.Forms.TextBox()
        Me.txtTA_WS_Sat_OTStart = New System.Windows.Forms.TextBox()
        Me.txtTA_WS_Fri_OTStart = New System.Windows.Forms.TextBox()
        Me.txtTA_WS_Thu_OTStart = New System.Windows.Forms.TextBox()
        Me.txtTA_WS_Wed_OTStart = New System.Windows.Forms.TextBox()
        Me.txtTA_WS_Tue_OTStart = New System.Windows.Forms.TextBox()
        Me.txtTA_WS_Mon_OTStart = New System.Windows.Forms.TextBox()
        Me.txtTA_WS_Sun_OTStart = New System.Windows.Forms.TextBox()
        Me.txtTA_WS_Sat_WorkOut = New System.Windows.Forms.TextBox()
        Me.txtTA_WS_Fri_WorkOut = New System.Windows.Forms.TextBox()
        Me.txtTA_WS_Thu_WorkOut = New System.Windows.Forms.TextBox()
        Me.txtTA_WS_Wed_WorkOut = New System.Windows.Forms.TextBox()
        Me.txtTA_WS_Tue_WorkOut = New System.Windows.Forms.TextBox()
        Me.txtTA_WS_Mon_WorkOut = New System.Windows.Forms.TextBox()
        Me.txtTA_WS_Sun_WorkOut = New System.Windows.Forms.TextBox()
        Me.txtTA_WS_Sat_LunchIn = New System.Windows.Forms.TextBox()
        Me.txtTA_WS_Fri_LunchIn = New System.Windows.Forms.TextBox()
        Me.txtTA_WS_Thu_LunchIn = New System.Windows.Forms.TextBox()
        Me.txtTA_WS_Wed_LunchIn = New System.Windows.Forms.TextBox()
        Me.txtTA_WS_Tue_LunchIn = New System.Windows.Forms.TextBox()
        Me.txtTA_WS_Mon_LunchIn = New System.Windows.Forms.TextBox()
        Me.txtTA_WS_Sun_LunchIn = New System.Windows.Forms.TextBox()
        Me.txtTA_WS_Sat_LunchOut = New System.Windows.Forms.TextBox()
        Me.txtTA_WS_Fri_LunchOut = New System.Windows.Forms.TextBox()
        Me.txtTA_WS_Thu_LunchOut = New System.Windows.Forms.TextBox()
        Me.txtTA_WS_Wed_LunchOut = New System.Windows.Forms.TextBox()
        Me.txtTA_WS_Tue_LunchOut = New System.Windows.Forms.TextBox()
        Me.txtTA_WS_Mon_LunchOut = New System.Windows.Forms.TextBox()
        Me.txtTA_WS_Sun_LunchOut = New System.Windows.Forms.TextBox()
        Me.txtTA_WS_Sat_WorkIn = New System.Windows.Forms.TextBox()
        Me.txtTA_WS_Fri_WorkIn = New System.Windows.Forms.TextBox()
        Me.txtTA_WS_Thu_WorkIn = New System.Windows.Forms.TextBox()
        Me.txtTA_WS_Wed_WorkIn = New System.Windows.Forms.TextBox()
        Me.txtTA_WS_Tue_WorkIn = New System.Windows.Forms.TextBox()
        Me.txtTA_WS_Mon_WorkIn = New System.Windows.Forms.TextBox()
        Me.txtTA_WS_Sun_WorkIn = New System.Windows.Forms.TextBox()
        Me.cboTA_WS_Sat_DayType = New System.Windows.Forms.ComboBox()
        Me.cboTA_WS_Fri_DayType = New System.Windows.Forms.ComboBox()
        Me.cboTA_WS_Thu_DayType = New System.Windows.Forms.ComboBox()
        Me.cboTA_WS_Wed_DayType = New System.Windows.Forms.ComboBox()
        Me.cboTA_WS_Tue_DayType = New System.Windows.Forms.ComboBox()
        Me.cboTA_WS_Mon_DayType = New System.Windows.Forms.ComboBox()
        Me.cboTA_WS_Sun_DayType = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.pnlAttd_FlexibleSchd = New System.Windows.Forms.Panel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.pnlFlexSchd_OT = New System.Windows.Forms.Panel()
        Me.nudAttd_WS_Flex_MinDurationStart = New System.Windows.Forms.NumericUpDown()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.nudAttd_WS_Flex_MaxOTDuration = New System.Windows.Forms.NumericUpDown()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.chkAttd_WS_Flex_EnableOT = New System.Windows.Forms.CheckBox()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.nudAttd_WS_Flex_TWork_Hour = New System.Windows.Forms.NumericUpDown()
        Me.nudAttd_WS_Flex_TWork_Min = New System.Windows.Forms.NumericUpDown()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.pnlFlexSchd_Normal = New System.Windows.Forms.Panel()
        Me.nudAttd_WS_Flex_BreakDuration = New System.Windows.Forms.NumericUpDown()
        Me.chkAttd_WS_Flex_EnableStartWork = New System.Windows.Forms.CheckBox()
        Me.nudAttd_WS_Flex_GraceAfter = New System.Windows.Forms.NumericUpDown()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.nudAttd_WS_Flex_GraceBefore = New System.Windows.Forms.NumericUpDown()
        Me.txtAttd_WS_Flex_StartWorkTime = New System.Windows.Forms.TextBox()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.chkAttd_WS_Flex_EnableBreakCalc = New System.Windows.Forms.CheckBox()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.tbProcessAttd = New System.Windows.Forms.TabPage()
        Me.pnlTA_PAD_PBar = New System.Windows.Forms.Panel()
        Me.txtTA_PAD_BarMsg = New System.Windows.Forms.TextBox()
        Me.pgbTA_PAD = New System.Windows.Forms.ProgressBar()
        Me.TextBox44 = New System.Windows.Forms.TextBox()
        Me.rdoTA_PAD_Range = New System.Windows.Forms.RadioButton()
        Me.pnlTA_PAD_Weekly = New System.Windows.Forms.Panel()
        Me.dtpTA_PAD_EDate = New System.Windows.Forms.DateTimePicker()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.dtpTA_PAD_SDate = New System.Windows.Forms.DateTimePicker()
        Me.cboTA_PAD_Week = New System.Windows.Forms.ComboBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.btnTA_PAD_Close = New System.Windows.Forms.Button()
        Me.rdoTA_PAD_Monthly = New System.Windows.Forms.RadioButton()
        Me.btnTA_PAD_Process = New System.Windows.Forms.Button()
        Me.pnlTA_PAD_Daily = New System.Windows.Forms.Panel()
        Me.txtTA_PAD_Date = New System.Windows.Forms.TextBox()
        Me.mtcTA_PAD_Date = New System.Windows.Forms.MonthCalendar()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.rdoTA_PAD_Daily = New System.Windows.Forms.RadioButton()
        Me.pnlTA_PAD_Monthly = New System.Windows.Forms.Panel()
        Me.nudTA_PAD_Year = New System.Windows.Forms.NumericUpDown()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.cboTA_PAD_Month = New System.Windows.Forms.ComboBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.rdbOtherReport = New System.Windows.Forms.RadioButton()
        Me.rdbReport = New System.Windows.Forms.RadioButton()
        Me.tbAttdReport = New System.Windows.Forms.TabPage()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.pnlWait = New System.Windows.Forms.Panel()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.mtcTA_Rpt_Filter = New System.Windows.Forms.MonthCalendar()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.cboTA_Rpt_Type = New System.Windows.Forms.ComboBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.btnTA_Rpt_Close = New System.Windows.Forms.Button()
        Me.btnTA_Rpt_View = New System.Windows.Forms.Button()
        Me.pnlTA_Rpt_MonthlyAttd = New System.Windows.Forms.Panel()
        Me.lblTA_Rpt_Monthly_StaffNo = New System.Windows.Forms.Label()
        Me.lblTA_Rpt_Monthly_Dept = New System.Windows.Forms.Label()
        Me.cboTA_Rpt_Monthly_Dept_From = New System.Windows.Forms.ComboBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.cboTA_Rpt_Monthly_StaffNo_To = New System.Windows.Forms.ComboBox()
        Me.cboTA_Rpt_Monthly_StaffNo_From = New System.Windows.Forms.ComboBox()
        Me.nudTA_Rpt_Monthly_Year = New System.Windows.Forms.NumericUpDown()
        Me.cboTA_Rpt_Monthly_SortBy = New System.Windows.Forms.ComboBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.cboTA_Rpt_Monthly_Month = New System.Windows.Forms.ComboBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.cboTA_Rpt_Monthly_Dept_To = New System.Windows.Forms.ComboBox()
        Me.pnlTA_Rpt_Daily = New System.Windows.Forms.Panel()
        Me.cboTA_Rpt_Daily_Name_To = New System.Windows.Forms.ComboBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.cboTA_Rpt_Daily_Name_From = New System.Windows.Forms.ComboBox()
        Me.rdoTA_Rpt_Daily_Name = New System.Windows.Forms.RadioButton()
        Me.cboTA_Rpt_Daily_Department_To = New System.Windows.Forms.ComboBox()
        Me.cboTA_Rpt_Daily_Remarks_To = New System.Windows.Forms.ComboBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.lblDailyAttdRemarksTo = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.cboTA_Rpt_Daily_StaffNo_To = New System.Windows.Forms.ComboBox()
        Me.cboTA_Rpt_Daily_StaffNo_From = New System.Windows.Forms.ComboBox()
        Me.rdoTA_Rpt_Daily_StaffNo = New System.Windows.Forms.RadioButton()
        Me.cboTA_Rpt_Daily_SortBy = New System.Windows.Forms.ComboBox()
        Me.cboTA_Rpt_Daily_Remarks_From = New System.Windows.Forms.ComboBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.lblDailyAttdRemarks = New System.Windows.Forms.Label()
        Me.cboTA_Rpt_Daily_Department_From = New System.Windows.Forms.ComboBox()
        Me.lblTA_Rpt_Daily_Dept = New System.Windows.Forms.Label()
        Me.pnlTA_Rpt_TimeSheet = New System.Windows.Forms.Panel()
        Me.cboTA_Rpt_TS_Name_To = New System.Windows.Forms.ComboBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.cboTA_Rpt_TS_StaffNo_To = New System.Windows.Forms.ComboBox()
        Me.cboTA_Rpt_TS_StaffNo_From = New System.Windows.Forms.ComboBox()
        Me.cboTA_Rpt_TS_Name_From = New System.Windows.Forms.ComboBox()
        Me.rdoTA_Rpt_TS_StaffNo = New System.Windows.Forms.RadioButton()
        Me.rdoTA_Rpt_TS_Name = New System.Windows.Forms.RadioButton()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.cboTA_Rpt_TS_SortBy = New System.Windows.Forms.ComboBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.cboTA_Rpt_TS_UnitTo = New System.Windows.Forms.ComboBox()
        Me.cboTA_Rpt_TS_UnitFrom = New System.Windows.Forms.ComboBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.cboTA_Rpt_TS_Department_To = New System.Windows.Forms.ComboBox()
        Me.cboTA_Rpt_TS_Department_From = New System.Windows.Forms.ComboBox()
        Me.lbl_TA_Rpt_TS_Dept = New System.Windows.Forms.Label()
        Me.pnlTA_Rpt_MonthlySumm = New System.Windows.Forms.Panel()
        Me.lblTA_MonthlySumm_StaffNo = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.cboTA_Rpt_MonthSumm_StaffNo_To = New System.Windows.Forms.ComboBox()
        Me.cboTA_Rpt_MonthSumm_StaffNo_From = New System.Windows.Forms.ComboBox()
        Me.cboTA_Rpt_MonthSumm_Department_To = New System.Windows.Forms.ComboBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.cboTA_Rpt_MonthSumm_Department_From = New System.Windows.Forms.ComboBox()
        Me.lblTA_MonthlySumm_Dept = New System.Windows.Forms.Label()
        Me.nudTA_Rpt_MonthSumm_Year = New System.Windows.Forms.NumericUpDown()
        Me.cboTA_Rpt_MonthSumm_SortBy = New System.Windows.Forms.ComboBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.cboTA_Rpt_MonthSumm_Month = New System.Windows.Forms.ComboBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.tbAttdEditor = New System.Windows.Forms.TabPage()
        Me.pnlTA_AttdEditor_NoRecord = New System.Windows.Forms.Panel()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.dgvTA_AttdEditor_Data = New System.Windows.Forms.DataGridView()
        Me.colDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colWorkIN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colWorkOUT = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRemarks = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.lnkAttd_AttdEditor_RemarksMngt = New System.Windows.Forms.LinkLabel()
        Me.btnTA_AttdEditor_Close = New System.Windows.Forms.Button()
        Me.btnTA_AttdEditor_Edit = New System.Windows.Forms.Button()
        Me.btnTA_AttdEditor_Update = New System.Windows.Forms.Button()
        Me.btnTA_AttdEditor_Cancel = New System.Windows.Forms.Button()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.dtpTimeAttdEditor = New System.Windows.Forms.DateTimePicker()
        Me.txtTA_AttdEditor_Name = New System.Windows.Forms.TextBox()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.lblTA_AttEditor_StaffNo = New System.Windows.Forms.Label()
        Me.cboTA_AttdEditor_StaffNo = New System.Windows.Forms.ComboBox()
        Me.tbAttdReader = New System.Windows.Forms.TabPage()
        Me.btnCloseTA_Reader = New System.Windows.Forms.Button()
        Me.btnEditTA_Device = New System.Windows.Forms.Button()
        Me.btnCancelTA_Device = New System.Windows.Forms.Button()
        Me.btnSaveTA_Device = New System.Windows.Forms.Button()
        Me.lblSelectedReaderTA = New System.Windows.Forms.Label()
        Me.lbxSelectedTimeAttdReader = New System.Windows.Forms.ListBox()
        Me.btnRemoveReaderTA = New System.Windows.Forms.Button()
        Me.btnAddReaderTA = New System.Windows.Forms.Button()
        Me.lblAvailableReaderTA = New System.Windows.Forms.Label()
        Me.lbxAvailableTimeAttdReader = New System.Windows.Forms.ListBox()
        Me.lblWaiting = New System.Windows.Forms.Label()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.tabTimeAttd.SuspendLayout()
        Me.tbWorkSchd.SuspendLayout()
        Me.pnlAttd_FixedSchd.SuspendLayout()
        Me.pnlTA_WS.SuspendLayout()
        CType(Me.nudGraceOTValid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudGraceWLIn, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlAttd_FlexibleSchd.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.pnlFlexSchd_OT.SuspendLayout()
        CType(Me.nudAttd_WS_Flex_MinDurationStart, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudAttd_WS_Flex_MaxOTDuration, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.nudAttd_WS_Flex_TWork_Hour, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudAttd_WS_Flex_TWork_Min, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlFlexSchd_Normal.SuspendLayout()
        CType(Me.nudAttd_WS_Flex_BreakDuration, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudAttd_WS_Flex_GraceAfter, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudAttd_WS_Flex_GraceBefore, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbProcessAttd.SuspendLayout()
        Me.pnlTA_PAD_PBar.SuspendLayout()
        Me.pnlTA_PAD_Weekly.SuspendLayout()
        Me.pnlTA_PAD_Daily.SuspendLayout()
        Me.pnlTA_PAD_Monthly.SuspendLayout()
        CType(Me.nudTA_PAD_Year, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbAttdReport.SuspendLayout()
        Me.pnlWait.SuspendLayout()
        Me.pnlTA_Rpt_MonthlyAttd.SuspendLayout()
        CType(Me.nudTA_Rpt_Monthly_Year, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlTA_Rpt_Daily.SuspendLayout()
        Me.pnlTA_Rpt_TimeSheet.SuspendLayout()
        Me.pnlTA_Rpt_MonthlySumm.SuspendLayout()
        CType(Me.nudTA_Rpt_MonthSumm_Year, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbAttdEditor.SuspendLayout()
        Me.pnlTA_AttdEditor_NoRecord.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.dgvTA_AttdEditor_Data, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.tbAttdReader.SuspendLayout()
        Me.SuspendLayout()
        '
        'tabTimeAttd
        '
        Me.tabTimeAttd.Controls.Add(Me.tbWorkSchd)
        Me.tabTimeAttd.Controls.Add(Me.tbProcessAttd)
        Me.tabTimeAttd.Controls.Add(Me.tbAttdReport)
        Me.tabTimeAttd.Controls.Add(Me.tbAttdEditor)
        Me.tabTimeAttd.Controls.Add(Me.tbAttdReader)
        Me.tabTimeAttd.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabTimeAttd.Location = New System.Drawing.Point(0, 0)
        Me.tabTimeAttd.Name = "tabTimeAttd"
        Me.tabTimeAttd.SelectedIndex = 0
        Me.tabTimeAttd.Size = New System.Drawing.Size(722, 397)
        Me.tabTimeAttd.TabIndex = 0
        '
        'tbWorkSchd
        '
        Me.tbWorkSchd.Controls.Add(Me.lblTA_WS_Title)
        Me.tbWorkSchd.Controls.Add(Me.rdoAttd_WS_Flexible)
        Me.tbWorkSchd.Controls.Add(Me.rdoAttd_WS_Fix)
        Me.tbWorkSchd.Controls.Add(Me.btnTA_WS_Update)
        Me.tbWorkSchd.Controls.Add(Me.btnTA_WS_Close)
        Me.tbWorkSchd.Controls.Add(Me.btnTA_WS_Default)
        Me.tbWorkSchd.Controls.Add(Me.btnTA_WS_Edit)
        Me.tbWorkSchd.Controls.Add(Me.btnTA_WS_Cancel)
        Me.tbWorkSchd.Controls.Add(Me.cboTA_WS_WSSet)
        Me.tbWorkSchd.Controls.Add(Me.Label33)
        Me.tbWorkSchd.Controls.Add(Me.pnlAttd_FixedSchd)
        Me.tbWorkSchd.Controls.Add(Me.pnlAttd_FlexibleSchd)
        Me.tbWorkSchd.Location = New System.Drawing.Point(4, 22)
        Me.tbWorkSchd.Name = "tbWorkSchd"
        Me.tbWorkSchd.Padding = New System.Windows.Forms.Padding(3)
        Me.tbWorkSchd.Size = New System.Drawing.Size(714, 371)
        Me.tbWorkSchd.TabIndex = 0
        Me.tbWorkSchd.Text = "Work Schedule"
        Me.tbWorkSchd.UseVisualStyleBackColor = True
        '
        'lblTA_WS_Title
        '
        Me.lblTA_WS_Title.AutoSize = True
        Me.lblTA_WS_Title.Location = New System.Drawing.Point(259, 28)
        Me.lblTA_WS_Title.Name = "lblTA_WS_Title"
        Me.lblTA_WS_Title.Size = New System.Drawing.Size(68, 13)
        Me.lblTA_WS_Title.TabIndex = 79
        Me.lblTA_WS_Title.Text = "Fix Schedule"
        Me.lblTA_WS_Title.Visible = False
        '
        'rdoAttd_WS_Flexible
        '
        Me.rdoAttd_WS_Flexible.AutoSize = True
        Me.rdoAttd_WS_Flexible.Location = New System.Drawing.Point(362, 26)
        Me.rdoAttd_WS_Flexible.Name = "rdoAttd_WS_Flexible"
        Me.rdoAttd_WS_Flexible.Size = New System.Drawing.Size(108, 17)
        Me.rdoAttd_WS_Flexible.TabIndex = 78
        Me.rdoAttd_WS_Flexible.TabStop = True
        Me.rdoAttd_WS_Flexible.Text = "Flexible Schedule"
        Me.rdoAttd_WS_Flexible.UseVisualStyleBackColor = True
        Me.rdoAttd_WS_Flexible.Visible = False
        '
        'rdoAttd_WS_Fix
        '
        Me.rdoAttd_WS_Fix.AutoSize = True
        Me.rdoAttd_WS_Fix.Location = New System.Drawing.Point(262, 26)
        Me.rdoAttd_WS_Fix.Name = "rdoAttd_WS_Fix"
        Me.rdoAttd_WS_Fix.Size = New System.Drawing.Size(86, 17)
        Me.rdoAttd_WS_Fix.TabIndex = 78
        Me.rdoAttd_WS_Fix.TabStop = True
        Me.rdoAttd_WS_Fix.Text = "Fix Schedule"
        Me.rdoAttd_WS_Fix.UseVisualStyleBackColor = True
        Me.rdoAttd_WS_Fix.Visible = False
        '
        'btnTA_WS_Update
        '
        Me.btnTA_WS_Update.Location = New System.Drawing.Point(174, 336)
        Me.btnTA_WS_Update.Name = "btnTA_WS_Update"
        Me.btnTA_WS_Update.Size = New System.Drawing.Size(100, 25)
        Me.btnTA_WS_Update.TabIndex = 50
        Me.btnTA_WS_Update.Text = "Update"
        Me.btnTA_WS_Update.UseVisualStyleBackColor = True
        '
        'btnTA_WS_Close
        '
        Me.btnTA_WS_Close.Location = New System.Drawing.Point(460, 336)
        Me.btnTA_WS_Close.Name = "btnTA_WS_Close"
        Me.btnTA_WS_Close.Size = New System.Drawing.Size(100, 25)
        Me.btnTA_WS_Close.TabIndex = 52
        Me.btnTA_WS_Close.Text = "Close"
        Me.btnTA_WS_Close.UseVisualStyleBackColor = True
        '
        'btnTA_WS_Default
        '
        Me.btnTA_WS_Default.Location = New System.Drawing.Point(316, 336)
        Me.btnTA_WS_Default.Name = "btnTA_WS_Default"
        Me.btnTA_WS_Default.Size = New System.Drawing.Size(100, 25)
        Me.btnTA_WS_Default.TabIndex = 51
        Me.btnTA_WS_Default.Text = "Default"
        Me.btnTA_WS_Default.UseVisualStyleBackColor = True
        '
        'btnTA_WS_Edit
        '
        Me.btnTA_WS_Edit.Location = New System.Drawing.Point(174, 336)
        Me.btnTA_WS_Edit.Name = "btnTA_WS_Edit"
        Me.btnTA_WS_Edit.Size = New System.Drawing.Size(100, 25)
        Me.btnTA_WS_Edit.TabIndex = 76
        Me.btnTA_WS_Edit.Text = "Edit"
        Me.btnTA_WS_Edit.UseVisualStyleBackColor = True
        '
        'btnTA_WS_Cancel
        '
        Me.btnTA_WS_Cancel.Location = New System.Drawing.Point(460, 336)
        Me.btnTA_WS_Cancel.Name = "btnTA_WS_Cancel"
        Me.btnTA_WS_Cancel.Size = New System.Drawing.Size(100, 25)
        Me.btnTA_WS_Cancel.TabIndex = 77
        Me.btnTA_WS_Cancel.Text = "Cancel"
        Me.btnTA_WS_Cancel.UseVisualStyleBackColor = True
        '
        'cboTA_WS_WSSet
        '
        Me.cboTA_WS_WSSet.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTA_WS_WSSet.FormattingEnabled = True
        Me.cboTA_WS_WSSet.Items.AddRange(New Object() {"Schedule A", "Schedule B", "Schedule C", "Schedule D", "Schedule E", "Schedule F", "Schedule G", "Schedule H", "Schedule I", "Schedule J"})
        Me.cboTA_WS_WSSet.Location = New System.Drawing.Point(152, 25)
        Me.cboTA_WS_WSSet.Name = "cboTA_WS_WSSet"
        Me.cboTA_WS_WSSet.Size = New System.Drawing.Size(90, 21)
        Me.cboTA_WS_WSSet.TabIndex = 64
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(22, 28)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(100, 13)
        Me.Label33.TabIndex = 63
        Me.Label33.Text = "Work Schedule Set"
        '
        'pnlAttd_FixedSchd
        '
        Me.pnlAttd_FixedSchd.Controls.Add(Me.Label2)
        Me.pnlAttd_FixedSchd.Controls.Add(Me.Label14)
        Me.pnlAttd_FixedSchd.Controls.Add(Me.pnlTA_WS)
        Me.pnlAttd_FixedSchd.Controls.Add(Me.Label13)
        Me.pnlAttd_FixedSchd.Controls.Add(Me.Label12)
        Me.pnlAttd_FixedSchd.Controls.Add(Me.Label1)
        Me.pnlAttd_FixedSchd.Controls.Add(Me.Label11)
        Me.pnlAttd_FixedSchd.Controls.Add(Me.Label3)
        Me.pnlAttd_FixedSchd.Controls.Add(Me.Label10)
        Me.pnlAttd_FixedSchd.Controls.Add(Me.Label4)
        Me.pnlAttd_FixedSchd.Controls.Add(Me.Label9)
        Me.pnlAttd_FixedSchd.Controls.Add(Me.Label5)
        Me.pnlAttd_FixedSchd.Controls.Add(Me.Label8)
        Me.pnlAttd_FixedSchd.Controls.Add(Me.Label6)
        Me.pnlAttd_FixedSchd.Controls.Add(Me.Label7)
        Me.pnlAttd_FixedSchd.Location = New System.Drawing.Point(3, 66)
        Me.pnlAttd_FixedSchd.Name = "pnlAttd_FixedSchd"
        Me.pnlAttd_FixedSchd.Size = New System.Drawing.Size(711, 264)
        Me.pnlAttd_FixedSchd.TabIndex = 68
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(13, 34)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(45, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Monday"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(618, 5)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(44, 13)
        Me.Label14.TabIndex = 20
        Me.Label14.Text = "OT End"
        '
        'pnlTA_WS
        '
        Me.pnlTA_WS.Controls.Add(Me.Label25)
        Me.pnlTA_WS.Controls.Add(Me.txtTA_WS_Sat_OTEnd)
        Me.pnlTA_WS.Controls.Add(Me.nudGraceOTValid)
        Me.pnlTA_WS.Controls.Add(Me.txtTA_WS_Fri_OTEnd)
        Me.pnlTA_WS.Controls.Add(Me.Label20)
        Me.pnlTA_WS.Controls.Add(Me.nudGraceWLIn)
        Me.pnlTA_WS.Controls.Add(Me.txtTA_WS_Thu_OTEnd)
        Me.pnlTA_WS.Controls.Add(Me.txtTA_WS_Wed_OTEnd)
        Me.pnlTA_WS.Controls.Add(Me.txtTA_WS_Tue_OTEnd)
        Me.pnlTA_WS.Controls.Add(Me.txtTA_WS_Mon_OTEnd)
        Me.pnlTA_WS.Controls.Add(Me.txtTA_WS_Sun_OTEnd)
        Me.pnlTA_WS.Controls.Add(Me.txtTA_WS_Sat_OTStart)
        Me.pnlTA_WS.Controls.Add(Me.txtTA_WS_Fri_OTStart)
        Me.pnlTA_WS.Controls.Add(Me.txtTA_WS_Thu_OTStart)
        Me.pnlTA_WS.Controls.Add(Me.txtTA_WS_Wed_OTStart)
        Me.pnlTA_WS.Controls.Add(Me.txtTA_WS_Tue_OTStart)
        Me.pnlTA_WS.Controls.Add(Me.txtTA_WS_Mon_OTStart)
        Me.pnlTA_WS.Controls.Add(Me.txtTA_WS_Sun_OTStart)
        Me.pnlTA_WS.Controls.Add(Me.txtTA_WS_Sat_WorkOut)
        Me.pnlTA_WS.Controls.Add(Me.txtTA_WS_Fri_WorkOut)
        Me.pnlTA_WS.Controls.Add(Me.txtTA_WS_Thu_WorkOut)
        Me.pnlTA_WS.Controls.Add(Me.txtTA_WS_Wed_WorkOut)
        Me.pnlTA_WS.Controls.Add(Me.txtTA_WS_Tue_WorkOut)
        Me.pnlTA_WS.Controls.Add(Me.txtTA_WS_Mon_WorkOut)
        Me.pnlTA_WS.Controls.Add(Me.txtTA_WS_Sun_WorkOut)
        Me.pnlTA_WS.Controls.Add(Me.txtTA_WS_Sat_LunchIn)
        Me.pnlTA_WS.Controls.Add(Me.txtTA_WS_Fri_LunchIn)
        Me.pnlTA_WS.Controls.Add(Me.txtTA_WS_Thu_LunchIn)
        Me.pnlTA_WS.Controls.Add(Me.txtTA_WS_Wed_LunchIn)
        Me.pnlTA_WS.Controls.Add(Me.txtTA_WS_Tue_LunchIn)
        Me.pnlTA_WS.Controls.Add(Me.txtTA_WS_Mon_LunchIn)
        Me.pnlTA_WS.Controls.Add(Me.txtTA_WS_Sun_LunchIn)
        Me.pnlTA_WS.Controls.Add(Me.txtTA_WS_Sat_LunchOut)
        Me.pnlTA_WS.Controls.Add(Me.txtTA_WS_Fri_LunchOut)
        Me.pnlTA_WS.Controls.Add(Me.txtTA_WS_Thu_LunchOut)
        Me.pnlTA_WS.Controls.Add(Me.txtTA_WS_Wed_LunchOut)
        Me.pnlTA_WS.Controls.Add(Me.txtTA_WS_Tue_LunchOut)
        Me.pnlTA_WS.Controls.Add(Me.txtTA_WS_Mon_LunchOut)
        Me.pnlTA_WS.Controls.Add(Me.txtTA_WS_Sun_LunchOut)
        Me.pnlTA_WS.Controls.Add(Me.txtTA_WS_Sat_WorkIn)
        Me.pnlTA_WS.Controls.Add(Me.txtTA_WS_Fri_WorkIn)
        Me.pnlTA_WS.Controls.Add(Me.txtTA_WS_Thu_WorkIn)
        Me.pnlTA_WS.Controls.Add(Me.txtTA_WS_Wed_WorkIn)
        Me.pnlTA_WS.Controls.Add(Me.txtTA_WS_Tue_WorkIn)
        Me.pnlTA_WS.Controls.Add(Me.txtTA_WS_Mon_WorkIn)
        Me.pnlTA_WS.Controls.Add(Me.txtTA_WS_Sun_WorkIn)
        Me.pnlTA_WS.Controls.Add(Me.cboTA_WS_Sat_DayType)
        Me.pnlTA_WS.Controls.Add(Me.cboTA_WS_Fri_DayType)
        Me.pnlTA_WS.Controls.Add(Me.cboTA_WS_Thu_DayType)
        Me.pnlTA_WS.Controls.Add(Me.cboTA_WS_Wed_DayType)
        Me.pnlTA_WS.Controls.Add(Me.cboTA_WS_Tue_DayType)
        Me.pnlTA_WS.Controls.Add(Me.cboTA_WS_Mon_DayType)
        Me.pnlTA_WS.Controls.Add(Me.cboTA_WS_Sun_DayType)
        Me.pnlTA_WS.Location = New System.Drawing.Point(83, 29)
        Me.pnlTA_WS.Name = "pnlTA_WS"
        Me.pnlTA_WS.Size = New System.Drawing.Size(612, 229)
        Me.pnlTA_WS.TabIndex = 67
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(411, 199)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(197, 13)
        Me.Label25.TabIndex = 69
        Me.Label25.Text = "min  Grace period before OT is validated"
        '
        'txtTA_WS_Sat_OTEnd
        '
        Me.txtTA_WS_Sat_OTEnd.Location = New System.Drawing.Point(529, 139)
        Me.txtTA_WS_Sat_OTEnd.MaxLength = 4
        Me.txtTA_WS_Sat_OTEnd.Name = "txtTA_WS_Sat_OTEnd"
        Me.txtTA_WS_Sat_OTEnd.Size = New System.Drawing.Size(57, 20)
        Me.txtTA_WS_Sat_OTEnd.TabIndex = 42
        Me.txtTA_WS_Sat_OTEnd.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'nudGraceOTValid
        '
        Me.nudGraceOTValid.Location = New System.Drawing.Point(366, 197)
        Me.nudGraceOTValid.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nudGraceOTValid.Name = "nudGraceOTValid"
        Me.nudGraceOTValid.Size = New System.Drawing.Size(45, 20)
        Me.nudGraceOTValid.TabIndex = 68
        Me.nudGraceOTValid.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtTA_WS_Fri_OTEnd
        '
        Me.txtTA_WS_Fri_OTEnd.Location = New System.Drawing.Point(529, 112)
        Me.txtTA_WS_Fri_OTEnd.MaxLength = 4
        Me.txtTA_WS_Fri_OTEnd.Name = "txtTA_WS_Fri_OTEnd"
        Me.txtTA_WS_Fri_OTEnd.Size = New System.Drawing.Size(57, 20)
        Me.txtTA_WS_Fri_OTEnd.TabIndex = 35
        Me.txtTA_WS_Fri_OTEnd.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(56, 199)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(213, 13)
        Me.Label20.TabIndex = 69
        Me.Label20.Text = "min  Grace Period for Work In and Lunch In"
        '
        'nudGraceWLIn
        '
        Me.nudGraceWLIn.Location = New System.Drawing.Point(11, 197)
        Me.nudGraceWLIn.Name = "nudGraceWLIn"
        Me.nudGraceWLIn.Size = New System.Drawing.Size(42, 20)
        Me.nudGraceWLIn.TabIndex = 68
        Me.nudGraceWLIn.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtTA_WS_Thu_OTEnd
        '
        Me.txtTA_WS_Thu_OTEnd.Location = New System.Drawing.Point(529, 85)
        Me.txtTA_WS_Thu_OTEnd.MaxLength = 4
        Me.txtTA_WS_Thu_OTEnd.Name = "txtTA_WS_Thu_OTEnd"
        Me.txtTA_WS_Thu_OTEnd.Size = New System.Drawing.Size(57, 20)
        Me.txtTA_WS_Thu_OTEnd.TabIndex = 28
        Me.txtTA_WS_Thu_OTEnd.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtTA_WS_Wed_OTEnd
        '
        Me.txtTA_WS_Wed_OTEnd.Location = New System.Drawing.Point(529, 58)
        Me.txtTA_WS_Wed_OTEnd.MaxLength = 4
        Me.txtTA_WS_Wed_OTEnd.Name = "txtTA_WS_Wed_OTEnd"
        Me.txtTA_WS_Wed_OTEnd.Size = New System.Drawing.Size(57, 20)
        Me.txtTA_WS_Wed_OTEnd.TabIndex = 21
        Me.txtTA_WS_Wed_OTEnd.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtTA_WS_Tue_OTEnd
        '
        Me.txtTA_WS_Tue_OTEnd.Location = New System.Drawing.Point(529, 31)
        Me.txtTA_WS_Tue_OTEnd.MaxLength = 4
        Me.txtTA_WS_Tue_OTEnd.Name = "txtTA_WS_Tue_OTEnd"
        Me.txtTA_WS_Tue_OTEnd.Size = New System.Drawing.Size(57, 20)
        Me.txtTA_WS_Tue_OTEnd.TabIndex = 14
        Me.txtTA_WS_Tue_OTEnd.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtTA_WS_Mon_OTEnd
        '
        Me.txtTA_WS_Mon_OTEnd.Location = New System.Drawing.Point(529, 4)
        Me.txtTA_WS_Mon_OTEnd.MaxLength = 4
        Me.txtTA_WS_Mon_OTEnd.Name = "txtTA_WS_Mon_OTEnd"
        Me.txtTA_WS_Mon_OTEnd.Size = New System.Drawing.Size(57, 20)
        Me.txtTA_WS_Mon_OTEnd.TabIndex = 7
        Me.txtTA_WS_Mon_OTEnd.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtTA_WS_Sun_OTEnd
        '
        Me.txtTA_WS_Sun_OTEnd.Location = New System.Drawing.Point(529, 165)
        Me.txtTA_WS_Sun_OTEnd.MaxLength = 4
        Me.txtTA_WS_Sun_OTEnd.Name = "txtTA_WS_Sun_OTEnd"
        Me.txtTA_WS_Sun_OTEnd.Size = New System.Drawing.Size(57, 20)
        Me.txtTA_WS_Sun_OTEnd.TabIndex = 49
        Me.txtTA_WS_Sun_OTEnd.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtTA_WS_Sat_OTStart
        '
        Me.txtTA_WS_Sat_OTStart.Location = New System.Drawing.Point(448, 139)
        Me.txtTA_WS_Sat_OTStart.MaxLength = 4
        Me.txtTA_WS_Sat_OTStart.Name = "txtTA_WS_Sat_OTStart"
        Me.txtTA_WS_Sat_OTStart.Size = New System.Drawing.Size(57, 20)
        Me.txtTA_WS_Sat_OTStart.TabIndex = 41
        Me.txtTA_WS_Sat_OTStart.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtTA_WS_Fri_OTStart
        '
        Me.txtTA_WS_Fri_OTStart.Location = New System.Drawing.Point(448, 112)
        Me.txtTA_WS_Fri_OTStart.MaxLength = 4
        Me.txtTA_WS_Fri_OTStart.Name = "txtTA_WS_Fri_OTStart"
        Me.txtTA_WS_Fri_OTStart.Size = New System.Drawing.Size(57, 20)
        Me.txtTA_WS_Fri_OTStart.TabIndex = 34
        Me.txtTA_WS_Fri_OTStart.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtTA_WS_Thu_OTStart
        '
        Me.txtTA_WS_Thu_OTStart.Location = New System.Drawing.Point(448, 85)
        Me.txtTA_WS_Thu_OTStart.MaxLength = 4
        Me.txtTA_WS_Thu_OTStart.Name = "txtTA_WS_Thu_OTStart"
        Me.txtTA_WS_Thu_OTStart.Size = New System.Drawing.Size(57, 20)
        Me.txtTA_WS_Thu_OTStart.TabIndex = 27
        Me.txtTA_WS_Thu_OTStart.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtTA_WS_Wed_OTStart
        '
        Me.txtTA_WS_Wed_OTStart.Location = New System.Drawing.Point(448, 58)
        Me.txtTA_WS_Wed_OTStart.MaxLength = 4
        Me.txtTA_WS_Wed_OTStart.Name = "txtTA_WS_Wed_OTStart"
        Me.txtTA_WS_Wed_OTStart.Size = New System.Drawing.Size(57, 20)
        Me.txtTA_WS_Wed_OTStart.TabIndex = 20
        Me.txtTA_WS_Wed_OTStart.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtTA_WS_Tue_OTStart
        '
        Me.txtTA_WS_Tue_OTStart.Location = New System.Drawing.Point(448, 31)
        Me.txtTA_WS_Tue_OTStart.MaxLength = 4
        Me.txtTA_WS_Tue_OTStart.Name = "txtTA_WS_Tue_OTStart"
        Me.txtTA_WS_Tue_OTStart.Size = New System.Drawing.Size(57, 20)
        Me.txtTA_WS_Tue_OTStart.TabIndex = 13
        Me.txtTA_WS_Tue_OTStart.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtTA_WS_Mon_OTStart
        '
        Me.txtTA_WS_Mon_OTStart.Location = New System.Drawing.Point(448, 4)
        Me.txtTA_WS_Mon_OTStart.MaxLength = 4
        Me.txtTA_WS_Mon_OTStart.Name = "txtTA_WS_Mon_OTStart"
        Me.txtTA_WS_Mon_OTStart.Size = New System.Drawing.Size(57, 20)
        Me.txtTA_WS_Mon_OTStart.TabIndex = 6
        Me.txtTA_WS_Mon_OTStart.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtTA_WS_Sun_OTStart
        '
        Me.txtTA_WS_Sun_OTStart.Location = New System.Drawing.Point(448, 165)
        Me.txtTA_WS_Sun_OTStart.MaxLength = 4
        Me.txtTA_WS_Sun_OTStart.Name = "txtTA_WS_Sun_OTStart"
        Me.txtTA_WS_Sun_OTStart.Size = New System.Drawing.Size(57, 20)
        Me.txtTA_WS_Sun_OTStart.TabIndex = 48
        Me.txtTA_WS_Sun_OTStart.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtTA_WS_Sat_WorkOut
        '
        Me.txtTA_WS_Sat_WorkOut.Location = New System.Drawing.Point(366, 139)
        Me.txtTA_WS_Sat_WorkOut.MaxLength = 4
        Me.txtTA_WS_Sat_WorkOut.Name = "txtTA_WS_Sat_WorkOut"
        Me.txtTA_WS_Sat_WorkOut.Size = New System.Drawing.Size(57, 20)
        Me.txtTA_WS_Sat_WorkOut.TabIndex = 40
        Me.txtTA_WS_Sat_WorkOut.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtTA_WS_Fri_WorkOut
        '
        Me.txtTA_WS_Fri_WorkOut.Location = New System.Drawing.Point(366, 112)
        Me.txtTA_WS_Fri_WorkOut.MaxLength = 4
        Me.txtTA_WS_Fri_WorkOut.Name = "txtTA_WS_Fri_WorkOut"
        Me.txtTA_WS_Fri_WorkOut.Size = New System.Drawing.Size(57, 20)
        Me.txtTA_WS_Fri_WorkOut.TabIndex = 33
        Me.txtTA_WS_Fri_WorkOut.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtTA_WS_Thu_WorkOut
        '
        Me.txtTA_WS_Thu_WorkOut.Location = New System.Drawing.Point(366, 85)
        Me.txtTA_WS_Thu_WorkOut.MaxLength = 4
        Me.txtTA_WS_Thu_WorkOut.Name = "txtTA_WS_Thu_WorkOut"
        Me.txtTA_WS_Thu_WorkOut.Size = New System.Drawing.Size(57, 20)
        Me.txtTA_WS_Thu_WorkOut.TabIndex = 26
        Me.txtTA_WS_Thu_WorkOut.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtTA_WS_Wed_WorkOut
        '
        Me.txtTA_WS_Wed_WorkOut.Location = New System.Drawing.Point(366, 58)
        Me.txtTA_WS_Wed_WorkOut.MaxLength = 4
        Me.txtTA_WS_Wed_WorkOut.Name = "txtTA_WS_Wed_WorkOut"
        Me.txtTA_WS_Wed_WorkOut.Size = New System.Drawing.Size(57, 20)
        Me.txtTA_WS_Wed_WorkOut.TabIndex = 19
        Me.txtTA_WS_Wed_WorkOut.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtTA_WS_Tue_WorkOut
        '
        Me.txtTA_WS_Tue_WorkOut.Location = New System.Drawing.Point(366, 31)
        Me.txtTA_WS_Tue_WorkOut.MaxLength = 4
        Me.txtTA_WS_Tue_WorkOut.Name = "txtTA_WS_Tue_WorkOut"
        Me.txtTA_WS_Tue_WorkOut.Size = New System.Drawing.Size(57, 20)
        Me.txtTA_WS_Tue_WorkOut.TabIndex = 12
        Me.txtTA_WS_Tue_WorkOut.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtTA_WS_Mon_WorkOut
        '
        Me.txtTA_WS_Mon_WorkOut.Location = New System.Drawing.Point(366, 4)
        Me.txtTA_WS_Mon_WorkOut.MaxLength = 4
        Me.txtTA_WS_Mon_WorkOut.Name = "txtTA_WS_Mon_WorkOut"
        Me.txtTA_WS_Mon_WorkOut.Size = New System.Drawing.Size(57, 20)
        Me.txtTA_WS_Mon_WorkOut.TabIndex = 5
        Me.txtTA_WS_Mon_WorkOut.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtTA_WS_Sun_WorkOut
        '
        Me.txtTA_WS_Sun_WorkOut.Location = New System.Drawing.Point(366, 165)
        Me.txtTA_WS_Sun_WorkOut.MaxLength = 4
        Me.txtTA_WS_Sun_WorkOut.Name = "txtTA_WS_Sun_WorkOut"
        Me.txtTA_WS_Sun_WorkOut.Size = New System.Drawing.Size(57, 20)
        Me.txtTA_WS_Sun_WorkOut.TabIndex = 47
        Me.txtTA_WS_Sun_WorkOut.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtTA_WS_Sat_LunchIn
        '
        Me.txtTA_WS_Sat_LunchIn.Location = New System.Drawing.Point(283, 139)
        Me.txtTA_WS_Sat_LunchIn.MaxLength = 4
        Me.txtTA_WS_Sat_LunchIn.Name = "txtTA_WS_Sat_LunchIn"
        Me.txtTA_WS_Sat_LunchIn.Size = New System.Drawing.Size(57, 20)
        Me.txtTA_WS_Sat_LunchIn.TabIndex = 39
        Me.txtTA_WS_Sat_LunchIn.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtTA_WS_Fri_LunchIn
        '
        Me.txtTA_WS_Fri_LunchIn.Location = New System.Drawing.Point(283, 112)
        Me.txtTA_WS_Fri_LunchIn.MaxLength = 4
        Me.txtTA_WS_Fri_LunchIn.Name = "txtTA_WS_Fri_LunchIn"
        Me.txtTA_WS_Fri_LunchIn.Size = New System.Drawing.Size(57, 20)
        Me.txtTA_WS_Fri_LunchIn.TabIndex = 32
        Me.txtTA_WS_Fri_LunchIn.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtTA_WS_Thu_LunchIn
        '
        Me.txtTA_WS_Thu_LunchIn.Location = New System.Drawing.Point(283, 85)
        Me.txtTA_WS_Thu_LunchIn.MaxLength = 4
        Me.txtTA_WS_Thu_LunchIn.Name = "txtTA_WS_Thu_LunchIn"
        Me.txtTA_WS_Thu_LunchIn.Size = New System.Drawing.Size(57, 20)
        Me.txtTA_WS_Thu_LunchIn.TabIndex = 25
        Me.txtTA_WS_Thu_LunchIn.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtTA_WS_Wed_LunchIn
        '
        Me.txtTA_WS_Wed_LunchIn.Location = New System.Drawing.Point(283, 58)
        Me.txtTA_WS_Wed_LunchIn.MaxLength = 4
        Me.txtTA_WS_Wed_LunchIn.Name = "txtTA_WS_Wed_LunchIn"
        Me.txtTA_WS_Wed_LunchIn.Size = New System.Drawing.Size(57, 20)
        Me.txtTA_WS_Wed_LunchIn.TabIndex = 18
        Me.txtTA_WS_Wed_LunchIn.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtTA_WS_Tue_LunchIn
        '
        Me.txtTA_WS_Tue_LunchIn.Location = New System.Drawing.Point(283, 31)
        Me.txtTA_WS_Tue_LunchIn.MaxLength = 4
        Me.txtTA_WS_Tue_LunchIn.Name = "txtTA_WS_Tue_LunchIn"
        Me.txtTA_WS_Tue_LunchIn.Size = New System.Drawing.Size(57, 20)
        Me.txtTA_WS_Tue_LunchIn.TabIndex = 11
        Me.txtTA_WS_Tue_LunchIn.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtTA_WS_Mon_LunchIn
        '
        Me.txtTA_WS_Mon_LunchIn.Location = New System.Drawing.Point(283, 4)
        Me.txtTA_WS_Mon_LunchIn.MaxLength = 4
        Me.txtTA_WS_Mon_LunchIn.Name = "txtTA_WS_Mon_LunchIn"
        Me.txtTA_WS_Mon_LunchIn.Size = New System.Drawing.Size(57, 20)
        Me.txtTA_WS_Mon_LunchIn.TabIndex = 4
        Me.txtTA_WS_Mon_LunchIn.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtTA_WS_Sun_LunchIn
        '
        Me.txtTA_WS_Sun_LunchIn.Location = New System.Drawing.Point(283, 165)
        Me.txtTA_WS_Sun_LunchIn.MaxLength = 4
        Me.txtTA_WS_Sun_LunchIn.Name = "txtTA_WS_Sun_LunchIn"
        Me.txtTA_WS_Sun_LunchIn.Size = New System.Drawing.Size(57, 20)
        Me.txtTA_WS_Sun_LunchIn.TabIndex = 46
        Me.txtTA_WS_Sun_LunchIn.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtTA_WS_Sat_LunchOut
        '
        Me.txtTA_WS_Sat_LunchOut.Location = New System.Drawing.Point(202, 139)
        Me.txtTA_WS_Sat_LunchOut.MaxLength = 4
        Me.txtTA_WS_Sat_LunchOut.Name = "txtTA_WS_Sat_LunchOut"
        Me.txtTA_WS_Sat_LunchOut.Size = New System.Drawing.Size(57, 20)
        Me.txtTA_WS_Sat_LunchOut.TabIndex = 38
        Me.txtTA_WS_Sat_LunchOut.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtTA_WS_Fri_LunchOut
        '
        Me.txtTA_WS_Fri_LunchOut.Location = New System.Drawing.Point(202, 112)
        Me.txtTA_WS_Fri_LunchOut.MaxLength = 4
        Me.txtTA_WS_Fri_LunchOut.Name = "txtTA_WS_Fri_LunchOut"
        Me.txtTA_WS_Fri_LunchOut.Size = New System.Drawing.Size(57, 20)
        Me.txtTA_WS_Fri_LunchOut.TabIndex = 31
        Me.txtTA_WS_Fri_LunchOut.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtTA_WS_Thu_LunchOut
        '
        Me.txtTA_WS_Thu_LunchOut.Location = New System.Drawing.Point(202, 85)
        Me.txtTA_WS_Thu_LunchOut.MaxLength = 4
        Me.txtTA_WS_Thu_LunchOut.Name = "txtTA_WS_Thu_LunchOut"
        Me.txtTA_WS_Thu_LunchOut.Size = New System.Drawing.Size(57, 20)
        Me.txtTA_WS_Thu_LunchOut.TabIndex = 24
        Me.txtTA_WS_Thu_LunchOut.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtTA_WS_Wed_LunchOut
        '
        Me.txtTA_WS_Wed_LunchOut.Location = New System.Drawing.Point(202, 58)
        Me.txtTA_WS_Wed_LunchOut.MaxLength = 4
        Me.txtTA_WS_Wed_LunchOut.Name = "txtTA_WS_Wed_LunchOut"
        Me.txtTA_WS_Wed_LunchOut.Size = New System.Drawing.Size(57, 20)
        Me.txtTA_WS_Wed_LunchOut.TabIndex = 17
        Me.txtTA_WS_Wed_LunchOut.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtTA_WS_Tue_LunchOut
        '
        Me.txtTA_WS_Tue_LunchOut.Location = New System.Drawing.Point(202, 31)
        Me.txtTA_WS_Tue_LunchOut.MaxLength = 4
        Me.txtTA_WS_Tue_LunchOut.Name = "txtTA_WS_Tue_LunchOut"
        Me.txtTA_WS_Tue_LunchOut.Size = New System.Drawing.Size(57, 20)
        Me.txtTA_WS_Tue_LunchOut.TabIndex = 10
        Me.txtTA_WS_Tue_LunchOut.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtTA_WS_Mon_LunchOut
        '
        Me.txtTA_WS_Mon_LunchOut.Location = New System.Drawing.Point(202, 4)
        Me.txtTA_WS_Mon_LunchOut.MaxLength = 4
        Me.txtTA_WS_Mon_LunchOut.Name = "txtTA_WS_Mon_LunchOut"
        Me.txtTA_WS_Mon_LunchOut.Size = New System.Drawing.Size(57, 20)
        Me.txtTA_WS_Mon_LunchOut.TabIndex = 3
        Me.txtTA_WS_Mon_LunchOut.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtTA_WS_Sun_LunchOut
        '
        Me.txtTA_WS_Sun_LunchOut.Location = New System.Drawing.Point(202, 165)
        Me.txtTA_WS_Sun_LunchOut.MaxLength = 4
        Me.txtTA_WS_Sun_LunchOut.Name = "txtTA_WS_Sun_LunchOut"
        Me.txtTA_WS_Sun_LunchOut.Size = New System.Drawing.Size(57, 20)
        Me.txtTA_WS_Sun_LunchOut.TabIndex = 45
        Me.txtTA_WS_Sun_LunchOut.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtTA_WS_Sat_WorkIn
        '
        Me.txtTA_WS_Sat_WorkIn.Location = New System.Drawing.Point(121, 139)
        Me.txtTA_WS_Sat_WorkIn.MaxLength = 4
        Me.txtTA_WS_Sat_WorkIn.Name = "txtTA_WS_Sat_WorkIn"
        Me.txtTA_WS_Sat_WorkIn.Size = New System.Drawing.Size(57, 20)
        Me.txtTA_WS_Sat_WorkIn.TabIndex = 37
        Me.txtTA_WS_Sat_WorkIn.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtTA_WS_Fri_WorkIn
        '
        Me.txtTA_WS_Fri_WorkIn.Location = New System.Drawing.Point(121, 112)
        Me.txtTA_WS_Fri_WorkIn.MaxLength = 4
        Me.txtTA_WS_Fri_WorkIn.Name = "txtTA_WS_Fri_WorkIn"
        Me.txtTA_WS_Fri_WorkIn.Size = New System.Drawing.Size(57, 20)
        Me.txtTA_WS_Fri_WorkIn.TabIndex = 30
        Me.txtTA_WS_Fri_WorkIn.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtTA_WS_Thu_WorkIn
        '
        Me.txtTA_WS_Thu_WorkIn.Location = New System.Drawing.Point(121, 85)
        Me.txtTA_WS_Thu_WorkIn.MaxLength = 4
        Me.txtTA_WS_Thu_WorkIn.Name = "txtTA_WS_Thu_WorkIn"
        Me.txtTA_WS_Thu_WorkIn.Size = New System.Drawing.Size(57, 20)
        Me.txtTA_WS_Thu_WorkIn.TabIndex = 23
        Me.txtTA_WS_Thu_WorkIn.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtTA_WS_Wed_WorkIn
        '
        Me.txtTA_WS_Wed_WorkIn.Location = New System.Drawing.Point(121, 58)
        Me.txtTA_WS_Wed_WorkIn.MaxLength = 4
        Me.txtTA_WS_Wed_WorkIn.Name = "txtTA_WS_Wed_WorkIn"
        Me.txtTA_WS_Wed_WorkIn.Size = New System.Drawing.Size(57, 20)
        Me.txtTA_WS_Wed_WorkIn.TabIndex = 16
        Me.txtTA_WS_Wed_WorkIn.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtTA_WS_Tue_WorkIn
        '
        Me.txtTA_WS_Tue_WorkIn.Location = New System.Drawing.Point(121, 31)
        Me.txtTA_WS_Tue_WorkIn.MaxLength = 4
        Me.txtTA_WS_Tue_WorkIn.Name = "txtTA_WS_Tue_WorkIn"
        Me.txtTA_WS_Tue_WorkIn.Size = New System.Drawing.Size(57, 20)
        Me.txtTA_WS_Tue_WorkIn.TabIndex = 9
        Me.txtTA_WS_Tue_WorkIn.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtTA_WS_Mon_WorkIn
        '
        Me.txtTA_WS_Mon_WorkIn.Location = New System.Drawing.Point(121, 4)
        Me.txtTA_WS_Mon_WorkIn.MaxLength = 4
        Me.txtTA_WS_Mon_WorkIn.Name = "txtTA_WS_Mon_WorkIn"
        Me.txtTA_WS_Mon_WorkIn.Size = New System.Drawing.Size(57, 20)
        Me.txtTA_WS_Mon_WorkIn.TabIndex = 2
        Me.txtTA_WS_Mon_WorkIn.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtTA_WS_Sun_WorkIn
        '
        Me.txtTA_WS_Sun_WorkIn.Location = New System.Drawing.Point(121, 165)
        Me.txtTA_WS_Sun_WorkIn.MaxLength = 4
        Me.txtTA_WS_Sun_WorkIn.Name = "txtTA_WS_Sun_WorkIn"
        Me.txtTA_WS_Sun_WorkIn.Size = New System.Drawing.Size(57, 20)
        Me.txtTA_WS_Sun_WorkIn.TabIndex = 44
        Me.txtTA_WS_Sun_WorkIn.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cboTA_WS_Sat_DayType
        '
        Me.cboTA_WS_Sat_DayType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTA_WS_Sat_DayType.FormattingEnabled = True
        Me.cboTA_WS_Sat_DayType.Items.AddRange(New Object() {"Work Day", "Off Day"})
        Me.cboTA_WS_Sat_DayType.Location = New System.Drawing.Point(11, 139)
        Me.cboTA_WS_Sat_DayType.Name = "cboTA_WS_Sat_DayType"
        Me.cboTA_WS_Sat_DayType.Size = New System.Drawing.Size(89, 21)
        Me.cboTA_WS_Sat_DayType.TabIndex = 36
        '
        'cboTA_WS_Fri_DayType
        '
        Me.cboTA_WS_Fri_DayType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTA_WS_Fri_DayType.FormattingEnabled = True
        Me.cboTA_WS_Fri_DayType.Items.AddRange(New Object() {"Work Day", "Off Day"})
        Me.cboTA_WS_Fri_DayType.Location = New System.Drawing.Point(11, 112)
        Me.cboTA_WS_Fri_DayType.Name = "cboTA_WS_Fri_DayType"
        Me.cboTA_WS_Fri_DayType.Size = New System.Drawing.Size(89, 21)
        Me.cboTA_WS_Fri_DayType.TabIndex = 29
        '
        'cboTA_WS_Thu_DayType
        '
        Me.cboTA_WS_Thu_DayType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTA_WS_Thu_DayType.FormattingEnabled = True
        Me.cboTA_WS_Thu_DayType.Items.AddRange(New Object() {"Work Day", "Off Day"})
        Me.cboTA_WS_Thu_DayType.Location = New System.Drawing.Point(11, 85)
        Me.cboTA_WS_Thu_DayType.Name = "cboTA_WS_Thu_DayType"
        Me.cboTA_WS_Thu_DayType.Size = New System.Drawing.Size(89, 21)
        Me.cboTA_WS_Thu_DayType.TabIndex = 22
        '
        'cboTA_WS_Wed_DayType
        '
        Me.cboTA_WS_Wed_DayType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTA_WS_Wed_DayType.FormattingEnabled = True
        Me.cboTA_WS_Wed_DayType.Items.AddRange(New Object() {"Work Day", "Off Day"})
        Me.cboTA_WS_Wed_DayType.Location = New System.Drawing.Point(11, 58)
        Me.cboTA_WS_Wed_DayType.Name = "cboTA_WS_Wed_DayType"
        Me.cboTA_WS_Wed_DayType.Size = New System.Drawing.Size(89, 21)
        Me.cboTA_WS_Wed_DayType.TabIndex = 15
        '
        'cboTA_WS_Tue_DayType
        '
        Me.cboTA_WS_Tue_DayType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTA_WS_Tue_DayType.FormattingEnabled = True
        Me.cboTA_WS_Tue_DayType.Items.AddRange(New Object() {"Work Day", "Off Day"})
        Me.cboTA_WS_Tue_DayType.Location = New System.Drawing.Point(11, 31)
        Me.cboTA_WS_Tue_DayType.Name = "cboTA_WS_Tue_DayType"
        Me.cboTA_WS_Tue_DayType.Size = New System.Drawing.Size(89, 21)
        Me.cboTA_WS_Tue_DayType.TabIndex = 8
        '
        'cboTA_WS_Mon_DayType
        '
        Me.cboTA_WS_Mon_DayType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTA_WS_Mon_DayType.FormattingEnabled = True
        Me.cboTA_WS_Mon_DayType.Items.AddRange(New Object() {"Work Day", "Off Day"})
        Me.cboTA_WS_Mon_DayType.Location = New System.Drawing.Point(11, 4)
        Me.cboTA_WS_Mon_DayType.Name = "cboTA_WS_Mon_DayType"
        Me.cboTA_WS_Mon_DayType.Size = New System.Drawing.Size(89, 21)
        Me.cboTA_WS_Mon_DayType.TabIndex = 1
        '
        'cboTA_WS_Sun_DayType
        '
        Me.cboTA_WS_Sun_DayType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTA_WS_Sun_DayType.FormattingEnabled = True
        Me.cboTA_WS_Sun_DayType.Items.AddRange(New Object() {"Work Day", "Off Day"})
        Me.cboTA_WS_Sun_DayType.Location = New System.Drawing.Point(11, 165)
        Me.cboTA_WS_Sun_DayType.Name = "cboTA_WS_Sun_DayType"
        Me.cboTA_WS_Sun_DayType.Size = New System.Drawing.Size(89, 21)
        Me.cboTA_WS_Sun_DayType.TabIndex = 43
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(451, 6)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(53, 13)
        Me.Label13.TabIndex = 19
        Me.Label13.Text = "Work Out"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(286, 6)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(57, 13)
        Me.Label12.TabIndex = 18
        Me.Label12.Text = "Lunch Out"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(13, 195)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(43, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Sunday"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(370, 5)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(49, 13)
        Me.Label11.TabIndex = 17
        Me.Label11.Text = "Lunch In"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(13, 61)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(48, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Tuesday"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(536, 5)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(47, 13)
        Me.Label10.TabIndex = 16
        Me.Label10.Text = "OT Start"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(13, 88)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(64, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Wednesday"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(211, 6)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(45, 13)
        Me.Label9.TabIndex = 15
        Me.Label9.Text = "Work In"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(13, 115)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(51, 13)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Thursday"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(112, 6)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(53, 13)
        Me.Label8.TabIndex = 7
        Me.Label8.Text = "Day Type"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(13, 142)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(35, 13)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "Friday"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(13, 169)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(49, 13)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "Saturday"
        '
        'pnlAttd_FlexibleSchd
        '
        Me.pnlAttd_FlexibleSchd.Controls.Add(Me.GroupBox1)
        Me.pnlAttd_FlexibleSchd.Controls.Add(Me.GroupBox2)
        Me.pnlAttd_FlexibleSchd.Location = New System.Drawing.Point(3, 56)
        Me.pnlAttd_FlexibleSchd.Name = "pnlAttd_FlexibleSchd"
        Me.pnlAttd_FlexibleSchd.Size = New System.Drawing.Size(711, 271)
        Me.pnlAttd_FlexibleSchd.TabIndex = 69
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.pnlFlexSchd_OT)
        Me.GroupBox1.Location = New System.Drawing.Point(359, 10)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(345, 249)
        Me.GroupBox1.TabIndex = 11
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "OT"
        '
        'pnlFlexSchd_OT
        '
        Me.pnlFlexSchd_OT.Controls.Add(Me.nudAttd_WS_Flex_MinDurationStart)
        Me.pnlFlexSchd_OT.Controls.Add(Me.Label59)
        Me.pnlFlexSchd_OT.Controls.Add(Me.nudAttd_WS_Flex_MaxOTDuration)
        Me.pnlFlexSchd_OT.Controls.Add(Me.Label57)
        Me.pnlFlexSchd_OT.Controls.Add(Me.chkAttd_WS_Flex_EnableOT)
        Me.pnlFlexSchd_OT.Controls.Add(Me.Label73)
        Me.pnlFlexSchd_OT.Controls.Add(Me.Label71)
        Me.pnlFlexSchd_OT.Location = New System.Drawing.Point(14, 19)
        Me.pnlFlexSchd_OT.Name = "pnlFlexSchd_OT"
        Me.pnlFlexSchd_OT.Size = New System.Drawing.Size(325, 89)
        Me.pnlFlexSchd_OT.TabIndex = 81
        '
        'nudAttd_WS_Flex_MinDurationStart
        '
        Me.nudAttd_WS_Flex_MinDurationStart.Location = New System.Drawing.Point(218, 54)
        Me.nudAttd_WS_Flex_MinDurationStart.Maximum = New Decimal(New Integer() {60, 0, 0, 0})
        Me.nudAttd_WS_Flex_MinDurationStart.Name = "nudAttd_WS_Flex_MinDurationStart"
        Me.nudAttd_WS_Flex_MinDurationStart.Size = New System.Drawing.Size(60, 20)
        Me.nudAttd_WS_Flex_MinDurationStart.TabIndex = 40
        Me.nudAttd_WS_Flex_MinDurationStart.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Location = New System.Drawing.Point(28, 30)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(94, 13)
        Me.Label59.TabIndex = 3
        Me.Label59.Text = "Max OT Duration :"
        '
        'nudAttd_WS_Flex_MaxOTDuration
        '
        Me.nudAttd_WS_Flex_MaxOTDuration.Location = New System.Drawing.Point(218, 28)
        Me.nudAttd_WS_Flex_MaxOTDuration.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.nudAttd_WS_Flex_MaxOTDuration.Name = "nudAttd_WS_Flex_MaxOTDuration"
        Me.nudAttd_WS_Flex_MaxOTDuration.Size = New System.Drawing.Size(60, 20)
        Me.nudAttd_WS_Flex_MaxOTDuration.TabIndex = 40
        Me.nudAttd_WS_Flex_MaxOTDuration.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Location = New System.Drawing.Point(284, 30)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(23, 13)
        Me.Label57.TabIndex = 22
        Me.Label57.Text = "min"
        '
        'chkAttd_WS_Flex_EnableOT
        '
        Me.chkAttd_WS_Flex_EnableOT.AutoSize = True
        Me.chkAttd_WS_Flex_EnableOT.Location = New System.Drawing.Point(11, 3)
        Me.chkAttd_WS_Flex_EnableOT.Name = "chkAttd_WS_Flex_EnableOT"
        Me.chkAttd_WS_Flex_EnableOT.Size = New System.Drawing.Size(77, 17)
        Me.chkAttd_WS_Flex_EnableOT.TabIndex = 40
        Me.chkAttd_WS_Flex_EnableOT.Text = "Enable OT"
        Me.chkAttd_WS_Flex_EnableOT.UseVisualStyleBackColor = True
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.Location = New System.Drawing.Point(27, 58)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(161, 13)
        Me.Label73.TabIndex = 78
        Me.Label73.Text = "Minimum Duration for OT to Start"
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Location = New System.Drawing.Point(284, 56)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(23, 13)
        Me.Label71.TabIndex = 80
        Me.Label71.Text = "min"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.nudAttd_WS_Flex_TWork_Hour)
        Me.GroupBox2.Controls.Add(Me.nudAttd_WS_Flex_TWork_Min)
        Me.GroupBox2.Controls.Add(Me.Label72)
        Me.GroupBox2.Controls.Add(Me.Label65)
        Me.GroupBox2.Controls.Add(Me.Label54)
        Me.GroupBox2.Controls.Add(Me.Label66)
        Me.GroupBox2.Controls.Add(Me.Label56)
        Me.GroupBox2.Controls.Add(Me.Label76)
        Me.GroupBox2.Controls.Add(Me.pnlFlexSchd_Normal)
        Me.GroupBox2.Location = New System.Drawing.Point(4, 10)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(345, 249)
        Me.GroupBox2.TabIndex = 12
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Normal"
        '
        'nudAttd_WS_Flex_TWork_Hour
        '
        Me.nudAttd_WS_Flex_TWork_Hour.Location = New System.Drawing.Point(137, 19)
        Me.nudAttd_WS_Flex_TWork_Hour.Maximum = New Decimal(New Integer() {23, 0, 0, 0})
        Me.nudAttd_WS_Flex_TWork_Hour.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudAttd_WS_Flex_TWork_Hour.Name = "nudAttd_WS_Flex_TWork_Hour"
        Me.nudAttd_WS_Flex_TWork_Hour.Size = New System.Drawing.Size(60, 20)
        Me.nudAttd_WS_Flex_TWork_Hour.TabIndex = 40
        Me.nudAttd_WS_Flex_TWork_Hour.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudAttd_WS_Flex_TWork_Hour.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'nudAttd_WS_Flex_TWork_Min
        '
        Me.nudAttd_WS_Flex_TWork_Min.Location = New System.Drawing.Point(237, 19)
        Me.nudAttd_WS_Flex_TWork_Min.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.nudAttd_WS_Flex_TWork_Min.Name = "nudAttd_WS_Flex_TWork_Min"
        Me.nudAttd_WS_Flex_TWork_Min.Size = New System.Drawing.Size(60, 20)
        Me.nudAttd_WS_Flex_TWork_Min.TabIndex = 40
        Me.nudAttd_WS_Flex_TWork_Min.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Location = New System.Drawing.Point(125, 83)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(10, 13)
        Me.Label72.TabIndex = 32
        Me.Label72.Text = "-"
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Location = New System.Drawing.Point(303, 21)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(23, 13)
        Me.Label65.TabIndex = 18
        Me.Label65.Text = "min"
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(18, 21)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(97, 13)
        Me.Label54.TabIndex = 0
        Me.Label54.Text = "Total Work Hours :"
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Location = New System.Drawing.Point(203, 21)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(28, 13)
        Me.Label66.TabIndex = 16
        Me.Label66.Text = "hour"
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(18, 194)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(259, 26)
        Me.Label56.TabIndex = 0
        Me.Label56.Text = "(Note : This inlcudes every break such as lunch hour," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "          " & _
            "   tea break, etc)"
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.Location = New System.Drawing.Point(123, 109)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(13, 13)
        Me.Label76.TabIndex = 35
        Me.Label76.Text = "+"
        '
        'pnlFlexSchd_Normal
        '
        Me.pnlFlexSchd_Normal.Controls.Add(Me.nudAttd_WS_Flex_BreakDuration)
        Me.pnlFlexSchd_Normal.Controls.Add(Me.chkAttd_WS_Flex_EnableStartWork)
        Me.pnlFlexSchd_Normal.Controls.Add(Me.nudAttd_WS_Flex_GraceAfter)
        Me.pnlFlexSchd_Normal.Controls.Add(Me.Label74)
        Me.pnlFlexSchd_Normal.Controls.Add(Me.Label69)
        Me.pnlFlexSchd_Normal.Controls.Add(Me.Label67)
        Me.pnlFlexSchd_Normal.Controls.Add(Me.nudAttd_WS_Flex_GraceBefore)
        Me.pnlFlexSchd_Normal.Controls.Add(Me.txtAttd_WS_Flex_StartWorkTime)
        Me.pnlFlexSchd_Normal.Controls.Add(Me.Label55)
        Me.pnlFlexSchd_Normal.Controls.Add(Me.Label68)
        Me.pnlFlexSchd_Normal.Controls.Add(Me.chkAttd_WS_Flex_EnableBreakCalc)
        Me.pnlFlexSchd_Normal.Controls.Add(Me.Label75)
        Me.pnlFlexSchd_Normal.Location = New System.Drawing.Point(12, 45)
        Me.pnlFlexSchd_Normal.Name = "pnlFlexSchd_Normal"
        Me.pnlFlexSchd_Normal.Size = New System.Drawing.Size(326, 144)
        Me.pnlFlexSchd_Normal.TabIndex = 41
        '
        'nudAttd_WS_Flex_BreakDuration
        '
        Me.nudAttd_WS_Flex_BreakDuration.Location = New System.Drawing.Point(225, 114)
        Me.nudAttd_WS_Flex_BreakDuration.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.nudAttd_WS_Flex_BreakDuration.Name = "nudAttd_WS_Flex_BreakDuration"
        Me.nudAttd_WS_Flex_BreakDuration.Size = New System.Drawing.Size(60, 20)
        Me.nudAttd_WS_Flex_BreakDuration.TabIndex = 40
        Me.nudAttd_WS_Flex_BreakDuration.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'chkAttd_WS_Flex_EnableStartWork
        '
        Me.chkAttd_WS_Flex_EnableStartWork.AutoSize = True
        Me.chkAttd_WS_Flex_EnableStartWork.Location = New System.Drawing.Point(9, 11)
        Me.chkAttd_WS_Flex_EnableStartWork.Name = "chkAttd_WS_Flex_EnableStartWork"
        Me.chkAttd_WS_Flex_EnableStartWork.Size = New System.Drawing.Size(97, 17)
        Me.chkAttd_WS_Flex_EnableStartWork.TabIndex = 37
        Me.chkAttd_WS_Flex_EnableStartWork.Text = "Start Working :"
        Me.chkAttd_WS_Flex_EnableStartWork.UseVisualStyleBackColor = True
        '
        'nudAttd_WS_Flex_GraceAfter
        '
        Me.nudAttd_WS_Flex_GraceAfter.Location = New System.Drawing.Point(125, 62)
        Me.nudAttd_WS_Flex_GraceAfter.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.nudAttd_WS_Flex_GraceAfter.Name = "nudAttd_WS_Flex_GraceAfter"
        Me.nudAttd_WS_Flex_GraceAfter.Size = New System.Drawing.Size(60, 20)
        Me.nudAttd_WS_Flex_GraceAfter.TabIndex = 40
        Me.nudAttd_WS_Flex_GraceAfter.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.Location = New System.Drawing.Point(191, 37)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(23, 13)
        Me.Label74.TabIndex = 33
        Me.Label74.Text = "min"
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Location = New System.Drawing.Point(291, 116)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(23, 13)
        Me.Label69.TabIndex = 22
        Me.Label69.Text = "min"
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Location = New System.Drawing.Point(191, 12)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(45, 13)
        Me.Label67.TabIndex = 26
        Me.Label67.Text = "(HHmm)"
        '
        'nudAttd_WS_Flex_GraceBefore
        '
        Me.nudAttd_WS_Flex_GraceBefore.Location = New System.Drawing.Point(124, 35)
        Me.nudAttd_WS_Flex_GraceBefore.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.nudAttd_WS_Flex_GraceBefore.Name = "nudAttd_WS_Flex_GraceBefore"
        Me.nudAttd_WS_Flex_GraceBefore.Size = New System.Drawing.Size(60, 20)
        Me.nudAttd_WS_Flex_GraceBefore.TabIndex = 40
        Me.nudAttd_WS_Flex_GraceBefore.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtAttd_WS_Flex_StartWorkTime
        '
        Me.txtAttd_WS_Flex_StartWorkTime.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.txtAttd_WS_Flex_StartWorkTime.Location = New System.Drawing.Point(125, 9)
        Me.txtAttd_WS_Flex_StartWorkTime.MaxLength = 4
        Me.txtAttd_WS_Flex_StartWorkTime.Name = "txtAttd_WS_Flex_StartWorkTime"
        Me.txtAttd_WS_Flex_StartWorkTime.Size = New System.Drawing.Size(60, 20)
        Me.txtAttd_WS_Flex_StartWorkTime.TabIndex = 28
        Me.txtAttd_WS_Flex_StartWorkTime.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(28, 116)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(92, 13)
        Me.Label55.TabIndex = 39
        Me.Label55.Text = "Breaks Duration  :"
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Location = New System.Drawing.Point(28, 37)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(75, 13)
        Me.Label68.TabIndex = 30
        Me.Label68.Text = "Grace Period :"
        '
        'chkAttd_WS_Flex_EnableBreakCalc
        '
        Me.chkAttd_WS_Flex_EnableBreakCalc.AutoSize = True
        Me.chkAttd_WS_Flex_EnableBreakCalc.Location = New System.Drawing.Point(9, 94)
        Me.chkAttd_WS_Flex_EnableBreakCalc.Name = "chkAttd_WS_Flex_EnableBreakCalc"
        Me.chkAttd_WS_Flex_EnableBreakCalc.Size = New System.Drawing.Size(145, 17)
        Me.chkAttd_WS_Flex_EnableBreakCalc.TabIndex = 38
        Me.chkAttd_WS_Flex_EnableBreakCalc.Text = "Enable Break Calculation"
        Me.chkAttd_WS_Flex_EnableBreakCalc.UseVisualStyleBackColor = True
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.Location = New System.Drawing.Point(191, 64)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(23, 13)
        Me.Label75.TabIndex = 36
        Me.Label75.Text = "min"
        '
        'tbProcessAttd
        '
        Me.tbProcessAttd.Controls.Add(Me.Label49)
        Me.tbProcessAttd.Controls.Add(Me.pnlTA_PAD_PBar)
        Me.tbProcessAttd.Controls.Add(Me.rdoTA_PAD_Range)
        Me.tbProcessAttd.Controls.Add(Me.pnlTA_PAD_Weekly)
        Me.tbProcessAttd.Controls.Add(Me.btnTA_PAD_Close)
        Me.tbProcessAttd.Controls.Add(Me.rdoTA_PAD_Monthly)
        Me.tbProcessAttd.Controls.Add(Me.btnTA_PAD_Process)
        Me.tbProcessAttd.Controls.Add(Me.pnlTA_PAD_Daily)
        Me.tbProcessAttd.Controls.Add(Me.rdoTA_PAD_Daily)
        Me.tbProcessAttd.Controls.Add(Me.pnlTA_PAD_Monthly)
        Me.tbProcessAttd.Location = New System.Drawing.Point(4, 22)
        Me.tbProcessAttd.Name = "tbProcessAttd"
        Me.tbProcessAttd.Padding = New System.Windows.Forms.Padding(3)
        Me.tbProcessAttd.Size = New System.Drawing.Size(714, 371)
        Me.tbProcessAttd.TabIndex = 1
        Me.tbProcessAttd.Text = "Process Attendance Data"
        Me.tbProcessAttd.UseVisualStyleBackColor = True
        '
        'pnlTA_PAD_PBar
        '
        Me.pnlTA_PAD_PBar.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlTA_PAD_PBar.Controls.Add(Me.txtTA_PAD_BarMsg)
        Me.pnlTA_PAD_PBar.Controls.Add(Me.pgbTA_PAD)
        Me.pnlTA_PAD_PBar.Controls.Add(Me.TextBox44)
        Me.pnlTA_PAD_PBar.Location = New System.Drawing.Point(165, 119)
        Me.pnlTA_PAD_PBar.Name = "pnlTA_PAD_PBar"
        Me.pnlTA_PAD_PBar.Size = New System.Drawing.Size(428, 74)
        Me.pnlTA_PAD_PBar.TabIndex = 7
        '
        'txtTA_PAD_BarMsg
        '
        Me.txtTA_PAD_BarMsg.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTA_PAD_BarMsg.Location = New System.Drawing.Point(15, 6)
        Me.txtTA_PAD_BarMsg.Name = "txtTA_PAD_BarMsg"
        Me.txtTA_PAD_BarMsg.Size = New System.Drawing.Size(395, 13)
        Me.txtTA_PAD_BarMsg.TabIndex = 2
        Me.txtTA_PAD_BarMsg.Text = "Processing Cards"
        Me.txtTA_PAD_BarMsg.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'pgbTA_PAD
        '
        Me.pgbTA_PAD.Location = New System.Drawing.Point(15, 22)
        Me.pgbTA_PAD.Name = "pgbTA_PAD"
        Me.pgbTA_PAD.Size = New System.Drawing.Size(395, 23)
        Me.pgbTA_PAD.TabIndex = 0
        '
        'TextBox44
        '
        Me.TextBox44.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox44.Location = New System.Drawing.Point(15, 51)
        Me.TextBox44.Name = "TextBox44"
        Me.TextBox44.Size = New System.Drawing.Size(395, 13)
        Me.TextBox44.TabIndex = 1
        Me.TextBox44.Text = "Processing Data..."
        Me.TextBox44.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'rdoTA_PAD_Range
        '
        Me.rdoTA_PAD_Range.AutoSize = True
        Me.rdoTA_PAD_Range.Location = New System.Drawing.Point(390, 28)
        Me.rdoTA_PAD_Range.Name = "rdoTA_PAD_Range"
        Me.rdoTA_PAD_Range.Size = New System.Drawing.Size(98, 17)
        Me.rdoTA_PAD_Range.TabIndex = 12
        Me.rdoTA_PAD_Range.Text = "Process Range"
        Me.rdoTA_PAD_Range.UseVisualStyleBackColor = True
        '
        'pnlTA_PAD_Weekly
        '
        Me.pnlTA_PAD_Weekly.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlTA_PAD_Weekly.Controls.Add(Me.dtpTA_PAD_EDate)
        Me.pnlTA_PAD_Weekly.Controls.Add(Me.ComboBox1)
        Me.pnlTA_PAD_Weekly.Controls.Add(Me.Label35)
        Me.pnlTA_PAD_Weekly.Controls.Add(Me.dtpTA_PAD_SDate)
        Me.pnlTA_PAD_Weekly.Controls.Add(Me.cboTA_PAD_Week)
        Me.pnlTA_PAD_Weekly.Controls.Add(Me.Label37)
        Me.pnlTA_PAD_Weekly.Enabled = False
        Me.pnlTA_PAD_Weekly.Location = New System.Drawing.Point(390, 57)
        Me.pnlTA_PAD_Weekly.Name = "pnlTA_PAD_Weekly"
        Me.pnlTA_PAD_Weekly.Size = New System.Drawing.Size(283, 58)
        Me.pnlTA_PAD_Weekly.TabIndex = 11
        '
        'dtpTA_PAD_EDate
        '
        Me.dtpTA_PAD_EDate.CustomFormat = "dd/MM/yyyy"
        Me.dtpTA_PAD_EDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpTA_PAD_EDate.Location = New System.Drawing.Point(156, 25)
        Me.dtpTA_PAD_EDate.Name = "dtpTA_PAD_EDate"
        Me.dtpTA_PAD_EDate.Size = New System.Drawing.Size(100, 20)
        Me.dtpTA_PAD_EDate.TabIndex = 16
        Me.dtpTA_PAD_EDate.Value = New Date(2007, 11, 5, 0, 0, 0, 0)
        '
        'ComboBox1
        '
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Items.AddRange(New Object() {"1", "2", "3", "4"})
        Me.ComboBox1.Location = New System.Drawing.Point(156, 25)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(80, 21)
        Me.ComboBox1.TabIndex = 15
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(153, 8)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(52, 13)
        Me.Label35.TabIndex = 14
        Me.Label35.Text = "End Date"
        '
        'dtpTA_PAD_SDate
        '
        Me.dtpTA_PAD_SDate.Checked = False
        Me.dtpTA_PAD_SDate.CustomFormat = "dd/MM/yyyy"
        Me.dtpTA_PAD_SDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpTA_PAD_SDate.Location = New System.Drawing.Point(21, 25)
        Me.dtpTA_PAD_SDate.Name = "dtpTA_PAD_SDate"
        Me.dtpTA_PAD_SDate.Size = New System.Drawing.Size(100, 20)
        Me.dtpTA_PAD_SDate.TabIndex = 13
        Me.dtpTA_PAD_SDate.Value = New Date(2007, 11, 5, 0, 0, 0, 0)
        '
        'cboTA_PAD_Week
        '
        Me.cboTA_PAD_Week.FormattingEnabled = True
        Me.cboTA_PAD_Week.Items.AddRange(New Object() {"1", "2", "3", "4"})
        Me.cboTA_PAD_Week.Location = New System.Drawing.Point(21, 25)
        Me.cboTA_PAD_Week.Name = "cboTA_PAD_Week"
        Me.cboTA_PAD_Week.Size = New System.Drawing.Size(80, 21)
        Me.cboTA_PAD_Week.TabIndex = 12
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(18, 8)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(55, 13)
        Me.Label37.TabIndex = 11
        Me.Label37.Text = "Start Date"
        '
        'btnTA_PAD_Close
        '
        Me.btnTA_PAD_Close.Location = New System.Drawing.Point(416, 319)
        Me.btnTA_PAD_Close.Name = "btnTA_PAD_Close"
        Me.btnTA_PAD_Close.Size = New System.Drawing.Size(100, 25)
        Me.btnTA_PAD_Close.TabIndex = 8
        Me.btnTA_PAD_Close.Text = "Close"
        Me.btnTA_PAD_Close.UseVisualStyleBackColor = True
        '
        'rdoTA_PAD_Monthly
        '
        Me.rdoTA_PAD_Monthly.AutoSize = True
        Me.rdoTA_PAD_Monthly.Location = New System.Drawing.Point(392, 134)
        Me.rdoTA_PAD_Monthly.Name = "rdoTA_PAD_Monthly"
        Me.rdoTA_PAD_Monthly.Size = New System.Drawing.Size(103, 17)
        Me.rdoTA_PAD_Monthly.TabIndex = 1
        Me.rdoTA_PAD_Monthly.Text = "Process Monthly"
        Me.rdoTA_PAD_Monthly.UseVisualStyleBackColor = True
        '
        'btnTA_PAD_Process
        '
        Me.btnTA_PAD_Process.Location = New System.Drawing.Point(188, 319)
        Me.btnTA_PAD_Process.Name = "btnTA_PAD_Process"
        Me.btnTA_PAD_Process.Size = New System.Drawing.Size(100, 25)
        Me.btnTA_PAD_Process.TabIndex = 6
        Me.btnTA_PAD_Process.Text = "Process"
        Me.btnTA_PAD_Process.UseVisualStyleBackColor = True
        '
        'pnlTA_PAD_Daily
        '
        Me.pnlTA_PAD_Daily.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlTA_PAD_Daily.Controls.Add(Me.txtTA_PAD_Date)
        Me.pnlTA_PAD_Daily.Controls.Add(Me.mtcTA_PAD_Date)
        Me.pnlTA_PAD_Daily.Controls.Add(Me.Label15)
        Me.pnlTA_PAD_Daily.Location = New System.Drawing.Point(37, 57)
        Me.pnlTA_PAD_Daily.Name = "pnlTA_PAD_Daily"
        Me.pnlTA_PAD_Daily.Size = New System.Drawing.Size(307, 240)
        Me.pnlTA_PAD_Daily.TabIndex = 5
        '
        'txtTA_PAD_Date
        '
        Me.txtTA_PAD_Date.Location = New System.Drawing.Point(90, 16)
        Me.txtTA_PAD_Date.Name = "txtTA_PAD_Date"
        Me.txtTA_PAD_Date.ReadOnly = True
        Me.txtTA_PAD_Date.Size = New System.Drawing.Size(121, 20)
        Me.txtTA_PAD_Date.TabIndex = 3
        '
        'mtcTA_PAD_Date
        '
        Me.mtcTA_PAD_Date.Location = New System.Drawing.Point(16, 55)
        Me.mtcTA_PAD_Date.Name = "mtcTA_PAD_Date"
        Me.mtcTA_PAD_Date.TabIndex = 4
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(13, 20)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(71, 13)
        Me.Label15.TabIndex = 2
        Me.Label15.Text = "Process Date"
        '
        'rdoTA_PAD_Daily
        '
        Me.rdoTA_PAD_Daily.AutoSize = True
        Me.rdoTA_PAD_Daily.Location = New System.Drawing.Point(37, 28)
        Me.rdoTA_PAD_Daily.Name = "rdoTA_PAD_Daily"
        Me.rdoTA_PAD_Daily.Size = New System.Drawing.Size(89, 17)
        Me.rdoTA_PAD_Daily.TabIndex = 0
        Me.rdoTA_PAD_Daily.Text = "Process Daily"
        Me.rdoTA_PAD_Daily.UseVisualStyleBackColor = True
        '
        'pnlTA_PAD_Monthly
        '
        Me.pnlTA_PAD_Monthly.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlTA_PAD_Monthly.Controls.Add(Me.nudTA_PAD_Year)
        Me.pnlTA_PAD_Monthly.Controls.Add(Me.Label17)
        Me.pnlTA_PAD_Monthly.Controls.Add(Me.cboTA_PAD_Month)
        Me.pnlTA_PAD_Monthly.Controls.Add(Me.Label16)
        Me.pnlTA_PAD_Monthly.Controls.Add(Me.rdbOtherReport)
        Me.pnlTA_PAD_Monthly.Controls.Add(Me.rdbReport)
        Me.pnlTA_PAD_Monthly.Enabled = False
        Me.pnlTA_PAD_Monthly.Location = New System.Drawing.Point(390, 157)
        Me.pnlTA_PAD_Monthly.Name = "pnlTA_PAD_Monthly"
        Me.pnlTA_PAD_Monthly.Size = New System.Drawing.Size(283, 140)
        Me.pnlTA_PAD_Monthly.TabIndex = 5
        '
        'nudTA_PAD_Year
        '
        Me.nudTA_PAD_Year.Location = New System.Drawing.Point(37, 83)
        Me.nudTA_PAD_Year.Maximum = New Decimal(New Integer() {2099, 0, 0, 0})
        Me.nudTA_PAD_Year.Minimum = New Decimal(New Integer() {1980, 0, 0, 0})
        Me.nudTA_PAD_Year.Name = "nudTA_PAD_Year"
        Me.nudTA_PAD_Year.Size = New System.Drawing.Size(215, 20)
        Me.nudTA_PAD_Year.TabIndex = 9
        Me.nudTA_PAD_Year.Value = New Decimal(New Integer() {2007, 0, 0, 0})
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(36, 67)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(29, 13)
        Me.Label17.TabIndex = 8
        Me.Label17.Text = "Year"
        '
        'cboTA_PAD_Month
        '
        Me.cboTA_PAD_Month.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTA_PAD_Month.FormattingEnabled = True
        Me.cboTA_PAD_Month.Items.AddRange(New Object() {"January", "February", "March", "April", "May", "June", "July", "August", "September", "October", "November", "December"})
        Me.cboTA_PAD_Month.Location = New System.Drawing.Point(37, 38)
        Me.cboTA_PAD_Month.Name = "cboTA_PAD_Month"
        Me.cboTA_PAD_Month.Size = New System.Drawing.Size(213, 21)
        Me.cboTA_PAD_Month.TabIndex = 7
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(36, 22)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(37, 13)
        Me.Label16.TabIndex = 6
        Me.Label16.Text = "Month"
        '
        'rdbOtherReport
        '
        Me.rdbOtherReport.AutoSize = True
        Me.rdbOtherReport.Location = New System.Drawing.Point(180, 118)
        Me.rdbOtherReport.Name = "rdbOtherReport"
        Me.rdbOtherReport.Size = New System.Drawing.Size(86, 17)
        Me.rdbOtherReport.TabIndex = 11
        Me.rdbOtherReport.Text = "Other Report"
        Me.rdbOtherReport.UseVisualStyleBackColor = True
        Me.rdbOtherReport.Visible = False
        '
        'rdbReport
        '
        Me.rdbReport.Checked = True
        Me.rdbReport.Location = New System.Drawing.Point(48, 109)
        Me.rdbReport.Name = "rdbReport"
        Me.rdbReport.Size = New System.Drawing.Size(110, 34)
        Me.rdbReport.TabIndex = 10
        Me.rdbReport.TabStop = True
        Me.rdbReport.Text = "Work In and Work Out Report"
        Me.rdbReport.UseVisualStyleBackColor = True
        Me.rdbReport.Visible = False
        '
        'tbAttdReport
        '
        Me.tbAttdReport.Controls.Add(Me.Label32)
        Me.tbAttdReport.Controls.Add(Me.Label24)
        Me.tbAttdReport.Controls.Add(Me.pnlWait)
        Me.tbAttdReport.Controls.Add(Me.mtcTA_Rpt_Filter)
        Me.tbAttdReport.Controls.Add(Me.Label19)
        Me.tbAttdReport.Controls.Add(Me.cboTA_Rpt_Type)
        Me.tbAttdReport.Controls.Add(Me.Label18)
        Me.tbAttdReport.Controls.Add(Me.btnTA_Rpt_Close)
        Me.tbAttdReport.Controls.Add(Me.btnTA_Rpt_View)
        Me.tbAttdReport.Controls.Add(Me.pnlTA_Rpt_MonthlyAttd)
        Me.tbAttdReport.Controls.Add(Me.pnlTA_Rpt_Daily)
        Me.tbAttdReport.Controls.Add(Me.pnlTA_Rpt_TimeSheet)
        Me.tbAttdReport.Controls.Add(Me.pnlTA_Rpt_MonthlySumm)
        Me.tbAttdReport.Location = New System.Drawing.Point(4, 22)
        Me.tbAttdReport.Name = "tbAttdReport"
        Me.tbAttdReport.Padding = New System.Windows.Forms.Padding(3)
        Me.tbAttdReport.Size = New System.Drawing.Size(714, 371)
        Me.tbAttdReport.TabIndex = 2
        Me.tbAttdReport.Text = "Attendance Reports"
        Me.tbAttdReport.UseVisualStyleBackColor = True
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.Red
        Me.Label32.Location = New System.Drawing.Point(176, 324)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(341, 13)
        Me.Label32.TabIndex = 21
        Me.Label32.Text = "*Work Hour calculation is determine by the Work Schedule"
        '
        'Label24
        '
        Me.Label24.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Label24.Location = New System.Drawing.Point(17, 340)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(689, 28)
        Me.Label24.TabIndex = 20
        Me.Label24.Text = resources.GetString("Label24.Text")
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Label24.Visible = False
        '
        'pnlWait
        '
        Me.pnlWait.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlWait.Controls.Add(Me.Label58)
        Me.pnlWait.Location = New System.Drawing.Point(238, 107)
        Me.pnlWait.Name = "pnlWait"
        Me.pnlWait.Size = New System.Drawing.Size(257, 68)
        Me.pnlWait.TabIndex = 19
        Me.pnlWait.Visible = False
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label58.Location = New System.Drawing.Point(52, 21)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(159, 25)
        Me.Label58.TabIndex = 0
        Me.Label58.Text = "Please Wait..."
        '
        'mtcTA_Rpt_Filter
        '
        Me.mtcTA_Rpt_Filter.Location = New System.Drawing.Point(416, 90)
        Me.mtcTA_Rpt_Filter.Name = "mtcTA_Rpt_Filter"
        Me.mtcTA_Rpt_Filter.TabIndex = 14
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(8, 51)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(78, 13)
        Me.Label19.TabIndex = 13
        Me.Label19.Text = "Report Filtering"
        '
        'cboTA_Rpt_Type
        '
        Me.cboTA_Rpt_Type.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTA_Rpt_Type.FormattingEnabled = True
        Me.cboTA_Rpt_Type.Items.AddRange(New Object() {"Time Sheet Report", "Daily Attendance Report", "Daily Attendance Summary Report", "Monthly Attendance Report", "Monthly Summary Report", "Work In and Work Out Report", "Old Daily Attendance Report (First In Last Out)", "Old Monthly Attendance Report (First In Last Out)"})
        Me.cboTA_Rpt_Type.Location = New System.Drawing.Point(138, 17)
        Me.cboTA_Rpt_Type.Name = "cboTA_Rpt_Type"
        Me.cboTA_Rpt_Type.Size = New System.Drawing.Size(253, 21)
        Me.cboTA_Rpt_Type.TabIndex = 12
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(8, 20)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(124, 13)
        Me.Label18.TabIndex = 11
        Me.Label18.Text = "Attendance Report Type"
        '
        'btnTA_Rpt_Close
        '
        Me.btnTA_Rpt_Close.Location = New System.Drawing.Point(410, 293)
        Me.btnTA_Rpt_Close.Name = "btnTA_Rpt_Close"
        Me.btnTA_Rpt_Close.Size = New System.Drawing.Size(100, 25)
        Me.btnTA_Rpt_Close.TabIndex = 10
        Me.btnTA_Rpt_Close.Text = "Close"
        Me.btnTA_Rpt_Close.UseVisualStyleBackColor = True
        '
        'btnTA_Rpt_View
        '
        Me.btnTA_Rpt_View.Location = New System.Drawing.Point(182, 293)
        Me.btnTA_Rpt_View.Name = "btnTA_Rpt_View"
        Me.btnTA_Rpt_View.Size = New System.Drawing.Size(100, 25)
        Me.btnTA_Rpt_View.TabIndex = 9
        Me.btnTA_Rpt_View.Text = "View Report"
        Me.btnTA_Rpt_View.UseVisualStyleBackColor = True
        '
        'pnlTA_Rpt_MonthlyAttd
        '
        Me.pnlTA_Rpt_MonthlyAttd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlTA_Rpt_MonthlyAttd.Controls.Add(Me.lblTA_Rpt_Monthly_StaffNo)
        Me.pnlTA_Rpt_MonthlyAttd.Controls.Add(Me.lblTA_Rpt_Monthly_Dept)
        Me.pnlTA_Rpt_MonthlyAttd.Controls.Add(Me.cboTA_Rpt_Monthly_Dept_From)
        Me.pnlTA_Rpt_MonthlyAttd.Controls.Add(Me.Label38)
        Me.pnlTA_Rpt_MonthlyAttd.Controls.Add(Me.Label36)
        Me.pnlTA_Rpt_MonthlyAttd.Controls.Add(Me.cboTA_Rpt_Monthly_StaffNo_To)
        Me.pnlTA_Rpt_MonthlyAttd.Controls.Add(Me.cboTA_Rpt_Monthly_StaffNo_From)
        Me.pnlTA_Rpt_MonthlyAttd.Controls.Add(Me.nudTA_Rpt_Monthly_Year)
        Me.pnlTA_Rpt_MonthlyAttd.Controls.Add(Me.cboTA_Rpt_Monthly_SortBy)
        Me.pnlTA_Rpt_MonthlyAttd.Controls.Add(Me.Label26)
        Me.pnlTA_Rpt_MonthlyAttd.Controls.Add(Me.Label27)
        Me.pnlTA_Rpt_MonthlyAttd.Controls.Add(Me.cboTA_Rpt_Monthly_Month)
        Me.pnlTA_Rpt_MonthlyAttd.Controls.Add(Me.Label28)
        Me.pnlTA_Rpt_MonthlyAttd.Controls.Add(Me.cboTA_Rpt_Monthly_Dept_To)
        Me.pnlTA_Rpt_MonthlyAttd.Location = New System.Drawing.Point(11, 79)
        Me.pnlTA_Rpt_MonthlyAttd.Name = "pnlTA_Rpt_MonthlyAttd"
        Me.pnlTA_Rpt_MonthlyAttd.Size = New System.Drawing.Size(380, 211)
        Me.pnlTA_Rpt_MonthlyAttd.TabIndex = 17
        '
        'lblTA_Rpt_Monthly_StaffNo
        '
        Me.lblTA_Rpt_Monthly_StaffNo.AutoSize = True
        Me.lblTA_Rpt_Monthly_StaffNo.Location = New System.Drawing.Point(14, 127)
        Me.lblTA_Rpt_Monthly_StaffNo.Name = "lblTA_Rpt_Monthly_StaffNo"
        Me.lblTA_Rpt_Monthly_StaffNo.Size = New System.Drawing.Size(46, 13)
        Me.lblTA_Rpt_Monthly_StaffNo.TabIndex = 29
        Me.lblTA_Rpt_Monthly_StaffNo.Text = "Staff No"
        '
        'lblTA_Rpt_Monthly_Dept
        '
        Me.lblTA_Rpt_Monthly_Dept.AutoSize = True
        Me.lblTA_Rpt_Monthly_Dept.Location = New System.Drawing.Point(14, 93)
        Me.lblTA_Rpt_Monthly_Dept.Name = "lblTA_Rpt_Monthly_Dept"
        Me.lblTA_Rpt_Monthly_Dept.Size = New System.Drawing.Size(62, 13)
        Me.lblTA_Rpt_Monthly_Dept.TabIndex = 28
        Me.lblTA_Rpt_Monthly_Dept.Text = "Department"
        '
        'cboTA_Rpt_Monthly_Dept_From
        '
        Me.cboTA_Rpt_Monthly_Dept_From.FormattingEnabled = True
        Me.cboTA_Rpt_Monthly_Dept_From.Location = New System.Drawing.Point(87, 89)
        Me.cboTA_Rpt_Monthly_Dept_From.Name = "cboTA_Rpt_Monthly_Dept_From"
        Me.cboTA_Rpt_Monthly_Dept_From.Size = New System.Drawing.Size(125, 21)
        Me.cboTA_Rpt_Monthly_Dept_From.TabIndex = 24
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(219, 126)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(20, 13)
        Me.Label38.TabIndex = 26
        Me.Label38.Text = "To"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(219, 92)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(20, 13)
        Me.Label36.TabIndex = 26
        Me.Label36.Text = "To"
        '
        'cboTA_Rpt_Monthly_StaffNo_To
        '
        Me.cboTA_Rpt_Monthly_StaffNo_To.FormattingEnabled = True
        Me.cboTA_Rpt_Monthly_StaffNo_To.Location = New System.Drawing.Point(245, 124)
        Me.cboTA_Rpt_Monthly_StaffNo_To.Name = "cboTA_Rpt_Monthly_StaffNo_To"
        Me.cboTA_Rpt_Monthly_StaffNo_To.Size = New System.Drawing.Size(125, 21)
        Me.cboTA_Rpt_Monthly_StaffNo_To.TabIndex = 25
        '
        'cboTA_Rpt_Monthly_StaffNo_From
        '
        Me.cboTA_Rpt_Monthly_StaffNo_From.FormattingEnabled = True
        Me.cboTA_Rpt_Monthly_StaffNo_From.Location = New System.Drawing.Point(87, 122)
        Me.cboTA_Rpt_Monthly_StaffNo_From.Name = "cboTA_Rpt_Monthly_StaffNo_From"
        Me.cboTA_Rpt_Monthly_StaffNo_From.Size = New System.Drawing.Size(125, 21)
        Me.cboTA_Rpt_Monthly_StaffNo_From.TabIndex = 25
        '
        'nudTA_Rpt_Monthly_Year
        '
        Me.nudTA_Rpt_Monthly_Year.Location = New System.Drawing.Point(87, 55)
        Me.nudTA_Rpt_Monthly_Year.Maximum = New Decimal(New Integer() {2099, 0, 0, 0})
        Me.nudTA_Rpt_Monthly_Year.Minimum = New Decimal(New Integer() {1990, 0, 0, 0})
        Me.nudTA_Rpt_Monthly_Year.Name = "nudTA_Rpt_Monthly_Year"
        Me.nudTA_Rpt_Monthly_Year.Size = New System.Drawing.Size(125, 20)
        Me.nudTA_Rpt_Monthly_Year.TabIndex = 21
        Me.nudTA_Rpt_Monthly_Year.Value = New Decimal(New Integer() {2007, 0, 0, 0})
        '
        'cboTA_Rpt_Monthly_SortBy
        '
        Me.cboTA_Rpt_Monthly_SortBy.FormattingEnabled = True
        Me.cboTA_Rpt_Monthly_SortBy.Items.AddRange(New Object() {"Name", "Staff No", "Department"})
        Me.cboTA_Rpt_Monthly_SortBy.Location = New System.Drawing.Point(87, 164)
        Me.cboTA_Rpt_Monthly_SortBy.Name = "cboTA_Rpt_Monthly_SortBy"
        Me.cboTA_Rpt_Monthly_SortBy.Size = New System.Drawing.Size(126, 21)
        Me.cboTA_Rpt_Monthly_SortBy.TabIndex = 20
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(14, 168)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(41, 13)
        Me.Label26.TabIndex = 18
        Me.Label26.Text = "Sort By"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(14, 57)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(29, 13)
        Me.Label27.TabIndex = 16
        Me.Label27.Text = "Year"
        '
        'cboTA_Rpt_Monthly_Month
        '
        Me.cboTA_Rpt_Monthly_Month.FormattingEnabled = True
        Me.cboTA_Rpt_Monthly_Month.Items.AddRange(New Object() {"January", "February", "March", "April", "May", "June", "July", "August", "September", "October", "November", "December"})
        Me.cboTA_Rpt_Monthly_Month.Location = New System.Drawing.Point(87, 19)
        Me.cboTA_Rpt_Monthly_Month.Name = "cboTA_Rpt_Monthly_Month"
        Me.cboTA_Rpt_Monthly_Month.Size = New System.Drawing.Size(125, 21)
        Me.cboTA_Rpt_Monthly_Month.TabIndex = 17
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(14, 23)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(37, 13)
        Me.Label28.TabIndex = 16
        Me.Label28.Text = "Month"
        '
        'cboTA_Rpt_Monthly_Dept_To
        '
        Me.cboTA_Rpt_Monthly_Dept_To.FormattingEnabled = True
        Me.cboTA_Rpt_Monthly_Dept_To.Location = New System.Drawing.Point(245, 90)
        Me.cboTA_Rpt_Monthly_Dept_To.Name = "cboTA_Rpt_Monthly_Dept_To"
        Me.cboTA_Rpt_Monthly_Dept_To.Size = New System.Drawing.Size(125, 21)
        Me.cboTA_Rpt_Monthly_Dept_To.TabIndex = 27
        '
        'pnlTA_Rpt_Daily
        '
        Me.pnlTA_Rpt_Daily.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlTA_Rpt_Daily.Controls.Add(Me.cboTA_Rpt_Daily_Name_To)
        Me.pnlTA_Rpt_Daily.Controls.Add(Me.Label42)
        Me.pnlTA_Rpt_Daily.Controls.Add(Me.cboTA_Rpt_Daily_Name_From)
        Me.pnlTA_Rpt_Daily.Controls.Add(Me.rdoTA_Rpt_Daily_Name)
        Me.pnlTA_Rpt_Daily.Controls.Add(Me.cboTA_Rpt_Daily_Department_To)
        Me.pnlTA_Rpt_Daily.Controls.Add(Me.cboTA_Rpt_Daily_Remarks_To)
        Me.pnlTA_Rpt_Daily.Controls.Add(Me.Label41)
        Me.pnlTA_Rpt_Daily.Controls.Add(Me.lblDailyAttdRemarksTo)
        Me.pnlTA_Rpt_Daily.Controls.Add(Me.Label39)
        Me.pnlTA_Rpt_Daily.Controls.Add(Me.cboTA_Rpt_Daily_StaffNo_To)
        Me.pnlTA_Rpt_Daily.Controls.Add(Me.cboTA_Rpt_Daily_StaffNo_From)
        Me.pnlTA_Rpt_Daily.Controls.Add(Me.rdoTA_Rpt_Daily_StaffNo)
        Me.pnlTA_Rpt_Daily.Controls.Add(Me.cboTA_Rpt_Daily_SortBy)
        Me.pnlTA_Rpt_Daily.Controls.Add(Me.cboTA_Rpt_Daily_Remarks_From)
        Me.pnlTA_Rpt_Daily.Controls.Add(Me.Label23)
        Me.pnlTA_Rpt_Daily.Controls.Add(Me.lblDailyAttdRemarks)
        Me.pnlTA_Rpt_Daily.Controls.Add(Me.cboTA_Rpt_Daily_Department_From)
        Me.pnlTA_Rpt_Daily.Controls.Add(Me.lblTA_Rpt_Daily_Dept)
        Me.pnlTA_Rpt_Daily.Location = New System.Drawing.Point(11, 79)
        Me.pnlTA_Rpt_Daily.Name = "pnlTA_Rpt_Daily"
        Me.pnlTA_Rpt_Daily.Size = New System.Drawing.Size(380, 211)
        Me.pnlTA_Rpt_Daily.TabIndex = 16
        '
        'cboTA_Rpt_Daily_Name_To
        '
        Me.cboTA_Rpt_Daily_Name_To.FormattingEnabled = True
        Me.cboTA_Rpt_Daily_Name_To.Location = New System.Drawing.Point(245, 90)
        Me.cboTA_Rpt_Daily_Name_To.Name = "cboTA_Rpt_Daily_Name_To"
        Me.cboTA_Rpt_Daily_Name_To.Size = New System.Drawing.Size(125, 21)
        Me.cboTA_Rpt_Daily_Name_To.TabIndex = 38
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(219, 92)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(20, 13)
        Me.Label42.TabIndex = 37
        Me.Label42.Text = "To"
        '
        'cboTA_Rpt_Daily_Name_From
        '
        Me.cboTA_Rpt_Daily_Name_From.FormattingEnabled = True
        Me.cboTA_Rpt_Daily_Name_From.Location = New System.Drawing.Point(87, 89)
        Me.cboTA_Rpt_Daily_Name_From.Name = "cboTA_Rpt_Daily_Name_From"
        Me.cboTA_Rpt_Daily_Name_From.Size = New System.Drawing.Size(125, 21)
        Me.cboTA_Rpt_Daily_Name_From.TabIndex = 36
        '
        'rdoTA_Rpt_Daily_Name
        '
        Me.rdoTA_Rpt_Daily_Name.AutoSize = True
        Me.rdoTA_Rpt_Daily_Name.Checked = True
        Me.rdoTA_Rpt_Daily_Name.Location = New System.Drawing.Point(17, 90)
        Me.rdoTA_Rpt_Daily_Name.Name = "rdoTA_Rpt_Daily_Name"
        Me.rdoTA_Rpt_Daily_Name.Size = New System.Drawing.Size(53, 17)
        Me.rdoTA_Rpt_Daily_Name.TabIndex = 35
        Me.rdoTA_Rpt_Daily_Name.TabStop = True
        Me.rdoTA_Rpt_Daily_Name.Text = "Name"
        Me.rdoTA_Rpt_Daily_Name.UseVisualStyleBackColor = True
        '
        'cboTA_Rpt_Daily_Department_To
        '
        Me.cboTA_Rpt_Daily_Department_To.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTA_Rpt_Daily_Department_To.FormattingEnabled = True
        Me.cboTA_Rpt_Daily_Department_To.Location = New System.Drawing.Point(245, 20)
        Me.cboTA_Rpt_Daily_Department_To.Name = "cboTA_Rpt_Daily_Department_To"
        Me.cboTA_Rpt_Daily_Department_To.Size = New System.Drawing.Size(125, 21)
        Me.cboTA_Rpt_Daily_Department_To.TabIndex = 34
        '
        'cboTA_Rpt_Daily_Remarks_To
        '
        Me.cboTA_Rpt_Daily_Remarks_To.FormattingEnabled = True
        Me.cboTA_Rpt_Daily_Remarks_To.Items.AddRange(New Object() {"Absent", "Early Out", "Incomplete", "Late In", "Late In & Early Out", "Offday", "Valid"})
        Me.cboTA_Rpt_Daily_Remarks_To.Location = New System.Drawing.Point(245, 55)
        Me.cboTA_Rpt_Daily_Remarks_To.Name = "cboTA_Rpt_Daily_Remarks_To"
        Me.cboTA_Rpt_Daily_Remarks_To.Size = New System.Drawing.Size(125, 21)
        Me.cboTA_Rpt_Daily_Remarks_To.TabIndex = 33
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(219, 23)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(20, 13)
        Me.Label41.TabIndex = 32
        Me.Label41.Text = "To"
        '
        'lblDailyAttdRemarksTo
        '
        Me.lblDailyAttdRemarksTo.AutoSize = True
        Me.lblDailyAttdRemarksTo.Location = New System.Drawing.Point(219, 57)
        Me.lblDailyAttdRemarksTo.Name = "lblDailyAttdRemarksTo"
        Me.lblDailyAttdRemarksTo.Size = New System.Drawing.Size(20, 13)
        Me.lblDailyAttdRemarksTo.TabIndex = 31
        Me.lblDailyAttdRemarksTo.Text = "To"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(219, 126)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(20, 13)
        Me.Label39.TabIndex = 30
        Me.Label39.Text = "To"
        '
        'cboTA_Rpt_Daily_StaffNo_To
        '
        Me.cboTA_Rpt_Daily_StaffNo_To.Enabled = False
        Me.cboTA_Rpt_Daily_StaffNo_To.FormattingEnabled = True
        Me.cboTA_Rpt_Daily_StaffNo_To.Location = New System.Drawing.Point(245, 124)
        Me.cboTA_Rpt_Daily_StaffNo_To.Name = "cboTA_Rpt_Daily_StaffNo_To"
        Me.cboTA_Rpt_Daily_StaffNo_To.Size = New System.Drawing.Size(125, 21)
        Me.cboTA_Rpt_Daily_StaffNo_To.TabIndex = 29
        '
        'cboTA_Rpt_Daily_StaffNo_From
        '
        Me.cboTA_Rpt_Daily_StaffNo_From.Enabled = False
        Me.cboTA_Rpt_Daily_StaffNo_From.FormattingEnabled = True
        Me.cboTA_Rpt_Daily_StaffNo_From.Location = New System.Drawing.Point(87, 122)
        Me.cboTA_Rpt_Daily_StaffNo_From.Name = "cboTA_Rpt_Daily_StaffNo_From"
        Me.cboTA_Rpt_Daily_StaffNo_From.Size = New System.Drawing.Size(125, 21)
        Me.cboTA_Rpt_Daily_StaffNo_From.TabIndex = 28
        '
        'rdoTA_Rpt_Daily_StaffNo
        '
        Me.rdoTA_Rpt_Daily_StaffNo.AutoSize = True
        Me.rdoTA_Rpt_Daily_StaffNo.Location = New System.Drawing.Point(17, 124)
        Me.rdoTA_Rpt_Daily_StaffNo.Name = "rdoTA_Rpt_Daily_StaffNo"
        Me.rdoTA_Rpt_Daily_StaffNo.Size = New System.Drawing.Size(64, 17)
        Me.rdoTA_Rpt_Daily_StaffNo.TabIndex = 27
        Me.rdoTA_Rpt_Daily_StaffNo.Text = "Staff No"
        Me.rdoTA_Rpt_Daily_StaffNo.UseVisualStyleBackColor = True
        '
        'cboTA_Rpt_Daily_SortBy
        '
        Me.cboTA_Rpt_Daily_SortBy.FormattingEnabled = True
        Me.cboTA_Rpt_Daily_SortBy.Items.AddRange(New Object() {"Name", "Staff No", "Department"})
        Me.cboTA_Rpt_Daily_SortBy.Location = New System.Drawing.Point(87, 164)
        Me.cboTA_Rpt_Daily_SortBy.Name = "cboTA_Rpt_Daily_SortBy"
        Me.cboTA_Rpt_Daily_SortBy.Size = New System.Drawing.Size(126, 21)
        Me.cboTA_Rpt_Daily_SortBy.TabIndex = 20
        '
        'cboTA_Rpt_Daily_Remarks_From
        '
        Me.cboTA_Rpt_Daily_Remarks_From.FormattingEnabled = True
        Me.cboTA_Rpt_Daily_Remarks_From.Items.AddRange(New Object() {"Absent", "Early Out", "Incomplete", "Late In", "Late In & Early Out", "Offday", "Valid"})
        Me.cboTA_Rpt_Daily_Remarks_From.Location = New System.Drawing.Point(87, 54)
        Me.cboTA_Rpt_Daily_Remarks_From.Name = "cboTA_Rpt_Daily_Remarks_From"
        Me.cboTA_Rpt_Daily_Remarks_From.Size = New System.Drawing.Size(125, 21)
        Me.cboTA_Rpt_Daily_Remarks_From.TabIndex = 19
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(14, 168)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(41, 13)
        Me.Label23.TabIndex = 18
        Me.Label23.Text = "Sort By"
        '
        'lblDailyAttdRemarks
        '
        Me.lblDailyAttdRemarks.AutoSize = True
        Me.lblDailyAttdRemarks.Location = New System.Drawing.Point(14, 57)
        Me.lblDailyAttdRemarks.Name = "lblDailyAttdRemarks"
        Me.lblDailyAttdRemarks.Size = New System.Drawing.Size(49, 13)
        Me.lblDailyAttdRemarks.TabIndex = 16
        Me.lblDailyAttdRemarks.Text = "Remarks"
        '
        'cboTA_Rpt_Daily_Department_From
        '
        Me.cboTA_Rpt_Daily_Department_From.FormattingEnabled = True
        Me.cboTA_Rpt_Daily_Department_From.Location = New System.Drawing.Point(87, 19)
        Me.cboTA_Rpt_Daily_Department_From.Name = "cboTA_Rpt_Daily_Department_From"
        Me.cboTA_Rpt_Daily_Department_From.Size = New System.Drawing.Size(125, 21)
        Me.cboTA_Rpt_Daily_Department_From.TabIndex = 17
        '
        'lblTA_Rpt_Daily_Dept
        '
        Me.lblTA_Rpt_Daily_Dept.AutoSize = True
        Me.lblTA_Rpt_Daily_Dept.Location = New System.Drawing.Point(14, 22)
        Me.lblTA_Rpt_Daily_Dept.Name = "lblTA_Rpt_Daily_Dept"
        Me.lblTA_Rpt_Daily_Dept.Size = New System.Drawing.Size(62, 13)
        Me.lblTA_Rpt_Daily_Dept.TabIndex = 16
        Me.lblTA_Rpt_Daily_Dept.Text = "Department"
        '
        'pnlTA_Rpt_TimeSheet
        '
        Me.pnlTA_Rpt_TimeSheet.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlTA_Rpt_TimeSheet.Controls.Add(Me.cboTA_Rpt_TS_Name_To)
        Me.pnlTA_Rpt_TimeSheet.Controls.Add(Me.Label44)
        Me.pnlTA_Rpt_TimeSheet.Controls.Add(Me.Label45)
        Me.pnlTA_Rpt_TimeSheet.Controls.Add(Me.cboTA_Rpt_TS_StaffNo_To)
        Me.pnlTA_Rpt_TimeSheet.Controls.Add(Me.cboTA_Rpt_TS_StaffNo_From)
        Me.pnlTA_Rpt_TimeSheet.Controls.Add(Me.cboTA_Rpt_TS_Name_From)
        Me.pnlTA_Rpt_TimeSheet.Controls.Add(Me.rdoTA_Rpt_TS_StaffNo)
        Me.pnlTA_Rpt_TimeSheet.Controls.Add(Me.rdoTA_Rpt_TS_Name)
        Me.pnlTA_Rpt_TimeSheet.Controls.Add(Me.Label43)
        Me.pnlTA_Rpt_TimeSheet.Controls.Add(Me.Label40)
        Me.pnlTA_Rpt_TimeSheet.Controls.Add(Me.cboTA_Rpt_TS_SortBy)
        Me.pnlTA_Rpt_TimeSheet.Controls.Add(Me.Label34)
        Me.pnlTA_Rpt_TimeSheet.Controls.Add(Me.cboTA_Rpt_TS_UnitTo)
        Me.pnlTA_Rpt_TimeSheet.Controls.Add(Me.cboTA_Rpt_TS_UnitFrom)
        Me.pnlTA_Rpt_TimeSheet.Controls.Add(Me.Label21)
        Me.pnlTA_Rpt_TimeSheet.Controls.Add(Me.cboTA_Rpt_TS_Department_To)
        Me.pnlTA_Rpt_TimeSheet.Controls.Add(Me.cboTA_Rpt_TS_Department_From)
        Me.pnlTA_Rpt_TimeSheet.Controls.Add(Me.lbl_TA_Rpt_TS_Dept)
        Me.pnlTA_Rpt_TimeSheet.Location = New System.Drawing.Point(11, 79)
        Me.pnlTA_Rpt_TimeSheet.Name = "pnlTA_Rpt_TimeSheet"
        Me.pnlTA_Rpt_TimeSheet.Size = New System.Drawing.Size(380, 211)
        Me.pnlTA_Rpt_TimeSheet.TabIndex = 15
        '
        'cboTA_Rpt_TS_Name_To
        '
        Me.cboTA_Rpt_TS_Name_To.FormattingEnabled = True
        Me.cboTA_Rpt_TS_Name_To.Location = New System.Drawing.Point(245, 90)
        Me.cboTA_Rpt_TS_Name_To.Name = "cboTA_Rpt_TS_Name_To"
        Me.cboTA_Rpt_TS_Name_To.Size = New System.Drawing.Size(125, 21)
        Me.cboTA_Rpt_TS_Name_To.TabIndex = 35
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(219, 126)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(20, 13)
        Me.Label44.TabIndex = 33
        Me.Label44.Text = "To"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(219, 92)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(20, 13)
        Me.Label45.TabIndex = 34
        Me.Label45.Text = "To"
        '
        'cboTA_Rpt_TS_StaffNo_To
        '
        Me.cboTA_Rpt_TS_StaffNo_To.Enabled = False
        Me.cboTA_Rpt_TS_StaffNo_To.FormattingEnabled = True
        Me.cboTA_Rpt_TS_StaffNo_To.Location = New System.Drawing.Point(245, 124)
        Me.cboTA_Rpt_TS_StaffNo_To.Name = "cboTA_Rpt_TS_StaffNo_To"
        Me.cboTA_Rpt_TS_StaffNo_To.Size = New System.Drawing.Size(125, 21)
        Me.cboTA_Rpt_TS_StaffNo_To.TabIndex = 32
        '
        'cboTA_Rpt_TS_StaffNo_From
        '
        Me.cboTA_Rpt_TS_StaffNo_From.Enabled = False
        Me.cboTA_Rpt_TS_StaffNo_From.FormattingEnabled = True
        Me.cboTA_Rpt_TS_StaffNo_From.Location = New System.Drawing.Point(87, 122)
        Me.cboTA_Rpt_TS_StaffNo_From.Name = "cboTA_Rpt_TS_StaffNo_From"
        Me.cboTA_Rpt_TS_StaffNo_From.Size = New System.Drawing.Size(125, 21)
        Me.cboTA_Rpt_TS_StaffNo_From.TabIndex = 31
        '
        'cboTA_Rpt_TS_Name_From
        '
        Me.cboTA_Rpt_TS_Name_From.FormattingEnabled = True
        Me.cboTA_Rpt_TS_Name_From.Location = New System.Drawing.Point(87, 89)
        Me.cboTA_Rpt_TS_Name_From.Name = "cboTA_Rpt_TS_Name_From"
        Me.cboTA_Rpt_TS_Name_From.Size = New System.Drawing.Size(125, 21)
        Me.cboTA_Rpt_TS_Name_From.TabIndex = 30
        '
        'rdoTA_Rpt_TS_StaffNo
        '
        Me.rdoTA_Rpt_TS_StaffNo.AutoSize = True
        Me.rdoTA_Rpt_TS_StaffNo.Location = New System.Drawing.Point(17, 124)
        Me.rdoTA_Rpt_TS_StaffNo.Name = "rdoTA_Rpt_TS_StaffNo"
        Me.rdoTA_Rpt_TS_StaffNo.Size = New System.Drawing.Size(64, 17)
        Me.rdoTA_Rpt_TS_StaffNo.TabIndex = 29
        Me.rdoTA_Rpt_TS_StaffNo.Text = "Staff No"
        Me.rdoTA_Rpt_TS_StaffNo.UseVisualStyleBackColor = True
        '
        'rdoTA_Rpt_TS_Name
        '
        Me.rdoTA_Rpt_TS_Name.AutoSize = True
        Me.rdoTA_Rpt_TS_Name.Checked = True
        Me.rdoTA_Rpt_TS_Name.Location = New System.Drawing.Point(17, 90)
        Me.rdoTA_Rpt_TS_Name.Name = "rdoTA_Rpt_TS_Name"
        Me.rdoTA_Rpt_TS_Name.Size = New System.Drawing.Size(53, 17)
        Me.rdoTA_Rpt_TS_Name.TabIndex = 28
        Me.rdoTA_Rpt_TS_Name.TabStop = True
        Me.rdoTA_Rpt_TS_Name.Text = "Name"
        Me.rdoTA_Rpt_TS_Name.UseVisualStyleBackColor = True
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(219, 23)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(20, 13)
        Me.Label43.TabIndex = 23
        Me.Label43.Text = "To"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(219, 57)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(20, 13)
        Me.Label40.TabIndex = 23
        Me.Label40.Text = "To"
        '
        'cboTA_Rpt_TS_SortBy
        '
        Me.cboTA_Rpt_TS_SortBy.FormattingEnabled = True
        Me.cboTA_Rpt_TS_SortBy.Items.AddRange(New Object() {"Name", "Staff No", "Department"})
        Me.cboTA_Rpt_TS_SortBy.Location = New System.Drawing.Point(87, 164)
        Me.cboTA_Rpt_TS_SortBy.Name = "cboTA_Rpt_TS_SortBy"
        Me.cboTA_Rpt_TS_SortBy.Size = New System.Drawing.Size(126, 21)
        Me.cboTA_Rpt_TS_SortBy.TabIndex = 22
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(14, 168)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(41, 13)
        Me.Label34.TabIndex = 21
        Me.Label34.Text = "Sort By"
        '
        'cboTA_Rpt_TS_UnitTo
        '
        Me.cboTA_Rpt_TS_UnitTo.FormattingEnabled = True
        Me.cboTA_Rpt_TS_UnitTo.Location = New System.Drawing.Point(245, 55)
        Me.cboTA_Rpt_TS_UnitTo.Name = "cboTA_Rpt_TS_UnitTo"
        Me.cboTA_Rpt_TS_UnitTo.Size = New System.Drawing.Size(125, 21)
        Me.cboTA_Rpt_TS_UnitTo.TabIndex = 20
        '
        'cboTA_Rpt_TS_UnitFrom
        '
        Me.cboTA_Rpt_TS_UnitFrom.FormattingEnabled = True
        Me.cboTA_Rpt_TS_UnitFrom.Location = New System.Drawing.Point(87, 54)
        Me.cboTA_Rpt_TS_UnitFrom.Name = "cboTA_Rpt_TS_UnitFrom"
        Me.cboTA_Rpt_TS_UnitFrom.Size = New System.Drawing.Size(125, 21)
        Me.cboTA_Rpt_TS_UnitFrom.TabIndex = 19
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(14, 57)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(42, 13)
        Me.Label21.TabIndex = 16
        Me.Label21.Text = "Reader"
        '
        'cboTA_Rpt_TS_Department_To
        '
        Me.cboTA_Rpt_TS_Department_To.FormattingEnabled = True
        Me.cboTA_Rpt_TS_Department_To.Location = New System.Drawing.Point(245, 20)
        Me.cboTA_Rpt_TS_Department_To.Name = "cboTA_Rpt_TS_Department_To"
        Me.cboTA_Rpt_TS_Department_To.Size = New System.Drawing.Size(125, 21)
        Me.cboTA_Rpt_TS_Department_To.TabIndex = 17
        '
        'cboTA_Rpt_TS_Department_From
        '
        Me.cboTA_Rpt_TS_Department_From.FormattingEnabled = True
        Me.cboTA_Rpt_TS_Department_From.Location = New System.Drawing.Point(87, 19)
        Me.cboTA_Rpt_TS_Department_From.Name = "cboTA_Rpt_TS_Department_From"
        Me.cboTA_Rpt_TS_Department_From.Size = New System.Drawing.Size(125, 21)
        Me.cboTA_Rpt_TS_Department_From.TabIndex = 17
        '
        'lbl_TA_Rpt_TS_Dept
        '
        Me.lbl_TA_Rpt_TS_Dept.AutoSize = True
        Me.lbl_TA_Rpt_TS_Dept.Location = New System.Drawing.Point(14, 22)
        Me.lbl_TA_Rpt_TS_Dept.Name = "lbl_TA_Rpt_TS_Dept"
        Me.lbl_TA_Rpt_TS_Dept.Size = New System.Drawing.Size(62, 13)
        Me.lbl_TA_Rpt_TS_Dept.TabIndex = 16
        Me.lbl_TA_Rpt_TS_Dept.Text = "Department"
        '
        'pnlTA_Rpt_MonthlySumm
        '
        Me.pnlTA_Rpt_MonthlySumm.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlTA_Rpt_MonthlySumm.Controls.Add(Me.lblTA_MonthlySumm_StaffNo)
        Me.pnlTA_Rpt_MonthlySumm.Controls.Add(Me.Label47)
        Me.pnlTA_Rpt_MonthlySumm.Controls.Add(Me.cboTA_Rpt_MonthSumm_StaffNo_To)
        Me.pnlTA_Rpt_MonthlySumm.Controls.Add(Me.cboTA_Rpt_MonthSumm_StaffNo_From)
        Me.pnlTA_Rpt_MonthlySumm.Controls.Add(Me.cboTA_Rpt_MonthSumm_Department_To)
        Me.pnlTA_Rpt_MonthlySumm.Controls.Add(Me.Label46)
        Me.pnlTA_Rpt_MonthlySumm.Controls.Add(Me.cboTA_Rpt_MonthSumm_Department_From)
        Me.pnlTA_Rpt_MonthlySumm.Controls.Add(Me.lblTA_MonthlySumm_Dept)
        Me.pnlTA_Rpt_MonthlySumm.Controls.Add(Me.nudTA_Rpt_MonthSumm_Year)
        Me.pnlTA_Rpt_MonthlySumm.Controls.Add(Me.cboTA_Rpt_MonthSumm_SortBy)
        Me.pnlTA_Rpt_MonthlySumm.Controls.Add(Me.Label29)
        Me.pnlTA_Rpt_MonthlySumm.Controls.Add(Me.Label30)
        Me.pnlTA_Rpt_MonthlySumm.Controls.Add(Me.cboTA_Rpt_MonthSumm_Month)
        Me.pnlTA_Rpt_MonthlySumm.Controls.Add(Me.Label31)
        Me.pnlTA_Rpt_MonthlySumm.Location = New System.Drawing.Point(11, 79)
        Me.pnlTA_Rpt_MonthlySumm.Name = "pnlTA_Rpt_MonthlySumm"
        Me.pnlTA_Rpt_MonthlySumm.Size = New System.Drawing.Size(380, 211)
        Me.pnlTA_Rpt_MonthlySumm.TabIndex = 18
        '
        'lblTA_MonthlySumm_StaffNo
        '
        Me.lblTA_MonthlySumm_StaffNo.AutoSize = True
        Me.lblTA_MonthlySumm_StaffNo.Location = New System.Drawing.Point(14, 126)
        Me.lblTA_MonthlySumm_StaffNo.Name = "lblTA_MonthlySumm_StaffNo"
        Me.lblTA_MonthlySumm_StaffNo.Size = New System.Drawing.Size(46, 13)
        Me.lblTA_MonthlySumm_StaffNo.TabIndex = 31
        Me.lblTA_MonthlySumm_StaffNo.Text = "Staff No"
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(219, 126)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(20, 13)
        Me.Label47.TabIndex = 30
        Me.Label47.Text = "To"
        '
        'cboTA_Rpt_MonthSumm_StaffNo_To
        '
        Me.cboTA_Rpt_MonthSumm_StaffNo_To.FormattingEnabled = True
        Me.cboTA_Rpt_MonthSumm_StaffNo_To.Location = New System.Drawing.Point(245, 124)
        Me.cboTA_Rpt_MonthSumm_StaffNo_To.Name = "cboTA_Rpt_MonthSumm_StaffNo_To"
        Me.cboTA_Rpt_MonthSumm_StaffNo_To.Size = New System.Drawing.Size(125, 21)
        Me.cboTA_Rpt_MonthSumm_StaffNo_To.TabIndex = 29
        '
        'cboTA_Rpt_MonthSumm_StaffNo_From
        '
        Me.cboTA_Rpt_MonthSumm_StaffNo_From.FormattingEnabled = True
        Me.cboTA_Rpt_MonthSumm_StaffNo_From.Location = New System.Drawing.Point(87, 122)
        Me.cboTA_Rpt_MonthSumm_StaffNo_From.Name = "cboTA_Rpt_MonthSumm_StaffNo_From"
        Me.cboTA_Rpt_MonthSumm_StaffNo_From.Size = New System.Drawing.Size(125, 21)
        Me.cboTA_Rpt_MonthSumm_StaffNo_From.TabIndex = 28
        '
        'cboTA_Rpt_MonthSumm_Department_To
        '
        Me.cboTA_Rpt_MonthSumm_Department_To.FormattingEnabled = True
        Me.cboTA_Rpt_MonthSumm_Department_To.Location = New System.Drawing.Point(245, 90)
        Me.cboTA_Rpt_MonthSumm_Department_To.Name = "cboTA_Rpt_MonthSumm_Department_To"
        Me.cboTA_Rpt_MonthSumm_Department_To.Size = New System.Drawing.Size(125, 21)
        Me.cboTA_Rpt_MonthSumm_Department_To.TabIndex = 25
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(219, 92)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(20, 13)
        Me.Label46.TabIndex = 24
        Me.Label46.Text = "To"
        '
        'cboTA_Rpt_MonthSumm_Department_From
        '
        Me.cboTA_Rpt_MonthSumm_Department_From.FormattingEnabled = True
        Me.cboTA_Rpt_MonthSumm_Department_From.Location = New System.Drawing.Point(87, 89)
        Me.cboTA_Rpt_MonthSumm_Department_From.Name = "cboTA_Rpt_MonthSumm_Department_From"
        Me.cboTA_Rpt_MonthSumm_Department_From.Size = New System.Drawing.Size(125, 21)
        Me.cboTA_Rpt_MonthSumm_Department_From.TabIndex = 23
        '
        'lblTA_MonthlySumm_Dept
        '
        Me.lblTA_MonthlySumm_Dept.AutoSize = True
        Me.lblTA_MonthlySumm_Dept.Location = New System.Drawing.Point(14, 93)
        Me.lblTA_MonthlySumm_Dept.Name = "lblTA_MonthlySumm_Dept"
        Me.lblTA_MonthlySumm_Dept.Size = New System.Drawing.Size(62, 13)
        Me.lblTA_MonthlySumm_Dept.TabIndex = 22
        Me.lblTA_MonthlySumm_Dept.Text = "Department"
        '
        'nudTA_Rpt_MonthSumm_Year
        '
        Me.nudTA_Rpt_MonthSumm_Year.Location = New System.Drawing.Point(87, 55)
        Me.nudTA_Rpt_MonthSumm_Year.Maximum = New Decimal(New Integer() {2099, 0, 0, 0})
        Me.nudTA_Rpt_MonthSumm_Year.Minimum = New Decimal(New Integer() {1990, 0, 0, 0})
        Me.nudTA_Rpt_MonthSumm_Year.Name = "nudTA_Rpt_MonthSumm_Year"
        Me.nudTA_Rpt_MonthSumm_Year.Size = New System.Drawing.Size(125, 20)
        Me.nudTA_Rpt_MonthSumm_Year.TabIndex = 21
        Me.nudTA_Rpt_MonthSumm_Year.Value = New Decimal(New Integer() {2007, 0, 0, 0})
        '
        'cboTA_Rpt_MonthSumm_SortBy
        '
        Me.cboTA_Rpt_MonthSumm_SortBy.FormattingEnabled = True
        Me.cboTA_Rpt_MonthSumm_SortBy.Items.AddRange(New Object() {"Name", "Staff No", "Department"})
        Me.cboTA_Rpt_MonthSumm_SortBy.Location = New System.Drawing.Point(87, 164)
        Me.cboTA_Rpt_MonthSumm_SortBy.Name = "cboTA_Rpt_MonthSumm_SortBy"
        Me.cboTA_Rpt_MonthSumm_SortBy.Size = New System.Drawing.Size(126, 21)
        Me.cboTA_Rpt_MonthSumm_SortBy.TabIndex = 20
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(14, 168)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(41, 13)
        Me.Label29.TabIndex = 18
        Me.Label29.Text = "Sort By"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(14, 57)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(29, 13)
        Me.Label30.TabIndex = 16
        Me.Label30.Text = "Year"
        '
        'cboTA_Rpt_MonthSumm_Month
        '
        Me.cboTA_Rpt_MonthSumm_Month.FormattingEnabled = True
        Me.cboTA_Rpt_MonthSumm_Month.Items.AddRange(New Object() {"January", "February", "March", "April", "May", "June", "July", "August", "September", "October", "November", "December"})
        Me.cboTA_Rpt_MonthSumm_Month.Location = New System.Drawing.Point(87, 19)
        Me.cboTA_Rpt_MonthSumm_Month.Name = "cboTA_Rpt_MonthSumm_Month"
        Me.cboTA_Rpt_MonthSumm_Month.Size = New System.Drawing.Size(125, 21)
        Me.cboTA_Rpt_MonthSumm_Month.TabIndex = 17
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(14, 23)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(37, 13)
        Me.Label31.TabIndex = 16
        Me.Label31.Text = "Month"
        '
        'tbAttdEditor
        '
        Me.tbAttdEditor.Controls.Add(Me.pnlTA_AttdEditor_NoRecord)
        Me.tbAttdEditor.Controls.Add(Me.Panel1)
        Me.tbAttdEditor.Controls.Add(Me.Panel2)
        Me.tbAttdEditor.Controls.Add(Me.Panel3)
        Me.tbAttdEditor.Location = New System.Drawing.Point(4, 22)
        Me.tbAttdEditor.Name = "tbAttdEditor"
        Me.tbAttdEditor.Padding = New System.Windows.Forms.Padding(3)
        Me.tbAttdEditor.Size = New System.Drawing.Size(714, 371)
        Me.tbAttdEditor.TabIndex = 3
        Me.tbAttdEditor.Text = "Attendance Editor"
        Me.tbAttdEditor.UseVisualStyleBackColor = True
        '
        'pnlTA_AttdEditor_NoRecord
        '
        Me.pnlTA_AttdEditor_NoRecord.Controls.Add(Me.Label53)
        Me.pnlTA_AttdEditor_NoRecord.Location = New System.Drawing.Point(252, 154)
        Me.pnlTA_AttdEditor_NoRecord.Name = "pnlTA_AttdEditor_NoRecord"
        Me.pnlTA_AttdEditor_NoRecord.Size = New System.Drawing.Size(200, 65)
        Me.pnlTA_AttdEditor_NoRecord.TabIndex = 13
        Me.pnlTA_AttdEditor_NoRecord.Visible = False
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.Location = New System.Drawing.Point(20, 22)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(159, 20)
        Me.Label53.TabIndex = 0
        Me.Label53.Text = "No Records Found"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.dgvTA_AttdEditor_Data)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 53)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(708, 268)
        Me.Panel1.TabIndex = 12
        '
        'dgvTA_AttdEditor_Data
        '
        Me.dgvTA_AttdEditor_Data.AllowUserToAddRows = False
        Me.dgvTA_AttdEditor_Data.AllowUserToDeleteRows = False
        Me.dgvTA_AttdEditor_Data.AllowUserToResizeRows = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvTA_AttdEditor_Data.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvTA_AttdEditor_Data.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvTA_AttdEditor_Data.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colDate, Me.colWorkIN, Me.colWorkOUT, Me.colRemarks})
        Me.dgvTA_AttdEditor_Data.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvTA_AttdEditor_Data.Location = New System.Drawing.Point(0, 0)
        Me.dgvTA_AttdEditor_Data.MultiSelect = False
        Me.dgvTA_AttdEditor_Data.Name = "dgvTA_AttdEditor_Data"
        Me.dgvTA_AttdEditor_Data.ReadOnly = True
        Me.dgvTA_AttdEditor_Data.RowHeadersVisible = False
        Me.dgvTA_AttdEditor_Data.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvTA_AttdEditor_Data.Size = New System.Drawing.Size(708, 268)
        Me.dgvTA_AttdEditor_Data.TabIndex = 0
        '
        'colDate
        '
        Me.colDate.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colDate.DefaultCellStyle = DataGridViewCellStyle2
        Me.colDate.HeaderText = "Date"
        Me.colDate.Name = "colDate"
        Me.colDate.ReadOnly = True
        '
        'colWorkIN
        '
        Me.colWorkIN.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colWorkIN.DefaultCellStyle = DataGridViewCellStyle3
        Me.colWorkIN.HeaderText = "Work IN"
        Me.colWorkIN.Name = "colWorkIN"
        Me.colWorkIN.ReadOnly = True
        '
        'colWorkOUT
        '
        Me.colWorkOUT.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colWorkOUT.DefaultCellStyle = DataGridViewCellStyle4
        Me.colWorkOUT.HeaderText = "Work OUT"
        Me.colWorkOUT.Name = "colWorkOUT"
        Me.colWorkOUT.ReadOnly = True
        '
        'colRemarks
        '
        Me.colRemarks.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colRemarks.DefaultCellStyle = DataGridViewCellStyle5
        Me.colRemarks.DisplayStyle = System.Windows.Forms.DataGridViewComboBoxDisplayStyle.ComboBox
        Me.colRemarks.FillWeight = 199.2481!
        Me.colRemarks.HeaderText = "Remarks"
        Me.colRemarks.Name = "colRemarks"
        Me.colRemarks.ReadOnly = True
        Me.colRemarks.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colRemarks.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.lnkAttd_AttdEditor_RemarksMngt)
        Me.Panel2.Controls.Add(Me.btnTA_AttdEditor_Close)
        Me.Panel2.Controls.Add(Me.btnTA_AttdEditor_Edit)
        Me.Panel2.Controls.Add(Me.btnTA_AttdEditor_Update)
        Me.Panel2.Controls.Add(Me.btnTA_AttdEditor_Cancel)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(3, 321)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(708, 47)
        Me.Panel2.TabIndex = 11
        '
        'lnkAttd_AttdEditor_RemarksMngt
        '
        Me.lnkAttd_AttdEditor_RemarksMngt.AutoSize = True
        Me.lnkAttd_AttdEditor_RemarksMngt.Location = New System.Drawing.Point(584, 3)
        Me.lnkAttd_AttdEditor_RemarksMngt.Name = "lnkAttd_AttdEditor_RemarksMngt"
        Me.lnkAttd_AttdEditor_RemarksMngt.Size = New System.Drawing.Size(104, 13)
        Me.lnkAttd_AttdEditor_RemarksMngt.TabIndex = 3
        Me.lnkAttd_AttdEditor_RemarksMngt.TabStop = True
        Me.lnkAttd_AttdEditor_RemarksMngt.Text = "Modify Remarks Info"
        '
        'btnTA_AttdEditor_Close
        '
        Me.btnTA_AttdEditor_Close.Location = New System.Drawing.Point(411, 11)
        Me.btnTA_AttdEditor_Close.Name = "btnTA_AttdEditor_Close"
        Me.btnTA_AttdEditor_Close.Size = New System.Drawing.Size(100, 25)
        Me.btnTA_AttdEditor_Close.TabIndex = 0
        Me.btnTA_AttdEditor_Close.Text = "Close"
        Me.btnTA_AttdEditor_Close.UseVisualStyleBackColor = True
        '
        'btnTA_AttdEditor_Edit
        '
        Me.btnTA_AttdEditor_Edit.Location = New System.Drawing.Point(181, 11)
        Me.btnTA_AttdEditor_Edit.Name = "btnTA_AttdEditor_Edit"
        Me.btnTA_AttdEditor_Edit.Size = New System.Drawing.Size(100, 25)
        Me.btnTA_AttdEditor_Edit.TabIndex = 0
        Me.btnTA_AttdEditor_Edit.Text = "Edit"
        Me.btnTA_AttdEditor_Edit.UseVisualStyleBackColor = True
        '
        'btnTA_AttdEditor_Update
        '
        Me.btnTA_AttdEditor_Update.Location = New System.Drawing.Point(181, 11)
        Me.btnTA_AttdEditor_Update.Name = "btnTA_AttdEditor_Update"
        Me.btnTA_AttdEditor_Update.Size = New System.Drawing.Size(100, 25)
        Me.btnTA_AttdEditor_Update.TabIndex = 1
        Me.btnTA_AttdEditor_Update.Text = "Update"
        Me.btnTA_AttdEditor_Update.UseVisualStyleBackColor = True
        '
        'btnTA_AttdEditor_Cancel
        '
        Me.btnTA_AttdEditor_Cancel.Location = New System.Drawing.Point(411, 11)
        Me.btnTA_AttdEditor_Cancel.Name = "btnTA_AttdEditor_Cancel"
        Me.btnTA_AttdEditor_Cancel.Size = New System.Drawing.Size(100, 25)
        Me.btnTA_AttdEditor_Cancel.TabIndex = 2
        Me.btnTA_AttdEditor_Cancel.Text = "Cancel"
        Me.btnTA_AttdEditor_Cancel.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Label22)
        Me.Panel3.Controls.Add(Me.dtpTimeAttdEditor)
        Me.Panel3.Controls.Add(Me.txtTA_AttdEditor_Name)
        Me.Panel3.Controls.Add(Me.Label52)
        Me.Panel3.Controls.Add(Me.lblTA_AttEditor_StaffNo)
        Me.Panel3.Controls.Add(Me.cboTA_AttdEditor_StaffNo)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(3, 3)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(708, 50)
        Me.Panel3.TabIndex = 10
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(475, 18)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(36, 13)
        Me.Label22.TabIndex = 15
        Me.Label22.Text = "Date: "
        '
        'dtpTimeAttdEditor
        '
        Me.dtpTimeAttdEditor.Checked = False
        Me.dtpTimeAttdEditor.CustomFormat = "dd/MM/yyyy"
        Me.dtpTimeAttdEditor.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpTimeAttdEditor.Location = New System.Drawing.Point(517, 15)
        Me.dtpTimeAttdEditor.Name = "dtpTimeAttdEditor"
        Me.dtpTimeAttdEditor.Size = New System.Drawing.Size(94, 20)
        Me.dtpTimeAttdEditor.TabIndex = 14
        Me.dtpTimeAttdEditor.Value = New Date(2007, 11, 5, 0, 0, 0, 0)
        '
        'txtTA_AttdEditor_Name
        '
        Me.txtTA_AttdEditor_Name.Location = New System.Drawing.Point(261, 15)
        Me.txtTA_AttdEditor_Name.Name = "txtTA_AttdEditor_Name"
        Me.txtTA_AttdEditor_Name.ReadOnly = True
        Me.txtTA_AttdEditor_Name.Size = New System.Drawing.Size(178, 20)
        Me.txtTA_AttdEditor_Name.TabIndex = 13
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(220, 18)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(35, 13)
        Me.Label52.TabIndex = 12
        Me.Label52.Text = "Name"
        '
        'lblTA_AttEditor_StaffNo
        '
        Me.lblTA_AttEditor_StaffNo.AutoSize = True
        Me.lblTA_AttEditor_StaffNo.Location = New System.Drawing.Point(5, 18)
        Me.lblTA_AttEditor_StaffNo.Name = "lblTA_AttEditor_StaffNo"
        Me.lblTA_AttEditor_StaffNo.Size = New System.Drawing.Size(46, 13)
        Me.lblTA_AttEditor_StaffNo.TabIndex = 6
        Me.lblTA_AttEditor_StaffNo.Text = "Staff No"
        '
        'cboTA_AttdEditor_StaffNo
        '
        Me.cboTA_AttdEditor_StaffNo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cboTA_AttdEditor_StaffNo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboTA_AttdEditor_StaffNo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTA_AttdEditor_StaffNo.FormattingEnabled = True
        Me.cboTA_AttdEditor_StaffNo.Location = New System.Drawing.Point(57, 15)
        Me.cboTA_AttdEditor_StaffNo.Name = "cboTA_AttdEditor_StaffNo"
        Me.cboTA_AttdEditor_StaffNo.Size = New System.Drawing.Size(148, 21)
        Me.cboTA_AttdEditor_StaffNo.TabIndex = 3
        '
        'tbAttdReader
        '
        Me.tbAttdReader.Controls.Add(Me.btnCloseTA_Reader)
        Me.tbAttdReader.Controls.Add(Me.btnEditTA_Device)
        Me.tbAttdReader.Controls.Add(Me.btnCancelTA_Device)
        Me.tbAttdReader.Controls.Add(Me.btnSaveTA_Device)
        Me.tbAttdReader.Controls.Add(Me.lblSelectedReaderTA)
        Me.tbAttdReader.Controls.Add(Me.lbxSelectedTimeAttdReader)
        Me.tbAttdReader.Controls.Add(Me.btnRemoveReaderTA)
        Me.tbAttdReader.Controls.Add(Me.btnAddReaderTA)
        Me.tbAttdReader.Controls.Add(Me.lblAvailableReaderTA)
        Me.tbAttdReader.Controls.Add(Me.lbxAvailableTimeAttdReader)
        Me.tbAttdReader.Location = New System.Drawing.Point(4, 22)
        Me.tbAttdReader.Name = "tbAttdReader"
        Me.tbAttdReader.Padding = New System.Windows.Forms.Padding(3)
        Me.tbAttdReader.Size = New System.Drawing.Size(714, 371)
        Me.tbAttdReader.TabIndex = 4
        Me.tbAttdReader.Text = "Attendance Reader"
        Me.tbAttdReader.UseVisualStyleBackColor = True
        '
        'btnCloseTA_Reader
        '
        Me.btnCloseTA_Reader.Location = New System.Drawing.Point(588, 333)
        Me.btnCloseTA_Reader.Name = "btnCloseTA_Reader"
        Me.btnCloseTA_Reader.Size = New System.Drawing.Size(75, 23)
        Me.btnCloseTA_Reader.TabIndex = 79
        Me.btnCloseTA_Reader.Text = "&Close"
        Me.btnCloseTA_Reader.UseVisualStyleBackColor = True
        '
        'btnEditTA_Device
        '
        Me.btnEditTA_Device.Location = New System.Drawing.Point(491, 333)
        Me.btnEditTA_Device.Name = "btnEditTA_Device"
        Me.btnEditTA_Device.Size = New System.Drawing.Size(75, 23)
        Me.btnEditTA_Device.TabIndex = 78
        Me.btnEditTA_Device.Text = "&Edit"
        Me.btnEditTA_Device.UseVisualStyleBackColor = True
        '
        'btnCancelTA_Device
        '
        Me.btnCancelTA_Device.Location = New System.Drawing.Point(588, 333)
        Me.btnCancelTA_Device.Name = "btnCancelTA_Device"
        Me.btnCancelTA_Device.Size = New System.Drawing.Size(75, 23)
        Me.btnCancelTA_Device.TabIndex = 77
        Me.btnCancelTA_Device.Text = "&Cancel"
        Me.btnCancelTA_Device.UseVisualStyleBackColor = True
        '
        'btnSaveTA_Device
        '
        Me.btnSaveTA_Device.Location = New System.Drawing.Point(491, 333)
        Me.btnSaveTA_Device.Name = "btnSaveTA_Device"
        Me.btnSaveTA_Device.Size = New System.Drawing.Size(75, 23)
        Me.btnSaveTA_Device.TabIndex = 76
        Me.btnSaveTA_Device.Text = "&Save"
        Me.btnSaveTA_Device.UseVisualStyleBackColor = True
        '
        'lblSelectedReaderTA
        '
        Me.lblSelectedReaderTA.AutoSize = True
        Me.lblSelectedReaderTA.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSelectedReaderTA.Location = New System.Drawing.Point(477, 16)
        Me.lblSelectedReaderTA.Name = "lblSelectedReaderTA"
        Me.lblSelectedReaderTA.Size = New System.Drawing.Size(102, 13)
        Me.lblSelectedReaderTA.TabIndex = 74
        Me.lblSelectedReaderTA.Text = "Selected Reader"
        '
        'lbxSelectedTimeAttdReader
        '
        Me.lbxSelectedTimeAttdReader.FormattingEnabled = True
        Me.lbxSelectedTimeAttdReader.Location = New System.Drawing.Point(420, 43)
        Me.lbxSelectedTimeAttdReader.Name = "lbxSelectedTimeAttdReader"
        Me.lbxSelectedTimeAttdReader.Size = New System.Drawing.Size(243, 277)
        Me.lbxSelectedTimeAttdReader.TabIndex = 73
        '
        'btnRemoveReaderTA
        '
        Me.btnRemoveReaderTA.Location = New System.Drawing.Point(321, 199)
        Me.btnRemoveReaderTA.Name = "btnRemoveReaderTA"
        Me.btnRemoveReaderTA.Size = New System.Drawing.Size(75, 23)
        Me.btnRemoveReaderTA.TabIndex = 72
        Me.btnRemoveReaderTA.Text = "<<"
        Me.btnRemoveReaderTA.UseVisualStyleBackColor = True
        '
        'btnAddReaderTA
        '
        Me.btnAddReaderTA.Location = New System.Drawing.Point(321, 128)
        Me.btnAddReaderTA.Name = "btnAddReaderTA"
        Me.btnAddReaderTA.Size = New System.Drawing.Size(75, 23)
        Me.btnAddReaderTA.TabIndex = 71
        Me.btnAddReaderTA.Text = ">>"
        Me.btnAddReaderTA.UseVisualStyleBackColor = True
        '
        'lblAvailableReaderTA
        '
        Me.lblAvailableReaderTA.AutoSize = True
        Me.lblAvailableReaderTA.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAvailableReaderTA.Location = New System.Drawing.Point(102, 17)
        Me.lblAvailableReaderTA.Name = "lblAvailableReaderTA"
        Me.lblAvailableReaderTA.Size = New System.Drawing.Size(104, 13)
        Me.lblAvailableReaderTA.TabIndex = 70
        Me.lblAvailableReaderTA.Text = "Available Reader"
        '
        'lbxAvailableTimeAttdReader
        '
        Me.lbxAvailableTimeAttdReader.FormattingEnabled = True
        Me.lbxAvailableTimeAttdReader.Location = New System.Drawing.Point(42, 43)
        Me.lbxAvailableTimeAttdReader.Name = "lbxAvailableTimeAttdReader"
        Me.lbxAvailableTimeAttdReader.Size = New System.Drawing.Size(232, 277)
        Me.lbxAvailableTimeAttdReader.TabIndex = 69
        '
        'lblWaiting
        '
        Me.lblWaiting.AutoSize = True
        Me.lblWaiting.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWaiting.Location = New System.Drawing.Point(22, 6)
        Me.lblWaiting.Name = "lblWaiting"
        Me.lblWaiting.Size = New System.Drawing.Size(159, 25)
        Me.lblWaiting.TabIndex = 40
        Me.lblWaiting.Text = "Please Wait..."
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle6
        Me.DataGridViewTextBoxColumn1.HeaderText = "Date"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn2.DefaultCellStyle = DataGridViewCellStyle7
        Me.DataGridViewTextBoxColumn2.HeaderText = "Work IN"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn3.DefaultCellStyle = DataGridViewCellStyle8
        Me.DataGridViewTextBoxColumn3.HeaderText = "Work OUT"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.ForeColor = System.Drawing.Color.Red
        Me.Label49.Location = New System.Drawing.Point(102, 303)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(474, 13)
        Me.Label49.TabIndex = 76
        Me.Label49.Text = "Time Attendance Data Will be Process According To Attendance Reader Selected"
        '
        'frmTimeAttd
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(722, 397)
        Me.Controls.Add(Me.tabTimeAttd)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTimeAttd"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Time Attendance"
        Me.tabTimeAttd.ResumeLayout(False)
        Me.tbWorkSchd.ResumeLayout(False)
        Me.tbWorkSchd.PerformLayout()
        Me.pnlAttd_FixedSchd.ResumeLayout(False)
        Me.pnlAttd_FixedSchd.PerformLayout()
        Me.pnlTA_WS.ResumeLayout(False)
        Me.pnlTA_WS.PerformLayout()
        CType(Me.nudGraceOTValid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudGraceWLIn, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlAttd_FlexibleSchd.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.pnlFlexSchd_OT.ResumeLayout(False)
        Me.pnlFlexSchd_OT.PerformLayout()
        CType(Me.nudAttd_WS_Flex_MinDurationStart, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudAttd_WS_Flex_MaxOTDuration, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.nudAttd_WS_Flex_TWork_Hour, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudAttd_WS_Flex_TWork_Min, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlFlexSchd_Normal.ResumeLayout(False)
        Me.pnlFlexSchd_Normal.PerformLayout()
        CType(Me.nudAttd_WS_Flex_BreakDuration, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudAttd_WS_Flex_GraceAfter, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudAttd_WS_Flex_GraceBefore, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbProcessAttd.ResumeLayout(False)
        Me.tbProcessAttd.PerformLayout()
        Me.pnlTA_PAD_PBar.ResumeLayout(False)
        Me.pnlTA_PAD_PBar.PerformLayout()
        Me.pnlTA_PAD_Weekly.ResumeLayout(False)
        Me.pnlTA_PAD_Weekly.PerformLayout()
        Me.pnlTA_PAD_Daily.ResumeLayout(False)
        Me.pnlTA_PAD_Daily.PerformLayout()
        Me.pnlTA_PAD_Monthly.ResumeLayout(False)
        Me.pnlTA_PAD_Monthly.PerformLayout()
        CType(Me.nudTA_PAD_Year, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbAttdReport.ResumeLayout(False)
        Me.tbAttdReport.PerformLayout()
        Me.pnlWait.ResumeLayout(False)
        Me.pnlWait.PerformLayout()
        Me.pnlTA_Rpt_MonthlyAttd.ResumeLayout(False)
        Me.pnlTA_Rpt_MonthlyAttd.PerformLayout()
        CType(Me.nudTA_Rpt_Monthly_Year, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlTA_Rpt_Daily.ResumeLayout(False)
        Me.pnlTA_Rpt_Daily.PerformLayout()
        Me.pnlTA_Rpt_TimeSheet.ResumeLayout(False)
        Me.pnlTA_Rpt_TimeSheet.PerformLayout()
        Me.pnlTA_Rpt_MonthlySumm.ResumeLayout(False)
        Me.pnlTA_Rpt_MonthlySumm.PerformLayout()
        CType(Me.nudTA_Rpt_MonthSumm_Year, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbAttdEditor.ResumeLayout(False)
        Me.pnlTA_AttdEditor_NoRecord.ResumeLayout(False)
        Me.pnlTA_AttdEditor_NoRecord.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        CType(Me.dgvTA_AttdEditor_Data, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.tbAttdReader.ResumeLayout(False)
        Me.tbAttdReader.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
