<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSysGroupSettings
    Inherits System.Windows.Forms.Form

    Private Sub InitializeComponent()
        Me.lstGroup = New System.Windows.Forms.ListBox
        Me.lblTag = New System.Windows.Forms.Label
        Me.txtTag = New System.Windows.Forms.TextBox
        Me.lblRights = New System.Windows.Forms.Label
        Me.clbRights = New System.Windows.Forms.CheckedListBox
        Me.btnAdd = New System.Windows.Forms.Button
        Me.btnSave = New System.Windows.Forms.Button
        Me.btnDelete = New System.Windows.Forms.Button
        Me.btnClose = New System.Windows.Forms.Button
        Me.SuspendLayout()
        Me.lstGroup.SetBounds(12, 12, 160, 380)
        Me.lblTag.SetBounds(184, 15, 80, 20) : Me.lblTag.Text = "Group Tag"
        Me.txtTag.SetBounds(270, 12, 250, 20) : Me.txtTag.MaxLength = 25
        Me.lblRights.SetBounds(184, 42, 200, 18) : Me.lblRights.Text = "Rights"
        Me.clbRights.SetBounds(184, 62, 336, 300) : Me.clbRights.CheckOnClick = True
        Me.btnAdd.SetBounds(184, 368, 78, 24) : Me.btnAdd.Text = "Add"
        Me.btnSave.SetBounds(270, 368, 78, 24) : Me.btnSave.Text = "Save"
        Me.btnDelete.SetBounds(356, 368, 78, 24) : Me.btnDelete.Text = "Delete"
        Me.btnClose.SetBounds(442, 368, 78, 24) : Me.btnClose.Text = "Close"
        Me.ClientSize = New System.Drawing.Size(534, 404)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.lstGroup, Me.lblTag, Me.txtTag, Me.lblRights, Me.clbRights, Me.btnAdd, Me.btnSave, Me.btnDelete, Me.btnClose})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Name = "frmSysGroupSettings"
        Me.Text = "System Group"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Public Sub New()
        InitializeComponent()
    End Sub

    Friend WithEvents lstGroup As System.Windows.Forms.ListBox
    Friend WithEvents lblTag As System.Windows.Forms.Label
    Friend WithEvents txtTag As System.Windows.Forms.TextBox
    Friend WithEvents lblRights As System.Windows.Forms.Label
    Friend WithEvents clbRights As System.Windows.Forms.CheckedListBox
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
End Class
