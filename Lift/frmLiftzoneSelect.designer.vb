<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLiftzoneSelect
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLiftzoneSelect))
        Me.spcLiftzoneSelect = New System.Windows.Forms.SplitContainer()
        Me.clbLiftzoneSelect = New System.Windows.Forms.CheckedListBox()
        Me.btnLiftzoneSelect_Cancel = New System.Windows.Forms.Button()
        Me.btnLiftzoneSelect_OK = New System.Windows.Forms.Button()
        Me.spcLiftzoneSelect.Panel1.SuspendLayout()
        Me.spcLiftzoneSelect.Panel2.SuspendLayout()
        Me.spcLiftzoneSelect.SuspendLayout()
        Me.SuspendLayout()
        '
        'spcLiftzoneSelect
        '
        resources.ApplyResources(Me.spcLiftzoneSelect, "spcLiftzoneSelect")
        Me.spcLiftzoneSelect.Name = "spcLiftzoneSelect"
        '
        'spcLiftzoneSelect.Panel1
        '
        Me.spcLiftzoneSelect.Panel1.Controls.Add(Me.clbLiftzoneSelect)
        '
        'spcLiftzoneSelect.Panel2
        '
        Me.spcLiftzoneSelect.Panel2.Controls.Add(Me.btnLiftzoneSelect_Cancel)
        Me.spcLiftzoneSelect.Panel2.Controls.Add(Me.btnLiftzoneSelect_OK)
        '
        'clbLiftzoneSelect
        '
        Me.clbLiftzoneSelect.CheckOnClick = True
        Me.clbLiftzoneSelect.FormattingEnabled = True
        resources.ApplyResources(Me.clbLiftzoneSelect, "clbLiftzoneSelect")
        Me.clbLiftzoneSelect.Items.AddRange(New Object() {resources.GetString("clbLiftzoneSelect.Items")})
        Me.clbLiftzoneSelect.Name = "clbLiftzoneSelect"
        '
        'btnLiftzoneSelect_Cancel
        '
        resources.ApplyResources(Me.btnLiftzoneSelect_Cancel, "btnLiftzoneSelect_Cancel")
        Me.btnLiftzoneSelect_Cancel.Name = "btnLiftzoneSelect_Cancel"
        Me.btnLiftzoneSelect_Cancel.UseVisualStyleBackColor = True
        '
        'btnLiftzoneSelect_OK
        '
        resources.ApplyResources(Me.btnLiftzoneSelect_OK, "btnLiftzoneSelect_OK")
        Me.btnLiftzoneSelect_OK.Name = "btnLiftzoneSelect_OK"
        Me.btnLiftzoneSelect_OK.UseVisualStyleBackColor = True
        '
        'frmLiftzoneSelect
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.spcLiftzoneSelect)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLiftzoneSelect"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.spcLiftzoneSelect.Panel1.ResumeLayout(False)
        Me.spcLiftzoneSelect.Panel2.ResumeLayout(False)
        Me.spcLiftzoneSelect.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents spcLiftzoneSelect As System.Windows.Forms.SplitContainer
    Friend WithEvents clbLiftzoneSelect As System.Windows.Forms.CheckedListBox
    Friend WithEvents btnLiftzoneSelect_Cancel As System.Windows.Forms.Button
    Friend WithEvents btnLiftzoneSelect_OK As System.Windows.Forms.Button
End Class
