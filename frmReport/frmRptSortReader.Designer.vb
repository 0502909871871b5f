<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRptSortReader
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
        Me.pnlRptSortLift_LiftAcc = New System.Windows.Forms.Panel()
        Me.chkRptSortRdr_UnitNo = New System.Windows.Forms.CheckBox()
        Me.chkRptSortRdr_RdrTag = New System.Windows.Forms.CheckBox()
        Me.cboRptSortRdr_UnitNoE = New System.Windows.Forms.ComboBox()
        Me.cboRptSortRdr_UnitNoS = New System.Windows.Forms.ComboBox()
        Me.cboRptSortRdr_RdrTagE = New System.Windows.Forms.ComboBox()
        Me.CboRptSortRdr_RdrTagS = New System.Windows.Forms.ComboBox()
        Me.lblRptSortLift_LiftAcc_End = New System.Windows.Forms.Label()
        Me.lblRptSortLift_LiftAcc_Start = New System.Windows.Forms.Label()
        Me.btnRptSortRdr_Cancel = New System.Windows.Forms.Button()
        Me.btnRptSortRdr_View = New System.Windows.Forms.Button()
        Me.pnlRptSortLift_LiftAcc.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlRptSortLift_LiftAcc
        '
        Me.pnlRptSortLift_LiftAcc.Controls.Add(Me.chkRptSortRdr_UnitNo)
        Me.pnlRptSortLift_LiftAcc.Controls.Add(Me.chkRptSortRdr_RdrTag)
        Me.pnlRptSortLift_LiftAcc.Controls.Add(Me.cboRptSortRdr_UnitNoE)
        Me.pnlRptSortLift_LiftAcc.Controls.Add(Me.cboRptSortRdr_UnitNoS)
        Me.pnlRptSortLift_LiftAcc.Controls.Add(Me.cboRptSortRdr_RdrTagE)
        Me.pnlRptSortLift_LiftAcc.Controls.Add(Me.CboRptSortRdr_RdrTagS)
        Me.pnlRptSortLift_LiftAcc.Controls.Add(Me.lblRptSortLift_LiftAcc_End)
        Me.pnlRptSortLift_LiftAcc.Controls.Add(Me.lblRptSortLift_LiftAcc_Start)
        Me.pnlRptSortLift_LiftAcc.Location = New System.Drawing.Point(12, 12)
        Me.pnlRptSortLift_LiftAcc.Name = "pnlRptSortLift_LiftAcc"
        Me.pnlRptSortLift_LiftAcc.Size = New System.Drawing.Size(462, 115)
        Me.pnlRptSortLift_LiftAcc.TabIndex = 19
        '
        'chkRptSortRdr_UnitNo
        '
        Me.chkRptSortRdr_UnitNo.AutoSize = True
        Me.chkRptSortRdr_UnitNo.Location = New System.Drawing.Point(19, 70)
        Me.chkRptSortRdr_UnitNo.Name = "chkRptSortRdr_UnitNo"
        Me.chkRptSortRdr_UnitNo.Size = New System.Drawing.Size(62, 17)
        Me.chkRptSortRdr_UnitNo.TabIndex = 10
        Me.chkRptSortRdr_UnitNo.Text = "Unit No"
        Me.chkRptSortRdr_UnitNo.UseVisualStyleBackColor = True
        '
        'chkRptSortRdr_RdrTag
        '
        Me.chkRptSortRdr_RdrTag.AutoSize = True
        Me.chkRptSortRdr_RdrTag.Location = New System.Drawing.Point(19, 37)
        Me.chkRptSortRdr_RdrTag.Name = "chkRptSortRdr_RdrTag"
        Me.chkRptSortRdr_RdrTag.Size = New System.Drawing.Size(83, 17)
        Me.chkRptSortRdr_RdrTag.TabIndex = 9
        Me.chkRptSortRdr_RdrTag.Text = "Reader Tag"
        Me.chkRptSortRdr_RdrTag.UseVisualStyleBackColor = True
        '
        'cboRptSortRdr_UnitNoE
        '
        Me.cboRptSortRdr_UnitNoE.FormattingEnabled = True
        Me.cboRptSortRdr_UnitNoE.Location = New System.Drawing.Point(301, 68)
        Me.cboRptSortRdr_UnitNoE.Name = "cboRptSortRdr_UnitNoE"
        Me.cboRptSortRdr_UnitNoE.Size = New System.Drawing.Size(154, 21)
        Me.cboRptSortRdr_UnitNoE.TabIndex = 8
        '
        'cboRptSortRdr_UnitNoS
        '
        Me.cboRptSortRdr_UnitNoS.FormattingEnabled = True
        Me.cboRptSortRdr_UnitNoS.Location = New System.Drawing.Point(132, 68)
        Me.cboRptSortRdr_UnitNoS.Name = "cboRptSortRdr_UnitNoS"
        Me.cboRptSortRdr_UnitNoS.Size = New System.Drawing.Size(154, 21)
        Me.cboRptSortRdr_UnitNoS.TabIndex = 7
        '
        'cboRptSortRdr_RdrTagE
        '
        Me.cboRptSortRdr_RdrTagE.FormattingEnabled = True
        Me.cboRptSortRdr_RdrTagE.Location = New System.Drawing.Point(301, 35)
        Me.cboRptSortRdr_RdrTagE.Name = "cboRptSortRdr_RdrTagE"
        Me.cboRptSortRdr_RdrTagE.Size = New System.Drawing.Size(154, 21)
        Me.cboRptSortRdr_RdrTagE.TabIndex = 4
        '
        'CboRptSortRdr_RdrTagS
        '
        Me.CboRptSortRdr_RdrTagS.FormattingEnabled = True
        Me.CboRptSortRdr_RdrTagS.Location = New System.Drawing.Point(132, 35)
        Me.CboRptSortRdr_RdrTagS.Name = "CboRptSortRdr_RdrTagS"
        Me.CboRptSortRdr_RdrTagS.Size = New System.Drawing.Size(154, 21)
        Me.CboRptSortRdr_RdrTagS.TabIndex = 3
        '
        'lblRptSortLift_LiftAcc_End
        '
        Me.lblRptSortLift_LiftAcc_End.AutoSize = True
        Me.lblRptSortLift_LiftAcc_End.Location = New System.Drawing.Point(364, 14)
        Me.lblRptSortLift_LiftAcc_End.Name = "lblRptSortLift_LiftAcc_End"
        Me.lblRptSortLift_LiftAcc_End.Size = New System.Drawing.Size(26, 13)
        Me.lblRptSortLift_LiftAcc_End.TabIndex = 2
        Me.lblRptSortLift_LiftAcc_End.Text = "End"
        '
        'lblRptSortLift_LiftAcc_Start
        '
        Me.lblRptSortLift_LiftAcc_Start.AutoSize = True
        Me.lblRptSortLift_LiftAcc_Start.Location = New System.Drawing.Point(182, 14)
        Me.lblRptSortLift_LiftAcc_Start.Name = "lblRptSortLift_LiftAcc_Start"
        Me.lblRptSortLift_LiftAcc_Start.Size = New System.Drawing.Size(29, 13)
        Me.lblRptSortLift_LiftAcc_Start.TabIndex = 1
        Me.lblRptSortLift_LiftAcc_Start.Text = "Start"
        '
        'btnRptSortRdr_Cancel
        '
        Me.btnRptSortRdr_Cancel.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnRptSortRdr_Cancel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnRptSortRdr_Cancel.Location = New System.Drawing.Point(257, 141)
        Me.btnRptSortRdr_Cancel.Name = "btnRptSortRdr_Cancel"
        Me.btnRptSortRdr_Cancel.Size = New System.Drawing.Size(119, 23)
        Me.btnRptSortRdr_Cancel.TabIndex = 17
        Me.btnRptSortRdr_Cancel.Text = "Cancel"
        Me.btnRptSortRdr_Cancel.UseVisualStyleBackColor = True
        '
        'btnRptSortRdr_View
        '
        Me.btnRptSortRdr_View.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnRptSortRdr_View.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnRptSortRdr_View.Location = New System.Drawing.Point(97, 141)
        Me.btnRptSortRdr_View.Name = "btnRptSortRdr_View"
        Me.btnRptSortRdr_View.Size = New System.Drawing.Size(119, 23)
        Me.btnRptSortRdr_View.TabIndex = 16
        Me.btnRptSortRdr_View.Text = "View Report"
        Me.btnRptSortRdr_View.UseVisualStyleBackColor = True
        '
        'frmRptSortReader
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(486, 176)
        Me.Controls.Add(Me.pnlRptSortLift_LiftAcc)
        Me.Controls.Add(Me.btnRptSortRdr_Cancel)
        Me.Controls.Add(Me.btnRptSortRdr_View)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmRptSortReader"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmRptSortReader"
        Me.pnlRptSortLift_LiftAcc.ResumeLayout(False)
        Me.pnlRptSortLift_LiftAcc.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlRptSortLift_LiftAcc As System.Windows.Forms.Panel
    Friend WithEvents cboRptSortRdr_RdrTagE As System.Windows.Forms.ComboBox
    Friend WithEvents CboRptSortRdr_RdrTagS As System.Windows.Forms.ComboBox
    Friend WithEvents lblRptSortLift_LiftAcc_End As System.Windows.Forms.Label
    Friend WithEvents lblRptSortLift_LiftAcc_Start As System.Windows.Forms.Label
    Friend WithEvents btnRptSortRdr_Cancel As System.Windows.Forms.Button
    Friend WithEvents btnRptSortRdr_View As System.Windows.Forms.Button
    Friend WithEvents cboRptSortRdr_UnitNoE As System.Windows.Forms.ComboBox
    Friend WithEvents cboRptSortRdr_UnitNoS As System.Windows.Forms.ComboBox
    Friend WithEvents chkRptSortRdr_UnitNo As System.Windows.Forms.CheckBox
    Friend WithEvents chkRptSortRdr_RdrTag As System.Windows.Forms.CheckBox
End Class
