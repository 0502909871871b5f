<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCardSelect_Download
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
        Me.clbCardSelect = New System.Windows.Forms.CheckedListBox()
        Me.btnCardSelect_Done = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'clbCardSelect
        '
        Me.clbCardSelect.CheckOnClick = True
        Me.clbCardSelect.ColumnWidth = 180
        Me.clbCardSelect.FormattingEnabled = True
        Me.clbCardSelect.HorizontalScrollbar = True
        Me.clbCardSelect.Location = New System.Drawing.Point(12, 12)
        Me.clbCardSelect.MultiColumn = True
        Me.clbCardSelect.Name = "clbCardSelect"
        Me.clbCardSelect.Size = New System.Drawing.Size(837, 424)
        Me.clbCardSelect.TabIndex = 0
        Me.clbCardSelect.ThreeDCheckBoxes = True
        Me.clbCardSelect.UseCompatibleTextRendering = True
        '
        'btnCardSelect_Done
        '
        Me.btnCardSelect_Done.Location = New System.Drawing.Point(379, 448)
        Me.btnCardSelect_Done.Name = "btnCardSelect_Done"
        Me.btnCardSelect_Done.Size = New System.Drawing.Size(102, 35)
        Me.btnCardSelect_Done.TabIndex = 4
        Me.btnCardSelect_Done.Text = "Done"
        Me.btnCardSelect_Done.UseVisualStyleBackColor = True
        '
        'frmCardSelect_Download
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(861, 495)
        Me.Controls.Add(Me.btnCardSelect_Done)
        Me.Controls.Add(Me.clbCardSelect)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCardSelect_Download"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Cards : Selection"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents clbCardSelect As System.Windows.Forms.CheckedListBox
    Friend WithEvents btnCardSelect_Done As System.Windows.Forms.Button
End Class
