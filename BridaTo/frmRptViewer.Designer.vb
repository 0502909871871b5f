<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRptViewer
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRptViewer))
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.grpboxRpt_Categ = New System.Windows.Forms.GroupBox()
        Me.rbtnRpt_Others = New System.Windows.Forms.RadioButton()
        Me.rbtnRpt_All = New System.Windows.Forms.RadioButton()
        Me.rbtnRpt_Card = New System.Windows.Forms.RadioButton()
        Me.rbtnRpt_TA = New System.Windows.Forms.RadioButton()
        Me.rbtnRpt_Map = New System.Windows.Forms.RadioButton()
        Me.rbtnRpt_Dev = New System.Windows.Forms.RadioButton()
        Me.rbtnRpt_Setting = New System.Windows.Forms.RadioButton()
        Me.grpboxRpt_RptType = New System.Windows.Forms.GroupBox()
        Me.lboxRpt_All = New System.Windows.Forms.ListBox()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.grpboxRpt_Categ.SuspendLayout()
        Me.grpboxRpt_RptType.SuspendLayout()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        resources.ApplyResources(Me.SplitContainer1, "SplitContainer1")
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.grpboxRpt_Categ)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.grpboxRpt_RptType)
        '
        'grpboxRpt_Categ
        '
        Me.grpboxRpt_Categ.Controls.Add(Me.rbtnRpt_Others)
        Me.grpboxRpt_Categ.Controls.Add(Me.rbtnRpt_All)
        Me.grpboxRpt_Categ.Controls.Add(Me.rbtnRpt_Card)
        Me.grpboxRpt_Categ.Controls.Add(Me.rbtnRpt_TA)
        Me.grpboxRpt_Categ.Controls.Add(Me.rbtnRpt_Map)
        Me.grpboxRpt_Categ.Controls.Add(Me.rbtnRpt_Dev)
        Me.grpboxRpt_Categ.Controls.Add(Me.rbtnRpt_Setting)
        resources.ApplyResources(Me.grpboxRpt_Categ, "grpboxRpt_Categ")
        Me.grpboxRpt_Categ.Name = "grpboxRpt_Categ"
        Me.grpboxRpt_Categ.TabStop = False
        '
        'rbtnRpt_Others
        '
        resources.ApplyResources(Me.rbtnRpt_Others, "rbtnRpt_Others")
        Me.rbtnRpt_Others.Name = "rbtnRpt_Others"
        Me.rbtnRpt_Others.UseVisualStyleBackColor = True
        '
        'rbtnRpt_All
        '
        resources.ApplyResources(Me.rbtnRpt_All, "rbtnRpt_All")
        Me.rbtnRpt_All.Name = "rbtnRpt_All"
        Me.rbtnRpt_All.UseVisualStyleBackColor = True
        '
        'rbtnRpt_Card
        '
        resources.ApplyResources(Me.rbtnRpt_Card, "rbtnRpt_Card")
        Me.rbtnRpt_Card.Name = "rbtnRpt_Card"
        Me.rbtnRpt_Card.UseVisualStyleBackColor = True
        '
        'rbtnRpt_TA
        '
        resources.ApplyResources(Me.rbtnRpt_TA, "rbtnRpt_TA")
        Me.rbtnRpt_TA.Name = "rbtnRpt_TA"
        Me.rbtnRpt_TA.UseVisualStyleBackColor = True
        '
        'rbtnRpt_Map
        '
        resources.ApplyResources(Me.rbtnRpt_Map, "rbtnRpt_Map")
        Me.rbtnRpt_Map.Name = "rbtnRpt_Map"
        Me.rbtnRpt_Map.UseVisualStyleBackColor = True
        '
        'rbtnRpt_Dev
        '
        resources.ApplyResources(Me.rbtnRpt_Dev, "rbtnRpt_Dev")
        Me.rbtnRpt_Dev.Name = "rbtnRpt_Dev"
        Me.rbtnRpt_Dev.UseVisualStyleBackColor = True
        '
        'rbtnRpt_Setting
        '
        resources.ApplyResources(Me.rbtnRpt_Setting, "rbtnRpt_Setting")
        Me.rbtnRpt_Setting.Name = "rbtnRpt_Setting"
        Me.rbtnRpt_Setting.UseVisualStyleBackColor = True
        '
        'grpboxRpt_RptType
        '
        Me.grpboxRpt_RptType.Controls.Add(Me.lboxRpt_All)
        resources.ApplyResources(Me.grpboxRpt_RptType, "grpboxRpt_RptType")
        Me.grpboxRpt_RptType.Name = "grpboxRpt_RptType"
        Me.grpboxRpt_RptType.TabStop = False
        '
        'lboxRpt_All
        '
        Me.lboxRpt_All.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.lboxRpt_All, "lboxRpt_All")
        Me.lboxRpt_All.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lboxRpt_All.ForeColor = System.Drawing.Color.Blue
        Me.lboxRpt_All.FormattingEnabled = True
        Me.lboxRpt_All.MultiColumn = True
        Me.lboxRpt_All.Name = "lboxRpt_All"
        Me.lboxRpt_All.Sorted = True
        '
        'SplitContainer2
        '
        resources.ApplyResources(Me.SplitContainer2, "SplitContainer2")
        Me.SplitContainer2.Name = "SplitContainer2"
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.SplitContainer1)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.btnClose)
        '
        'btnClose
        '
        resources.ApplyResources(Me.btnClose, "btnClose")
        Me.btnClose.Name = "btnClose"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'frmRptViewer
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.SplitContainer2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmRptViewer"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.grpboxRpt_Categ.ResumeLayout(False)
        Me.grpboxRpt_RptType.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        Me.SplitContainer2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents grpboxRpt_Categ As System.Windows.Forms.GroupBox
    Friend WithEvents rbtnRpt_Setting As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnRpt_Dev As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnRpt_Map As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnRpt_Card As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnRpt_All As System.Windows.Forms.RadioButton
    Friend WithEvents grpboxRpt_RptType As System.Windows.Forms.GroupBox
    Friend WithEvents rbtnRpt_Others As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnRpt_TA As System.Windows.Forms.RadioButton
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents lboxRpt_All As System.Windows.Forms.ListBox
End Class
