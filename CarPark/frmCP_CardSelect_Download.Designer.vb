<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCP_CardSelect_Download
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
        Me.clbCPCards_Selection = New System.Windows.Forms.CheckedListBox()
        Me.btnCPCards_Done = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'clbCPCards_Selection
        '
        Me.clbCPCards_Selection.CheckOnClick = True
        Me.clbCPCards_Selection.FormattingEnabled = True
        Me.clbCPCards_Selection.HorizontalScrollbar = True
        Me.clbCPCards_Selection.Location = New System.Drawing.Point(12, 12)
        Me.clbCPCards_Selection.MultiColumn = True
        Me.clbCPCards_Selection.Name = "clbCPCards_Selection"
        Me.clbCPCards_Selection.Size = New System.Drawing.Size(877, 439)
        Me.clbCPCards_Selection.TabIndex = 0
        Me.clbCPCards_Selection.ThreeDCheckBoxes = True
        Me.clbCPCards_Selection.UseCompatibleTextRendering = True
        '
        'btnCPCards_Done
        '
        Me.btnCPCards_Done.Location = New System.Drawing.Point(401, 457)
        Me.btnCPCards_Done.Name = "btnCPCards_Done"
        Me.btnCPCards_Done.Size = New System.Drawing.Size(99, 34)
        Me.btnCPCards_Done.TabIndex = 1
        Me.btnCPCards_Done.Text = "Done"
        Me.btnCPCards_Done.UseVisualStyleBackColor = True
        '
        'frmCP_CardSelect_Download
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(901, 503)
        Me.Controls.Add(Me.btnCPCards_Done)
        Me.Controls.Add(Me.clbCPCards_Selection)
        Me.Name = "frmCP_CardSelect_Download"
        Me.Text = "Car Park Cards : Selection"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents clbCPCards_Selection As System.Windows.Forms.CheckedListBox
    Friend WithEvents btnCPCards_Done As System.Windows.Forms.Button
End Class
