<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDevSetRptSort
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDevSetRptSort))
        Me.btnRptSort_View = New System.Windows.Forms.Button()
        Me.btnRptSort_Cancel = New System.Windows.Forms.Button()
        Me.pnlRptSort_DoorAcc = New System.Windows.Forms.Panel()
        Me.chkRptSort_DoorAccShowAll = New System.Windows.Forms.CheckBox()
        Me.cboRptSort_DoorAccUntil = New System.Windows.Forms.ComboBox()
        Me.cboRptSort_DoorAccStart = New System.Windows.Forms.ComboBox()
        Me.lblRptSort_DoorAccUntil = New System.Windows.Forms.Label()
        Me.lblRptSort_DoorAccStart = New System.Windows.Forms.Label()
        Me.lblRptSort_DoorAccTtl = New System.Windows.Forms.Label()
        Me.pnlRptSort_DoorTZ = New System.Windows.Forms.Panel()
        Me.chkRptSort_DoorTZShowAll = New System.Windows.Forms.CheckBox()
        Me.cboRptSort_DoorTZEnd = New System.Windows.Forms.ComboBox()
        Me.cboRptSort_DoorTZStart = New System.Windows.Forms.ComboBox()
        Me.lblRptSort_DoorTZEnd = New System.Windows.Forms.Label()
        Me.lblRptSort_DoorTZStart = New System.Windows.Forms.Label()
        Me.lblRptSort_DoorTZTtl = New System.Windows.Forms.Label()
        Me.pnlRptSort_DoorAcc.SuspendLayout()
        Me.pnlRptSort_DoorTZ.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnRptSort_View
        '
        resources.ApplyResources(Me.btnRptSort_View, "btnRptSort_View")
        Me.btnRptSort_View.Name = "btnRptSort_View"
        Me.btnRptSort_View.UseVisualStyleBackColor = True
        '
        'btnRptSort_Cancel
        '
        resources.ApplyResources(Me.btnRptSort_Cancel, "btnRptSort_Cancel")
        Me.btnRptSort_Cancel.Name = "btnRptSort_Cancel"
        Me.btnRptSort_Cancel.UseVisualStyleBackColor = True
        '
        'pnlRptSort_DoorAcc
        '
        Me.pnlRptSort_DoorAcc.Controls.Add(Me.chkRptSort_DoorAccShowAll)
        Me.pnlRptSort_DoorAcc.Controls.Add(Me.cboRptSort_DoorAccUntil)
        Me.pnlRptSort_DoorAcc.Controls.Add(Me.cboRptSort_DoorAccStart)
        Me.pnlRptSort_DoorAcc.Controls.Add(Me.lblRptSort_DoorAccUntil)
        Me.pnlRptSort_DoorAcc.Controls.Add(Me.lblRptSort_DoorAccStart)
        Me.pnlRptSort_DoorAcc.Controls.Add(Me.lblRptSort_DoorAccTtl)
        resources.ApplyResources(Me.pnlRptSort_DoorAcc, "pnlRptSort_DoorAcc")
        Me.pnlRptSort_DoorAcc.Name = "pnlRptSort_DoorAcc"
        '
        'chkRptSort_DoorAccShowAll
        '
        resources.ApplyResources(Me.chkRptSort_DoorAccShowAll, "chkRptSort_DoorAccShowAll")
        Me.chkRptSort_DoorAccShowAll.Name = "chkRptSort_DoorAccShowAll"
        Me.chkRptSort_DoorAccShowAll.UseVisualStyleBackColor = True
        '
        'cboRptSort_DoorAccUntil
        '
        Me.cboRptSort_DoorAccUntil.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRptSort_DoorAccUntil.FormattingEnabled = True
        resources.ApplyResources(Me.cboRptSort_DoorAccUntil, "cboRptSort_DoorAccUntil")
        Me.cboRptSort_DoorAccUntil.Name = "cboRptSort_DoorAccUntil"
        '
        'cboRptSort_DoorAccStart
        '
        Me.cboRptSort_DoorAccStart.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRptSort_DoorAccStart.FormattingEnabled = True
        resources.ApplyResources(Me.cboRptSort_DoorAccStart, "cboRptSort_DoorAccStart")
        Me.cboRptSort_DoorAccStart.Name = "cboRptSort_DoorAccStart"
        '
        'lblRptSort_DoorAccUntil
        '
        resources.ApplyResources(Me.lblRptSort_DoorAccUntil, "lblRptSort_DoorAccUntil")
        Me.lblRptSort_DoorAccUntil.Name = "lblRptSort_DoorAccUntil"
        '
        'lblRptSort_DoorAccStart
        '
        resources.ApplyResources(Me.lblRptSort_DoorAccStart, "lblRptSort_DoorAccStart")
        Me.lblRptSort_DoorAccStart.Name = "lblRptSort_DoorAccStart"
        '
        'lblRptSort_DoorAccTtl
        '
        resources.ApplyResources(Me.lblRptSort_DoorAccTtl, "lblRptSort_DoorAccTtl")
        Me.lblRptSort_DoorAccTtl.Name = "lblRptSort_DoorAccTtl"
        '
        'pnlRptSort_DoorTZ
        '
        Me.pnlRptSort_DoorTZ.Controls.Add(Me.chkRptSort_DoorTZShowAll)
        Me.pnlRptSort_DoorTZ.Controls.Add(Me.cboRptSort_DoorTZEnd)
        Me.pnlRptSort_DoorTZ.Controls.Add(Me.cboRptSort_DoorTZStart)
        Me.pnlRptSort_DoorTZ.Controls.Add(Me.lblRptSort_DoorTZEnd)
        Me.pnlRptSort_DoorTZ.Controls.Add(Me.lblRptSort_DoorTZStart)
        Me.pnlRptSort_DoorTZ.Controls.Add(Me.lblRptSort_DoorTZTtl)
        resources.ApplyResources(Me.pnlRptSort_DoorTZ, "pnlRptSort_DoorTZ")
        Me.pnlRptSort_DoorTZ.Name = "pnlRptSort_DoorTZ"
        '
        'chkRptSort_DoorTZShowAll
        '
        resources.ApplyResources(Me.chkRptSort_DoorTZShowAll, "chkRptSort_DoorTZShowAll")
        Me.chkRptSort_DoorTZShowAll.Name = "chkRptSort_DoorTZShowAll"
        Me.chkRptSort_DoorTZShowAll.UseVisualStyleBackColor = True
        '
        'cboRptSort_DoorTZEnd
        '
        Me.cboRptSort_DoorTZEnd.FormattingEnabled = True
        resources.ApplyResources(Me.cboRptSort_DoorTZEnd, "cboRptSort_DoorTZEnd")
        Me.cboRptSort_DoorTZEnd.Name = "cboRptSort_DoorTZEnd"
        '
        'cboRptSort_DoorTZStart
        '
        Me.cboRptSort_DoorTZStart.FormattingEnabled = True
        resources.ApplyResources(Me.cboRptSort_DoorTZStart, "cboRptSort_DoorTZStart")
        Me.cboRptSort_DoorTZStart.Name = "cboRptSort_DoorTZStart"
        '
        'lblRptSort_DoorTZEnd
        '
        resources.ApplyResources(Me.lblRptSort_DoorTZEnd, "lblRptSort_DoorTZEnd")
        Me.lblRptSort_DoorTZEnd.Name = "lblRptSort_DoorTZEnd"
        '
        'lblRptSort_DoorTZStart
        '
        resources.ApplyResources(Me.lblRptSort_DoorTZStart, "lblRptSort_DoorTZStart")
        Me.lblRptSort_DoorTZStart.Name = "lblRptSort_DoorTZStart"
        '
        'lblRptSort_DoorTZTtl
        '
        resources.ApplyResources(Me.lblRptSort_DoorTZTtl, "lblRptSort_DoorTZTtl")
        Me.lblRptSort_DoorTZTtl.Name = "lblRptSort_DoorTZTtl"
        '
        'frmDevSetRptSort
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.btnRptSort_Cancel)
        Me.Controls.Add(Me.btnRptSort_View)
        Me.Controls.Add(Me.pnlRptSort_DoorAcc)
        Me.Controls.Add(Me.pnlRptSort_DoorTZ)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDevSetRptSort"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.pnlRptSort_DoorAcc.ResumeLayout(False)
        Me.pnlRptSort_DoorAcc.PerformLayout()
        Me.pnlRptSort_DoorTZ.ResumeLayout(False)
        Me.pnlRptSort_DoorTZ.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnRptSort_View As System.Windows.Forms.Button
    Friend WithEvents btnRptSort_Cancel As System.Windows.Forms.Button
    Friend WithEvents pnlRptSort_DoorAcc As System.Windows.Forms.Panel
    Friend WithEvents lblRptSort_DoorAccTtl As System.Windows.Forms.Label
    Friend WithEvents chkRptSort_DoorAccShowAll As System.Windows.Forms.CheckBox
    Friend WithEvents cboRptSort_DoorAccUntil As System.Windows.Forms.ComboBox
    Friend WithEvents cboRptSort_DoorAccStart As System.Windows.Forms.ComboBox
    Friend WithEvents lblRptSort_DoorAccUntil As System.Windows.Forms.Label
    Friend WithEvents lblRptSort_DoorAccStart As System.Windows.Forms.Label
    Friend WithEvents pnlRptSort_DoorTZ As System.Windows.Forms.Panel
    Friend WithEvents chkRptSort_DoorTZShowAll As System.Windows.Forms.CheckBox
    Friend WithEvents cboRptSort_DoorTZEnd As System.Windows.Forms.ComboBox
    Friend WithEvents cboRptSort_DoorTZStart As System.Windows.Forms.ComboBox
    Friend WithEvents lblRptSort_DoorTZEnd As System.Windows.Forms.Label
    Friend WithEvents lblRptSort_DoorTZStart As System.Windows.Forms.Label
    Friend WithEvents lblRptSort_DoorTZTtl As System.Windows.Forms.Label
End Class
