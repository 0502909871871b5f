<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmExtDate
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
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmExtDate))
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dgvInfo_ExtDate = New System.Windows.Forms.DataGridView()
        Me.rbtnDate_ExtDate = New System.Windows.Forms.RadioButton()
        Me.txtSelCard_ExtDate = New System.Windows.Forms.TextBox()
        Me.btnExtDate_Rpt = New System.Windows.Forms.Button()
        Me.rbtnPeriod_ExtDate = New System.Windows.Forms.RadioButton()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.PnlPeriod_ExtDate = New System.Windows.Forms.Panel()
        Me.nudMonth_ExtDate = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.pnlDate_ExtDate = New System.Windows.Forms.Panel()
        Me.dtpEDate_ExtDate = New System.Windows.Forms.DateTimePicker()
        Me.btnCanc_ExtDate = New System.Windows.Forms.Button()
        Me.btnSave_ExtDate = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cbbMonth_ExtDate = New System.Windows.Forms.ComboBox()
        Me.txtExtDate_Remark = New System.Windows.Forms.TextBox()
        Me.cbbFilter_ExtDate = New System.Windows.Forms.ComboBox()
        Me.SplitCont_ExtDate = New System.Windows.Forms.SplitContainer()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.gboxInfo_ExtDate = New System.Windows.Forms.GroupBox()
        Me.grpbExtDate_Remark = New System.Windows.Forms.GroupBox()
        CType(Me.dgvInfo_ExtDate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PnlPeriod_ExtDate.SuspendLayout()
        CType(Me.nudMonth_ExtDate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlDate_ExtDate.SuspendLayout()
        Me.SplitCont_ExtDate.Panel1.SuspendLayout()
        Me.SplitCont_ExtDate.Panel2.SuspendLayout()
        Me.SplitCont_ExtDate.SuspendLayout()
        Me.gboxInfo_ExtDate.SuspendLayout()
        Me.grpbExtDate_Remark.SuspendLayout()
        Me.SuspendLayout()
        '
        'dgvInfo_ExtDate
        '
        Me.dgvInfo_ExtDate.AllowUserToAddRows = False
        Me.dgvInfo_ExtDate.AllowUserToDeleteRows = False
        Me.dgvInfo_ExtDate.AllowUserToOrderColumns = True
        Me.dgvInfo_ExtDate.AllowUserToResizeRows = False
        Me.dgvInfo_ExtDate.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvInfo_ExtDate.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.dgvInfo_ExtDate.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvInfo_ExtDate.DefaultCellStyle = DataGridViewCellStyle8
        resources.ApplyResources(Me.dgvInfo_ExtDate, "dgvInfo_ExtDate")
        Me.dgvInfo_ExtDate.Name = "dgvInfo_ExtDate"
        Me.dgvInfo_ExtDate.ReadOnly = True
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvInfo_ExtDate.RowHeadersDefaultCellStyle = DataGridViewCellStyle9
        Me.dgvInfo_ExtDate.RowHeadersVisible = False
        Me.dgvInfo_ExtDate.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'rbtnDate_ExtDate
        '
        resources.ApplyResources(Me.rbtnDate_ExtDate, "rbtnDate_ExtDate")
        Me.rbtnDate_ExtDate.Name = "rbtnDate_ExtDate"
        Me.rbtnDate_ExtDate.UseVisualStyleBackColor = True
        '
        'txtSelCard_ExtDate
        '
        resources.ApplyResources(Me.txtSelCard_ExtDate, "txtSelCard_ExtDate")
        Me.txtSelCard_ExtDate.Name = "txtSelCard_ExtDate"
        Me.txtSelCard_ExtDate.ReadOnly = True
        '
        'btnExtDate_Rpt
        '
        resources.ApplyResources(Me.btnExtDate_Rpt, "btnExtDate_Rpt")
        Me.btnExtDate_Rpt.Name = "btnExtDate_Rpt"
        Me.btnExtDate_Rpt.UseVisualStyleBackColor = True
        '
        'rbtnPeriod_ExtDate
        '
        resources.ApplyResources(Me.rbtnPeriod_ExtDate, "rbtnPeriod_ExtDate")
        Me.rbtnPeriod_ExtDate.Checked = True
        Me.rbtnPeriod_ExtDate.Name = "rbtnPeriod_ExtDate"
        Me.rbtnPeriod_ExtDate.TabStop = True
        Me.rbtnPeriod_ExtDate.UseVisualStyleBackColor = True
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'PnlPeriod_ExtDate
        '
        Me.PnlPeriod_ExtDate.Controls.Add(Me.nudMonth_ExtDate)
        Me.PnlPeriod_ExtDate.Controls.Add(Me.Label1)
        resources.ApplyResources(Me.PnlPeriod_ExtDate, "PnlPeriod_ExtDate")
        Me.PnlPeriod_ExtDate.Name = "PnlPeriod_ExtDate"
        '
        'nudMonth_ExtDate
        '
        resources.ApplyResources(Me.nudMonth_ExtDate, "nudMonth_ExtDate")
        Me.nudMonth_ExtDate.Name = "nudMonth_ExtDate"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'pnlDate_ExtDate
        '
        Me.pnlDate_ExtDate.Controls.Add(Me.dtpEDate_ExtDate)
        resources.ApplyResources(Me.pnlDate_ExtDate, "pnlDate_ExtDate")
        Me.pnlDate_ExtDate.Name = "pnlDate_ExtDate"
        '
        'dtpEDate_ExtDate
        '
        resources.ApplyResources(Me.dtpEDate_ExtDate, "dtpEDate_ExtDate")
        Me.dtpEDate_ExtDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpEDate_ExtDate.Name = "dtpEDate_ExtDate"
        Me.dtpEDate_ExtDate.Value = New Date(2009, 6, 18, 0, 0, 0, 0)
        '
        'btnCanc_ExtDate
        '
        resources.ApplyResources(Me.btnCanc_ExtDate, "btnCanc_ExtDate")
        Me.btnCanc_ExtDate.Name = "btnCanc_ExtDate"
        Me.btnCanc_ExtDate.UseVisualStyleBackColor = True
        '
        'btnSave_ExtDate
        '
        resources.ApplyResources(Me.btnSave_ExtDate, "btnSave_ExtDate")
        Me.btnSave_ExtDate.Name = "btnSave_ExtDate"
        Me.btnSave_ExtDate.UseVisualStyleBackColor = True
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'cbbMonth_ExtDate
        '
        Me.cbbMonth_ExtDate.FormattingEnabled = True
        Me.cbbMonth_ExtDate.Items.AddRange(New Object() {resources.GetString("cbbMonth_ExtDate.Items"), resources.GetString("cbbMonth_ExtDate.Items1"), resources.GetString("cbbMonth_ExtDate.Items2"), resources.GetString("cbbMonth_ExtDate.Items3"), resources.GetString("cbbMonth_ExtDate.Items4"), resources.GetString("cbbMonth_ExtDate.Items5")})
        resources.ApplyResources(Me.cbbMonth_ExtDate, "cbbMonth_ExtDate")
        Me.cbbMonth_ExtDate.Name = "cbbMonth_ExtDate"
        '
        'txtExtDate_Remark
        '
        resources.ApplyResources(Me.txtExtDate_Remark, "txtExtDate_Remark")
        Me.txtExtDate_Remark.Name = "txtExtDate_Remark"
        '
        'cbbFilter_ExtDate
        '
        Me.cbbFilter_ExtDate.FormattingEnabled = True
        Me.cbbFilter_ExtDate.Items.AddRange(New Object() {resources.GetString("cbbFilter_ExtDate.Items"), resources.GetString("cbbFilter_ExtDate.Items1"), resources.GetString("cbbFilter_ExtDate.Items2")})
        resources.ApplyResources(Me.cbbFilter_ExtDate, "cbbFilter_ExtDate")
        Me.cbbFilter_ExtDate.Name = "cbbFilter_ExtDate"
        '
        'SplitCont_ExtDate
        '
        resources.ApplyResources(Me.SplitCont_ExtDate, "SplitCont_ExtDate")
        Me.SplitCont_ExtDate.Name = "SplitCont_ExtDate"
        '
        'SplitCont_ExtDate.Panel1
        '
        Me.SplitCont_ExtDate.Panel1.Controls.Add(Me.Label3)
        Me.SplitCont_ExtDate.Panel1.Controls.Add(Me.cbbMonth_ExtDate)
        Me.SplitCont_ExtDate.Panel1.Controls.Add(Me.cbbFilter_ExtDate)
        Me.SplitCont_ExtDate.Panel1.Controls.Add(Me.Label2)
        Me.SplitCont_ExtDate.Panel1.Controls.Add(Me.dgvInfo_ExtDate)
        '
        'SplitCont_ExtDate.Panel2
        '
        Me.SplitCont_ExtDate.Panel2.Controls.Add(Me.btnExtDate_Rpt)
        Me.SplitCont_ExtDate.Panel2.Controls.Add(Me.txtSelCard_ExtDate)
        Me.SplitCont_ExtDate.Panel2.Controls.Add(Me.Label4)
        Me.SplitCont_ExtDate.Panel2.Controls.Add(Me.btnCanc_ExtDate)
        Me.SplitCont_ExtDate.Panel2.Controls.Add(Me.btnSave_ExtDate)
        Me.SplitCont_ExtDate.Panel2.Controls.Add(Me.gboxInfo_ExtDate)
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'gboxInfo_ExtDate
        '
        Me.gboxInfo_ExtDate.Controls.Add(Me.grpbExtDate_Remark)
        Me.gboxInfo_ExtDate.Controls.Add(Me.Label5)
        Me.gboxInfo_ExtDate.Controls.Add(Me.rbtnDate_ExtDate)
        Me.gboxInfo_ExtDate.Controls.Add(Me.rbtnPeriod_ExtDate)
        Me.gboxInfo_ExtDate.Controls.Add(Me.PnlPeriod_ExtDate)
        Me.gboxInfo_ExtDate.Controls.Add(Me.pnlDate_ExtDate)
        resources.ApplyResources(Me.gboxInfo_ExtDate, "gboxInfo_ExtDate")
        Me.gboxInfo_ExtDate.Name = "gboxInfo_ExtDate"
        Me.gboxInfo_ExtDate.TabStop = False
        '
        'grpbExtDate_Remark
        '
        Me.grpbExtDate_Remark.Controls.Add(Me.txtExtDate_Remark)
        resources.ApplyResources(Me.grpbExtDate_Remark, "grpbExtDate_Remark")
        Me.grpbExtDate_Remark.Name = "grpbExtDate_Remark"
        Me.grpbExtDate_Remark.TabStop = False
        '
        'frmExtDate
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.SplitCont_ExtDate)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmExtDate"
        CType(Me.dgvInfo_ExtDate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PnlPeriod_ExtDate.ResumeLayout(False)
        Me.PnlPeriod_ExtDate.PerformLayout()
        CType(Me.nudMonth_ExtDate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlDate_ExtDate.ResumeLayout(False)
        Me.SplitCont_ExtDate.Panel1.ResumeLayout(False)
        Me.SplitCont_ExtDate.Panel1.PerformLayout()
        Me.SplitCont_ExtDate.Panel2.ResumeLayout(False)
        Me.SplitCont_ExtDate.Panel2.PerformLayout()
        Me.SplitCont_ExtDate.ResumeLayout(False)
        Me.gboxInfo_ExtDate.ResumeLayout(False)
        Me.gboxInfo_ExtDate.PerformLayout()
        Me.grpbExtDate_Remark.ResumeLayout(False)
        Me.grpbExtDate_Remark.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgvInfo_ExtDate As System.Windows.Forms.DataGridView
    Friend WithEvents rbtnDate_ExtDate As System.Windows.Forms.RadioButton
    Friend WithEvents txtSelCard_ExtDate As System.Windows.Forms.TextBox
    Friend WithEvents btnExtDate_Rpt As System.Windows.Forms.Button
    Friend WithEvents rbtnPeriod_ExtDate As System.Windows.Forms.RadioButton
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents PnlPeriod_ExtDate As System.Windows.Forms.Panel
    Friend WithEvents nudMonth_ExtDate As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents pnlDate_ExtDate As System.Windows.Forms.Panel
    Friend WithEvents dtpEDate_ExtDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents btnCanc_ExtDate As System.Windows.Forms.Button
    Friend WithEvents btnSave_ExtDate As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cbbMonth_ExtDate As System.Windows.Forms.ComboBox
    Friend WithEvents txtExtDate_Remark As System.Windows.Forms.TextBox
    Friend WithEvents cbbFilter_ExtDate As System.Windows.Forms.ComboBox
    Friend WithEvents SplitCont_ExtDate As System.Windows.Forms.SplitContainer
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents gboxInfo_ExtDate As System.Windows.Forms.GroupBox
    Friend WithEvents grpbExtDate_Remark As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
End Class
