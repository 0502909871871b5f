<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRptViewer_VS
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
        Me.components = New System.ComponentModel.Container()
        Me.ReportViewer1 = New Microsoft.Reporting.WinForms.ReportViewer()
        Me.VisitorRecordsBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.VelraVikDataSet = New Global.frmReport.VelraVikDataSet()
        CType(Me.VisitorRecordsBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VelraVikDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ReportViewer1
        '
        Me.ReportViewer1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.ReportViewer1.AutoSize = True
        Me.ReportViewer1.LocalReport.ReportEmbeddedResource = "frmVisitor.RptVisitorRecords.rdlc"
        Me.ReportViewer1.Location = New System.Drawing.Point(29, 1)
        Me.ReportViewer1.MaximumSize = New System.Drawing.Size(800, 878)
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
        Me.ReportViewer1.Size = New System.Drawing.Size(800, 358)
        Me.ReportViewer1.TabIndex = 1
        '
        'VisitorRecordsBindingSource
        '
        Me.VisitorRecordsBindingSource.DataMember = "VisitorRecords"
        Me.VisitorRecordsBindingSource.DataSource = Me.VelraVikDataSet
        '
        'VelraVikDataSet
        '
        Me.VelraVikDataSet.DataSetName = "VelraVikDataSet"
        Me.VelraVikDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'frmRptViewer_VS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(859, 360)
        Me.Controls.Add(Me.ReportViewer1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmRptViewer_VS"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "frmRptViewer"
        CType(Me.VisitorRecordsBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VelraVikDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ReportViewer1 As Microsoft.Reporting.WinForms.ReportViewer
    Friend WithEvents VisitorRecordsBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents VelraVikDataSet As Global.frmReport.VelraVikDataSet
End Class
