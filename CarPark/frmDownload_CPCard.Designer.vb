<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmDownload_CPCard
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDownload_CPCard))
        Me.grpboxDL_CPCard = New System.Windows.Forms.GroupBox
        Me.grpBoxDL_CPCard_SelCard = New System.Windows.Forms.GroupBox
        Me.lstDL_CPCard = New System.Windows.Forms.ListBox
        Me.btnDL_CPCard_Add = New System.Windows.Forms.Button
        Me.cbbDL_CPCard_No = New System.Windows.Forms.ComboBox
        Me.lblDL_CPCard_No = New System.Windows.Forms.Label
        Me.btnDL_CPCard_Clear = New System.Windows.Forms.Button
        Me.btnDL_CPCard_Remove = New System.Windows.Forms.Button
        Me.btnDL_CPCard_Select = New System.Windows.Forms.Button
        Me.cboDL_CPCard_Options = New System.Windows.Forms.ComboBox
        Me.lblDL_CPCard_Options = New System.Windows.Forms.Label
        Me.rdoDL_CPCard_Remove = New System.Windows.Forms.RadioButton
        Me.rdoDL_CPCard_Upload = New System.Windows.Forms.RadioButton
        Me.cboDL_CPCard_To = New System.Windows.Forms.ComboBox
        Me.lblDL_CPCard_To = New System.Windows.Forms.Label
        Me.cboDL_CPCard_From = New System.Windows.Forms.ComboBox
        Me.lblDL_CPCard_From = New System.Windows.Forms.Label
        Me.lblDLCard_AccGrp = New System.Windows.Forms.Label
        Me.pnlDL_CPCard_Status = New System.Windows.Forms.Panel
        Me.btnDL_CPCard_OK = New System.Windows.Forms.Button
        Me.lblDL_CPCard_Successful = New System.Windows.Forms.Label
        Me.lblDL_CPCard_Processing = New System.Windows.Forms.Label
        Me.btnPnlSendCard_Cancel = New System.Windows.Forms.Button
        Me.pbarDL_CPCard_Status = New System.Windows.Forms.ProgressBar
        Me.btnDL_CPCard_Close = New System.Windows.Forms.Button
        Me.btnDL_CPCard_Send = New System.Windows.Forms.Button
        Me.grpboxDL_CPCard_Readers = New System.Windows.Forms.GroupBox
        Me.clbDL_CPCard_Readers = New System.Windows.Forms.CheckedListBox
        Me.grpboxDL_CPCard.SuspendLayout()
        Me.grpBoxDL_CPCard_SelCard.SuspendLayout()
        Me.pnlDL_CPCard_Status.SuspendLayout()
        Me.grpboxDL_CPCard_Readers.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpboxDL_CPCard
        '
        Me.grpboxDL_CPCard.Controls.Add(Me.grpBoxDL_CPCard_SelCard)
        Me.grpboxDL_CPCard.Controls.Add(Me.cboDL_CPCard_Options)
        Me.grpboxDL_CPCard.Controls.Add(Me.lblDL_CPCard_Options)
        Me.grpboxDL_CPCard.Controls.Add(Me.rdoDL_CPCard_Remove)
        Me.grpboxDL_CPCard.Controls.Add(Me.rdoDL_CPCard_Upload)
        Me.grpboxDL_CPCard.Controls.Add(Me.cboDL_CPCard_To)
        Me.grpboxDL_CPCard.Controls.Add(Me.lblDL_CPCard_To)
        Me.grpboxDL_CPCard.Controls.Add(Me.cboDL_CPCard_From)
        Me.grpboxDL_CPCard.Controls.Add(Me.lblDL_CPCard_From)
        Me.grpboxDL_CPCard.Controls.Add(Me.lblDLCard_AccGrp)
        resources.ApplyResources(Me.grpboxDL_CPCard, "grpboxDL_CPCard")
        Me.grpboxDL_CPCard.Name = "grpboxDL_CPCard"
        Me.grpboxDL_CPCard.TabStop = False
        '
        'grpBoxDL_CPCard_SelCard
        '
        Me.grpBoxDL_CPCard_SelCard.Controls.Add(Me.lstDL_CPCard)
        Me.grpBoxDL_CPCard_SelCard.Controls.Add(Me.btnDL_CPCard_Add)
        Me.grpBoxDL_CPCard_SelCard.Controls.Add(Me.cbbDL_CPCard_No)
        Me.grpBoxDL_CPCard_SelCard.Controls.Add(Me.lblDL_CPCard_No)
        Me.grpBoxDL_CPCard_SelCard.Controls.Add(Me.btnDL_CPCard_Clear)
        Me.grpBoxDL_CPCard_SelCard.Controls.Add(Me.btnDL_CPCard_Remove)
        Me.grpBoxDL_CPCard_SelCard.Controls.Add(Me.btnDL_CPCard_Select)
        resources.ApplyResources(Me.grpBoxDL_CPCard_SelCard, "grpBoxDL_CPCard_SelCard")
        Me.grpBoxDL_CPCard_SelCard.Name = "grpBoxDL_CPCard_SelCard"
        Me.grpBoxDL_CPCard_SelCard.TabStop = False
        '
        'lstDL_CPCard
        '
        Me.lstDL_CPCard.FormattingEnabled = True
        resources.ApplyResources(Me.lstDL_CPCard, "lstDL_CPCard")
        Me.lstDL_CPCard.Name = "lstDL_CPCard"
        Me.lstDL_CPCard.Sorted = True
        '
        'btnDL_CPCard_Add
        '
        resources.ApplyResources(Me.btnDL_CPCard_Add, "btnDL_CPCard_Add")
        Me.btnDL_CPCard_Add.Name = "btnDL_CPCard_Add"
        Me.btnDL_CPCard_Add.UseVisualStyleBackColor = True
        '
        'cbbDL_CPCard_No
        '
        Me.cbbDL_CPCard_No.FormattingEnabled = True
        resources.ApplyResources(Me.cbbDL_CPCard_No, "cbbDL_CPCard_No")
        Me.cbbDL_CPCard_No.Name = "cbbDL_CPCard_No"
        Me.cbbDL_CPCard_No.Sorted = True
        '
        'lblDL_CPCard_No
        '
        resources.ApplyResources(Me.lblDL_CPCard_No, "lblDL_CPCard_No")
        Me.lblDL_CPCard_No.Name = "lblDL_CPCard_No"
        '
        'btnDL_CPCard_Clear
        '
        resources.ApplyResources(Me.btnDL_CPCard_Clear, "btnDL_CPCard_Clear")
        Me.btnDL_CPCard_Clear.Name = "btnDL_CPCard_Clear"
        Me.btnDL_CPCard_Clear.UseVisualStyleBackColor = True
        '
        'btnDL_CPCard_Remove
        '
        resources.ApplyResources(Me.btnDL_CPCard_Remove, "btnDL_CPCard_Remove")
        Me.btnDL_CPCard_Remove.Name = "btnDL_CPCard_Remove"
        Me.btnDL_CPCard_Remove.UseVisualStyleBackColor = True
        '
        'btnDL_CPCard_Select
        '
        resources.ApplyResources(Me.btnDL_CPCard_Select, "btnDL_CPCard_Select")
        Me.btnDL_CPCard_Select.Name = "btnDL_CPCard_Select"
        Me.btnDL_CPCard_Select.UseVisualStyleBackColor = True
        '
        'cboDL_CPCard_Options
        '
        Me.cboDL_CPCard_Options.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDL_CPCard_Options.FormattingEnabled = True
        Me.cboDL_CPCard_Options.Items.AddRange(New Object() {resources.GetString("cboDL_CPCard_Options.Items"), resources.GetString("cboDL_CPCard_Options.Items1"), resources.GetString("cboDL_CPCard_Options.Items2"), resources.GetString("cboDL_CPCard_Options.Items3"), resources.GetString("cboDL_CPCard_Options.Items4")})
        resources.ApplyResources(Me.cboDL_CPCard_Options, "cboDL_CPCard_Options")
        Me.cboDL_CPCard_Options.Name = "cboDL_CPCard_Options"
        '
        'lblDL_CPCard_Options
        '
        resources.ApplyResources(Me.lblDL_CPCard_Options, "lblDL_CPCard_Options")
        Me.lblDL_CPCard_Options.Name = "lblDL_CPCard_Options"
        '
        'rdoDL_CPCard_Remove
        '
        resources.ApplyResources(Me.rdoDL_CPCard_Remove, "rdoDL_CPCard_Remove")
        Me.rdoDL_CPCard_Remove.Name = "rdoDL_CPCard_Remove"
        Me.rdoDL_CPCard_Remove.UseVisualStyleBackColor = True
        '
        'rdoDL_CPCard_Upload
        '
        resources.ApplyResources(Me.rdoDL_CPCard_Upload, "rdoDL_CPCard_Upload")
        Me.rdoDL_CPCard_Upload.Checked = True
        Me.rdoDL_CPCard_Upload.Name = "rdoDL_CPCard_Upload"
        Me.rdoDL_CPCard_Upload.TabStop = True
        Me.rdoDL_CPCard_Upload.UseVisualStyleBackColor = True
        '
        'cboDL_CPCard_To
        '
        Me.cboDL_CPCard_To.FormattingEnabled = True
        resources.ApplyResources(Me.cboDL_CPCard_To, "cboDL_CPCard_To")
        Me.cboDL_CPCard_To.Name = "cboDL_CPCard_To"
        '
        'lblDL_CPCard_To
        '
        resources.ApplyResources(Me.lblDL_CPCard_To, "lblDL_CPCard_To")
        Me.lblDL_CPCard_To.Name = "lblDL_CPCard_To"
        '
        'cboDL_CPCard_From
        '
        Me.cboDL_CPCard_From.FormattingEnabled = True
        resources.ApplyResources(Me.cboDL_CPCard_From, "cboDL_CPCard_From")
        Me.cboDL_CPCard_From.Name = "cboDL_CPCard_From"
        '
        'lblDL_CPCard_From
        '
        resources.ApplyResources(Me.lblDL_CPCard_From, "lblDL_CPCard_From")
        Me.lblDL_CPCard_From.Name = "lblDL_CPCard_From"
        '
        'lblDLCard_AccGrp
        '
        resources.ApplyResources(Me.lblDLCard_AccGrp, "lblDLCard_AccGrp")
        Me.lblDLCard_AccGrp.Name = "lblDLCard_AccGrp"
        '
        'pnlDL_CPCard_Status
        '
        Me.pnlDL_CPCard_Status.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlDL_CPCard_Status.Controls.Add(Me.btnDL_CPCard_OK)
        Me.pnlDL_CPCard_Status.Controls.Add(Me.lblDL_CPCard_Successful)
        Me.pnlDL_CPCard_Status.Controls.Add(Me.lblDL_CPCard_Processing)
        Me.pnlDL_CPCard_Status.Controls.Add(Me.btnPnlSendCard_Cancel)
        Me.pnlDL_CPCard_Status.Controls.Add(Me.pbarDL_CPCard_Status)
        resources.ApplyResources(Me.pnlDL_CPCard_Status, "pnlDL_CPCard_Status")
        Me.pnlDL_CPCard_Status.Name = "pnlDL_CPCard_Status"
        '
        'btnDL_CPCard_OK
        '
        resources.ApplyResources(Me.btnDL_CPCard_OK, "btnDL_CPCard_OK")
        Me.btnDL_CPCard_OK.Name = "btnDL_CPCard_OK"
        Me.btnDL_CPCard_OK.UseVisualStyleBackColor = True
        '
        'lblDL_CPCard_Successful
        '
        resources.ApplyResources(Me.lblDL_CPCard_Successful, "lblDL_CPCard_Successful")
        Me.lblDL_CPCard_Successful.Name = "lblDL_CPCard_Successful"
        '
        'lblDL_CPCard_Processing
        '
        resources.ApplyResources(Me.lblDL_CPCard_Processing, "lblDL_CPCard_Processing")
        Me.lblDL_CPCard_Processing.Name = "lblDL_CPCard_Processing"
        '
        'btnPnlSendCard_Cancel
        '
        resources.ApplyResources(Me.btnPnlSendCard_Cancel, "btnPnlSendCard_Cancel")
        Me.btnPnlSendCard_Cancel.Name = "btnPnlSendCard_Cancel"
        Me.btnPnlSendCard_Cancel.UseVisualStyleBackColor = True
        '
        'pbarDL_CPCard_Status
        '
        resources.ApplyResources(Me.pbarDL_CPCard_Status, "pbarDL_CPCard_Status")
        Me.pbarDL_CPCard_Status.Name = "pbarDL_CPCard_Status"
        '
        'btnDL_CPCard_Close
        '
        resources.ApplyResources(Me.btnDL_CPCard_Close, "btnDL_CPCard_Close")
        Me.btnDL_CPCard_Close.Name = "btnDL_CPCard_Close"
        Me.btnDL_CPCard_Close.UseVisualStyleBackColor = True
        '
        'btnDL_CPCard_Send
        '
        resources.ApplyResources(Me.btnDL_CPCard_Send, "btnDL_CPCard_Send")
        Me.btnDL_CPCard_Send.Name = "btnDL_CPCard_Send"
        Me.btnDL_CPCard_Send.UseVisualStyleBackColor = True
        '
        'grpboxDL_CPCard_Readers
        '
        Me.grpboxDL_CPCard_Readers.Controls.Add(Me.clbDL_CPCard_Readers)
        resources.ApplyResources(Me.grpboxDL_CPCard_Readers, "grpboxDL_CPCard_Readers")
        Me.grpboxDL_CPCard_Readers.Name = "grpboxDL_CPCard_Readers"
        Me.grpboxDL_CPCard_Readers.TabStop = False
        '
        'clbDL_CPCard_Readers
        '
        Me.clbDL_CPCard_Readers.CheckOnClick = True
        resources.ApplyResources(Me.clbDL_CPCard_Readers, "clbDL_CPCard_Readers")
        Me.clbDL_CPCard_Readers.FormattingEnabled = True
        Me.clbDL_CPCard_Readers.Items.AddRange(New Object() {resources.GetString("clbDL_CPCard_Readers.Items")})
        Me.clbDL_CPCard_Readers.MultiColumn = True
        Me.clbDL_CPCard_Readers.Name = "clbDL_CPCard_Readers"
        Me.clbDL_CPCard_Readers.ThreeDCheckBoxes = True
        Me.clbDL_CPCard_Readers.UseCompatibleTextRendering = True
        '
        'frmDownload_CPCard
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.pnlDL_CPCard_Status)
        Me.Controls.Add(Me.btnDL_CPCard_Close)
        Me.Controls.Add(Me.btnDL_CPCard_Send)
        Me.Controls.Add(Me.grpboxDL_CPCard)
        Me.Controls.Add(Me.grpboxDL_CPCard_Readers)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDownload_CPCard"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.grpboxDL_CPCard.ResumeLayout(False)
        Me.grpboxDL_CPCard.PerformLayout()
        Me.grpBoxDL_CPCard_SelCard.ResumeLayout(False)
        Me.grpBoxDL_CPCard_SelCard.PerformLayout()
        Me.pnlDL_CPCard_Status.ResumeLayout(False)
        Me.pnlDL_CPCard_Status.PerformLayout()
        Me.grpboxDL_CPCard_Readers.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grpboxDL_CPCard As System.Windows.Forms.GroupBox
    Friend WithEvents cboDL_CPCard_Options As System.Windows.Forms.ComboBox
    Friend WithEvents lblDL_CPCard_Options As System.Windows.Forms.Label
    Friend WithEvents rdoDL_CPCard_Remove As System.Windows.Forms.RadioButton
    Friend WithEvents rdoDL_CPCard_Upload As System.Windows.Forms.RadioButton
    Friend WithEvents lblDL_CPCard_To As System.Windows.Forms.Label
    Friend WithEvents cboDL_CPCard_From As System.Windows.Forms.ComboBox
    Friend WithEvents lblDL_CPCard_From As System.Windows.Forms.Label
    Friend WithEvents lblDLCard_AccGrp As System.Windows.Forms.Label
    Friend WithEvents btnDL_CPCard_Close As System.Windows.Forms.Button
    Friend WithEvents btnDL_CPCard_Send As System.Windows.Forms.Button
    Friend WithEvents cboDL_CPCard_To As System.Windows.Forms.ComboBox
    Friend WithEvents grpBoxDL_CPCard_SelCard As System.Windows.Forms.GroupBox
    Friend WithEvents grpboxDL_CPCard_Readers As System.Windows.Forms.GroupBox
    Friend WithEvents clbDL_CPCard_Readers As System.Windows.Forms.CheckedListBox
    Friend WithEvents pnlDL_CPCard_Status As System.Windows.Forms.Panel
    Friend WithEvents btnPnlSendCard_Cancel As System.Windows.Forms.Button
    Friend WithEvents lblDL_CPCard_Processing As System.Windows.Forms.Label
    Friend WithEvents pbarDL_CPCard_Status As System.Windows.Forms.ProgressBar
    Friend WithEvents btnDL_CPCard_Select As System.Windows.Forms.Button
    Friend WithEvents btnDL_CPCard_Clear As System.Windows.Forms.Button
    Friend WithEvents btnDL_CPCard_Remove As System.Windows.Forms.Button
    Friend WithEvents cbbDL_CPCard_No As System.Windows.Forms.ComboBox
    Friend WithEvents lblDL_CPCard_No As System.Windows.Forms.Label
    Friend WithEvents btnDL_CPCard_Add As System.Windows.Forms.Button
    Friend WithEvents lstDL_CPCard As System.Windows.Forms.ListBox
    Friend WithEvents btnDL_CPCard_OK As System.Windows.Forms.Button
    Friend WithEvents lblDL_CPCard_Successful As System.Windows.Forms.Label
End Class
