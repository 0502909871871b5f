<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRptSortLift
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
        Me.btnRptSortLift_Cancel = New System.Windows.Forms.Button()
        Me.btnRptSortLift_View = New System.Windows.Forms.Button()
        Me.pnlRptSortLift_LiftZone = New System.Windows.Forms.Panel()
        Me.chkRptSortLift_LiftZone = New System.Windows.Forms.CheckBox()
        Me.cboRptSortLift_LiftZone_Until = New System.Windows.Forms.ComboBox()
        Me.cboRptSortLift_LiftZone_Start = New System.Windows.Forms.ComboBox()
        Me.lblRptSortLift_LiftZone_Until = New System.Windows.Forms.Label()
        Me.lblRptSortLift_LiftZone_Start = New System.Windows.Forms.Label()
        Me.lblRptSortLift_LiftZone_LiftTag = New System.Windows.Forms.Label()
        Me.pnlRptSortLift_LiftAcc = New System.Windows.Forms.Panel()
        Me.chkRptSortLift_LiftAcc = New System.Windows.Forms.CheckBox()
        Me.cboRptSortLift_LiftAcc_Until = New System.Windows.Forms.ComboBox()
        Me.cboRptSortLift_LiftAcc_Start = New System.Windows.Forms.ComboBox()
        Me.lblRptSortLift_LiftAcc_Until = New System.Windows.Forms.Label()
        Me.lblRptSortLift_LiftAcc_Start = New System.Windows.Forms.Label()
        Me.lblRptSortLift_LiftAcc_Tag = New System.Windows.Forms.Label()
        Me.pnlRptSortLift_LiftZone.SuspendLayout()
        Me.pnlRptSortLift_LiftAcc.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnRptSortLift_Cancel
        '
        Me.btnRptSortLift_Cancel.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnRptSortLift_Cancel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnRptSortLift_Cancel.Location = New System.Drawing.Point(245, 168)
        Me.btnRptSortLift_Cancel.Name = "btnRptSortLift_Cancel"
        Me.btnRptSortLift_Cancel.Size = New System.Drawing.Size(119, 23)
        Me.btnRptSortLift_Cancel.TabIndex = 13
        Me.btnRptSortLift_Cancel.Text = "Cancel"
        Me.btnRptSortLift_Cancel.UseVisualStyleBackColor = True
        '
        'btnRptSortLift_View
        '
        Me.btnRptSortLift_View.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnRptSortLift_View.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnRptSortLift_View.Location = New System.Drawing.Point(85, 168)
        Me.btnRptSortLift_View.Name = "btnRptSortLift_View"
        Me.btnRptSortLift_View.Size = New System.Drawing.Size(119, 23)
        Me.btnRptSortLift_View.TabIndex = 12
        Me.btnRptSortLift_View.Text = "View Report"
        Me.btnRptSortLift_View.UseVisualStyleBackColor = True
        '
        'pnlRptSortLift_LiftZone
        '
        Me.pnlRptSortLift_LiftZone.Controls.Add(Me.chkRptSortLift_LiftZone)
        Me.pnlRptSortLift_LiftZone.Controls.Add(Me.cboRptSortLift_LiftZone_Until)
        Me.pnlRptSortLift_LiftZone.Controls.Add(Me.cboRptSortLift_LiftZone_Start)
        Me.pnlRptSortLift_LiftZone.Controls.Add(Me.lblRptSortLift_LiftZone_Until)
        Me.pnlRptSortLift_LiftZone.Controls.Add(Me.lblRptSortLift_LiftZone_Start)
        Me.pnlRptSortLift_LiftZone.Controls.Add(Me.lblRptSortLift_LiftZone_LiftTag)
        Me.pnlRptSortLift_LiftZone.Location = New System.Drawing.Point(12, 12)
        Me.pnlRptSortLift_LiftZone.Name = "pnlRptSortLift_LiftZone"
        Me.pnlRptSortLift_LiftZone.Size = New System.Drawing.Size(425, 136)
        Me.pnlRptSortLift_LiftZone.TabIndex = 14
        '
        'chkRptSortLift_LiftZone
        '
        Me.chkRptSortLift_LiftZone.AutoSize = True
        Me.chkRptSortLift_LiftZone.Location = New System.Drawing.Point(89, 71)
        Me.chkRptSortLift_LiftZone.Name = "chkRptSortLift_LiftZone"
        Me.chkRptSortLift_LiftZone.Size = New System.Drawing.Size(70, 17)
        Me.chkRptSortLift_LiftZone.TabIndex = 5
        Me.chkRptSortLift_LiftZone.Text = "Select All"
        Me.chkRptSortLift_LiftZone.UseVisualStyleBackColor = True
        '
        'cboRptSortLift_LiftZone_Until
        '
        Me.cboRptSortLift_LiftZone_Until.FormattingEnabled = True
        Me.cboRptSortLift_LiftZone_Until.Location = New System.Drawing.Point(258, 34)
        Me.cboRptSortLift_LiftZone_Until.Name = "cboRptSortLift_LiftZone_Until"
        Me.cboRptSortLift_LiftZone_Until.Size = New System.Drawing.Size(154, 21)
        Me.cboRptSortLift_LiftZone_Until.TabIndex = 4
        '
        'cboRptSortLift_LiftZone_Start
        '
        Me.cboRptSortLift_LiftZone_Start.FormattingEnabled = True
        Me.cboRptSortLift_LiftZone_Start.Location = New System.Drawing.Point(89, 34)
        Me.cboRptSortLift_LiftZone_Start.Name = "cboRptSortLift_LiftZone_Start"
        Me.cboRptSortLift_LiftZone_Start.Size = New System.Drawing.Size(154, 21)
        Me.cboRptSortLift_LiftZone_Start.TabIndex = 3
        '
        'lblRptSortLift_LiftZone_Until
        '
        Me.lblRptSortLift_LiftZone_Until.AutoSize = True
        Me.lblRptSortLift_LiftZone_Until.Location = New System.Drawing.Point(321, 13)
        Me.lblRptSortLift_LiftZone_Until.Name = "lblRptSortLift_LiftZone_Until"
        Me.lblRptSortLift_LiftZone_Until.Size = New System.Drawing.Size(28, 13)
        Me.lblRptSortLift_LiftZone_Until.TabIndex = 2
        Me.lblRptSortLift_LiftZone_Until.Text = "Until"
        '
        'lblRptSortLift_LiftZone_Start
        '
        Me.lblRptSortLift_LiftZone_Start.AutoSize = True
        Me.lblRptSortLift_LiftZone_Start.Location = New System.Drawing.Point(139, 13)
        Me.lblRptSortLift_LiftZone_Start.Name = "lblRptSortLift_LiftZone_Start"
        Me.lblRptSortLift_LiftZone_Start.Size = New System.Drawing.Size(55, 13)
        Me.lblRptSortLift_LiftZone_Start.TabIndex = 1
        Me.lblRptSortLift_LiftZone_Start.Text = "Start From"
        '
        'lblRptSortLift_LiftZone_LiftTag
        '
        Me.lblRptSortLift_LiftZone_LiftTag.AutoSize = True
        Me.lblRptSortLift_LiftZone_LiftTag.Location = New System.Drawing.Point(3, 38)
        Me.lblRptSortLift_LiftZone_LiftTag.Name = "lblRptSortLift_LiftZone_LiftTag"
        Me.lblRptSortLift_LiftZone_LiftTag.Size = New System.Drawing.Size(80, 13)
        Me.lblRptSortLift_LiftZone_LiftTag.TabIndex = 0
        Me.lblRptSortLift_LiftZone_LiftTag.Text = "Lift Device Tag"
        '
        'pnlRptSortLift_LiftAcc
        '
        Me.pnlRptSortLift_LiftAcc.Controls.Add(Me.chkRptSortLift_LiftAcc)
        Me.pnlRptSortLift_LiftAcc.Controls.Add(Me.cboRptSortLift_LiftAcc_Until)
        Me.pnlRptSortLift_LiftAcc.Controls.Add(Me.cboRptSortLift_LiftAcc_Start)
        Me.pnlRptSortLift_LiftAcc.Controls.Add(Me.lblRptSortLift_LiftAcc_Until)
        Me.pnlRptSortLift_LiftAcc.Controls.Add(Me.lblRptSortLift_LiftAcc_Start)
        Me.pnlRptSortLift_LiftAcc.Controls.Add(Me.lblRptSortLift_LiftAcc_Tag)
        Me.pnlRptSortLift_LiftAcc.Location = New System.Drawing.Point(12, 12)
        Me.pnlRptSortLift_LiftAcc.Name = "pnlRptSortLift_LiftAcc"
        Me.pnlRptSortLift_LiftAcc.Size = New System.Drawing.Size(425, 136)
        Me.pnlRptSortLift_LiftAcc.TabIndex = 15
        '
        'chkRptSortLift_LiftAcc
        '
        Me.chkRptSortLift_LiftAcc.AutoSize = True
        Me.chkRptSortLift_LiftAcc.Location = New System.Drawing.Point(89, 71)
        Me.chkRptSortLift_LiftAcc.Name = "chkRptSortLift_LiftAcc"
        Me.chkRptSortLift_LiftAcc.Size = New System.Drawing.Size(70, 17)
        Me.chkRptSortLift_LiftAcc.TabIndex = 5
        Me.chkRptSortLift_LiftAcc.Text = "Select All"
        Me.chkRptSortLift_LiftAcc.UseVisualStyleBackColor = True
        '
        'cboRptSortLift_LiftAcc_Until
        '
        Me.cboRptSortLift_LiftAcc_Until.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRptSortLift_LiftAcc_Until.FormattingEnabled = True
        Me.cboRptSortLift_LiftAcc_Until.Location = New System.Drawing.Point(258, 34)
        Me.cboRptSortLift_LiftAcc_Until.Name = "cboRptSortLift_LiftAcc_Until"
        Me.cboRptSortLift_LiftAcc_Until.Size = New System.Drawing.Size(154, 21)
        Me.cboRptSortLift_LiftAcc_Until.TabIndex = 4
        '
        'cboRptSortLift_LiftAcc_Start
        '
        Me.cboRptSortLift_LiftAcc_Start.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRptSortLift_LiftAcc_Start.FormattingEnabled = True
        Me.cboRptSortLift_LiftAcc_Start.Location = New System.Drawing.Point(89, 34)
        Me.cboRptSortLift_LiftAcc_Start.Name = "cboRptSortLift_LiftAcc_Start"
        Me.cboRptSortLift_LiftAcc_Start.Size = New System.Drawing.Size(154, 21)
        Me.cboRptSortLift_LiftAcc_Start.TabIndex = 3
        '
        'lblRptSortLift_LiftAcc_Until
        '
        Me.lblRptSortLift_LiftAcc_Until.AutoSize = True
        Me.lblRptSortLift_LiftAcc_Until.Location = New System.Drawing.Point(321, 13)
        Me.lblRptSortLift_LiftAcc_Until.Name = "lblRptSortLift_LiftAcc_Until"
        Me.lblRptSortLift_LiftAcc_Until.Size = New System.Drawing.Size(28, 13)
        Me.lblRptSortLift_LiftAcc_Until.TabIndex = 2
        Me.lblRptSortLift_LiftAcc_Until.Text = "Until"
        '
        'lblRptSortLift_LiftAcc_Start
        '
        Me.lblRptSortLift_LiftAcc_Start.AutoSize = True
        Me.lblRptSortLift_LiftAcc_Start.Location = New System.Drawing.Point(139, 13)
        Me.lblRptSortLift_LiftAcc_Start.Name = "lblRptSortLift_LiftAcc_Start"
        Me.lblRptSortLift_LiftAcc_Start.Size = New System.Drawing.Size(55, 13)
        Me.lblRptSortLift_LiftAcc_Start.TabIndex = 1
        Me.lblRptSortLift_LiftAcc_Start.Text = "Start From"
        '
        'lblRptSortLift_LiftAcc_Tag
        '
        Me.lblRptSortLift_LiftAcc_Tag.AutoSize = True
        Me.lblRptSortLift_LiftAcc_Tag.Location = New System.Drawing.Point(3, 38)
        Me.lblRptSortLift_LiftAcc_Tag.Name = "lblRptSortLift_LiftAcc_Tag"
        Me.lblRptSortLift_LiftAcc_Tag.Size = New System.Drawing.Size(81, 13)
        Me.lblRptSortLift_LiftAcc_Tag.TabIndex = 0
        Me.lblRptSortLift_LiftAcc_Tag.Text = "Lift Accessibility"
        '
        'frmRptSortLift
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(449, 215)
        Me.Controls.Add(Me.pnlRptSortLift_LiftAcc)
        Me.Controls.Add(Me.pnlRptSortLift_LiftZone)
        Me.Controls.Add(Me.btnRptSortLift_Cancel)
        Me.Controls.Add(Me.btnRptSortLift_View)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmRptSortLift"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmRptSortLift"
        Me.pnlRptSortLift_LiftZone.ResumeLayout(False)
        Me.pnlRptSortLift_LiftZone.PerformLayout()
        Me.pnlRptSortLift_LiftAcc.ResumeLayout(False)
        Me.pnlRptSortLift_LiftAcc.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnRptSortLift_Cancel As System.Windows.Forms.Button
    Friend WithEvents btnRptSortLift_View As System.Windows.Forms.Button
    Friend WithEvents pnlRptSortLift_LiftZone As System.Windows.Forms.Panel
    Friend WithEvents lblRptSortLift_LiftZone_LiftTag As System.Windows.Forms.Label
    Friend WithEvents lblRptSortLift_LiftZone_Start As System.Windows.Forms.Label
    Friend WithEvents lblRptSortLift_LiftZone_Until As System.Windows.Forms.Label
    Friend WithEvents cboRptSortLift_LiftZone_Until As System.Windows.Forms.ComboBox
    Friend WithEvents cboRptSortLift_LiftZone_Start As System.Windows.Forms.ComboBox
    Friend WithEvents chkRptSortLift_LiftZone As System.Windows.Forms.CheckBox
    Friend WithEvents pnlRptSortLift_LiftAcc As System.Windows.Forms.Panel
    Friend WithEvents chkRptSortLift_LiftAcc As System.Windows.Forms.CheckBox
    Friend WithEvents cboRptSortLift_LiftAcc_Until As System.Windows.Forms.ComboBox
    Friend WithEvents cboRptSortLift_LiftAcc_Start As System.Windows.Forms.ComboBox
    Friend WithEvents lblRptSortLift_LiftAcc_Until As System.Windows.Forms.Label
    Friend WithEvents lblRptSortLift_LiftAcc_Start As System.Windows.Forms.Label
    Friend WithEvents lblRptSortLift_LiftAcc_Tag As System.Windows.Forms.Label
End Class
