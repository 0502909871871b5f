<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RptSorting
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
        Me.pnlRpt_ExtExpDateSelect = New System.Windows.Forms.Panel()
        Me.cbbRpt_OrderBy = New System.Windows.Forms.ComboBox()
        Me.chkRpt_OrderBy = New System.Windows.Forms.CheckBox()
        Me.cbbRpt_EEDCardNoE = New System.Windows.Forms.ComboBox()
        Me.cbbRpt_EEDCardNoS = New System.Windows.Forms.ComboBox()
        Me.cbbRpt_EEDStfNameE = New System.Windows.Forms.ComboBox()
        Me.cbbRpt_EEDStfNameS = New System.Windows.Forms.ComboBox()
        Me.chkRpt_EEDStfName = New System.Windows.Forms.CheckBox()
        Me.dtpRpt_EEDExtExpDateE = New System.Windows.Forms.DateTimePicker()
        Me.dtpRpt_EEDExtExpDateS = New System.Windows.Forms.DateTimePicker()
        Me.chkRpt_EEDExtExpDate = New System.Windows.Forms.CheckBox()
        Me.chkRpt_EEDCurExpDate = New System.Windows.Forms.CheckBox()
        Me.cbbRpt_EEDStfNoE = New System.Windows.Forms.ComboBox()
        Me.cbbRpt_EEDStfNoS = New System.Windows.Forms.ComboBox()
        Me.dtpRpt_EEDCurExpDateE = New System.Windows.Forms.DateTimePicker()
        Me.dtpRpt_EEDCurExpDateS = New System.Windows.Forms.DateTimePicker()
        Me.chkRpt_EEDStfNo = New System.Windows.Forms.CheckBox()
        Me.ChkRpt_EEDCardNo = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnRpt_Canc = New System.Windows.Forms.Button()
        Me.cbbRpt_SelectRpt = New System.Windows.Forms.ComboBox()
        Me.btnRpt_ViewRpt = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.pnlRpt_ExtExpDateSelect.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlRpt_ExtExpDateSelect
        '
        Me.pnlRpt_ExtExpDateSelect.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlRpt_ExtExpDateSelect.Controls.Add(Me.cbbRpt_OrderBy)
        Me.pnlRpt_ExtExpDateSelect.Controls.Add(Me.chkRpt_OrderBy)
        Me.pnlRpt_ExtExpDateSelect.Controls.Add(Me.cbbRpt_EEDCardNoE)
        Me.pnlRpt_ExtExpDateSelect.Controls.Add(Me.cbbRpt_EEDCardNoS)
        Me.pnlRpt_ExtExpDateSelect.Controls.Add(Me.cbbRpt_EEDStfNameE)
        Me.pnlRpt_ExtExpDateSelect.Controls.Add(Me.cbbRpt_EEDStfNameS)
        Me.pnlRpt_ExtExpDateSelect.Controls.Add(Me.chkRpt_EEDStfName)
        Me.pnlRpt_ExtExpDateSelect.Controls.Add(Me.dtpRpt_EEDExtExpDateE)
        Me.pnlRpt_ExtExpDateSelect.Controls.Add(Me.dtpRpt_EEDExtExpDateS)
        Me.pnlRpt_ExtExpDateSelect.Controls.Add(Me.chkRpt_EEDExtExpDate)
        Me.pnlRpt_ExtExpDateSelect.Controls.Add(Me.chkRpt_EEDCurExpDate)
        Me.pnlRpt_ExtExpDateSelect.Controls.Add(Me.cbbRpt_EEDStfNoE)
        Me.pnlRpt_ExtExpDateSelect.Controls.Add(Me.cbbRpt_EEDStfNoS)
        Me.pnlRpt_ExtExpDateSelect.Controls.Add(Me.dtpRpt_EEDCurExpDateE)
        Me.pnlRpt_ExtExpDateSelect.Controls.Add(Me.dtpRpt_EEDCurExpDateS)
        Me.pnlRpt_ExtExpDateSelect.Controls.Add(Me.chkRpt_EEDStfNo)
        Me.pnlRpt_ExtExpDateSelect.Controls.Add(Me.ChkRpt_EEDCardNo)
        Me.pnlRpt_ExtExpDateSelect.Controls.Add(Me.Label2)
        Me.pnlRpt_ExtExpDateSelect.Controls.Add(Me.Label3)
        Me.pnlRpt_ExtExpDateSelect.Location = New System.Drawing.Point(3, 27)
        Me.pnlRpt_ExtExpDateSelect.Name = "pnlRpt_ExtExpDateSelect"
        Me.pnlRpt_ExtExpDateSelect.Size = New System.Drawing.Size(464, 202)
        Me.pnlRpt_ExtExpDateSelect.TabIndex = 116
        '
        'cbbRpt_OrderBy
        '
        Me.cbbRpt_OrderBy.Enabled = False
        Me.cbbRpt_OrderBy.FormattingEnabled = True
        Me.cbbRpt_OrderBy.Items.AddRange(New Object() {"Card No.", "Staff No.", "Staff Name", "Current Expiry Date", "Extend Expiry Date"})
        Me.cbbRpt_OrderBy.Location = New System.Drawing.Point(152, 173)
        Me.cbbRpt_OrderBy.Name = "cbbRpt_OrderBy"
        Me.cbbRpt_OrderBy.Size = New System.Drawing.Size(137, 21)
        Me.cbbRpt_OrderBy.TabIndex = 23
        '
        'chkRpt_OrderBy
        '
        Me.chkRpt_OrderBy.AutoSize = True
        Me.chkRpt_OrderBy.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chkRpt_OrderBy.Location = New System.Drawing.Point(20, 173)
        Me.chkRpt_OrderBy.Name = "chkRpt_OrderBy"
        Me.chkRpt_OrderBy.Size = New System.Drawing.Size(67, 17)
        Me.chkRpt_OrderBy.TabIndex = 22
        Me.chkRpt_OrderBy.Text = "Order By"
        Me.chkRpt_OrderBy.UseVisualStyleBackColor = True
        '
        'cbbRpt_EEDCardNoE
        '
        Me.cbbRpt_EEDCardNoE.Enabled = False
        Me.cbbRpt_EEDCardNoE.FormattingEnabled = True
        Me.cbbRpt_EEDCardNoE.Location = New System.Drawing.Point(314, 18)
        Me.cbbRpt_EEDCardNoE.Name = "cbbRpt_EEDCardNoE"
        Me.cbbRpt_EEDCardNoE.Size = New System.Drawing.Size(137, 21)
        Me.cbbRpt_EEDCardNoE.TabIndex = 21
        '
        'cbbRpt_EEDCardNoS
        '
        Me.cbbRpt_EEDCardNoS.Enabled = False
        Me.cbbRpt_EEDCardNoS.FormattingEnabled = True
        Me.cbbRpt_EEDCardNoS.Location = New System.Drawing.Point(152, 19)
        Me.cbbRpt_EEDCardNoS.Name = "cbbRpt_EEDCardNoS"
        Me.cbbRpt_EEDCardNoS.Size = New System.Drawing.Size(137, 21)
        Me.cbbRpt_EEDCardNoS.TabIndex = 20
        '
        'cbbRpt_EEDStfNameE
        '
        Me.cbbRpt_EEDStfNameE.Enabled = False
        Me.cbbRpt_EEDStfNameE.FormattingEnabled = True
        Me.cbbRpt_EEDStfNameE.Location = New System.Drawing.Point(314, 79)
        Me.cbbRpt_EEDStfNameE.Name = "cbbRpt_EEDStfNameE"
        Me.cbbRpt_EEDStfNameE.Size = New System.Drawing.Size(137, 21)
        Me.cbbRpt_EEDStfNameE.TabIndex = 19
        '
        'cbbRpt_EEDStfNameS
        '
        Me.cbbRpt_EEDStfNameS.Enabled = False
        Me.cbbRpt_EEDStfNameS.FormattingEnabled = True
        Me.cbbRpt_EEDStfNameS.Location = New System.Drawing.Point(152, 80)
        Me.cbbRpt_EEDStfNameS.Name = "cbbRpt_EEDStfNameS"
        Me.cbbRpt_EEDStfNameS.Size = New System.Drawing.Size(137, 21)
        Me.cbbRpt_EEDStfNameS.TabIndex = 18
        '
        'chkRpt_EEDStfName
        '
        Me.chkRpt_EEDStfName.AutoSize = True
        Me.chkRpt_EEDStfName.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chkRpt_EEDStfName.Location = New System.Drawing.Point(20, 81)
        Me.chkRpt_EEDStfName.Name = "chkRpt_EEDStfName"
        Me.chkRpt_EEDStfName.Size = New System.Drawing.Size(82, 17)
        Me.chkRpt_EEDStfName.TabIndex = 17
        Me.chkRpt_EEDStfName.Text = "Staff Name:"
        Me.chkRpt_EEDStfName.UseVisualStyleBackColor = True
        '
        'dtpRpt_EEDExtExpDateE
        '
        Me.dtpRpt_EEDExtExpDateE.CustomFormat = "dd/MM/yyyy"
        Me.dtpRpt_EEDExtExpDateE.Enabled = False
        Me.dtpRpt_EEDExtExpDateE.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpRpt_EEDExtExpDateE.Location = New System.Drawing.Point(315, 141)
        Me.dtpRpt_EEDExtExpDateE.Name = "dtpRpt_EEDExtExpDateE"
        Me.dtpRpt_EEDExtExpDateE.Size = New System.Drawing.Size(137, 20)
        Me.dtpRpt_EEDExtExpDateE.TabIndex = 16
        '
        'dtpRpt_EEDExtExpDateS
        '
        Me.dtpRpt_EEDExtExpDateS.CustomFormat = "dd/MM/yyyy"
        Me.dtpRpt_EEDExtExpDateS.Enabled = False
        Me.dtpRpt_EEDExtExpDateS.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpRpt_EEDExtExpDateS.Location = New System.Drawing.Point(152, 142)
        Me.dtpRpt_EEDExtExpDateS.Name = "dtpRpt_EEDExtExpDateS"
        Me.dtpRpt_EEDExtExpDateS.Size = New System.Drawing.Size(137, 20)
        Me.dtpRpt_EEDExtExpDateS.TabIndex = 15
        '
        'chkRpt_EEDExtExpDate
        '
        Me.chkRpt_EEDExtExpDate.AutoSize = True
        Me.chkRpt_EEDExtExpDate.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chkRpt_EEDExtExpDate.Location = New System.Drawing.Point(20, 143)
        Me.chkRpt_EEDExtExpDate.Name = "chkRpt_EEDExtExpDate"
        Me.chkRpt_EEDExtExpDate.Size = New System.Drawing.Size(119, 17)
        Me.chkRpt_EEDExtExpDate.TabIndex = 14
        Me.chkRpt_EEDExtExpDate.Text = "Extend Expiry Date:"
        Me.chkRpt_EEDExtExpDate.UseVisualStyleBackColor = True
        '
        'chkRpt_EEDCurExpDate
        '
        Me.chkRpt_EEDCurExpDate.AutoSize = True
        Me.chkRpt_EEDCurExpDate.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chkRpt_EEDCurExpDate.Location = New System.Drawing.Point(19, 113)
        Me.chkRpt_EEDCurExpDate.Name = "chkRpt_EEDCurExpDate"
        Me.chkRpt_EEDCurExpDate.Size = New System.Drawing.Size(120, 17)
        Me.chkRpt_EEDCurExpDate.TabIndex = 13
        Me.chkRpt_EEDCurExpDate.Text = "Current Expiry Date:"
        Me.chkRpt_EEDCurExpDate.UseVisualStyleBackColor = True
        '
        'cbbRpt_EEDStfNoE
        '
        Me.cbbRpt_EEDStfNoE.Enabled = False
        Me.cbbRpt_EEDStfNoE.FormattingEnabled = True
        Me.cbbRpt_EEDStfNoE.Location = New System.Drawing.Point(314, 48)
        Me.cbbRpt_EEDStfNoE.Name = "cbbRpt_EEDStfNoE"
        Me.cbbRpt_EEDStfNoE.Size = New System.Drawing.Size(137, 21)
        Me.cbbRpt_EEDStfNoE.TabIndex = 12
        '
        'cbbRpt_EEDStfNoS
        '
        Me.cbbRpt_EEDStfNoS.Enabled = False
        Me.cbbRpt_EEDStfNoS.FormattingEnabled = True
        Me.cbbRpt_EEDStfNoS.Location = New System.Drawing.Point(152, 49)
        Me.cbbRpt_EEDStfNoS.Name = "cbbRpt_EEDStfNoS"
        Me.cbbRpt_EEDStfNoS.Size = New System.Drawing.Size(137, 21)
        Me.cbbRpt_EEDStfNoS.TabIndex = 11
        '
        'dtpRpt_EEDCurExpDateE
        '
        Me.dtpRpt_EEDCurExpDateE.CustomFormat = "dd/MM/yyyy"
        Me.dtpRpt_EEDCurExpDateE.Enabled = False
        Me.dtpRpt_EEDCurExpDateE.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpRpt_EEDCurExpDateE.Location = New System.Drawing.Point(315, 109)
        Me.dtpRpt_EEDCurExpDateE.Name = "dtpRpt_EEDCurExpDateE"
        Me.dtpRpt_EEDCurExpDateE.Size = New System.Drawing.Size(137, 20)
        Me.dtpRpt_EEDCurExpDateE.TabIndex = 8
        '
        'dtpRpt_EEDCurExpDateS
        '
        Me.dtpRpt_EEDCurExpDateS.CustomFormat = "dd/MM/yyyy"
        Me.dtpRpt_EEDCurExpDateS.Enabled = False
        Me.dtpRpt_EEDCurExpDateS.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpRpt_EEDCurExpDateS.Location = New System.Drawing.Point(152, 110)
        Me.dtpRpt_EEDCurExpDateS.Name = "dtpRpt_EEDCurExpDateS"
        Me.dtpRpt_EEDCurExpDateS.Size = New System.Drawing.Size(137, 20)
        Me.dtpRpt_EEDCurExpDateS.TabIndex = 7
        '
        'chkRpt_EEDStfNo
        '
        Me.chkRpt_EEDStfNo.AutoSize = True
        Me.chkRpt_EEDStfNo.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chkRpt_EEDStfNo.Location = New System.Drawing.Point(20, 50)
        Me.chkRpt_EEDStfNo.Name = "chkRpt_EEDStfNo"
        Me.chkRpt_EEDStfNo.Size = New System.Drawing.Size(68, 17)
        Me.chkRpt_EEDStfNo.TabIndex = 6
        Me.chkRpt_EEDStfNo.Text = "Staff No."
        Me.chkRpt_EEDStfNo.UseVisualStyleBackColor = True
        '
        'ChkRpt_EEDCardNo
        '
        Me.ChkRpt_EEDCardNo.AutoSize = True
        Me.ChkRpt_EEDCardNo.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ChkRpt_EEDCardNo.Location = New System.Drawing.Point(20, 21)
        Me.ChkRpt_EEDCardNo.Name = "ChkRpt_EEDCardNo"
        Me.ChkRpt_EEDCardNo.Size = New System.Drawing.Size(68, 17)
        Me.ChkRpt_EEDCardNo.TabIndex = 5
        Me.ChkRpt_EEDCardNo.Text = "Card No."
        Me.ChkRpt_EEDCardNo.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label2.Location = New System.Drawing.Point(369, 4)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(28, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Until"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label3.Location = New System.Drawing.Point(206, 4)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(30, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "From"
        '
        'btnRpt_Canc
        '
        Me.btnRpt_Canc.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnRpt_Canc.Location = New System.Drawing.Point(253, 235)
        Me.btnRpt_Canc.Name = "btnRpt_Canc"
        Me.btnRpt_Canc.Size = New System.Drawing.Size(75, 23)
        Me.btnRpt_Canc.TabIndex = 118
        Me.btnRpt_Canc.Text = "&Cancel"
        Me.btnRpt_Canc.UseVisualStyleBackColor = True
        '
        'cbbRpt_SelectRpt
        '
        Me.cbbRpt_SelectRpt.FormattingEnabled = True
        Me.cbbRpt_SelectRpt.Items.AddRange(New Object() {"Card", "Car Park"})
        Me.cbbRpt_SelectRpt.Location = New System.Drawing.Point(104, 4)
        Me.cbbRpt_SelectRpt.Name = "cbbRpt_SelectRpt"
        Me.cbbRpt_SelectRpt.Size = New System.Drawing.Size(137, 21)
        Me.cbbRpt_SelectRpt.TabIndex = 119
        '
        'btnRpt_ViewRpt
        '
        Me.btnRpt_ViewRpt.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnRpt_ViewRpt.Location = New System.Drawing.Point(155, 235)
        Me.btnRpt_ViewRpt.Name = "btnRpt_ViewRpt"
        Me.btnRpt_ViewRpt.Size = New System.Drawing.Size(75, 23)
        Me.btnRpt_ViewRpt.TabIndex = 117
        Me.btnRpt_ViewRpt.Text = "&View Report"
        Me.btnRpt_ViewRpt.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label1.Location = New System.Drawing.Point(3, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(102, 13)
        Me.Label1.TabIndex = 120
        Me.Label1.Text = "Select Report Type:"
        '
        'RptSorting
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(470, 262)
        Me.Controls.Add(Me.pnlRpt_ExtExpDateSelect)
        Me.Controls.Add(Me.btnRpt_Canc)
        Me.Controls.Add(Me.cbbRpt_SelectRpt)
        Me.Controls.Add(Me.btnRpt_ViewRpt)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "RptSorting"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.pnlRpt_ExtExpDateSelect.ResumeLayout(False)
        Me.pnlRpt_ExtExpDateSelect.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnlRpt_ExtExpDateSelect As System.Windows.Forms.Panel
    Friend WithEvents cbbRpt_OrderBy As System.Windows.Forms.ComboBox
    Friend WithEvents chkRpt_OrderBy As System.Windows.Forms.CheckBox
    Friend WithEvents cbbRpt_EEDCardNoE As System.Windows.Forms.ComboBox
    Friend WithEvents cbbRpt_EEDCardNoS As System.Windows.Forms.ComboBox
    Friend WithEvents cbbRpt_EEDStfNameE As System.Windows.Forms.ComboBox
    Friend WithEvents cbbRpt_EEDStfNameS As System.Windows.Forms.ComboBox
    Friend WithEvents chkRpt_EEDStfName As System.Windows.Forms.CheckBox
    Friend WithEvents dtpRpt_EEDExtExpDateE As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpRpt_EEDExtExpDateS As System.Windows.Forms.DateTimePicker
    Friend WithEvents chkRpt_EEDExtExpDate As System.Windows.Forms.CheckBox
    Friend WithEvents chkRpt_EEDCurExpDate As System.Windows.Forms.CheckBox
    Friend WithEvents cbbRpt_EEDStfNoE As System.Windows.Forms.ComboBox
    Friend WithEvents cbbRpt_EEDStfNoS As System.Windows.Forms.ComboBox
    Friend WithEvents dtpRpt_EEDCurExpDateE As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpRpt_EEDCurExpDateS As System.Windows.Forms.DateTimePicker
    Friend WithEvents chkRpt_EEDStfNo As System.Windows.Forms.CheckBox
    Friend WithEvents ChkRpt_EEDCardNo As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnRpt_Canc As System.Windows.Forms.Button
    Friend WithEvents cbbRpt_SelectRpt As System.Windows.Forms.ComboBox
    Friend WithEvents btnRpt_ViewRpt As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
