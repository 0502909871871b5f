<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTermSvr
    Inherits System.Windows.Forms.Form

    Private Sub InitializeComponent()
        Me.lstTermSvr = New System.Windows.Forms.ListBox
        Me.lblTag = New System.Windows.Forms.Label
        Me.txtTag = New System.Windows.Forms.TextBox
        Me.lblIP = New System.Windows.Forms.Label
        Me.txtIP = New System.Windows.Forms.TextBox
        Me.lblDesc = New System.Windows.Forms.Label
        Me.txtDesc = New System.Windows.Forms.TextBox
        Me.btnAdd = New System.Windows.Forms.Button
        Me.btnSave = New System.Windows.Forms.Button
        Me.btnDelete = New System.Windows.Forms.Button
        Me.btnClose = New System.Windows.Forms.Button
        Me.SuspendLayout()
        Me.lstTermSvr.SetBounds(12, 12, 160, 160)
        Me.lblTag.SetBounds(184, 15, 90, 20) : Me.lblTag.Text = "Tag"
        Me.txtTag.SetBounds(280, 12, 170, 20) : Me.txtTag.MaxLength = 25
        Me.lblIP.SetBounds(184, 45, 90, 20) : Me.lblIP.Text = "IP Address"
        Me.txtIP.SetBounds(280, 42, 170, 20) : Me.txtIP.MaxLength = 15
        Me.lblDesc.SetBounds(184, 75, 90, 20) : Me.lblDesc.Text = "Description"
        Me.txtDesc.SetBounds(280, 72, 170, 20) : Me.txtDesc.MaxLength = 255
        Me.btnAdd.SetBounds(184, 148, 62, 24) : Me.btnAdd.Text = "Add"
        Me.btnSave.SetBounds(252, 148, 62, 24) : Me.btnSave.Text = "Save"
        Me.btnDelete.SetBounds(320, 148, 62, 24) : Me.btnDelete.Text = "Delete"
        Me.btnClose.SetBounds(388, 148, 62, 24) : Me.btnClose.Text = "Close"
        Me.ClientSize = New System.Drawing.Size(464, 184)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.lstTermSvr, Me.lblTag, Me.txtTag, Me.lblIP, Me.txtIP, Me.lblDesc, Me.txtDesc, Me.btnAdd, Me.btnSave, Me.btnDelete, Me.btnClose})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Name = "frmTermSvr"
        Me.Text = "Terminal Server"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Public Sub New()
        InitializeComponent()
    End Sub

    Friend WithEvents lstTermSvr As System.Windows.Forms.ListBox
    Friend WithEvents lblTag As System.Windows.Forms.Label
    Friend WithEvents txtTag As System.Windows.Forms.TextBox
    Friend WithEvents lblIP As System.Windows.Forms.Label
    Friend WithEvents txtIP As System.Windows.Forms.TextBox
    Friend WithEvents lblDesc As System.Windows.Forms.Label
    Friend WithEvents txtDesc As System.Windows.Forms.TextBox
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
End Class
