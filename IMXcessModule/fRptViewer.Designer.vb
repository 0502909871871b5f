<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fRptViewer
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(fRptViewer))
        Me.rvwIMXcessModule = New Microsoft.Reporting.WinForms.ReportViewer()
        Me.dsIMX = New IMXcessModule.dsIMXcess()
        CType(Me.dsIMX, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'rvwIMXcessModule
        '
        resources.ApplyResources(Me.rvwIMXcessModule, "rvwIMXcessModule")
        Me.rvwIMXcessModule.Name = "rvwIMXcessModule"
        Me.rvwIMXcessModule.ShowBackButton = False
        Me.rvwIMXcessModule.ShowContextMenu = False
        Me.rvwIMXcessModule.ShowCredentialPrompts = False
        Me.rvwIMXcessModule.ShowDocumentMapButton = False
        Me.rvwIMXcessModule.ShowFindControls = False
        Me.rvwIMXcessModule.ShowParameterPrompts = False
        Me.rvwIMXcessModule.ShowPromptAreaButton = False
        Me.rvwIMXcessModule.ShowRefreshButton = False
        Me.rvwIMXcessModule.ShowStopButton = False
        '
        'dsIMX
        '
        Me.dsIMX.DataSetName = "dsIMXcess"
        Me.dsIMX.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'fRptViewer
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.rvwIMXcessModule)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "fRptViewer"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        CType(Me.dsIMX, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents rvwIMXcessModule As Microsoft.Reporting.WinForms.ReportViewer
    Friend WithEvents dsIMX As IMXcessModule.dsIMXcess
End Class
