<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAdvCards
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAdvCards))
        Me.tabAdvCard = New System.Windows.Forms.TabControl()
        Me.TabTempCard = New System.Windows.Forms.TabPage()
        Me.BtnTempClose = New System.Windows.Forms.Button()
        Me.btnTempCreateCard = New System.Windows.Forms.Button()
        Me.txtCardsPro = New System.Windows.Forms.TextBox()
        Me.ProgressBarTemp = New System.Windows.Forms.ProgressBar()
        Me.txtTo_CardNo = New System.Windows.Forms.TextBox()
        Me.lblToCardNo = New System.Windows.Forms.Label()
        Me.txtFrm_CardNo = New System.Windows.Forms.TextBox()
        Me.lblFrmCardNo = New System.Windows.Forms.Label()
        Me.rbtnRangeTempCard = New System.Windows.Forms.RadioButton()
        Me.lblCardNo = New System.Windows.Forms.Label()
        Me.txtSingle_CardNo = New System.Windows.Forms.TextBox()
        Me.rbtnSingleTempCard = New System.Windows.Forms.RadioButton()
        Me.TabBatchCard = New System.Windows.Forms.TabPage()
        Me.btnBatchClose = New System.Windows.Forms.Button()
        Me.txtAdvBatchCard_PrgTxt = New System.Windows.Forms.TextBox()
        Me.PrgBarBatch = New System.Windows.Forms.ProgressBar()
        Me.txtBatch_ToCard = New System.Windows.Forms.TextBox()
        Me.txtBatch_FrmCard = New System.Windows.Forms.TextBox()
        Me.lblToCardNoBatch = New System.Windows.Forms.Label()
        Me.lblfrmCardNoBatch = New System.Windows.Forms.Label()
        Me.RbDeleteBatch = New System.Windows.Forms.RadioButton()
        Me.RbCreateBatch = New System.Windows.Forms.RadioButton()
        Me.PnlBatch = New System.Windows.Forms.Panel()
        Me.btnAdvBatchCard_StaffSel = New System.Windows.Forms.Button()
        Me.txtStaffNo = New System.Windows.Forms.TextBox()
        Me.chkStaffNo = New System.Windows.Forms.CheckBox()
        Me.chkCPAccess = New System.Windows.Forms.CheckBox()
        Me.cboCardType = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtLift_Acc = New System.Windows.Forms.TextBox()
        Me.txtDoor_Acc = New System.Windows.Forms.TextBox()
        Me.lblPIN = New System.Windows.Forms.Label()
        Me.txtBatchPIN = New System.Windows.Forms.TextBox()
        Me.lblExpDate = New System.Windows.Forms.Label()
        Me.ComboExpiry = New System.Windows.Forms.DateTimePicker()
        Me.lblDoorAcc = New System.Windows.Forms.Label()
        Me.btnAdvBatchCard_FlrSel = New System.Windows.Forms.Button()
        Me.btnAdvBatchCard_AccSel = New System.Windows.Forms.Button()
        Me.lblFloorAcc = New System.Windows.Forms.Label()
        Me.BtnPerform = New System.Windows.Forms.Button()
        Me.tabAdvCard.SuspendLayout()
        Me.TabTempCard.SuspendLayout()
        Me.TabBatchCard.SuspendLayout()
        Me.PnlBatch.SuspendLayout()
        Me.SuspendLayout()
        '
        'tabAdvCard
        '
        Me.tabAdvCard.Controls.Add(Me.TabTempCard)
        Me.tabAdvCard.Controls.Add(Me.TabBatchCard)
        Me.tabAdvCard.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabAdvCard.Location = New System.Drawing.Point(0, 0)
        Me.tabAdvCard.Name = "tabAdvCard"
        Me.tabAdvCard.SelectedIndex = 0
        Me.tabAdvCard.Size = New System.Drawing.Size(437, 391)
        Me.tabAdvCard.TabIndex = 0
        '
        'TabTempCard
        '
        Me.TabTempCard.Controls.Add(Me.BtnTempClose)
        Me.TabTempCard.Controls.Add(Me.btnTempCreateCard)
        Me.TabTempCard.Controls.Add(Me.txtCardsPro)
        Me.TabTempCard.Controls.Add(Me.ProgressBarTemp)
        Me.TabTempCard.Controls.Add(Me.txtTo_CardNo)
        Me.TabTempCard.Controls.Add(Me.lblToCardNo)
        Me.TabTempCard.Controls.Add(Me.txtFrm_CardNo)
        Me.TabTempCard.Controls.Add(Me.lblFrmCardNo)
        Me.TabTempCard.Controls.Add(Me.rbtnRangeTempCard)
        Me.TabTempCard.Controls.Add(Me.lblCardNo)
        Me.TabTempCard.Controls.Add(Me.txtSingle_CardNo)
        Me.TabTempCard.Controls.Add(Me.rbtnSingleTempCard)
        Me.TabTempCard.Location = New System.Drawing.Point(4, 22)
        Me.TabTempCard.Name = "TabTempCard"
        Me.TabTempCard.Padding = New System.Windows.Forms.Padding(3)
        Me.TabTempCard.Size = New System.Drawing.Size(429, 365)
        Me.TabTempCard.TabIndex = 0
        Me.TabTempCard.Text = "Temporary Card(s)"
        Me.TabTempCard.UseVisualStyleBackColor = True
        '
        'BtnTempClose
        '
        Me.BtnTempClose.Location = New System.Drawing.Point(242, 327)
        Me.BtnTempClose.Name = "BtnTempClose"
        Me.BtnTempClose.Size = New System.Drawing.Size(139, 23)
        Me.BtnTempClose.TabIndex = 12
        Me.BtnTempClose.Text = "Close"
        Me.BtnTempClose.UseVisualStyleBackColor = True
        '
        'btnTempCreateCard
        '
        Me.btnTempCreateCard.Location = New System.Drawing.Point(41, 327)
        Me.btnTempCreateCard.Name = "btnTempCreateCard"
        Me.btnTempCreateCard.Size = New System.Drawing.Size(139, 23)
        Me.btnTempCreateCard.TabIndex = 11
        Me.btnTempCreateCard.Text = "Create Temporary Card"
        Me.btnTempCreateCard.UseVisualStyleBackColor = True
        '
        'txtCardsPro
        '
        Me.txtCardsPro.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtCardsPro.Location = New System.Drawing.Point(8, 304)
        Me.txtCardsPro.Name = "txtCardsPro"
        Me.txtCardsPro.Size = New System.Drawing.Size(411, 13)
        Me.txtCardsPro.TabIndex = 10
        Me.txtCardsPro.Text = "Processing Temporary Card 0 of 0"
        Me.txtCardsPro.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ProgressBarTemp
        '
        Me.ProgressBarTemp.Location = New System.Drawing.Point(8, 274)
        Me.ProgressBarTemp.Name = "ProgressBarTemp"
        Me.ProgressBarTemp.Size = New System.Drawing.Size(411, 23)
        Me.ProgressBarTemp.TabIndex = 9
        '
        'txtTo_CardNo
        '
        Me.txtTo_CardNo.Enabled = False
        Me.txtTo_CardNo.Location = New System.Drawing.Point(153, 154)
        Me.txtTo_CardNo.MaxLength = 10
        Me.txtTo_CardNo.Name = "txtTo_CardNo"
        Me.txtTo_CardNo.Size = New System.Drawing.Size(147, 20)
        Me.txtTo_CardNo.TabIndex = 8
        '
        'lblToCardNo
        '
        Me.lblToCardNo.AutoSize = True
        Me.lblToCardNo.Location = New System.Drawing.Point(51, 158)
        Me.lblToCardNo.Name = "lblToCardNo"
        Me.lblToCardNo.Size = New System.Drawing.Size(65, 13)
        Me.lblToCardNo.TabIndex = 7
        Me.lblToCardNo.Text = "To Card No."
        '
        'txtFrm_CardNo
        '
        Me.txtFrm_CardNo.Enabled = False
        Me.txtFrm_CardNo.Location = New System.Drawing.Point(153, 119)
        Me.txtFrm_CardNo.MaxLength = 10
        Me.txtFrm_CardNo.Name = "txtFrm_CardNo"
        Me.txtFrm_CardNo.Size = New System.Drawing.Size(147, 20)
        Me.txtFrm_CardNo.TabIndex = 6
        '
        'lblFrmCardNo
        '
        Me.lblFrmCardNo.AutoSize = True
        Me.lblFrmCardNo.Location = New System.Drawing.Point(51, 123)
        Me.lblFrmCardNo.Name = "lblFrmCardNo"
        Me.lblFrmCardNo.Size = New System.Drawing.Size(75, 13)
        Me.lblFrmCardNo.TabIndex = 5
        Me.lblFrmCardNo.Text = "From Card No."
        '
        'rbtnRangeTempCard
        '
        Me.rbtnRangeTempCard.AutoSize = True
        Me.rbtnRangeTempCard.Location = New System.Drawing.Point(34, 96)
        Me.rbtnRangeTempCard.Name = "rbtnRangeTempCard"
        Me.rbtnRangeTempCard.Size = New System.Drawing.Size(190, 17)
        Me.rbtnRangeTempCard.TabIndex = 4
        Me.rbtnRangeTempCard.Text = "Create a range of Temporary Cards"
        Me.rbtnRangeTempCard.UseVisualStyleBackColor = True
        '
        'lblCardNo
        '
        Me.lblCardNo.AutoSize = True
        Me.lblCardNo.Location = New System.Drawing.Point(51, 60)
        Me.lblCardNo.Name = "lblCardNo"
        Me.lblCardNo.Size = New System.Drawing.Size(49, 13)
        Me.lblCardNo.TabIndex = 3
        Me.lblCardNo.Text = "Card No."
        '
        'txtSingle_CardNo
        '
        Me.txtSingle_CardNo.Location = New System.Drawing.Point(153, 57)
        Me.txtSingle_CardNo.MaxLength = 10
        Me.txtSingle_CardNo.Name = "txtSingle_CardNo"
        Me.txtSingle_CardNo.Size = New System.Drawing.Size(147, 20)
        Me.txtSingle_CardNo.TabIndex = 2
        '
        'rbtnSingleTempCard
        '
        Me.rbtnSingleTempCard.AutoSize = True
        Me.rbtnSingleTempCard.Checked = True
        Me.rbtnSingleTempCard.Location = New System.Drawing.Point(34, 34)
        Me.rbtnSingleTempCard.Name = "rbtnSingleTempCard"
        Me.rbtnSingleTempCard.Size = New System.Drawing.Size(166, 17)
        Me.rbtnSingleTempCard.TabIndex = 1
        Me.rbtnSingleTempCard.TabStop = True
        Me.rbtnSingleTempCard.Text = "Create Single Temporary Card"
        Me.rbtnSingleTempCard.UseVisualStyleBackColor = True
        '
        'TabBatchCard
        '
        Me.TabBatchCard.Controls.Add(Me.btnBatchClose)
        Me.TabBatchCard.Controls.Add(Me.txtAdvBatchCard_PrgTxt)
        Me.TabBatchCard.Controls.Add(Me.PrgBarBatch)
        Me.TabBatchCard.Controls.Add(Me.txtBatch_ToCard)
        Me.TabBatchCard.Controls.Add(Me.txtBatch_FrmCard)
        Me.TabBatchCard.Controls.Add(Me.lblToCardNoBatch)
        Me.TabBatchCard.Controls.Add(Me.lblfrmCardNoBatch)
        Me.TabBatchCard.Controls.Add(Me.RbDeleteBatch)
        Me.TabBatchCard.Controls.Add(Me.RbCreateBatch)
        Me.TabBatchCard.Controls.Add(Me.PnlBatch)
        Me.TabBatchCard.Controls.Add(Me.BtnPerform)
        Me.TabBatchCard.Location = New System.Drawing.Point(4, 22)
        Me.TabBatchCard.Name = "TabBatchCard"
        Me.TabBatchCard.Padding = New System.Windows.Forms.Padding(3)
        Me.TabBatchCard.Size = New System.Drawing.Size(429, 365)
        Me.TabBatchCard.TabIndex = 1
        Me.TabBatchCard.Text = "Batch Card(s)"
        Me.TabBatchCard.UseVisualStyleBackColor = True
        '
        'btnBatchClose
        '
        Me.btnBatchClose.Location = New System.Drawing.Point(242, 327)
        Me.btnBatchClose.Name = "btnBatchClose"
        Me.btnBatchClose.Size = New System.Drawing.Size(139, 23)
        Me.btnBatchClose.TabIndex = 19
        Me.btnBatchClose.Text = "Close"
        Me.btnBatchClose.UseVisualStyleBackColor = True
        '
        'txtAdvBatchCard_PrgTxt
        '
        Me.txtAdvBatchCard_PrgTxt.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtAdvBatchCard_PrgTxt.Location = New System.Drawing.Point(8, 303)
        Me.txtAdvBatchCard_PrgTxt.Name = "txtAdvBatchCard_PrgTxt"
        Me.txtAdvBatchCard_PrgTxt.Size = New System.Drawing.Size(406, 13)
        Me.txtAdvBatchCard_PrgTxt.TabIndex = 17
        Me.txtAdvBatchCard_PrgTxt.Text = "Processing Card 0 of 0"
        Me.txtAdvBatchCard_PrgTxt.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'PrgBarBatch
        '
        Me.PrgBarBatch.Location = New System.Drawing.Point(8, 274)
        Me.PrgBarBatch.Name = "PrgBarBatch"
        Me.PrgBarBatch.Size = New System.Drawing.Size(413, 23)
        Me.PrgBarBatch.TabIndex = 16
        '
        'txtBatch_ToCard
        '
        Me.txtBatch_ToCard.Location = New System.Drawing.Point(223, 53)
        Me.txtBatch_ToCard.MaxLength = 10
        Me.txtBatch_ToCard.Name = "txtBatch_ToCard"
        Me.txtBatch_ToCard.Size = New System.Drawing.Size(124, 20)
        Me.txtBatch_ToCard.TabIndex = 5
        '
        'txtBatch_FrmCard
        '
        Me.txtBatch_FrmCard.Location = New System.Drawing.Point(25, 53)
        Me.txtBatch_FrmCard.MaxLength = 10
        Me.txtBatch_FrmCard.Name = "txtBatch_FrmCard"
        Me.txtBatch_FrmCard.Size = New System.Drawing.Size(124, 20)
        Me.txtBatch_FrmCard.TabIndex = 4
        '
        'lblToCardNoBatch
        '
        Me.lblToCardNoBatch.AutoSize = True
        Me.lblToCardNoBatch.Location = New System.Drawing.Point(223, 37)
        Me.lblToCardNoBatch.Name = "lblToCardNoBatch"
        Me.lblToCardNoBatch.Size = New System.Drawing.Size(65, 13)
        Me.lblToCardNoBatch.TabIndex = 3
        Me.lblToCardNoBatch.Text = "To Card No."
        '
        'lblfrmCardNoBatch
        '
        Me.lblfrmCardNoBatch.AutoSize = True
        Me.lblfrmCardNoBatch.Location = New System.Drawing.Point(25, 37)
        Me.lblfrmCardNoBatch.Name = "lblfrmCardNoBatch"
        Me.lblfrmCardNoBatch.Size = New System.Drawing.Size(75, 13)
        Me.lblfrmCardNoBatch.TabIndex = 2
        Me.lblfrmCardNoBatch.Text = "From Card No."
        '
        'RbDeleteBatch
        '
        Me.RbDeleteBatch.AutoSize = True
        Me.RbDeleteBatch.Location = New System.Drawing.Point(248, 10)
        Me.RbDeleteBatch.Name = "RbDeleteBatch"
        Me.RbDeleteBatch.Size = New System.Drawing.Size(136, 17)
        Me.RbDeleteBatch.TabIndex = 1
        Me.RbDeleteBatch.Text = "Delete a batch of cards"
        Me.RbDeleteBatch.UseVisualStyleBackColor = True
        '
        'RbCreateBatch
        '
        Me.RbCreateBatch.AutoSize = True
        Me.RbCreateBatch.Checked = True
        Me.RbCreateBatch.Location = New System.Drawing.Point(8, 10)
        Me.RbCreateBatch.Name = "RbCreateBatch"
        Me.RbCreateBatch.Size = New System.Drawing.Size(136, 17)
        Me.RbCreateBatch.TabIndex = 0
        Me.RbCreateBatch.TabStop = True
        Me.RbCreateBatch.Text = "Create a batch of cards"
        Me.RbCreateBatch.UseVisualStyleBackColor = True
        '
        'PnlBatch
        '
        Me.PnlBatch.Controls.Add(Me.btnAdvBatchCard_StaffSel)
        Me.PnlBatch.Controls.Add(Me.txtStaffNo)
        Me.PnlBatch.Controls.Add(Me.chkStaffNo)
        Me.PnlBatch.Controls.Add(Me.chkCPAccess)
        Me.PnlBatch.Controls.Add(Me.cboCardType)
        Me.PnlBatch.Controls.Add(Me.Label1)
        Me.PnlBatch.Controls.Add(Me.txtLift_Acc)
        Me.PnlBatch.Controls.Add(Me.txtDoor_Acc)
        Me.PnlBatch.Controls.Add(Me.lblPIN)
        Me.PnlBatch.Controls.Add(Me.txtBatchPIN)
        Me.PnlBatch.Controls.Add(Me.lblExpDate)
        Me.PnlBatch.Controls.Add(Me.ComboExpiry)
        Me.PnlBatch.Controls.Add(Me.lblDoorAcc)
        Me.PnlBatch.Controls.Add(Me.btnAdvBatchCard_FlrSel)
        Me.PnlBatch.Controls.Add(Me.btnAdvBatchCard_AccSel)
        Me.PnlBatch.Controls.Add(Me.lblFloorAcc)
        Me.PnlBatch.Location = New System.Drawing.Point(8, 79)
        Me.PnlBatch.Name = "PnlBatch"
        Me.PnlBatch.Size = New System.Drawing.Size(413, 189)
        Me.PnlBatch.TabIndex = 20
        '
        'btnAdvBatchCard_StaffSel
        '
        Me.btnAdvBatchCard_StaffSel.Location = New System.Drawing.Point(375, 9)
        Me.btnAdvBatchCard_StaffSel.Name = "btnAdvBatchCard_StaffSel"
        Me.btnAdvBatchCard_StaffSel.Size = New System.Drawing.Size(24, 19)
        Me.btnAdvBatchCard_StaffSel.TabIndex = 23
        Me.btnAdvBatchCard_StaffSel.Text = "..."
        Me.btnAdvBatchCard_StaffSel.UseVisualStyleBackColor = True
        '
        'txtStaffNo
        '
        Me.txtStaffNo.Location = New System.Drawing.Point(147, 9)
        Me.txtStaffNo.Name = "txtStaffNo"
        Me.txtStaffNo.ReadOnly = True
        Me.txtStaffNo.Size = New System.Drawing.Size(222, 20)
        Me.txtStaffNo.TabIndex = 22
        '
        'chkStaffNo
        '
        Me.chkStaffNo.AutoSize = True
        Me.chkStaffNo.Location = New System.Drawing.Point(16, 11)
        Me.chkStaffNo.Name = "chkStaffNo"
        Me.chkStaffNo.Size = New System.Drawing.Size(96, 17)
        Me.chkStaffNo.TabIndex = 21
        Me.chkStaffNo.Text = "Staff (Optional)"
        Me.chkStaffNo.UseVisualStyleBackColor = True
        '
        'chkCPAccess
        '
        Me.chkCPAccess.AutoSize = True
        Me.chkCPAccess.Location = New System.Drawing.Point(16, 168)
        Me.chkCPAccess.Name = "chkCPAccess"
        Me.chkCPAccess.Size = New System.Drawing.Size(105, 17)
        Me.chkCPAccess.TabIndex = 20
        Me.chkCPAccess.Text = "Car Park Access"
        Me.chkCPAccess.UseVisualStyleBackColor = True
        '
        'cboCardType
        '
        Me.cboCardType.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cboCardType.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboCardType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCardType.FormattingEnabled = True
        Me.cboCardType.Location = New System.Drawing.Point(147, 141)
        Me.cboCardType.Name = "cboCardType"
        Me.cboCardType.Size = New System.Drawing.Size(124, 21)
        Me.cboCardType.TabIndex = 19
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(32, 144)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(56, 13)
        Me.Label1.TabIndex = 18
        Me.Label1.Text = "Card Type"
        '
        'txtLift_Acc
        '
        Me.txtLift_Acc.Location = New System.Drawing.Point(147, 115)
        Me.txtLift_Acc.Name = "txtLift_Acc"
        Me.txtLift_Acc.ReadOnly = True
        Me.txtLift_Acc.Size = New System.Drawing.Size(222, 20)
        Me.txtLift_Acc.TabIndex = 17
        Me.txtLift_Acc.Text = "None"
        Me.txtLift_Acc.Visible = False
        '
        'txtDoor_Acc
        '
        Me.txtDoor_Acc.Location = New System.Drawing.Point(147, 88)
        Me.txtDoor_Acc.Name = "txtDoor_Acc"
        Me.txtDoor_Acc.ReadOnly = True
        Me.txtDoor_Acc.Size = New System.Drawing.Size(222, 20)
        Me.txtDoor_Acc.TabIndex = 16
        Me.txtDoor_Acc.Text = "None"
        '
        'lblPIN
        '
        Me.lblPIN.AutoSize = True
        Me.lblPIN.Location = New System.Drawing.Point(32, 38)
        Me.lblPIN.Name = "lblPIN"
        Me.lblPIN.Size = New System.Drawing.Size(25, 13)
        Me.lblPIN.TabIndex = 6
        Me.lblPIN.Text = "PIN"
        '
        'txtBatchPIN
        '
        Me.txtBatchPIN.Location = New System.Drawing.Point(147, 35)
        Me.txtBatchPIN.MaxLength = 4
        Me.txtBatchPIN.Name = "txtBatchPIN"
        Me.txtBatchPIN.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtBatchPIN.Size = New System.Drawing.Size(124, 20)
        Me.txtBatchPIN.TabIndex = 7
        Me.txtBatchPIN.Text = "0000"
        '
        'lblExpDate
        '
        Me.lblExpDate.AutoSize = True
        Me.lblExpDate.Location = New System.Drawing.Point(32, 65)
        Me.lblExpDate.Name = "lblExpDate"
        Me.lblExpDate.Size = New System.Drawing.Size(86, 13)
        Me.lblExpDate.TabIndex = 8
        Me.lblExpDate.Text = "Card Expiry Date"
        '
        'ComboExpiry
        '
        Me.ComboExpiry.CustomFormat = "dd/MM/yyyy"
        Me.ComboExpiry.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.ComboExpiry.Location = New System.Drawing.Point(147, 61)
        Me.ComboExpiry.Name = "ComboExpiry"
        Me.ComboExpiry.Size = New System.Drawing.Size(124, 20)
        Me.ComboExpiry.TabIndex = 9
        Me.ComboExpiry.Value = New Date(2017, 8, 15, 0, 0, 0, 0)
        '
        'lblDoorAcc
        '
        Me.lblDoorAcc.AutoSize = True
        Me.lblDoorAcc.Location = New System.Drawing.Point(32, 90)
        Me.lblDoorAcc.Name = "lblDoorAcc"
        Me.lblDoorAcc.Size = New System.Drawing.Size(90, 13)
        Me.lblDoorAcc.TabIndex = 10
        Me.lblDoorAcc.Text = "Door Accessibility"
        '
        'btnAdvBatchCard_FlrSel
        '
        Me.btnAdvBatchCard_FlrSel.Location = New System.Drawing.Point(375, 115)
        Me.btnAdvBatchCard_FlrSel.Name = "btnAdvBatchCard_FlrSel"
        Me.btnAdvBatchCard_FlrSel.Size = New System.Drawing.Size(24, 19)
        Me.btnAdvBatchCard_FlrSel.TabIndex = 15
        Me.btnAdvBatchCard_FlrSel.Text = "..."
        Me.btnAdvBatchCard_FlrSel.UseVisualStyleBackColor = True
        Me.btnAdvBatchCard_FlrSel.Visible = False
        '
        'btnAdvBatchCard_AccSel
        '
        Me.btnAdvBatchCard_AccSel.Location = New System.Drawing.Point(375, 87)
        Me.btnAdvBatchCard_AccSel.Name = "btnAdvBatchCard_AccSel"
        Me.btnAdvBatchCard_AccSel.Size = New System.Drawing.Size(24, 19)
        Me.btnAdvBatchCard_AccSel.TabIndex = 14
        Me.btnAdvBatchCard_AccSel.Text = "..."
        Me.btnAdvBatchCard_AccSel.UseVisualStyleBackColor = True
        '
        'lblFloorAcc
        '
        Me.lblFloorAcc.AutoSize = True
        Me.lblFloorAcc.Location = New System.Drawing.Point(32, 118)
        Me.lblFloorAcc.Name = "lblFloorAcc"
        Me.lblFloorAcc.Size = New System.Drawing.Size(90, 13)
        Me.lblFloorAcc.TabIndex = 12
        Me.lblFloorAcc.Text = "Floor Accessibility"
        Me.lblFloorAcc.Visible = False
        '
        'BtnPerform
        '
        Me.BtnPerform.Location = New System.Drawing.Point(41, 327)
        Me.BtnPerform.Name = "BtnPerform"
        Me.BtnPerform.Size = New System.Drawing.Size(139, 23)
        Me.BtnPerform.TabIndex = 18
        Me.BtnPerform.Text = "Create Batch Card"
        Me.BtnPerform.UseVisualStyleBackColor = True
        '
        'frmAdvCards
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(437, 391)
        Me.Controls.Add(Me.tabAdvCard)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAdvCards"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Advance Card Functions"
        Me.tabAdvCard.ResumeLayout(False)
        Me.TabTempCard.ResumeLayout(False)
        Me.TabTempCard.PerformLayout()
        Me.TabBatchCard.ResumeLayout(False)
        Me.TabBatchCard.PerformLayout()
        Me.PnlBatch.ResumeLayout(False)
        Me.PnlBatch.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tabAdvCard As System.Windows.Forms.TabControl
    Friend WithEvents TabTempCard As System.Windows.Forms.TabPage
    Friend WithEvents TabBatchCard As System.Windows.Forms.TabPage
    Friend WithEvents lblCardNo As System.Windows.Forms.Label
    Friend WithEvents txtSingle_CardNo As System.Windows.Forms.TextBox
    Friend WithEvents rbtnSingleTempCard As System.Windows.Forms.RadioButton
    Friend WithEvents txtTo_CardNo As System.Windows.Forms.TextBox
    Friend WithEvents lblToCardNo As System.Windows.Forms.Label
    Friend WithEvents txtFrm_CardNo As System.Windows.Forms.TextBox
    Friend WithEvents lblFrmCardNo As System.Windows.Forms.Label
    Friend WithEvents rbtnRangeTempCard As System.Windows.Forms.RadioButton
    Friend WithEvents BtnTempClose As System.Windows.Forms.Button
    Friend WithEvents btnTempCreateCard As System.Windows.Forms.Button
    Friend WithEvents txtCardsPro As System.Windows.Forms.TextBox
    Friend WithEvents ProgressBarTemp As System.Windows.Forms.ProgressBar
    Friend WithEvents RbDeleteBatch As System.Windows.Forms.RadioButton
    Friend WithEvents RbCreateBatch As System.Windows.Forms.RadioButton
    Friend WithEvents txtBatch_ToCard As System.Windows.Forms.TextBox
    Friend WithEvents txtBatch_FrmCard As System.Windows.Forms.TextBox
    Friend WithEvents lblToCardNoBatch As System.Windows.Forms.Label
    Friend WithEvents lblfrmCardNoBatch As System.Windows.Forms.Label
    Friend WithEvents ComboExpiry As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblExpDate As System.Windows.Forms.Label
    Friend WithEvents txtBatchPIN As System.Windows.Forms.TextBox
    Friend WithEvents lblPIN As System.Windows.Forms.Label
    Friend WithEvents lblDoorAcc As System.Windows.Forms.Label
    Friend WithEvents btnAdvBatchCard_FlrSel As System.Windows.Forms.Button
    Friend WithEvents btnAdvBatchCard_AccSel As System.Windows.Forms.Button
    Friend WithEvents lblFloorAcc As System.Windows.Forms.Label
    Friend WithEvents txtAdvBatchCard_PrgTxt As System.Windows.Forms.TextBox
    Friend WithEvents PrgBarBatch As System.Windows.Forms.ProgressBar
    Friend WithEvents btnBatchClose As System.Windows.Forms.Button
    Friend WithEvents BtnPerform As System.Windows.Forms.Button
    Friend WithEvents PnlBatch As System.Windows.Forms.Panel
    Friend WithEvents txtDoor_Acc As System.Windows.Forms.TextBox
    Friend WithEvents txtLift_Acc As System.Windows.Forms.TextBox
    Friend WithEvents cboCardType As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chkCPAccess As System.Windows.Forms.CheckBox
    Friend WithEvents btnAdvBatchCard_StaffSel As System.Windows.Forms.Button
    Friend WithEvents txtStaffNo As System.Windows.Forms.TextBox
    Friend WithEvents chkStaffNo As System.Windows.Forms.CheckBox
End Class
