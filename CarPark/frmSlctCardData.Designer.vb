<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmSlctCardData
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSlctCardData))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.cbbSelOp_CP = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.pnlRange_CP = New System.Windows.Forms.Panel()
        Me.cbbNameE_CP = New System.Windows.Forms.ComboBox()
        Me.cbbNameS_CP = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.rbtnName_CP = New System.Windows.Forms.RadioButton()
        Me.rbtnCard_CP = New System.Windows.Forms.RadioButton()
        Me.cbbCardE_CP = New System.Windows.Forms.ComboBox()
        Me.cbbCardS_CP = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.dgv_CP = New System.Windows.Forms.DataGridView()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.Panel1.SuspendLayout()
        Me.pnlRange_CP.SuspendLayout()
        CType(Me.dgv_CP, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.cbbSelOp_CP)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.pnlRange_CP)
        Me.Panel1.Controls.Add(Me.dgv_CP)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'cbbSelOp_CP
        '
        Me.cbbSelOp_CP.FormattingEnabled = True
        Me.cbbSelOp_CP.Items.AddRange(New Object() {resources.GetString("cbbSelOp_CP.Items"), resources.GetString("cbbSelOp_CP.Items1")})
        resources.ApplyResources(Me.cbbSelOp_CP, "cbbSelOp_CP")
        Me.cbbSelOp_CP.Name = "cbbSelOp_CP"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'pnlRange_CP
        '
        Me.pnlRange_CP.Controls.Add(Me.cbbNameE_CP)
        Me.pnlRange_CP.Controls.Add(Me.cbbNameS_CP)
        Me.pnlRange_CP.Controls.Add(Me.Label4)
        Me.pnlRange_CP.Controls.Add(Me.Label5)
        Me.pnlRange_CP.Controls.Add(Me.rbtnName_CP)
        Me.pnlRange_CP.Controls.Add(Me.rbtnCard_CP)
        Me.pnlRange_CP.Controls.Add(Me.cbbCardE_CP)
        Me.pnlRange_CP.Controls.Add(Me.cbbCardS_CP)
        Me.pnlRange_CP.Controls.Add(Me.Label3)
        Me.pnlRange_CP.Controls.Add(Me.Label2)
        resources.ApplyResources(Me.pnlRange_CP, "pnlRange_CP")
        Me.pnlRange_CP.Name = "pnlRange_CP"
        '
        'cbbNameE_CP
        '
        Me.cbbNameE_CP.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbbNameE_CP.FormattingEnabled = True
        resources.ApplyResources(Me.cbbNameE_CP, "cbbNameE_CP")
        Me.cbbNameE_CP.Name = "cbbNameE_CP"
        '
        'cbbNameS_CP
        '
        Me.cbbNameS_CP.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbbNameS_CP.FormattingEnabled = True
        resources.ApplyResources(Me.cbbNameS_CP, "cbbNameS_CP")
        Me.cbbNameS_CP.Name = "cbbNameS_CP"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'rbtnName_CP
        '
        resources.ApplyResources(Me.rbtnName_CP, "rbtnName_CP")
        Me.rbtnName_CP.Name = "rbtnName_CP"
        Me.rbtnName_CP.TabStop = True
        Me.rbtnName_CP.UseVisualStyleBackColor = True
        '
        'rbtnCard_CP
        '
        resources.ApplyResources(Me.rbtnCard_CP, "rbtnCard_CP")
        Me.rbtnCard_CP.Checked = True
        Me.rbtnCard_CP.Name = "rbtnCard_CP"
        Me.rbtnCard_CP.TabStop = True
        Me.rbtnCard_CP.UseVisualStyleBackColor = True
        '
        'cbbCardE_CP
        '
        Me.cbbCardE_CP.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbbCardE_CP.FormattingEnabled = True
        resources.ApplyResources(Me.cbbCardE_CP, "cbbCardE_CP")
        Me.cbbCardE_CP.Name = "cbbCardE_CP"
        '
        'cbbCardS_CP
        '
        Me.cbbCardS_CP.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbbCardS_CP.FormattingEnabled = True
        resources.ApplyResources(Me.cbbCardS_CP, "cbbCardS_CP")
        Me.cbbCardS_CP.Name = "cbbCardS_CP"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'dgv_CP
        '
        Me.dgv_CP.AllowUserToAddRows = False
        Me.dgv_CP.AllowUserToDeleteRows = False
        Me.dgv_CP.AllowUserToResizeColumns = False
        Me.dgv_CP.AllowUserToResizeRows = False
        Me.dgv_CP.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgv_CP.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        resources.ApplyResources(Me.dgv_CP, "dgv_CP")
        Me.dgv_CP.Name = "dgv_CP"
        Me.dgv_CP.ReadOnly = True
        Me.dgv_CP.RowHeadersVisible = False
        Me.dgv_CP.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.btnClose)
        Me.Panel2.Controls.Add(Me.btnAdd)
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Name = "Panel2"
        '
        'btnClose
        '
        resources.ApplyResources(Me.btnClose, "btnClose")
        Me.btnClose.Name = "btnClose"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnAdd
        '
        resources.ApplyResources(Me.btnAdd, "btnAdd")
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.UseVisualStyleBackColor = True
        '
        'frmSlctCardData
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSlctCardData"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.pnlRange_CP.ResumeLayout(False)
        Me.pnlRange_CP.PerformLayout()
        CType(Me.dgv_CP, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As Panel
    Friend WithEvents dgv_CP As DataGridView
    Friend WithEvents Panel2 As Panel
    Friend WithEvents btnClose As Button
    Friend WithEvents btnAdd As Button
    Friend WithEvents cbbSelOp_CP As ComboBox
    Friend WithEvents Label1 As Label
    Friend WithEvents pnlRange_CP As Panel
    Friend WithEvents cbbCardE_CP As ComboBox
    Friend WithEvents cbbCardS_CP As ComboBox
    Friend WithEvents Label3 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents cbbNameE_CP As ComboBox
    Friend WithEvents cbbNameS_CP As ComboBox
    Friend WithEvents Label4 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents rbtnName_CP As RadioButton
    Friend WithEvents rbtnCard_CP As RadioButton
End Class
