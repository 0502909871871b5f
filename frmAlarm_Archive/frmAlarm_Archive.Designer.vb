<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAlarm_Archive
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAlarm_Archive))
        Me.pnlProgress = New System.Windows.Forms.Panel()
        Me.lblProcess = New System.Windows.Forms.Label()
        Me.lbl100Percent = New System.Windows.Forms.Label()
        Me.lblProgressCounter = New System.Windows.Forms.Label()
        Me.pgbAlarm = New System.Windows.Forms.ProgressBar()
        Me.btnPgrClose = New System.Windows.Forms.Button()
        Me.btnPgrCanel = New System.Windows.Forms.Button()
        Me.lblFdBack = New System.Windows.Forms.Label()
        Me.txtFdBack_AlmArch = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtAlarmAck_TUnack = New System.Windows.Forms.TextBox()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.pnlSummary_AlmArch = New System.Windows.Forms.Panel()
        Me.btnDone = New System.Windows.Forms.Button()
        Me.txtSummary_AlmArch = New System.Windows.Forms.TextBox()
        Me.pnlImp_AlmArch = New System.Windows.Forms.Panel()
        Me.GrpImport_AlmArch = New System.Windows.Forms.GroupBox()
        Me.txtImpMsg = New System.Windows.Forms.TextBox()
        Me.btnImp_AlmArch = New System.Windows.Forms.Button()
        Me.lblLoadFile = New System.Windows.Forms.Label()
        Me.btnBrows_AlmArch = New System.Windows.Forms.Button()
        Me.txtBrows_AlmArch = New System.Windows.Forms.TextBox()
        Me.btnExit_AlmArch = New System.Windows.Forms.Button()
        Me.dgvInfo_AlmArch = New System.Windows.Forms.DataGridView()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtAlarmAck_TAck = New System.Windows.Forms.TextBox()
        Me.txtAct_AlmArch = New System.Windows.Forms.TextBox()
        Me.lblAct_AlmArch = New System.Windows.Forms.Label()
        Me.txtDate_AlmArch = New System.Windows.Forms.TextBox()
        Me.txtAlmType_AlmArch = New System.Windows.Forms.TextBox()
        Me.txtRdr_AlmArch = New System.Windows.Forms.TextBox()
        Me.txtTime_AlmArch = New System.Windows.Forms.TextBox()
        Me.lblAlmType_AlmArch = New System.Windows.Forms.Label()
        Me.lblRdr_AlmArch = New System.Windows.Forms.Label()
        Me.lblTime_AlmArch = New System.Windows.Forms.Label()
        Me.lblDate_AlmArch = New System.Windows.Forms.Label()
        Me.sfdExpAlarm = New System.Windows.Forms.SaveFileDialog()
        Me.ofdImpAlarm = New System.Windows.Forms.OpenFileDialog()
        Me.tsbtnImport_AlmArch = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnExport_AlmArch = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnView_AlmArch = New System.Windows.Forms.ToolStripDropDownButton()
        Me.tsmiAll_AlmArch = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiViewRAlarm_AlmArch = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiHideRAlarm_AlmArch = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsbtnRes_AlmArch = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnPurge_AlmArch = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnClose_AlmArch = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.pnlProgress.SuspendLayout()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.pnlSummary_AlmArch.SuspendLayout()
        Me.pnlImp_AlmArch.SuspendLayout()
        Me.GrpImport_AlmArch.SuspendLayout()
        CType(Me.dgvInfo_AlmArch, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlProgress
        '
        Me.pnlProgress.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlProgress.Controls.Add(Me.lblProcess)
        Me.pnlProgress.Controls.Add(Me.lbl100Percent)
        Me.pnlProgress.Controls.Add(Me.lblProgressCounter)
        Me.pnlProgress.Controls.Add(Me.pgbAlarm)
        Me.pnlProgress.Controls.Add(Me.btnPgrClose)
        Me.pnlProgress.Controls.Add(Me.btnPgrCanel)
        Me.pnlProgress.Location = New System.Drawing.Point(181, 9)
        Me.pnlProgress.Name = "pnlProgress"
        Me.pnlProgress.Size = New System.Drawing.Size(360, 86)
        Me.pnlProgress.TabIndex = 31
        Me.pnlProgress.Visible = False
        '
        'lblProcess
        '
        Me.lblProcess.Location = New System.Drawing.Point(3, 34)
        Me.lblProcess.Name = "lblProcess"
        Me.lblProcess.Size = New System.Drawing.Size(33, 13)
        Me.lblProcess.TabIndex = 35
        Me.lblProcess.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lbl100Percent
        '
        Me.lbl100Percent.Location = New System.Drawing.Point(326, 34)
        Me.lbl100Percent.Name = "lbl100Percent"
        Me.lbl100Percent.Size = New System.Drawing.Size(33, 13)
        Me.lbl100Percent.TabIndex = 34
        '
        'lblProgressCounter
        '
        Me.lblProgressCounter.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblProgressCounter.Location = New System.Drawing.Point(72, 7)
        Me.lblProgressCounter.Name = "lblProgressCounter"
        Me.lblProgressCounter.Size = New System.Drawing.Size(223, 18)
        Me.lblProgressCounter.TabIndex = 1
        Me.lblProgressCounter.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pgbAlarm
        '
        Me.pgbAlarm.Location = New System.Drawing.Point(41, 28)
        Me.pgbAlarm.Name = "pgbAlarm"
        Me.pgbAlarm.Size = New System.Drawing.Size(280, 23)
        Me.pgbAlarm.TabIndex = 0
        '
        'btnPgrClose
        '
        Me.btnPgrClose.Location = New System.Drawing.Point(139, 57)
        Me.btnPgrClose.Name = "btnPgrClose"
        Me.btnPgrClose.Size = New System.Drawing.Size(85, 23)
        Me.btnPgrClose.TabIndex = 2
        Me.btnPgrClose.Text = "Close"
        Me.btnPgrClose.UseVisualStyleBackColor = True
        '
        'btnPgrCanel
        '
        Me.btnPgrCanel.Location = New System.Drawing.Point(139, 57)
        Me.btnPgrCanel.Name = "btnPgrCanel"
        Me.btnPgrCanel.Size = New System.Drawing.Size(85, 23)
        Me.btnPgrCanel.TabIndex = 3
        Me.btnPgrCanel.Text = "Cancel"
        Me.btnPgrCanel.UseVisualStyleBackColor = True
        '
        'lblFdBack
        '
        Me.lblFdBack.AutoSize = True
        Me.lblFdBack.Location = New System.Drawing.Point(38, 130)
        Me.lblFdBack.Name = "lblFdBack"
        Me.lblFdBack.Size = New System.Drawing.Size(55, 13)
        Me.lblFdBack.TabIndex = 34
        Me.lblFdBack.Text = "Feedback"
        '
        'txtFdBack_AlmArch
        '
        Me.txtFdBack_AlmArch.Location = New System.Drawing.Point(107, 127)
        Me.txtFdBack_AlmArch.Multiline = True
        Me.txtFdBack_AlmArch.Name = "txtFdBack_AlmArch"
        Me.txtFdBack_AlmArch.Size = New System.Drawing.Size(462, 53)
        Me.txtFdBack_AlmArch.TabIndex = 35
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(592, 21)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(99, 13)
        Me.Label5.TabIndex = 33
        Me.Label5.Text = "Total Acknowledge"
        '
        'txtAlarmAck_TUnack
        '
        Me.txtAlarmAck_TUnack.Location = New System.Drawing.Point(595, 103)
        Me.txtAlarmAck_TUnack.Name = "txtAlarmAck_TUnack"
        Me.txtAlarmAck_TUnack.ReadOnly = True
        Me.txtAlarmAck_TUnack.Size = New System.Drawing.Size(100, 20)
        Me.txtAlarmAck_TUnack.TabIndex = 32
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
        Me.SplitContainer1.Panel1.Controls.Add(Me.pnlSummary_AlmArch)
        Me.SplitContainer1.Panel1.Controls.Add(Me.pnlImp_AlmArch)
        Me.SplitContainer1.Panel1.Controls.Add(Me.dgvInfo_AlmArch)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.pnlProgress)
        Me.SplitContainer1.Panel2.Controls.Add(Me.txtFdBack_AlmArch)
        Me.SplitContainer1.Panel2.Controls.Add(Me.lblFdBack)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label5)
        Me.SplitContainer1.Panel2.Controls.Add(Me.txtAlarmAck_TUnack)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label6)
        Me.SplitContainer1.Panel2.Controls.Add(Me.txtAlarmAck_TAck)
        Me.SplitContainer1.Panel2.Controls.Add(Me.txtAct_AlmArch)
        Me.SplitContainer1.Panel2.Controls.Add(Me.lblAct_AlmArch)
        Me.SplitContainer1.Panel2.Controls.Add(Me.txtDate_AlmArch)
        Me.SplitContainer1.Panel2.Controls.Add(Me.txtAlmType_AlmArch)
        Me.SplitContainer1.Panel2.Controls.Add(Me.txtRdr_AlmArch)
        Me.SplitContainer1.Panel2.Controls.Add(Me.txtTime_AlmArch)
        Me.SplitContainer1.Panel2.Controls.Add(Me.lblAlmType_AlmArch)
        Me.SplitContainer1.Panel2.Controls.Add(Me.lblRdr_AlmArch)
        Me.SplitContainer1.Panel2.Controls.Add(Me.lblTime_AlmArch)
        Me.SplitContainer1.Panel2.Controls.Add(Me.lblDate_AlmArch)
        Me.SplitContainer1.Size = New System.Drawing.Size(722, 426)
        Me.SplitContainer1.SplitterDistance = 233
        Me.SplitContainer1.TabIndex = 2
        '
        'pnlSummary_AlmArch
        '
        Me.pnlSummary_AlmArch.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlSummary_AlmArch.Controls.Add(Me.btnDone)
        Me.pnlSummary_AlmArch.Controls.Add(Me.txtSummary_AlmArch)
        Me.pnlSummary_AlmArch.Location = New System.Drawing.Point(223, 0)
        Me.pnlSummary_AlmArch.Name = "pnlSummary_AlmArch"
        Me.pnlSummary_AlmArch.Size = New System.Drawing.Size(200, 231)
        Me.pnlSummary_AlmArch.TabIndex = 33
        Me.pnlSummary_AlmArch.Visible = False
        '
        'btnDone
        '
        Me.btnDone.Location = New System.Drawing.Point(60, 201)
        Me.btnDone.Name = "btnDone"
        Me.btnDone.Size = New System.Drawing.Size(75, 23)
        Me.btnDone.TabIndex = 1
        Me.btnDone.Text = "Done"
        Me.btnDone.UseVisualStyleBackColor = True
        '
        'txtSummary_AlmArch
        '
        Me.txtSummary_AlmArch.Location = New System.Drawing.Point(3, 4)
        Me.txtSummary_AlmArch.Multiline = True
        Me.txtSummary_AlmArch.Name = "txtSummary_AlmArch"
        Me.txtSummary_AlmArch.Size = New System.Drawing.Size(193, 193)
        Me.txtSummary_AlmArch.TabIndex = 0
        '
        'pnlImp_AlmArch
        '
        Me.pnlImp_AlmArch.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlImp_AlmArch.Controls.Add(Me.GrpImport_AlmArch)
        Me.pnlImp_AlmArch.Location = New System.Drawing.Point(120, 6)
        Me.pnlImp_AlmArch.Name = "pnlImp_AlmArch"
        Me.pnlImp_AlmArch.Size = New System.Drawing.Size(462, 221)
        Me.pnlImp_AlmArch.TabIndex = 32
        Me.pnlImp_AlmArch.Visible = False
        '
        'GrpImport_AlmArch
        '
        Me.GrpImport_AlmArch.Controls.Add(Me.txtImpMsg)
        Me.GrpImport_AlmArch.Controls.Add(Me.btnImp_AlmArch)
        Me.GrpImport_AlmArch.Controls.Add(Me.lblLoadFile)
        Me.GrpImport_AlmArch.Controls.Add(Me.btnBrows_AlmArch)
        Me.GrpImport_AlmArch.Controls.Add(Me.txtBrows_AlmArch)
        Me.GrpImport_AlmArch.Controls.Add(Me.btnExit_AlmArch)
        Me.GrpImport_AlmArch.Location = New System.Drawing.Point(3, 2)
        Me.GrpImport_AlmArch.Name = "GrpImport_AlmArch"
        Me.GrpImport_AlmArch.Size = New System.Drawing.Size(454, 214)
        Me.GrpImport_AlmArch.TabIndex = 0
        Me.GrpImport_AlmArch.TabStop = False
        Me.GrpImport_AlmArch.Text = "Import"
        '
        'txtImpMsg
        '
        Me.txtImpMsg.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtImpMsg.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtImpMsg.Location = New System.Drawing.Point(9, 103)
        Me.txtImpMsg.Multiline = True
        Me.txtImpMsg.Name = "txtImpMsg"
        Me.txtImpMsg.Size = New System.Drawing.Size(435, 101)
        Me.txtImpMsg.TabIndex = 6
        Me.txtImpMsg.Text = resources.GetString("txtImpMsg.Text")
        Me.txtImpMsg.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnImp_AlmArch
        '
        Me.btnImp_AlmArch.Location = New System.Drawing.Point(126, 74)
        Me.btnImp_AlmArch.Name = "btnImp_AlmArch"
        Me.btnImp_AlmArch.Size = New System.Drawing.Size(80, 23)
        Me.btnImp_AlmArch.TabIndex = 4
        Me.btnImp_AlmArch.Text = "Import"
        Me.btnImp_AlmArch.UseVisualStyleBackColor = True
        '
        'lblLoadFile
        '
        Me.lblLoadFile.AutoSize = True
        Me.lblLoadFile.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblLoadFile.Location = New System.Drawing.Point(6, 26)
        Me.lblLoadFile.Name = "lblLoadFile"
        Me.lblLoadFile.Size = New System.Drawing.Size(171, 13)
        Me.lblLoadFile.TabIndex = 3
        Me.lblLoadFile.Text = "Select File to Import alarm info from"
        '
        'btnBrows_AlmArch
        '
        Me.btnBrows_AlmArch.Location = New System.Drawing.Point(423, 42)
        Me.btnBrows_AlmArch.Name = "btnBrows_AlmArch"
        Me.btnBrows_AlmArch.Size = New System.Drawing.Size(21, 23)
        Me.btnBrows_AlmArch.TabIndex = 2
        Me.btnBrows_AlmArch.Text = "..."
        Me.btnBrows_AlmArch.UseVisualStyleBackColor = True
        '
        'txtBrows_AlmArch
        '
        Me.txtBrows_AlmArch.Location = New System.Drawing.Point(9, 45)
        Me.txtBrows_AlmArch.Name = "txtBrows_AlmArch"
        Me.txtBrows_AlmArch.Size = New System.Drawing.Size(408, 20)
        Me.txtBrows_AlmArch.TabIndex = 1
        '
        'btnExit_AlmArch
        '
        Me.btnExit_AlmArch.Location = New System.Drawing.Point(257, 74)
        Me.btnExit_AlmArch.Name = "btnExit_AlmArch"
        Me.btnExit_AlmArch.Size = New System.Drawing.Size(80, 23)
        Me.btnExit_AlmArch.TabIndex = 7
        Me.btnExit_AlmArch.Text = "Exit"
        Me.btnExit_AlmArch.UseVisualStyleBackColor = True
        '
        'dgvInfo_AlmArch
        '
        Me.dgvInfo_AlmArch.AllowUserToAddRows = False
        Me.dgvInfo_AlmArch.AllowUserToDeleteRows = False
        Me.dgvInfo_AlmArch.AllowUserToOrderColumns = True
        Me.dgvInfo_AlmArch.AllowUserToResizeRows = False
        Me.dgvInfo_AlmArch.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvInfo_AlmArch.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvInfo_AlmArch.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvInfo_AlmArch.Location = New System.Drawing.Point(0, 0)
        Me.dgvInfo_AlmArch.Name = "dgvInfo_AlmArch"
        Me.dgvInfo_AlmArch.ReadOnly = True
        Me.dgvInfo_AlmArch.RowHeadersVisible = False
        Me.dgvInfo_AlmArch.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvInfo_AlmArch.Size = New System.Drawing.Size(722, 233)
        Me.dgvInfo_AlmArch.TabIndex = 0
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(592, 80)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(106, 13)
        Me.Label6.TabIndex = 31
        Me.Label6.Text = "Total Uncknowledge"
        '
        'txtAlarmAck_TAck
        '
        Me.txtAlarmAck_TAck.Location = New System.Drawing.Point(595, 44)
        Me.txtAlarmAck_TAck.Name = "txtAlarmAck_TAck"
        Me.txtAlarmAck_TAck.ReadOnly = True
        Me.txtAlarmAck_TAck.Size = New System.Drawing.Size(100, 20)
        Me.txtAlarmAck_TAck.TabIndex = 30
        '
        'txtAct_AlmArch
        '
        Me.txtAct_AlmArch.Location = New System.Drawing.Point(107, 70)
        Me.txtAct_AlmArch.Multiline = True
        Me.txtAct_AlmArch.Name = "txtAct_AlmArch"
        Me.txtAct_AlmArch.Size = New System.Drawing.Size(462, 53)
        Me.txtAct_AlmArch.TabIndex = 11
        '
        'lblAct_AlmArch
        '
        Me.lblAct_AlmArch.AutoSize = True
        Me.lblAct_AlmArch.Location = New System.Drawing.Point(38, 80)
        Me.lblAct_AlmArch.Name = "lblAct_AlmArch"
        Me.lblAct_AlmArch.Size = New System.Drawing.Size(37, 13)
        Me.lblAct_AlmArch.TabIndex = 10
        Me.lblAct_AlmArch.Text = "Action"
        '
        'txtDate_AlmArch
        '
        Me.txtDate_AlmArch.Location = New System.Drawing.Point(107, 19)
        Me.txtDate_AlmArch.Name = "txtDate_AlmArch"
        Me.txtDate_AlmArch.Size = New System.Drawing.Size(168, 20)
        Me.txtDate_AlmArch.TabIndex = 9
        '
        'txtAlmType_AlmArch
        '
        Me.txtAlmType_AlmArch.Location = New System.Drawing.Point(401, 45)
        Me.txtAlmType_AlmArch.Name = "txtAlmType_AlmArch"
        Me.txtAlmType_AlmArch.Size = New System.Drawing.Size(168, 20)
        Me.txtAlmType_AlmArch.TabIndex = 8
        '
        'txtRdr_AlmArch
        '
        Me.txtRdr_AlmArch.Location = New System.Drawing.Point(107, 44)
        Me.txtRdr_AlmArch.Name = "txtRdr_AlmArch"
        Me.txtRdr_AlmArch.Size = New System.Drawing.Size(168, 20)
        Me.txtRdr_AlmArch.TabIndex = 7
        '
        'txtTime_AlmArch
        '
        Me.txtTime_AlmArch.Location = New System.Drawing.Point(401, 19)
        Me.txtTime_AlmArch.Name = "txtTime_AlmArch"
        Me.txtTime_AlmArch.Size = New System.Drawing.Size(168, 20)
        Me.txtTime_AlmArch.TabIndex = 6
        '
        'lblAlmType_AlmArch
        '
        Me.lblAlmType_AlmArch.AutoSize = True
        Me.lblAlmType_AlmArch.Location = New System.Drawing.Point(300, 54)
        Me.lblAlmType_AlmArch.Name = "lblAlmType_AlmArch"
        Me.lblAlmType_AlmArch.Size = New System.Drawing.Size(60, 13)
        Me.lblAlmType_AlmArch.TabIndex = 4
        Me.lblAlmType_AlmArch.Text = "Alarm Type"
        '
        'lblRdr_AlmArch
        '
        Me.lblRdr_AlmArch.AutoSize = True
        Me.lblRdr_AlmArch.Location = New System.Drawing.Point(38, 47)
        Me.lblRdr_AlmArch.Name = "lblRdr_AlmArch"
        Me.lblRdr_AlmArch.Size = New System.Drawing.Size(42, 13)
        Me.lblRdr_AlmArch.TabIndex = 3
        Me.lblRdr_AlmArch.Text = "Reader"
        '
        'lblTime_AlmArch
        '
        Me.lblTime_AlmArch.AutoSize = True
        Me.lblTime_AlmArch.Location = New System.Drawing.Point(300, 19)
        Me.lblTime_AlmArch.Name = "lblTime_AlmArch"
        Me.lblTime_AlmArch.Size = New System.Drawing.Size(30, 13)
        Me.lblTime_AlmArch.TabIndex = 2
        Me.lblTime_AlmArch.Text = "Time"
        '
        'lblDate_AlmArch
        '
        Me.lblDate_AlmArch.AutoSize = True
        Me.lblDate_AlmArch.Location = New System.Drawing.Point(38, 19)
        Me.lblDate_AlmArch.Name = "lblDate_AlmArch"
        Me.lblDate_AlmArch.Size = New System.Drawing.Size(30, 13)
        Me.lblDate_AlmArch.TabIndex = 1
        Me.lblDate_AlmArch.Text = "Date"
        '
        'sfdExpAlarm
        '
        Me.sfdExpAlarm.DefaultExt = "csv"
        Me.sfdExpAlarm.Filter = "CSV Files|*.csv|All Files|*.*"
        Me.sfdExpAlarm.Title = "Export Alarm"
        '
        'ofdImpAlarm
        '
        Me.ofdImpAlarm.Filter = "CSV Files|*.csv|Text Files|*.txt|All Files|*.*"
        Me.ofdImpAlarm.RestoreDirectory = True
        Me.ofdImpAlarm.Title = "Import Alarm"
        '
        'tsbtnImport_AlmArch
        '
        Me.tsbtnImport_AlmArch.AutoSize = False
        Me.tsbtnImport_AlmArch.Image = CType(resources.GetObject("tsbtnImport_AlmArch.Image"), System.Drawing.Image)
        Me.tsbtnImport_AlmArch.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnImport_AlmArch.Name = "tsbtnImport_AlmArch"
        Me.tsbtnImport_AlmArch.Size = New System.Drawing.Size(100, 42)
        Me.tsbtnImport_AlmArch.Text = "Import"
        Me.tsbtnImport_AlmArch.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.tsbtnImport_AlmArch.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbtnExport_AlmArch
        '
        Me.tsbtnExport_AlmArch.AutoSize = False
        Me.tsbtnExport_AlmArch.Image = CType(resources.GetObject("tsbtnExport_AlmArch.Image"), System.Drawing.Image)
        Me.tsbtnExport_AlmArch.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnExport_AlmArch.Name = "tsbtnExport_AlmArch"
        Me.tsbtnExport_AlmArch.Size = New System.Drawing.Size(100, 42)
        Me.tsbtnExport_AlmArch.Text = "Export"
        Me.tsbtnExport_AlmArch.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.tsbtnExport_AlmArch.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbtnView_AlmArch
        '
        Me.tsbtnView_AlmArch.AutoSize = False
        Me.tsbtnView_AlmArch.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiAll_AlmArch, Me.tsmiViewRAlarm_AlmArch, Me.tsmiHideRAlarm_AlmArch})
        Me.tsbtnView_AlmArch.Image = CType(resources.GetObject("tsbtnView_AlmArch.Image"), System.Drawing.Image)
        Me.tsbtnView_AlmArch.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnView_AlmArch.Name = "tsbtnView_AlmArch"
        Me.tsbtnView_AlmArch.Size = New System.Drawing.Size(100, 42)
        Me.tsbtnView_AlmArch.Text = "View"
        Me.tsbtnView_AlmArch.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.tsbtnView_AlmArch.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsmiAll_AlmArch
        '
        Me.tsmiAll_AlmArch.AutoSize = False
        Me.tsmiAll_AlmArch.Name = "tsmiAll_AlmArch"
        Me.tsmiAll_AlmArch.Size = New System.Drawing.Size(164, 22)
        Me.tsmiAll_AlmArch.Text = "All"
        '
        'tsmiViewRAlarm_AlmArch
        '
        Me.tsmiViewRAlarm_AlmArch.Name = "tsmiViewRAlarm_AlmArch"
        Me.tsmiViewRAlarm_AlmArch.Size = New System.Drawing.Size(164, 22)
        Me.tsmiViewRAlarm_AlmArch.Text = "View Replied Alarm"
        '
        'tsmiHideRAlarm_AlmArch
        '
        Me.tsmiHideRAlarm_AlmArch.Name = "tsmiHideRAlarm_AlmArch"
        Me.tsmiHideRAlarm_AlmArch.Size = New System.Drawing.Size(164, 22)
        Me.tsmiHideRAlarm_AlmArch.Text = "Hide Replied Alarm"
        '
        'tsbtnRes_AlmArch
        '
        Me.tsbtnRes_AlmArch.AutoSize = False
        Me.tsbtnRes_AlmArch.Image = CType(resources.GetObject("tsbtnRes_AlmArch.Image"), System.Drawing.Image)
        Me.tsbtnRes_AlmArch.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnRes_AlmArch.Name = "tsbtnRes_AlmArch"
        Me.tsbtnRes_AlmArch.Size = New System.Drawing.Size(100, 42)
        Me.tsbtnRes_AlmArch.Text = "Restore"
        Me.tsbtnRes_AlmArch.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.tsbtnRes_AlmArch.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbtnPurge_AlmArch
        '
        Me.tsbtnPurge_AlmArch.AutoSize = False
        Me.tsbtnPurge_AlmArch.Image = CType(resources.GetObject("tsbtnPurge_AlmArch.Image"), System.Drawing.Image)
        Me.tsbtnPurge_AlmArch.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnPurge_AlmArch.Name = "tsbtnPurge_AlmArch"
        Me.tsbtnPurge_AlmArch.Size = New System.Drawing.Size(100, 42)
        Me.tsbtnPurge_AlmArch.Text = "Purge"
        Me.tsbtnPurge_AlmArch.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.tsbtnPurge_AlmArch.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbtnClose_AlmArch
        '
        Me.tsbtnClose_AlmArch.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbtnClose_AlmArch.AutoSize = False
        Me.tsbtnClose_AlmArch.Image = CType(resources.GetObject("tsbtnClose_AlmArch.Image"), System.Drawing.Image)
        Me.tsbtnClose_AlmArch.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnClose_AlmArch.Name = "tsbtnClose_AlmArch"
        Me.tsbtnClose_AlmArch.Size = New System.Drawing.Size(100, 42)
        Me.tsbtnClose_AlmArch.Text = "Cl&ose"
        Me.tsbtnClose_AlmArch.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.tsbtnClose_AlmArch.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(26, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbtnImport_AlmArch, Me.tsbtnExport_AlmArch, Me.tsbtnView_AlmArch, Me.tsbtnRes_AlmArch, Me.tsbtnPurge_AlmArch, Me.tsbtnClose_AlmArch})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 426)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.ToolStrip1.Size = New System.Drawing.Size(722, 45)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'frmAlarm_Archive
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(722, 471)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAlarm_Archive"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Alarm Archive"
        Me.pnlProgress.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.Panel2.PerformLayout()
        Me.SplitContainer1.ResumeLayout(False)
        Me.pnlSummary_AlmArch.ResumeLayout(False)
        Me.pnlSummary_AlmArch.PerformLayout()
        Me.pnlImp_AlmArch.ResumeLayout(False)
        Me.GrpImport_AlmArch.ResumeLayout(False)
        Me.GrpImport_AlmArch.PerformLayout()
        CType(Me.dgvInfo_AlmArch, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlProgress As System.Windows.Forms.Panel
    Friend WithEvents lblProgressCounter As System.Windows.Forms.Label
    Friend WithEvents pgbAlarm As System.Windows.Forms.ProgressBar
    Friend WithEvents btnPgrClose As System.Windows.Forms.Button
    Friend WithEvents btnPgrCanel As System.Windows.Forms.Button
    Friend WithEvents lblFdBack As System.Windows.Forms.Label
    Friend WithEvents txtFdBack_AlmArch As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtAlarmAck_TUnack As System.Windows.Forms.TextBox
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents dgvInfo_AlmArch As System.Windows.Forms.DataGridView
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtAlarmAck_TAck As System.Windows.Forms.TextBox
    Friend WithEvents txtAct_AlmArch As System.Windows.Forms.TextBox
    Friend WithEvents lblAct_AlmArch As System.Windows.Forms.Label
    Friend WithEvents txtDate_AlmArch As System.Windows.Forms.TextBox
    Friend WithEvents txtAlmType_AlmArch As System.Windows.Forms.TextBox
    Friend WithEvents txtRdr_AlmArch As System.Windows.Forms.TextBox
    Friend WithEvents txtTime_AlmArch As System.Windows.Forms.TextBox
    Friend WithEvents lblAlmType_AlmArch As System.Windows.Forms.Label
    Friend WithEvents lblRdr_AlmArch As System.Windows.Forms.Label
    Friend WithEvents lblTime_AlmArch As System.Windows.Forms.Label
    Friend WithEvents lblDate_AlmArch As System.Windows.Forms.Label
    Friend WithEvents sfdExpAlarm As System.Windows.Forms.SaveFileDialog
    Friend WithEvents pnlImp_AlmArch As System.Windows.Forms.Panel
    Friend WithEvents GrpImport_AlmArch As System.Windows.Forms.GroupBox
    Friend WithEvents btnBrows_AlmArch As System.Windows.Forms.Button
    Friend WithEvents txtBrows_AlmArch As System.Windows.Forms.TextBox
    Friend WithEvents btnImp_AlmArch As System.Windows.Forms.Button
    Friend WithEvents lblLoadFile As System.Windows.Forms.Label
    Friend WithEvents txtImpMsg As System.Windows.Forms.TextBox
    Friend WithEvents btnExit_AlmArch As System.Windows.Forms.Button
    Friend WithEvents ofdImpAlarm As System.Windows.Forms.OpenFileDialog
    Friend WithEvents pnlSummary_AlmArch As System.Windows.Forms.Panel
    Friend WithEvents txtSummary_AlmArch As System.Windows.Forms.TextBox
    Friend WithEvents btnDone As System.Windows.Forms.Button
    Friend WithEvents lblProcess As System.Windows.Forms.Label
    Friend WithEvents lbl100Percent As System.Windows.Forms.Label
    Friend WithEvents tsbtnImport_AlmArch As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnExport_AlmArch As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnView_AlmArch As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents tsmiAll_AlmArch As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiViewRAlarm_AlmArch As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiHideRAlarm_AlmArch As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbtnRes_AlmArch As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnPurge_AlmArch As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnClose_AlmArch As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
End Class
