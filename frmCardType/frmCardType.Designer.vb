<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCardType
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCardType))
        Me.cboCardType_TransColor = New System.Windows.Forms.ComboBox()
        Me.PnlTrans_Col = New System.Windows.Forms.Panel()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.tvCardType = New System.Windows.Forms.TreeView()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtCardType_Tag = New System.Windows.Forms.TextBox()
        Me.txtCardType_Desc = New System.Windows.Forms.TextBox()
        Me.lblTransCol = New System.Windows.Forms.Label()
        Me.lblCardDesc = New System.Windows.Forms.Label()
        Me.lblCardTag = New System.Windows.Forms.Label()
        Me.lblCardTypeDef = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbtnCardType_Add = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnCardType_Edit = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnCardType_Del = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnCardType_Close = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnCardType_Report = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnCardType_Save = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnCardType_Cancel = New System.Windows.Forms.ToolStripButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cboCardType_TransColor
        '
        Me.cboCardType_TransColor.BackColor = System.Drawing.SystemColors.Window
        Me.cboCardType_TransColor.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cboCardType_TransColor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboCardType_TransColor, "cboCardType_TransColor")
        Me.cboCardType_TransColor.FormattingEnabled = True
        Me.cboCardType_TransColor.Name = "cboCardType_TransColor"
        '
        'PnlTrans_Col
        '
        Me.PnlTrans_Col.BackColor = System.Drawing.SystemColors.Window
        Me.PnlTrans_Col.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.PnlTrans_Col, "PnlTrans_Col")
        Me.PnlTrans_Col.Name = "PnlTrans_Col"
        '
        'SplitContainer1
        '
        resources.ApplyResources(Me.SplitContainer1, "SplitContainer1")
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.tvCardType)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label1)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label9)
        Me.SplitContainer1.Panel2.Controls.Add(Me.txtCardType_Tag)
        Me.SplitContainer1.Panel2.Controls.Add(Me.txtCardType_Desc)
        Me.SplitContainer1.Panel2.Controls.Add(Me.cboCardType_TransColor)
        Me.SplitContainer1.Panel2.Controls.Add(Me.PnlTrans_Col)
        Me.SplitContainer1.Panel2.Controls.Add(Me.lblTransCol)
        Me.SplitContainer1.Panel2.Controls.Add(Me.lblCardDesc)
        Me.SplitContainer1.Panel2.Controls.Add(Me.lblCardTag)
        Me.SplitContainer1.Panel2.Controls.Add(Me.lblCardTypeDef)
        '
        'tvCardType
        '
        resources.ApplyResources(Me.tvCardType, "tvCardType")
        Me.tvCardType.Name = "tvCardType"
        Me.tvCardType.Nodes.AddRange(New System.Windows.Forms.TreeNode() {CType(resources.GetObject("tvCardType.Nodes"), System.Windows.Forms.TreeNode)})
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.ForeColor = System.Drawing.Color.Red
        Me.Label9.Name = "Label9"
        '
        'txtCardType_Tag
        '
        resources.ApplyResources(Me.txtCardType_Tag, "txtCardType_Tag")
        Me.txtCardType_Tag.Name = "txtCardType_Tag"
        '
        'txtCardType_Desc
        '
        Me.txtCardType_Desc.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        resources.ApplyResources(Me.txtCardType_Desc, "txtCardType_Desc")
        Me.txtCardType_Desc.Name = "txtCardType_Desc"
        '
        'lblTransCol
        '
        resources.ApplyResources(Me.lblTransCol, "lblTransCol")
        Me.lblTransCol.Name = "lblTransCol"
        '
        'lblCardDesc
        '
        resources.ApplyResources(Me.lblCardDesc, "lblCardDesc")
        Me.lblCardDesc.Name = "lblCardDesc"
        '
        'lblCardTag
        '
        resources.ApplyResources(Me.lblCardTag, "lblCardTag")
        Me.lblCardTag.Name = "lblCardTag"
        '
        'lblCardTypeDef
        '
        resources.ApplyResources(Me.lblCardTypeDef, "lblCardTypeDef")
        Me.lblCardTypeDef.Name = "lblCardTypeDef"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.ToolStrip1)
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Name = "Panel2"
        '
        'ToolStrip1
        '
        resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbtnCardType_Add, Me.tsbtnCardType_Edit, Me.tsbtnCardType_Del, Me.tsbtnCardType_Close, Me.tsbtnCardType_Report, Me.tsbtnCardType_Save, Me.tsbtnCardType_Cancel})
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        '
        'tsbtnCardType_Add
        '
        resources.ApplyResources(Me.tsbtnCardType_Add, "tsbtnCardType_Add")
        Me.tsbtnCardType_Add.Name = "tsbtnCardType_Add"
        '
        'tsbtnCardType_Edit
        '
        resources.ApplyResources(Me.tsbtnCardType_Edit, "tsbtnCardType_Edit")
        Me.tsbtnCardType_Edit.Name = "tsbtnCardType_Edit"
        '
        'tsbtnCardType_Del
        '
        resources.ApplyResources(Me.tsbtnCardType_Del, "tsbtnCardType_Del")
        Me.tsbtnCardType_Del.Name = "tsbtnCardType_Del"
        '
        'tsbtnCardType_Close
        '
        Me.tsbtnCardType_Close.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        resources.ApplyResources(Me.tsbtnCardType_Close, "tsbtnCardType_Close")
        Me.tsbtnCardType_Close.Name = "tsbtnCardType_Close"
        '
        'tsbtnCardType_Report
        '
        resources.ApplyResources(Me.tsbtnCardType_Report, "tsbtnCardType_Report")
        Me.tsbtnCardType_Report.Name = "tsbtnCardType_Report"
        '
        'tsbtnCardType_Save
        '
        Me.tsbtnCardType_Save.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        resources.ApplyResources(Me.tsbtnCardType_Save, "tsbtnCardType_Save")
        Me.tsbtnCardType_Save.Name = "tsbtnCardType_Save"
        '
        'tsbtnCardType_Cancel
        '
        Me.tsbtnCardType_Cancel.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        resources.ApplyResources(Me.tsbtnCardType_Cancel, "tsbtnCardType_Cancel")
        Me.tsbtnCardType_Cancel.Name = "tsbtnCardType_Cancel"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ForeColor = System.Drawing.Color.Red
        Me.Label1.Name = "Label1"
        '
        'frmCardType
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.Panel2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCardType"
        Me.ShowInTaskbar = False
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.Panel2.PerformLayout()
        Me.SplitContainer1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cboCardType_TransColor As System.Windows.Forms.ComboBox
    Friend WithEvents PnlTrans_Col As System.Windows.Forms.Panel
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents tvCardType As System.Windows.Forms.TreeView
    Friend WithEvents txtCardType_Tag As System.Windows.Forms.TextBox
    Friend WithEvents txtCardType_Desc As System.Windows.Forms.TextBox
    Friend WithEvents lblTransCol As System.Windows.Forms.Label
    Friend WithEvents lblCardDesc As System.Windows.Forms.Label
    Friend WithEvents lblCardTag As System.Windows.Forms.Label
    Friend WithEvents lblCardTypeDef As System.Windows.Forms.Label
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbtnCardType_Add As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnCardType_Edit As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnCardType_Del As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnCardType_Save As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnCardType_Close As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnCardType_Report As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnCardType_Cancel As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label

End Class
