<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmArea
    Inherits System.Windows.Forms.Form

    Private Sub InitializeComponent()
        Me.lstArea = New System.Windows.Forms.ListBox
        Me.lblTag = New System.Windows.Forms.Label
        Me.txtTag = New System.Windows.Forms.TextBox
        Me.lblDesc = New System.Windows.Forms.Label
        Me.txtDesc = New System.Windows.Forms.TextBox
        Me.lblFlrPlan = New System.Windows.Forms.Label
        Me.cboFlrPlan = New System.Windows.Forms.ComboBox
        Me.lblIn = New System.Windows.Forms.Label
        Me.clbIn = New System.Windows.Forms.CheckedListBox
        Me.lblOut = New System.Windows.Forms.Label
        Me.clbOut = New System.Windows.Forms.CheckedListBox
        Me.btnAdd = New System.Windows.Forms.Button
        Me.btnSave = New System.Windows.Forms.Button
        Me.btnDelete = New System.Windows.Forms.Button
        Me.btnClose = New System.Windows.Forms.Button
        Me.SuspendLayout()
        Me.lstArea.SetBounds(12, 12, 160, 290)
        Me.lblTag.SetBounds(184, 15, 90, 20) : Me.lblTag.Text = "Area Tag"
        Me.txtTag.SetBounds(280, 12, 200, 20) : Me.txtTag.MaxLength = 25
        Me.lblDesc.SetBounds(184, 45, 90, 20) : Me.lblDesc.Text = "Description"
        Me.txtDesc.SetBounds(280, 42, 200, 20) : Me.txtDesc.MaxLength = 255
        Me.lblFlrPlan.SetBounds(184, 75, 90, 20) : Me.lblFlrPlan.Text = "Floor Plan"
        Me.cboFlrPlan.SetBounds(280, 72, 200, 21) : Me.cboFlrPlan.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.lblIn.SetBounds(184, 104, 145, 18) : Me.lblIn.Text = "Readers into area (In)"
        Me.clbIn.SetBounds(184, 124, 145, 140) : Me.clbIn.CheckOnClick = True
        Me.lblOut.SetBounds(335, 104, 145, 18) : Me.lblOut.Text = "Readers out of area (Out)"
        Me.clbOut.SetBounds(335, 124, 145, 140) : Me.clbOut.CheckOnClick = True
        Me.btnAdd.SetBounds(184, 278, 68, 24) : Me.btnAdd.Text = "Add"
        Me.btnSave.SetBounds(260, 278, 68, 24) : Me.btnSave.Text = "Save"
        Me.btnDelete.SetBounds(336, 278, 68, 24) : Me.btnDelete.Text = "Delete"
        Me.btnClose.SetBounds(412, 278, 68, 24) : Me.btnClose.Text = "Close"
        Me.ClientSize = New System.Drawing.Size(494, 314)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.lstArea, Me.lblTag, Me.txtTag, Me.lblDesc, Me.txtDesc, Me.lblFlrPlan, Me.cboFlrPlan, Me.lblIn, Me.clbIn, Me.lblOut, Me.clbOut, Me.btnAdd, Me.btnSave, Me.btnDelete, Me.btnClose})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Name = "frmArea"
        Me.Text = "Area"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Public Sub New()
        InitializeComponent()
    End Sub

    Friend WithEvents lstArea As System.Windows.Forms.ListBox
    Friend WithEvents lblTag As System.Windows.Forms.Label
    Friend WithEvents txtTag As System.Windows.Forms.TextBox
    Friend WithEvents lblDesc As System.Windows.Forms.Label
    Friend WithEvents txtDesc As System.Windows.Forms.TextBox
    Friend WithEvents lblFlrPlan As System.Windows.Forms.Label
    Friend WithEvents cboFlrPlan As System.Windows.Forms.ComboBox
    Friend WithEvents lblIn As System.Windows.Forms.Label
    Friend WithEvents clbIn As System.Windows.Forms.CheckedListBox
    Friend WithEvents lblOut As System.Windows.Forms.Label
    Friend WithEvents clbOut As System.Windows.Forms.CheckedListBox
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
End Class
