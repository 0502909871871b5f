<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEventSetup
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEventSetup))
        Me.GrpBoxSetup = New System.Windows.Forms.GroupBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.btnSecurity = New System.Windows.Forms.Button()
        Me.btnChange = New System.Windows.Forms.Button()
        Me.lblAddDel = New System.Windows.Forms.Label()
        Me.btnDelDev = New System.Windows.Forms.Button()
        Me.btnAddDev = New System.Windows.Forms.Button()
        Me.cboDevice = New System.Windows.Forms.ComboBox()
        Me.txtGrpTag = New System.Windows.Forms.TextBox()
        Me.lblDevice = New System.Windows.Forms.Label()
        Me.lblGroupTag = New System.Windows.Forms.Label()
        Me.txtTotalDev = New System.Windows.Forms.TextBox()
        Me.lblTotalDev = New System.Windows.Forms.Label()
        Me.tvEventGrpTag = New System.Windows.Forms.TreeView()
        Me.dgvEventInfo = New System.Windows.Forms.DataGridView()
        Me.tsEventBar = New System.Windows.Forms.ToolStrip()
        Me.tsbtnNew = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnEdit = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnDelete = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnReport = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnClose = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnSave = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnCancel = New System.Windows.Forms.ToolStripButton()
        Me.label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GrpBoxSetup.SuspendLayout()
        CType(Me.dgvEventInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tsEventBar.SuspendLayout()
        Me.SuspendLayout()
        '
        'GrpBoxSetup
        '
        Me.GrpBoxSetup.Controls.Add(Me.Label9)
        Me.GrpBoxSetup.Controls.Add(Me.btnSecurity)
        Me.GrpBoxSetup.Controls.Add(Me.btnChange)
        Me.GrpBoxSetup.Controls.Add(Me.lblAddDel)
        Me.GrpBoxSetup.Controls.Add(Me.btnDelDev)
        Me.GrpBoxSetup.Controls.Add(Me.btnAddDev)
        Me.GrpBoxSetup.Controls.Add(Me.cboDevice)
        Me.GrpBoxSetup.Controls.Add(Me.txtGrpTag)
        Me.GrpBoxSetup.Controls.Add(Me.lblDevice)
        Me.GrpBoxSetup.Controls.Add(Me.lblGroupTag)
        resources.ApplyResources(Me.GrpBoxSetup, "GrpBoxSetup")
        Me.GrpBoxSetup.Name = "GrpBoxSetup"
        Me.GrpBoxSetup.TabStop = False
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.ForeColor = System.Drawing.Color.Red
        Me.Label9.Name = "Label9"
        '
        'btnSecurity
        '
        Me.btnSecurity.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.btnSecurity, "btnSecurity")
        Me.btnSecurity.Name = "btnSecurity"
        Me.btnSecurity.UseVisualStyleBackColor = False
        '
        'btnChange
        '
        resources.ApplyResources(Me.btnChange, "btnChange")
        Me.btnChange.Name = "btnChange"
        Me.btnChange.UseVisualStyleBackColor = True
        '
        'lblAddDel
        '
        resources.ApplyResources(Me.lblAddDel, "lblAddDel")
        Me.lblAddDel.Name = "lblAddDel"
        '
        'btnDelDev
        '
        resources.ApplyResources(Me.btnDelDev, "btnDelDev")
        Me.btnDelDev.Name = "btnDelDev"
        Me.btnDelDev.UseVisualStyleBackColor = True
        '
        'btnAddDev
        '
        resources.ApplyResources(Me.btnAddDev, "btnAddDev")
        Me.btnAddDev.Name = "btnAddDev"
        Me.btnAddDev.UseVisualStyleBackColor = True
        '
        'cboDevice
        '
        Me.cboDevice.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDevice.FormattingEnabled = True
        resources.ApplyResources(Me.cboDevice, "cboDevice")
        Me.cboDevice.Name = "cboDevice"
        '
        'txtGrpTag
        '
        resources.ApplyResources(Me.txtGrpTag, "txtGrpTag")
        Me.txtGrpTag.Name = "txtGrpTag"
        '
        'lblDevice
        '
        resources.ApplyResources(Me.lblDevice, "lblDevice")
        Me.lblDevice.Name = "lblDevice"
        '
        'lblGroupTag
        '
        resources.ApplyResources(Me.lblGroupTag, "lblGroupTag")
        Me.lblGroupTag.Name = "lblGroupTag"
        '
        'txtTotalDev
        '
        resources.ApplyResources(Me.txtTotalDev, "txtTotalDev")
        Me.txtTotalDev.Name = "txtTotalDev"
        Me.txtTotalDev.ReadOnly = True
        '
        'lblTotalDev
        '
        resources.ApplyResources(Me.lblTotalDev, "lblTotalDev")
        Me.lblTotalDev.Name = "lblTotalDev"
        '
        'tvEventGrpTag
        '
        Me.tvEventGrpTag.HideSelection = False
        resources.ApplyResources(Me.tvEventGrpTag, "tvEventGrpTag")
        Me.tvEventGrpTag.Name = "tvEventGrpTag"
        '
        'dgvEventInfo
        '
        Me.dgvEventInfo.AllowUserToAddRows = False
        Me.dgvEventInfo.AllowUserToDeleteRows = False
        Me.dgvEventInfo.AllowUserToResizeColumns = False
        Me.dgvEventInfo.AllowUserToResizeRows = False
        Me.dgvEventInfo.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvEventInfo.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        resources.ApplyResources(Me.dgvEventInfo, "dgvEventInfo")
        Me.dgvEventInfo.MultiSelect = False
        Me.dgvEventInfo.Name = "dgvEventInfo"
        Me.dgvEventInfo.ReadOnly = True
        Me.dgvEventInfo.RowHeadersVisible = False
        Me.dgvEventInfo.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'tsEventBar
        '
        resources.ApplyResources(Me.tsEventBar, "tsEventBar")
        Me.tsEventBar.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsEventBar.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.tsEventBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbtnNew, Me.tsbtnEdit, Me.tsbtnDelete, Me.tsbtnReport, Me.tsbtnClose, Me.tsbtnSave, Me.tsbtnCancel})
        Me.tsEventBar.Name = "tsEventBar"
        Me.tsEventBar.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        '
        'tsbtnNew
        '
        resources.ApplyResources(Me.tsbtnNew, "tsbtnNew")
        Me.tsbtnNew.Name = "tsbtnNew"
        '
        'tsbtnEdit
        '
        resources.ApplyResources(Me.tsbtnEdit, "tsbtnEdit")
        Me.tsbtnEdit.Name = "tsbtnEdit"
        '
        'tsbtnDelete
        '
        resources.ApplyResources(Me.tsbtnDelete, "tsbtnDelete")
        Me.tsbtnDelete.Name = "tsbtnDelete"
        '
        'tsbtnReport
        '
        resources.ApplyResources(Me.tsbtnReport, "tsbtnReport")
        Me.tsbtnReport.Name = "tsbtnReport"
        '
        'tsbtnClose
        '
        Me.tsbtnClose.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        resources.ApplyResources(Me.tsbtnClose, "tsbtnClose")
        Me.tsbtnClose.Name = "tsbtnClose"
        '
        'tsbtnSave
        '
        Me.tsbtnSave.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        resources.ApplyResources(Me.tsbtnSave, "tsbtnSave")
        Me.tsbtnSave.Name = "tsbtnSave"
        '
        'tsbtnCancel
        '
        Me.tsbtnCancel.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        resources.ApplyResources(Me.tsbtnCancel, "tsbtnCancel")
        Me.tsbtnCancel.Name = "tsbtnCancel"
        '
        'label1
        '
        resources.ApplyResources(Me.label1, "label1")
        Me.label1.Name = "label1"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'frmEventSetup
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.label1)
        Me.Controls.Add(Me.tsEventBar)
        Me.Controls.Add(Me.dgvEventInfo)
        Me.Controls.Add(Me.tvEventGrpTag)
        Me.Controls.Add(Me.GrpBoxSetup)
        Me.Controls.Add(Me.txtTotalDev)
        Me.Controls.Add(Me.lblTotalDev)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmEventSetup"
        Me.ShowInTaskbar = False
        Me.GrpBoxSetup.ResumeLayout(False)
        Me.GrpBoxSetup.PerformLayout()
        CType(Me.dgvEventInfo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tsEventBar.ResumeLayout(False)
        Me.tsEventBar.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GrpBoxSetup As System.Windows.Forms.GroupBox
    Friend WithEvents tvEventGrpTag As System.Windows.Forms.TreeView
    Friend WithEvents dgvEventInfo As System.Windows.Forms.DataGridView
    Friend WithEvents tsEventBar As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbtnNew As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnEdit As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnReport As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnCancel As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents txtGrpTag As System.Windows.Forms.TextBox
    Friend WithEvents lblDevice As System.Windows.Forms.Label
    Friend WithEvents lblGroupTag As System.Windows.Forms.Label
    Friend WithEvents cboDevice As System.Windows.Forms.ComboBox
    Friend WithEvents lblTotalDev As System.Windows.Forms.Label
    Friend WithEvents txtTotalDev As System.Windows.Forms.TextBox
    Friend WithEvents label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblAddDel As System.Windows.Forms.Label
    Friend WithEvents btnDelDev As System.Windows.Forms.Button
    Friend WithEvents btnAddDev As System.Windows.Forms.Button
    Friend WithEvents btnChange As System.Windows.Forms.Button
    Friend WithEvents btnSecurity As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
End Class
