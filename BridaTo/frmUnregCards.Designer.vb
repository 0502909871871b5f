<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUnregCards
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
        Me.lstUnregCards = New System.Windows.Forms.ListBox
        Me.btnSelectAll = New System.Windows.Forms.Button
        Me.btnAdd = New System.Windows.Forms.Button
        Me.gboSaveUnregCards = New System.Windows.Forms.GroupBox
        Me.pnlDGV = New System.Windows.Forms.Panel
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnSelect = New System.Windows.Forms.Button
        Me.dgvInformation = New System.Windows.Forms.DataGridView
        Me.Label2 = New System.Windows.Forms.Label
        Me.dtpExpireDate = New System.Windows.Forms.DateTimePicker
        Me.Label4 = New System.Windows.Forms.Label
        Me.lblMaxNo = New System.Windows.Forms.Label
        Me.lblCurrentNo = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.chkUnreg_SkipAPB = New System.Windows.Forms.CheckBox
        Me.chkUnreg_CarPark = New System.Windows.Forms.CheckBox
        Me.btnUnreg_SelectFloorAcc = New System.Windows.Forms.Button
        Me.txtUnreg_LiftAcc = New System.Windows.Forms.TextBox
        Me.lblUnreg_FloorAcc = New System.Windows.Forms.Label
        Me.btnUnreg_SelectDoorAcc = New System.Windows.Forms.Button
        Me.txtUnreg_DoorAcc = New System.Windows.Forms.TextBox
        Me.lblUnreg_DoorAcc = New System.Windows.Forms.Label
        Me.txtUnreg_StaffPost = New System.Windows.Forms.TextBox
        Me.lblUnreg_StaffPost = New System.Windows.Forms.Label
        Me.txtUnreg_StaffDept = New System.Windows.Forms.TextBox
        Me.lblUnreg_StaffDept = New System.Windows.Forms.Label
        Me.txtUnreg_StaffName = New System.Windows.Forms.TextBox
        Me.lblUnreg_StaffName = New System.Windows.Forms.Label
        Me.btnUnreg_SelectStaff = New System.Windows.Forms.Button
        Me.txtUnreg_StaffNo = New System.Windows.Forms.TextBox
        Me.lblUnreg_StaffNo = New System.Windows.Forms.Label
        Me.txtUnreg_CardPIN = New System.Windows.Forms.TextBox
        Me.lblUnreg_PIN = New System.Windows.Forms.Label
        Me.txtUnreg_CardNo = New System.Windows.Forms.TextBox
        Me.lblUnreg_CardNo = New System.Windows.Forms.Label
        Me.btnSave = New System.Windows.Forms.Button
        Me.btnSkipAll = New System.Windows.Forms.Button
        Me.btnClose = New System.Windows.Forms.Button
        Me.btnSkip = New System.Windows.Forms.Button
        Me.gboSaveUnregCards.SuspendLayout()
        Me.pnlDGV.SuspendLayout()
        CType(Me.dgvInformation, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lstUnregCards
        '
        Me.lstUnregCards.FormattingEnabled = True
        Me.lstUnregCards.Location = New System.Drawing.Point(12, 12)
        Me.lstUnregCards.Name = "lstUnregCards"
        Me.lstUnregCards.ScrollAlwaysVisible = True
        Me.lstUnregCards.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lstUnregCards.Size = New System.Drawing.Size(190, 381)
        Me.lstUnregCards.TabIndex = 0
        '
        'btnSelectAll
        '
        Me.btnSelectAll.Location = New System.Drawing.Point(70, 401)
        Me.btnSelectAll.Name = "btnSelectAll"
        Me.btnSelectAll.Size = New System.Drawing.Size(75, 23)
        Me.btnSelectAll.TabIndex = 1
        Me.btnSelectAll.Text = "Select All"
        Me.btnSelectAll.UseVisualStyleBackColor = True
        '
        'btnAdd
        '
        Me.btnAdd.Location = New System.Drawing.Point(217, 186)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(75, 23)
        Me.btnAdd.TabIndex = 2
        Me.btnAdd.Text = "Add Card(s)"
        Me.btnAdd.UseVisualStyleBackColor = True
        '
        'gboSaveUnregCards
        '
        Me.gboSaveUnregCards.Controls.Add(Me.pnlDGV)
        Me.gboSaveUnregCards.Controls.Add(Me.Label2)
        Me.gboSaveUnregCards.Controls.Add(Me.dtpExpireDate)
        Me.gboSaveUnregCards.Controls.Add(Me.Label4)
        Me.gboSaveUnregCards.Controls.Add(Me.lblMaxNo)
        Me.gboSaveUnregCards.Controls.Add(Me.lblCurrentNo)
        Me.gboSaveUnregCards.Controls.Add(Me.Label1)
        Me.gboSaveUnregCards.Controls.Add(Me.chkUnreg_SkipAPB)
        Me.gboSaveUnregCards.Controls.Add(Me.chkUnreg_CarPark)
        Me.gboSaveUnregCards.Controls.Add(Me.btnUnreg_SelectFloorAcc)
        Me.gboSaveUnregCards.Controls.Add(Me.txtUnreg_LiftAcc)
        Me.gboSaveUnregCards.Controls.Add(Me.lblUnreg_FloorAcc)
        Me.gboSaveUnregCards.Controls.Add(Me.btnUnreg_SelectDoorAcc)
        Me.gboSaveUnregCards.Controls.Add(Me.txtUnreg_DoorAcc)
        Me.gboSaveUnregCards.Controls.Add(Me.lblUnreg_DoorAcc)
        Me.gboSaveUnregCards.Controls.Add(Me.txtUnreg_StaffPost)
        Me.gboSaveUnregCards.Controls.Add(Me.lblUnreg_StaffPost)
        Me.gboSaveUnregCards.Controls.Add(Me.txtUnreg_StaffDept)
        Me.gboSaveUnregCards.Controls.Add(Me.lblUnreg_StaffDept)
        Me.gboSaveUnregCards.Controls.Add(Me.txtUnreg_StaffName)
        Me.gboSaveUnregCards.Controls.Add(Me.lblUnreg_StaffName)
        Me.gboSaveUnregCards.Controls.Add(Me.btnUnreg_SelectStaff)
        Me.gboSaveUnregCards.Controls.Add(Me.txtUnreg_StaffNo)
        Me.gboSaveUnregCards.Controls.Add(Me.lblUnreg_StaffNo)
        Me.gboSaveUnregCards.Controls.Add(Me.txtUnreg_CardPIN)
        Me.gboSaveUnregCards.Controls.Add(Me.lblUnreg_PIN)
        Me.gboSaveUnregCards.Controls.Add(Me.txtUnreg_CardNo)
        Me.gboSaveUnregCards.Controls.Add(Me.lblUnreg_CardNo)
        Me.gboSaveUnregCards.Location = New System.Drawing.Point(308, 12)
        Me.gboSaveUnregCards.Name = "gboSaveUnregCards"
        Me.gboSaveUnregCards.Size = New System.Drawing.Size(477, 382)
        Me.gboSaveUnregCards.TabIndex = 3
        Me.gboSaveUnregCards.TabStop = False
        Me.gboSaveUnregCards.Text = "Save Unregistered Cards"
        '
        'pnlDGV
        '
        Me.pnlDGV.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlDGV.Controls.Add(Me.btnCancel)
        Me.pnlDGV.Controls.Add(Me.btnSelect)
        Me.pnlDGV.Controls.Add(Me.dgvInformation)
        Me.pnlDGV.Location = New System.Drawing.Point(18, 75)
        Me.pnlDGV.Name = "pnlDGV"
        Me.pnlDGV.Size = New System.Drawing.Size(434, 301)
        Me.pnlDGV.TabIndex = 8
        Me.pnlDGV.Visible = False
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(229, 269)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 2
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnSelect
        '
        Me.btnSelect.Location = New System.Drawing.Point(133, 269)
        Me.btnSelect.Name = "btnSelect"
        Me.btnSelect.Size = New System.Drawing.Size(75, 23)
        Me.btnSelect.TabIndex = 1
        Me.btnSelect.Text = "Select"
        Me.btnSelect.UseVisualStyleBackColor = True
        '
        'dgvInformation
        '
        Me.dgvInformation.AllowUserToAddRows = False
        Me.dgvInformation.AllowUserToDeleteRows = False
        Me.dgvInformation.AllowUserToResizeColumns = False
        Me.dgvInformation.AllowUserToResizeRows = False
        Me.dgvInformation.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvInformation.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvInformation.Dock = System.Windows.Forms.DockStyle.Top
        Me.dgvInformation.Location = New System.Drawing.Point(0, 0)
        Me.dgvInformation.MultiSelect = False
        Me.dgvInformation.Name = "dgvInformation"
        Me.dgvInformation.ReadOnly = True
        Me.dgvInformation.RowHeadersVisible = False
        Me.dgvInformation.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvInformation.Size = New System.Drawing.Size(432, 263)
        Me.dgvInformation.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(25, 306)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(61, 13)
        Me.Label2.TabIndex = 61
        Me.Label2.Text = "Expiry Date"
        '
        'dtpExpireDate
        '
        Me.dtpExpireDate.CustomFormat = "dd/MM/yyyy"
        Me.dtpExpireDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpExpireDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpExpireDate.Location = New System.Drawing.Point(130, 304)
        Me.dtpExpireDate.Name = "dtpExpireDate"
        Me.dtpExpireDate.Size = New System.Drawing.Size(119, 20)
        Me.dtpExpireDate.TabIndex = 62
        Me.dtpExpireDate.Value = New Date(2011, 6, 8, 0, 0, 0, 0)
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(146, 24)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(18, 13)
        Me.Label4.TabIndex = 25
        Me.Label4.Text = "Of"
        '
        'lblMaxNo
        '
        Me.lblMaxNo.AutoSize = True
        Me.lblMaxNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMaxNo.Location = New System.Drawing.Point(166, 23)
        Me.lblMaxNo.Name = "lblMaxNo"
        Me.lblMaxNo.Size = New System.Drawing.Size(15, 15)
        Me.lblMaxNo.TabIndex = 24
        Me.lblMaxNo.Text = "0"
        '
        'lblCurrentNo
        '
        Me.lblCurrentNo.AutoSize = True
        Me.lblCurrentNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCurrentNo.Location = New System.Drawing.Point(115, 23)
        Me.lblCurrentNo.Name = "lblCurrentNo"
        Me.lblCurrentNo.Size = New System.Drawing.Size(15, 15)
        Me.lblCurrentNo.TabIndex = 23
        Me.lblCurrentNo.Text = "0"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(36, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(79, 13)
        Me.Label1.TabIndex = 22
        Me.Label1.Text = "Selected card :"
        '
        'chkUnreg_SkipAPB
        '
        Me.chkUnreg_SkipAPB.AutoSize = True
        Me.chkUnreg_SkipAPB.Location = New System.Drawing.Point(265, 339)
        Me.chkUnreg_SkipAPB.Name = "chkUnreg_SkipAPB"
        Me.chkUnreg_SkipAPB.Size = New System.Drawing.Size(118, 17)
        Me.chkUnreg_SkipAPB.TabIndex = 21
        Me.chkUnreg_SkipAPB.Text = "Skip Anti-Passback"
        Me.chkUnreg_SkipAPB.UseVisualStyleBackColor = True
        '
        'chkUnreg_CarPark
        '
        Me.chkUnreg_CarPark.AutoSize = True
        Me.chkUnreg_CarPark.Location = New System.Drawing.Point(130, 339)
        Me.chkUnreg_CarPark.Name = "chkUnreg_CarPark"
        Me.chkUnreg_CarPark.Size = New System.Drawing.Size(105, 17)
        Me.chkUnreg_CarPark.TabIndex = 20
        Me.chkUnreg_CarPark.Text = "Car Park Access"
        Me.chkUnreg_CarPark.UseVisualStyleBackColor = True
        '
        'btnUnreg_SelectFloorAcc
        '
        Me.btnUnreg_SelectFloorAcc.Location = New System.Drawing.Point(325, 267)
        Me.btnUnreg_SelectFloorAcc.Name = "btnUnreg_SelectFloorAcc"
        Me.btnUnreg_SelectFloorAcc.Size = New System.Drawing.Size(24, 23)
        Me.btnUnreg_SelectFloorAcc.TabIndex = 19
        Me.btnUnreg_SelectFloorAcc.Text = "..."
        Me.btnUnreg_SelectFloorAcc.UseVisualStyleBackColor = True
        '
        'txtUnreg_LiftAcc
        '
        Me.txtUnreg_LiftAcc.BackColor = System.Drawing.Color.White
        Me.txtUnreg_LiftAcc.Location = New System.Drawing.Point(130, 268)
        Me.txtUnreg_LiftAcc.Name = "txtUnreg_LiftAcc"
        Me.txtUnreg_LiftAcc.ReadOnly = True
        Me.txtUnreg_LiftAcc.Size = New System.Drawing.Size(189, 20)
        Me.txtUnreg_LiftAcc.TabIndex = 18
        '
        'lblUnreg_FloorAcc
        '
        Me.lblUnreg_FloorAcc.AutoSize = True
        Me.lblUnreg_FloorAcc.Location = New System.Drawing.Point(25, 272)
        Me.lblUnreg_FloorAcc.Name = "lblUnreg_FloorAcc"
        Me.lblUnreg_FloorAcc.Size = New System.Drawing.Size(90, 13)
        Me.lblUnreg_FloorAcc.TabIndex = 17
        Me.lblUnreg_FloorAcc.Text = "Floor Accessibility"
        '
        'btnUnreg_SelectDoorAcc
        '
        Me.btnUnreg_SelectDoorAcc.Location = New System.Drawing.Point(325, 241)
        Me.btnUnreg_SelectDoorAcc.Name = "btnUnreg_SelectDoorAcc"
        Me.btnUnreg_SelectDoorAcc.Size = New System.Drawing.Size(24, 23)
        Me.btnUnreg_SelectDoorAcc.TabIndex = 16
        Me.btnUnreg_SelectDoorAcc.Text = "..."
        Me.btnUnreg_SelectDoorAcc.UseVisualStyleBackColor = True
        '
        'txtUnreg_DoorAcc
        '
        Me.txtUnreg_DoorAcc.BackColor = System.Drawing.Color.White
        Me.txtUnreg_DoorAcc.Location = New System.Drawing.Point(130, 242)
        Me.txtUnreg_DoorAcc.Name = "txtUnreg_DoorAcc"
        Me.txtUnreg_DoorAcc.ReadOnly = True
        Me.txtUnreg_DoorAcc.Size = New System.Drawing.Size(189, 20)
        Me.txtUnreg_DoorAcc.TabIndex = 15
        '
        'lblUnreg_DoorAcc
        '
        Me.lblUnreg_DoorAcc.AutoSize = True
        Me.lblUnreg_DoorAcc.Location = New System.Drawing.Point(25, 246)
        Me.lblUnreg_DoorAcc.Name = "lblUnreg_DoorAcc"
        Me.lblUnreg_DoorAcc.Size = New System.Drawing.Size(90, 13)
        Me.lblUnreg_DoorAcc.TabIndex = 14
        Me.lblUnreg_DoorAcc.Text = "Door Accessibility"
        '
        'txtUnreg_StaffPost
        '
        Me.txtUnreg_StaffPost.BackColor = System.Drawing.Color.White
        Me.txtUnreg_StaffPost.Location = New System.Drawing.Point(130, 205)
        Me.txtUnreg_StaffPost.Name = "txtUnreg_StaffPost"
        Me.txtUnreg_StaffPost.ReadOnly = True
        Me.txtUnreg_StaffPost.Size = New System.Drawing.Size(322, 20)
        Me.txtUnreg_StaffPost.TabIndex = 13
        '
        'lblUnreg_StaffPost
        '
        Me.lblUnreg_StaffPost.AutoSize = True
        Me.lblUnreg_StaffPost.Location = New System.Drawing.Point(25, 208)
        Me.lblUnreg_StaffPost.Name = "lblUnreg_StaffPost"
        Me.lblUnreg_StaffPost.Size = New System.Drawing.Size(44, 13)
        Me.lblUnreg_StaffPost.TabIndex = 12
        Me.lblUnreg_StaffPost.Text = "Position"
        '
        'txtUnreg_StaffDept
        '
        Me.txtUnreg_StaffDept.BackColor = System.Drawing.Color.White
        Me.txtUnreg_StaffDept.Location = New System.Drawing.Point(130, 179)
        Me.txtUnreg_StaffDept.Name = "txtUnreg_StaffDept"
        Me.txtUnreg_StaffDept.ReadOnly = True
        Me.txtUnreg_StaffDept.Size = New System.Drawing.Size(322, 20)
        Me.txtUnreg_StaffDept.TabIndex = 11
        '
        'lblUnreg_StaffDept
        '
        Me.lblUnreg_StaffDept.AutoSize = True
        Me.lblUnreg_StaffDept.Location = New System.Drawing.Point(25, 182)
        Me.lblUnreg_StaffDept.Name = "lblUnreg_StaffDept"
        Me.lblUnreg_StaffDept.Size = New System.Drawing.Size(62, 13)
        Me.lblUnreg_StaffDept.TabIndex = 10
        Me.lblUnreg_StaffDept.Text = "Department"
        '
        'txtUnreg_StaffName
        '
        Me.txtUnreg_StaffName.BackColor = System.Drawing.Color.White
        Me.txtUnreg_StaffName.Location = New System.Drawing.Point(130, 153)
        Me.txtUnreg_StaffName.Name = "txtUnreg_StaffName"
        Me.txtUnreg_StaffName.ReadOnly = True
        Me.txtUnreg_StaffName.Size = New System.Drawing.Size(322, 20)
        Me.txtUnreg_StaffName.TabIndex = 9
        '
        'lblUnreg_StaffName
        '
        Me.lblUnreg_StaffName.AutoSize = True
        Me.lblUnreg_StaffName.Location = New System.Drawing.Point(25, 156)
        Me.lblUnreg_StaffName.Name = "lblUnreg_StaffName"
        Me.lblUnreg_StaffName.Size = New System.Drawing.Size(60, 13)
        Me.lblUnreg_StaffName.TabIndex = 8
        Me.lblUnreg_StaffName.Text = "Staff Name"
        '
        'btnUnreg_SelectStaff
        '
        Me.btnUnreg_SelectStaff.Location = New System.Drawing.Point(255, 110)
        Me.btnUnreg_SelectStaff.Name = "btnUnreg_SelectStaff"
        Me.btnUnreg_SelectStaff.Size = New System.Drawing.Size(24, 23)
        Me.btnUnreg_SelectStaff.TabIndex = 7
        Me.btnUnreg_SelectStaff.Text = "..."
        Me.btnUnreg_SelectStaff.UseVisualStyleBackColor = True
        '
        'txtUnreg_StaffNo
        '
        Me.txtUnreg_StaffNo.BackColor = System.Drawing.Color.White
        Me.txtUnreg_StaffNo.Location = New System.Drawing.Point(130, 111)
        Me.txtUnreg_StaffNo.Name = "txtUnreg_StaffNo"
        Me.txtUnreg_StaffNo.ReadOnly = True
        Me.txtUnreg_StaffNo.Size = New System.Drawing.Size(119, 20)
        Me.txtUnreg_StaffNo.TabIndex = 6
        '
        'lblUnreg_StaffNo
        '
        Me.lblUnreg_StaffNo.AutoSize = True
        Me.lblUnreg_StaffNo.Location = New System.Drawing.Point(25, 115)
        Me.lblUnreg_StaffNo.Name = "lblUnreg_StaffNo"
        Me.lblUnreg_StaffNo.Size = New System.Drawing.Size(49, 13)
        Me.lblUnreg_StaffNo.TabIndex = 5
        Me.lblUnreg_StaffNo.Text = "Staff No."
        '
        'txtUnreg_CardPIN
        '
        Me.txtUnreg_CardPIN.BackColor = System.Drawing.SystemColors.Window
        Me.txtUnreg_CardPIN.Location = New System.Drawing.Point(130, 75)
        Me.txtUnreg_CardPIN.MaxLength = 4
        Me.txtUnreg_CardPIN.Name = "txtUnreg_CardPIN"
        Me.txtUnreg_CardPIN.Size = New System.Drawing.Size(119, 20)
        Me.txtUnreg_CardPIN.TabIndex = 3
        '
        'lblUnreg_PIN
        '
        Me.lblUnreg_PIN.AutoSize = True
        Me.lblUnreg_PIN.Location = New System.Drawing.Point(25, 78)
        Me.lblUnreg_PIN.Name = "lblUnreg_PIN"
        Me.lblUnreg_PIN.Size = New System.Drawing.Size(50, 13)
        Me.lblUnreg_PIN.TabIndex = 2
        Me.lblUnreg_PIN.Text = "Card PIN"
        '
        'txtUnreg_CardNo
        '
        Me.txtUnreg_CardNo.BackColor = System.Drawing.Color.White
        Me.txtUnreg_CardNo.Location = New System.Drawing.Point(130, 49)
        Me.txtUnreg_CardNo.Name = "txtUnreg_CardNo"
        Me.txtUnreg_CardNo.ReadOnly = True
        Me.txtUnreg_CardNo.Size = New System.Drawing.Size(119, 20)
        Me.txtUnreg_CardNo.TabIndex = 1
        '
        'lblUnreg_CardNo
        '
        Me.lblUnreg_CardNo.AutoSize = True
        Me.lblUnreg_CardNo.Location = New System.Drawing.Point(25, 52)
        Me.lblUnreg_CardNo.Name = "lblUnreg_CardNo"
        Me.lblUnreg_CardNo.Size = New System.Drawing.Size(49, 13)
        Me.lblUnreg_CardNo.TabIndex = 0
        Me.lblUnreg_CardNo.Text = "Card No."
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(573, 401)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(75, 23)
        Me.btnSave.TabIndex = 4
        Me.btnSave.Text = "Save"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnSkipAll
        '
        Me.btnSkipAll.Location = New System.Drawing.Point(492, 401)
        Me.btnSkipAll.Name = "btnSkipAll"
        Me.btnSkipAll.Size = New System.Drawing.Size(75, 23)
        Me.btnSkipAll.TabIndex = 5
        Me.btnSkipAll.Text = "Skip All"
        Me.btnSkipAll.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(685, 401)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 6
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnSkip
        '
        Me.btnSkip.Location = New System.Drawing.Point(411, 401)
        Me.btnSkip.Name = "btnSkip"
        Me.btnSkip.Size = New System.Drawing.Size(75, 23)
        Me.btnSkip.TabIndex = 7
        Me.btnSkip.Text = "Skip"
        Me.btnSkip.UseVisualStyleBackColor = True
        '
        'frmUnregCards
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(792, 432)
        Me.Controls.Add(Me.btnSkip)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnSkipAll)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.gboSaveUnregCards)
        Me.Controls.Add(Me.btnAdd)
        Me.Controls.Add(Me.btnSelectAll)
        Me.Controls.Add(Me.lstUnregCards)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmUnregCards"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Unregistered Cards"
        Me.gboSaveUnregCards.ResumeLayout(False)
        Me.gboSaveUnregCards.PerformLayout()
        Me.pnlDGV.ResumeLayout(False)
        CType(Me.dgvInformation, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lstUnregCards As System.Windows.Forms.ListBox
    Friend WithEvents btnSelectAll As System.Windows.Forms.Button
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents gboSaveUnregCards As System.Windows.Forms.GroupBox
    Friend WithEvents txtUnreg_CardPIN As System.Windows.Forms.TextBox
    Friend WithEvents lblUnreg_PIN As System.Windows.Forms.Label
    Friend WithEvents txtUnreg_CardNo As System.Windows.Forms.TextBox
    Friend WithEvents lblUnreg_CardNo As System.Windows.Forms.Label
    Friend WithEvents txtUnreg_StaffNo As System.Windows.Forms.TextBox
    Friend WithEvents lblUnreg_StaffNo As System.Windows.Forms.Label
    Friend WithEvents btnUnreg_SelectStaff As System.Windows.Forms.Button
    Friend WithEvents lblUnreg_StaffName As System.Windows.Forms.Label
    Friend WithEvents txtUnreg_StaffName As System.Windows.Forms.TextBox
    Friend WithEvents txtUnreg_StaffPost As System.Windows.Forms.TextBox
    Friend WithEvents lblUnreg_StaffPost As System.Windows.Forms.Label
    Friend WithEvents txtUnreg_StaffDept As System.Windows.Forms.TextBox
    Friend WithEvents lblUnreg_StaffDept As System.Windows.Forms.Label
    Friend WithEvents btnUnreg_SelectDoorAcc As System.Windows.Forms.Button
    Friend WithEvents lblUnreg_DoorAcc As System.Windows.Forms.Label
    Friend WithEvents btnUnreg_SelectFloorAcc As System.Windows.Forms.Button
    Friend WithEvents txtUnreg_LiftAcc As System.Windows.Forms.TextBox
    Friend WithEvents lblUnreg_FloorAcc As System.Windows.Forms.Label
    Friend WithEvents chkUnreg_CarPark As System.Windows.Forms.CheckBox
    Friend WithEvents chkUnreg_SkipAPB As System.Windows.Forms.CheckBox
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnSkipAll As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnSkip As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblMaxNo As System.Windows.Forms.Label
    Friend WithEvents lblCurrentNo As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents pnlDGV As System.Windows.Forms.Panel
    Friend WithEvents dgvInformation As System.Windows.Forms.DataGridView
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnSelect As System.Windows.Forms.Button
    Friend WithEvents txtUnreg_DoorAcc As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dtpExpireDate As System.Windows.Forms.DateTimePicker
End Class
