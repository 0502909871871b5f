<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRptViewer_CP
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRptViewer_CP))
        Me.CP_ActivityRptBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.VelraVikDataSet = New frmReport.VelraVikDataSet()
        Me.CP_CardRptBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.ReportViewer1 = New Microsoft.Reporting.WinForms.ReportViewer()
        Me.CPTagBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.CP_IncompProcDataBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.ReportViewer2 = New Microsoft.Reporting.WinForms.ReportViewer()
        CType(Me.CP_ActivityRptBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VelraVikDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CP_CardRptBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CPTagBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CP_IncompProcDataBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CP_ActivityRptBindingSource
        '
        Me.CP_ActivityRptBindingSource.DataMember = "CP_ActivityRpt"
        Me.CP_ActivityRptBindingSource.DataSource = Me.VelraVikDataSet
        '
        'VelraVikDataSet
        '
        Me.VelraVikDataSet.DataSetName = "VelraVikDataSet"
        Me.VelraVikDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'CP_CardRptBindingSource
        '
        Me.CP_CardRptBindingSource.DataMember = "CP_CardRpt"
        Me.CP_CardRptBindingSource.DataSource = Me.VelraVikDataSet
        '
        'ReportViewer1
        '
        resources.ApplyResources(Me.ReportViewer1, "ReportViewer1")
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
        'CP_IncompProcDataBindingSource
        '
        Me.CP_IncompProcDataBindingSource.DataMember = "CP_IncompProcData"
        Me.CP_IncompProcDataBindingSource.DataSource = Me.VelraVikDataSet
        '
        'ReportViewer2
        '
        resources.ApplyResources(Me.ReportViewer2, "ReportViewer2")
        Me.ReportViewer2.Name = "ReportViewer"
        '
        'frmRptViewer_CP
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.ReportViewer1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmRptViewer_CP"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.CP_ActivityRptBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VelraVikDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CP_CardRptBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CPTagBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CP_IncompProcDataBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CP_CardRptBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents VelraVikDataSet As frmReport.VelraVikDataSet
    Friend WithEvents CP_ActivityRptBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents CPTagBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents CP_IncompProcDataBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents ReportViewer2 As Microsoft.Reporting.WinForms.ReportViewer
    Private WithEvents ReportViewer1 As Microsoft.Reporting.WinForms.ReportViewer
End Class
