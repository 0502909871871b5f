Partial Class frmReportViewer
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmReportViewer))
        Dim ReportDataSource1 As Microsoft.Reporting.WinForms.ReportDataSource = New Microsoft.Reporting.WinForms.ReportDataSource()
        Dim ReportDataSource2 As Microsoft.Reporting.WinForms.ReportDataSource = New Microsoft.Reporting.WinForms.ReportDataSource()
        Me.TransRecordBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.VelraVikDataSet = New frmReport.VelraVikDataSet()
        Me.CPTagResourceBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.ReportViewer1 = New Microsoft.Reporting.WinForms.ReportViewer()
        Me.AreaBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.CPTagBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.CardsBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.ActivityBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ReaderBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.AlarmAckListBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.TimerBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.TimeAttd_MonthBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.TimeAttd_DailyBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.DepartmentBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.PositionBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.AuditTrailBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.CardsSortBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.PersonnelBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.ReaderTimezoneBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.TimerTableAdapter = New frmReport.VelraVikDataSetTableAdapters.TimerTableAdapter()
        Me.ReaderTimezoneTableAdapter = New frmReport.VelraVikDataSetTableAdapters.ReaderTimezoneTableAdapter()
        Me.CardsSortTableAdapter = New frmReport.VelraVikDataSetTableAdapters.CardsSortTableAdapter()
        Me.PersonnelTableAdapter = New frmReport.VelraVikDataSetTableAdapters.PersonnelTableAdapter()
        Me.AuditTrailTableAdapter = New frmReport.VelraVikDataSetTableAdapters.AuditTrailTableAdapter()
        Me.PositionTableAdapter = New frmReport.VelraVikDataSetTableAdapters.PositionTableAdapter()
        Me.DepartmentTableAdapter = New frmReport.VelraVikDataSetTableAdapters.DepartmentTableAdapter()
        Me.TimeAttd_DailyTableAdapter = New frmReport.VelraVikDataSetTableAdapters.TimeAttd_DailyTableAdapter()
        Me.TransRecordTableAdapter = New frmReport.VelraVikDataSetTableAdapters.TransRecordTableAdapter()
        Me.HolidayTableAdapter = New frmReport.VelraVikDataSetTableAdapters.HolidayTableAdapter()
        Me.HolidayBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.DoorTimerBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.DoorAccBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.CardTypeBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.CardTypeTableAdapter = New frmReport.VelraVikDataSetTableAdapters.CardTypeTableAdapter()
        Me.TempCardBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.TempCardTableAdapter = New frmReport.VelraVikDataSetTableAdapters.TempCardTableAdapter()
        Me.CardLocationBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.CardLocationTableAdapter = New frmReport.VelraVikDataSetTableAdapters.CardLocationTableAdapter()
        Me.SysUserBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.SystemUserTableAdapter = New frmReport.VelraVikDataSetTableAdapters.SystemUserTableAdapter()
        Me.SysGrpBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.SystemGroupTableAdapter = New frmReport.VelraVikDataSetTableAdapters.SystemGroupTableAdapter()
        Me.TimezoneBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.FlrSelectionBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.FlrZoneBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.LiftFlrZoneBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.LiftAccBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.ReaderTableAdapter = New frmReport.VelraVikDataSetTableAdapters.ReaderTableAdapter()
        Me.ExtExpDateHistBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.FireEvacEventBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.UnRegBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.DevInfoBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.TerminalServerBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.APBTransactionBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.SecurityStatusBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.SystemUserTableAdapter1 = New frmReport.VelraVikDataSetTableAdapters.SystemUserTableAdapter()
        CType(Me.TransRecordBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VelraVikDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CPTagResourceBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AreaBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CPTagBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CardsBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ActivityBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.ReaderBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AlarmAckListBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TimerBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TimeAttd_MonthBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TimeAttd_DailyBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DepartmentBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PositionBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AuditTrailBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CardsSortBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PersonnelBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ReaderTimezoneBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HolidayBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DoorTimerBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DoorAccBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CardTypeBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TempCardBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CardLocationBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SysUserBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SysGrpBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TimezoneBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FlrSelectionBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FlrZoneBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LiftFlrZoneBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LiftAccBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ExtExpDateHistBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FireEvacEventBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UnRegBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DevInfoBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TerminalServerBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.APBTransactionBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SecurityStatusBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TransRecordBindingSource
        '
        Me.TransRecordBindingSource.DataMember = "TransRecord"
        Me.TransRecordBindingSource.DataSource = Me.VelraVikDataSet
        '
        'VelraVikDataSet
        '
        Me.VelraVikDataSet.DataSetName = "VelraVikDataSet"
        Me.VelraVikDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'CPTagResourceBindingSource
        '
        Me.CPTagResourceBindingSource.DataMember = "CPTagResource"
        Me.CPTagResourceBindingSource.DataSource = Me.VelraVikDataSet
        '
        'ReportViewer1
        '
        resources.ApplyResources(Me.ReportViewer1, "ReportViewer1")
        Me.ReportViewer1.IsDocumentMapWidthFixed = True
        ReportDataSource1.Name = "VelraVikDataSet_TransRecord"
        ReportDataSource1.Value = Me.TransRecordBindingSource
        ReportDataSource2.Name = "VelraVikDataSet_CPTagResource"
        ReportDataSource2.Value = Me.CPTagResourceBindingSource
        Me.ReportViewer1.LocalReport.DataSources.Add(ReportDataSource1)
        Me.ReportViewer1.LocalReport.DataSources.Add(ReportDataSource2)
        Me.ReportViewer1.LocalReport.ReportEmbeddedResource = "frmReport.RptTimeSheet.rdlc"
        Me.ReportViewer1.Name = "ReportViewer1"
        Me.ReportViewer1.PromptAreaCollapsed = True
        Me.ReportViewer1.ShowBackButton = False
        Me.ReportViewer1.ShowContextMenu = False
        Me.ReportViewer1.ShowCredentialPrompts = False
        Me.ReportViewer1.ShowDocumentMapButton = False
        Me.ReportViewer1.ShowFindControls = False
        Me.ReportViewer1.ShowParameterPrompts = False
        Me.ReportViewer1.ShowPromptAreaButton = False
        Me.ReportViewer1.ShowRefreshButton = False
        Me.ReportViewer1.ShowStopButton = False
        '
        'CardsBindingSource
        '
        Me.CardsBindingSource.DataSource = Me.ActivityBindingSource
        '
        'ActivityBindingSource
        '
        Me.ActivityBindingSource.DataMember = "Activity"
        Me.ActivityBindingSource.DataSource = Me.VelraVikDataSet
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton2})
        resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
        Me.ToolStrip1.Name = "ToolStrip1"
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        resources.ApplyResources(Me.ToolStripButton2, "ToolStripButton2")
        Me.ToolStripButton2.Name = "ToolStripButton2"
        '
        'ReaderBindingSource
        '
        Me.ReaderBindingSource.AllowNew = True
        Me.ReaderBindingSource.DataMember = "Reader"
        Me.ReaderBindingSource.DataSource = Me.VelraVikDataSet
        '
        'AlarmAckListBindingSource
        '
        Me.AlarmAckListBindingSource.DataMember = "AlarmAcknowledgeList"
        Me.AlarmAckListBindingSource.DataSource = Me.VelraVikDataSet
        '
        'TimerBindingSource
        '
        Me.TimerBindingSource.DataMember = "Timer"
        Me.TimerBindingSource.DataSource = Me.VelraVikDataSet
        '
        'TimeAttd_MonthBindingSource
        '
        Me.TimeAttd_MonthBindingSource.DataMember = "TimeAttd_Month"
        Me.TimeAttd_MonthBindingSource.DataSource = Me.VelraVikDataSet
        '
        'TimeAttd_DailyBindingSource
        '
        Me.TimeAttd_DailyBindingSource.DataMember = "TimeAttd_Daily"
        Me.TimeAttd_DailyBindingSource.DataSource = Me.VelraVikDataSet
        '
        'DepartmentBindingSource
        '
        Me.DepartmentBindingSource.DataMember = "Department"
        Me.DepartmentBindingSource.DataSource = Me.VelraVikDataSet
        '
        'PositionBindingSource
        '
        Me.PositionBindingSource.DataMember = "Position"
        Me.PositionBindingSource.DataSource = Me.VelraVikDataSet
        '
        'AuditTrailBindingSource
        '
        Me.AuditTrailBindingSource.DataMember = "AuditTrail"
        Me.AuditTrailBindingSource.DataSource = Me.VelraVikDataSet
        '
        'CardsSortBindingSource
        '
        Me.CardsSortBindingSource.DataMember = "CardsSort"
        Me.CardsSortBindingSource.DataSource = Me.VelraVikDataSet
        '
        'PersonnelBindingSource
        '
        Me.PersonnelBindingSource.DataMember = "Personnel"
        Me.PersonnelBindingSource.DataSource = Me.VelraVikDataSet
        '
        'ReaderTimezoneBindingSource
        '
        Me.ReaderTimezoneBindingSource.DataMember = "ReaderTimezone"
        Me.ReaderTimezoneBindingSource.DataSource = Me.VelraVikDataSet
        '
        'TimerTableAdapter
        '
        Me.TimerTableAdapter.ClearBeforeFill = True
        '
        'ReaderTimezoneTableAdapter
        '
        Me.ReaderTimezoneTableAdapter.ClearBeforeFill = True
        '
        'CardsSortTableAdapter
        '
        Me.CardsSortTableAdapter.ClearBeforeFill = True
        '
        'PersonnelTableAdapter
        '
        Me.PersonnelTableAdapter.ClearBeforeFill = True
        '
        'AuditTrailTableAdapter
        '
        Me.AuditTrailTableAdapter.ClearBeforeFill = True
        '
        'PositionTableAdapter
        '
        Me.PositionTableAdapter.ClearBeforeFill = True
        '
        'DepartmentTableAdapter
        '
        Me.DepartmentTableAdapter.ClearBeforeFill = True
        '
        'TimeAttd_DailyTableAdapter
        '
        Me.TimeAttd_DailyTableAdapter.ClearBeforeFill = True
        '
        'TransRecordTableAdapter
        '
        Me.TransRecordTableAdapter.ClearBeforeFill = True
        '
        'HolidayTableAdapter
        '
        Me.HolidayTableAdapter.ClearBeforeFill = True
        '
        'HolidayBindingSource
        '
        Me.HolidayBindingSource.DataMember = "Holiday"
        Me.HolidayBindingSource.DataSource = Me.VelraVikDataSet
        '
        'DoorTimerBindingSource
        '
        Me.DoorTimerBindingSource.DataMember = "DoorTimer"
        Me.DoorTimerBindingSource.DataSource = Me.VelraVikDataSet
        '
        'DoorAccBindingSource
        '
        Me.DoorAccBindingSource.DataMember = "DoorAccRpt"
        Me.DoorAccBindingSource.DataSource = Me.VelraVikDataSet
        '
        'CardTypeBindingSource
        '
        Me.CardTypeBindingSource.DataMember = "CardType"
        Me.CardTypeBindingSource.DataSource = Me.VelraVikDataSet
        '
        'CardTypeTableAdapter
        '
        Me.CardTypeTableAdapter.ClearBeforeFill = True
        '
        'TempCardBindingSource
        '
        Me.TempCardBindingSource.DataMember = "TempCard"
        Me.TempCardBindingSource.DataSource = Me.VelraVikDataSet
        '
        'TempCardTableAdapter
        '
        Me.TempCardTableAdapter.ClearBeforeFill = True
        '
        'CardLocationBindingSource
        '
        Me.CardLocationBindingSource.DataMember = "CardLocation"
        Me.CardLocationBindingSource.DataSource = Me.VelraVikDataSet
        '
        'CardLocationTableAdapter
        '
        Me.CardLocationTableAdapter.ClearBeforeFill = True
        '
        'SysUserBindingSource
        '
        Me.SysUserBindingSource.DataMember = "SystemUser"
        Me.SysUserBindingSource.DataSource = Me.VelraVikDataSet
        '
        'SystemUserTableAdapter
        '
        Me.SystemUserTableAdapter.ClearBeforeFill = True
        '
        'SysGrpBindingSource
        '
        Me.SysGrpBindingSource.DataMember = "SystemGroup"
        Me.SysGrpBindingSource.DataSource = Me.VelraVikDataSet
        '
        'SystemGroupTableAdapter
        '
        Me.SystemGroupTableAdapter.ClearBeforeFill = True
        '
        'TimezoneBindingSource
        '
        Me.TimezoneBindingSource.DataMember = "Timezone"
        Me.TimezoneBindingSource.DataSource = Me.VelraVikDataSet
        '
        'FlrSelectionBindingSource
        '
        Me.FlrSelectionBindingSource.AllowNew = False
        Me.FlrSelectionBindingSource.DataMember = "FlrSelection"
        Me.FlrSelectionBindingSource.DataSource = Me.VelraVikDataSet
        '
        'FlrZoneBindingSource
        '
        Me.FlrZoneBindingSource.AllowNew = False
        Me.FlrZoneBindingSource.DataMember = "Floorzone"
        Me.FlrZoneBindingSource.DataSource = Me.VelraVikDataSet
        '
        'LiftFlrZoneBindingSource
        '
        Me.LiftFlrZoneBindingSource.AllowNew = False
        Me.LiftFlrZoneBindingSource.DataMember = "LiftFlrZone"
        Me.LiftFlrZoneBindingSource.DataSource = Me.VelraVikDataSet
        '
        'LiftAccBindingSource
        '
        Me.LiftAccBindingSource.AllowNew = False
        Me.LiftAccBindingSource.DataMember = "LiftAccessibility"
        Me.LiftAccBindingSource.DataSource = Me.VelraVikDataSet
        '
        'ReaderTableAdapter
        '
        Me.ReaderTableAdapter.ClearBeforeFill = True
        '
        'ExtExpDateHistBindingSource
        '
        Me.ExtExpDateHistBindingSource.DataMember = "ExpDateHist"
        Me.ExtExpDateHistBindingSource.DataSource = Me.VelraVikDataSet
        '
        'FireEvacEventBindingSource
        '
        Me.FireEvacEventBindingSource.DataMember = "FireEvacDevGrpRpt"
        Me.FireEvacEventBindingSource.DataSource = Me.VelraVikDataSet
        '
        'UnRegBindingSource
        '
        Me.UnRegBindingSource.DataMember = "UnRegCardList"
        Me.UnRegBindingSource.DataSource = Me.VelraVikDataSet
        '
        'DevInfoBindingSource
        '
        Me.DevInfoBindingSource.DataMember = "DevInfo"
        Me.DevInfoBindingSource.DataSource = Me.VelraVikDataSet
        '
        'TerminalServerBindingSource
        '
        Me.TerminalServerBindingSource.DataMember = "TerminalServer"
        Me.TerminalServerBindingSource.DataSource = Me.VelraVikDataSet
        '
        'APBTransactionBindingSource
        '
        Me.APBTransactionBindingSource.DataMember = "APBTransaction"
        Me.APBTransactionBindingSource.DataSource = Me.VelraVikDataSet
        '
        'SecurityStatusBindingSource
        '
        Me.SecurityStatusBindingSource.DataMember = "SecuritySta"
        Me.SecurityStatusBindingSource.DataSource = Me.VelraVikDataSet
        '
        'SystemUserTableAdapter1
        '
        Me.SystemUserTableAdapter1.ClearBeforeFill = True
        '
        'frmReportViewer
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.ReportViewer1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmReportViewer"
        Me.ShowInTaskbar = False
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.TransRecordBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VelraVikDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CPTagResourceBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AreaBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CPTagBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CardsBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ActivityBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.ReaderBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AlarmAckListBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TimerBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TimeAttd_MonthBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TimeAttd_DailyBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DepartmentBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PositionBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AuditTrailBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CardsSortBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PersonnelBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ReaderTimezoneBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HolidayBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DoorTimerBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DoorAccBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CardTypeBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TempCardBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CardLocationBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SysUserBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SysGrpBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TimezoneBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FlrSelectionBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FlrZoneBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LiftFlrZoneBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LiftAccBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ExtExpDateHistBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FireEvacEventBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UnRegBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DevInfoBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TerminalServerBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.APBTransactionBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SecurityStatusBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CardsBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents TimerBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents TimerTableAdapter As frmReport.VelraVikDataSetTableAdapters.TimerTableAdapter
    Friend WithEvents ReaderTimezoneBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents ReaderTimezoneTableAdapter As frmReport.VelraVikDataSetTableAdapters.ReaderTimezoneTableAdapter
    Friend WithEvents CardsSortBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents CardsSortTableAdapter As frmReport.VelraVikDataSetTableAdapters.CardsSortTableAdapter
    Friend WithEvents PersonnelBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents PersonnelTableAdapter As frmReport.VelraVikDataSetTableAdapters.PersonnelTableAdapter
    Friend WithEvents ActivityBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents AuditTrailBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents AuditTrailTableAdapter As frmReport.VelraVikDataSetTableAdapters.AuditTrailTableAdapter
    Friend WithEvents PositionBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents PositionTableAdapter As frmReport.VelraVikDataSetTableAdapters.PositionTableAdapter
    Friend WithEvents DepartmentBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents DepartmentTableAdapter As frmReport.VelraVikDataSetTableAdapters.DepartmentTableAdapter
    Friend WithEvents TimeAttd_DailyBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents TimeAttd_DailyTableAdapter As frmReport.VelraVikDataSetTableAdapters.TimeAttd_DailyTableAdapter
    Friend WithEvents TimeAttd_MonthBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents TransRecordBindingSource As System.Windows.Forms.BindingSource
End Class
