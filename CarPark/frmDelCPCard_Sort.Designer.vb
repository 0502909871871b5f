<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDelCPCard_Sort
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDelCPCard_Sort))
        Me.BtnDone = New System.Windows.Forms.Button
        Me.GrpBoxCP = New System.Windows.Forms.GroupBox
        Me.dtpCP_StartDateE = New System.Windows.Forms.DateTimePicker
        Me.dtpCP_StartDateS = New System.Windows.Forms.DateTimePicker
        Me.chkCP_StartDate = New System.Windows.Forms.CheckBox
        Me.cbbCP_DeptE = New System.Windows.Forms.ComboBox
        Me.cbbCP_DeptS = New System.Windows.Forms.ComboBox
        Me.chkCP_Dept = New System.Windows.Forms.CheckBox
        Me.DtpCP_ExpDateE = New System.Windows.Forms.DateTimePicker
        Me.DtpCP_ExpDateS = New System.Windows.Forms.DateTimePicker
        Me.CbbCP_StfNameCardE = New System.Windows.Forms.ComboBox
        Me.CbbCP_StfNameCardS = New System.Windows.Forms.ComboBox
        Me.ChkCP_StfNameCard = New System.Windows.Forms.CheckBox
        Me.CbbCP_StfnoCardE = New System.Windows.Forms.ComboBox
        Me.CbbCP_StfnoCardS = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.CbbCP_CardnoE = New System.Windows.Forms.ComboBox
        Me.CbbCP_CardnoS = New System.Windows.Forms.ComboBox
        Me.ChkCP_ExpiryDate = New System.Windows.Forms.CheckBox
        Me.ChkCP_StfNoCard = New System.Windows.Forms.CheckBox
        Me.ChkCP_CardNo = New System.Windows.Forms.CheckBox
        Me.GrpBoxCP.SuspendLayout()
        Me.SuspendLayout()
        '
        'BtnDone
        '
        resources.ApplyResources(Me.BtnDone, "BtnDone")
        Me.BtnDone.Name = "BtnDone"
        Me.BtnDone.UseVisualStyleBackColor = True
        '
        'GrpBoxCP
        '
        Me.GrpBoxCP.Controls.Add(Me.dtpCP_StartDateE)
        Me.GrpBoxCP.Controls.Add(Me.dtpCP_StartDateS)
        Me.GrpBoxCP.Controls.Add(Me.chkCP_StartDate)
        Me.GrpBoxCP.Controls.Add(Me.cbbCP_DeptE)
        Me.GrpBoxCP.Controls.Add(Me.cbbCP_DeptS)
        Me.GrpBoxCP.Controls.Add(Me.chkCP_Dept)
        Me.GrpBoxCP.Controls.Add(Me.DtpCP_ExpDateE)
        Me.GrpBoxCP.Controls.Add(Me.DtpCP_ExpDateS)
        Me.GrpBoxCP.Controls.Add(Me.CbbCP_StfNameCardE)
        Me.GrpBoxCP.Controls.Add(Me.CbbCP_StfNameCardS)
        Me.GrpBoxCP.Controls.Add(Me.ChkCP_StfNameCard)
        Me.GrpBoxCP.Controls.Add(Me.CbbCP_StfnoCardE)
        Me.GrpBoxCP.Controls.Add(Me.CbbCP_StfnoCardS)
        Me.GrpBoxCP.Controls.Add(Me.Label2)
        Me.GrpBoxCP.Controls.Add(Me.Label1)
        Me.GrpBoxCP.Controls.Add(Me.CbbCP_CardnoE)
        Me.GrpBoxCP.Controls.Add(Me.CbbCP_CardnoS)
        Me.GrpBoxCP.Controls.Add(Me.ChkCP_ExpiryDate)
        Me.GrpBoxCP.Controls.Add(Me.ChkCP_StfNoCard)
        Me.GrpBoxCP.Controls.Add(Me.ChkCP_CardNo)
        resources.ApplyResources(Me.GrpBoxCP, "GrpBoxCP")
        Me.GrpBoxCP.Name = "GrpBoxCP"
        Me.GrpBoxCP.TabStop = False
        '
        'dtpCP_StartDateE
        '
        resources.ApplyResources(Me.dtpCP_StartDateE, "dtpCP_StartDateE")
        Me.dtpCP_StartDateE.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpCP_StartDateE.Name = "dtpCP_StartDateE"
        Me.dtpCP_StartDateE.Value = New Date(2008, 11, 27, 0, 0, 0, 0)
        '
        'dtpCP_StartDateS
        '
        resources.ApplyResources(Me.dtpCP_StartDateS, "dtpCP_StartDateS")
        Me.dtpCP_StartDateS.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpCP_StartDateS.Name = "dtpCP_StartDateS"
        Me.dtpCP_StartDateS.Value = New Date(2008, 11, 27, 0, 0, 0, 0)
        '
        'chkCP_StartDate
        '
        resources.ApplyResources(Me.chkCP_StartDate, "chkCP_StartDate")
        Me.chkCP_StartDate.Name = "chkCP_StartDate"
        Me.chkCP_StartDate.UseVisualStyleBackColor = True
        '
        'cbbCP_DeptE
        '
        Me.cbbCP_DeptE.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cbbCP_DeptE, "cbbCP_DeptE")
        Me.cbbCP_DeptE.FormattingEnabled = True
        Me.cbbCP_DeptE.Name = "cbbCP_DeptE"
        '
        'cbbCP_DeptS
        '
        Me.cbbCP_DeptS.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cbbCP_DeptS, "cbbCP_DeptS")
        Me.cbbCP_DeptS.FormattingEnabled = True
        Me.cbbCP_DeptS.Name = "cbbCP_DeptS"
        '
        'chkCP_Dept
        '
        resources.ApplyResources(Me.chkCP_Dept, "chkCP_Dept")
        Me.chkCP_Dept.Name = "chkCP_Dept"
        Me.chkCP_Dept.UseVisualStyleBackColor = True
        '
        'DtpCP_ExpDateE
        '
        resources.ApplyResources(Me.DtpCP_ExpDateE, "DtpCP_ExpDateE")
        Me.DtpCP_ExpDateE.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtpCP_ExpDateE.Name = "DtpCP_ExpDateE"
        Me.DtpCP_ExpDateE.Value = New Date(2008, 11, 27, 0, 0, 0, 0)
        '
        'DtpCP_ExpDateS
        '
        resources.ApplyResources(Me.DtpCP_ExpDateS, "DtpCP_ExpDateS")
        Me.DtpCP_ExpDateS.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtpCP_ExpDateS.Name = "DtpCP_ExpDateS"
        Me.DtpCP_ExpDateS.Value = New Date(2008, 11, 27, 0, 0, 0, 0)
        '
        'CbbCP_StfNameCardE
        '
        Me.CbbCP_StfNameCardE.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.CbbCP_StfNameCardE, "CbbCP_StfNameCardE")
        Me.CbbCP_StfNameCardE.FormattingEnabled = True
        Me.CbbCP_StfNameCardE.Name = "CbbCP_StfNameCardE"
        '
        'CbbCP_StfNameCardS
        '
        Me.CbbCP_StfNameCardS.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.CbbCP_StfNameCardS, "CbbCP_StfNameCardS")
        Me.CbbCP_StfNameCardS.FormattingEnabled = True
        Me.CbbCP_StfNameCardS.Name = "CbbCP_StfNameCardS"
        '
        'ChkCP_StfNameCard
        '
        resources.ApplyResources(Me.ChkCP_StfNameCard, "ChkCP_StfNameCard")
        Me.ChkCP_StfNameCard.Name = "ChkCP_StfNameCard"
        Me.ChkCP_StfNameCard.UseVisualStyleBackColor = True
        '
        'CbbCP_StfnoCardE
        '
        Me.CbbCP_StfnoCardE.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.CbbCP_StfnoCardE, "CbbCP_StfnoCardE")
        Me.CbbCP_StfnoCardE.FormattingEnabled = True
        Me.CbbCP_StfnoCardE.Name = "CbbCP_StfnoCardE"
        '
        'CbbCP_StfnoCardS
        '
        Me.CbbCP_StfnoCardS.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.CbbCP_StfnoCardS, "CbbCP_StfnoCardS")
        Me.CbbCP_StfnoCardS.FormattingEnabled = True
        Me.CbbCP_StfnoCardS.Name = "CbbCP_StfnoCardS"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'CbbCP_CardnoE
        '
        Me.CbbCP_CardnoE.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        resources.ApplyResources(Me.CbbCP_CardnoE, "CbbCP_CardnoE")
        Me.CbbCP_CardnoE.FormattingEnabled = True
        Me.CbbCP_CardnoE.Name = "CbbCP_CardnoE"
        '
        'CbbCP_CardnoS
        '
        Me.CbbCP_CardnoS.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        resources.ApplyResources(Me.CbbCP_CardnoS, "CbbCP_CardnoS")
        Me.CbbCP_CardnoS.FormattingEnabled = True
        Me.CbbCP_CardnoS.Name = "CbbCP_CardnoS"
        '
        'ChkCP_ExpiryDate
        '
        resources.ApplyResources(Me.ChkCP_ExpiryDate, "ChkCP_ExpiryDate")
        Me.ChkCP_ExpiryDate.Name = "ChkCP_ExpiryDate"
        Me.ChkCP_ExpiryDate.UseVisualStyleBackColor = True
        '
        'ChkCP_StfNoCard
        '
        resources.ApplyResources(Me.ChkCP_StfNoCard, "ChkCP_StfNoCard")
        Me.ChkCP_StfNoCard.Name = "ChkCP_StfNoCard"
        Me.ChkCP_StfNoCard.UseVisualStyleBackColor = True
        '
        'ChkCP_CardNo
        '
        resources.ApplyResources(Me.ChkCP_CardNo, "ChkCP_CardNo")
        Me.ChkCP_CardNo.Name = "ChkCP_CardNo"
        Me.ChkCP_CardNo.UseVisualStyleBackColor = True
        '
        'frmDelCPCard_Sort
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.BtnDone)
        Me.Controls.Add(Me.GrpBoxCP)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmDelCPCard_Sort"
        Me.ShowInTaskbar = False
        Me.GrpBoxCP.ResumeLayout(False)
        Me.GrpBoxCP.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents BtnDone As System.Windows.Forms.Button
    Friend WithEvents GrpBoxCP As System.Windows.Forms.GroupBox
    Friend WithEvents cbbCP_DeptE As System.Windows.Forms.ComboBox
    Friend WithEvents cbbCP_DeptS As System.Windows.Forms.ComboBox
    Friend WithEvents chkCP_Dept As System.Windows.Forms.CheckBox
    Friend WithEvents DtpCP_ExpDateE As System.Windows.Forms.DateTimePicker
    Friend WithEvents DtpCP_ExpDateS As System.Windows.Forms.DateTimePicker
    Friend WithEvents CbbCP_StfNameCardE As System.Windows.Forms.ComboBox
    Friend WithEvents CbbCP_StfNameCardS As System.Windows.Forms.ComboBox
    Friend WithEvents ChkCP_StfNameCard As System.Windows.Forms.CheckBox
    Friend WithEvents CbbCP_StfnoCardE As System.Windows.Forms.ComboBox
    Friend WithEvents CbbCP_StfnoCardS As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CbbCP_CardnoE As System.Windows.Forms.ComboBox
    Friend WithEvents CbbCP_CardnoS As System.Windows.Forms.ComboBox
    Friend WithEvents ChkCP_ExpiryDate As System.Windows.Forms.CheckBox
    Friend WithEvents ChkCP_StfNoCard As System.Windows.Forms.CheckBox
    Friend WithEvents ChkCP_CardNo As System.Windows.Forms.CheckBox
    Friend WithEvents dtpCP_StartDateE As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpCP_StartDateS As System.Windows.Forms.DateTimePicker
    Friend WithEvents chkCP_StartDate As System.Windows.Forms.CheckBox
End Class
