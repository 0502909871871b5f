<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRptActSort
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRptActSort))
        Me.btnRptActSort_View = New System.Windows.Forms.Button()
        Me.btnRptActSort_Cancel = New System.Windows.Forms.Button()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.chkRptActSort_Time = New System.Windows.Forms.CheckBox()
        Me.chkRptActSort_Tag = New System.Windows.Forms.CheckBox()
        Me.clbRptActSort_Trans = New System.Windows.Forms.CheckedListBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chkRptActSort_AllTrans = New System.Windows.Forms.CheckBox()
        Me.dtpRptActSort_SDate = New System.Windows.Forms.DateTimePicker()
        Me.dtpRptActSort_EDate = New System.Windows.Forms.DateTimePicker()
        Me.cboRptActSort_STag = New System.Windows.Forms.ComboBox()
        Me.cboRptActSort_ETag = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.dtpRptActSort_ETime = New System.Windows.Forms.DateTimePicker()
        Me.dtpRptActSort_STime = New System.Windows.Forms.DateTimePicker()
        Me.cboRptActSort_ECardNo = New System.Windows.Forms.ComboBox()
        Me.cboRptActSort_SCardNo = New System.Windows.Forms.ComboBox()
        Me.chkRptActSort_CardNo = New System.Windows.Forms.CheckBox()
        Me.PnlStaff = New System.Windows.Forms.Panel()
        Me.RbtnStfNo = New System.Windows.Forms.RadioButton()
        Me.RbtnStfName = New System.Windows.Forms.RadioButton()
        Me.CboEndStaff = New System.Windows.Forms.ComboBox()
        Me.CboStartStaff = New System.Windows.Forms.ComboBox()
        Me.ChkStaff = New System.Windows.Forms.CheckBox()
        Me.chkRptActSort_Department = New System.Windows.Forms.CheckBox()
        Me.cboRptActSort_EDepartment = New System.Windows.Forms.ComboBox()
        Me.cboRptActSort_SDepartment = New System.Windows.Forms.ComboBox()
        Me.PnlStaff.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnRptActSort_View
        '
        resources.ApplyResources(Me.btnRptActSort_View, "btnRptActSort_View")
        Me.btnRptActSort_View.Name = "btnRptActSort_View"
        Me.btnRptActSort_View.UseVisualStyleBackColor = True
        '
        'btnRptActSort_Cancel
        '
        resources.ApplyResources(Me.btnRptActSort_Cancel, "btnRptActSort_Cancel")
        Me.btnRptActSort_Cancel.Name = "btnRptActSort_Cancel"
        Me.btnRptActSort_Cancel.UseVisualStyleBackColor = True
        '
        'Label20
        '
        resources.ApplyResources(Me.Label20, "Label20")
        Me.Label20.Name = "Label20"
        '
        'Label21
        '
        resources.ApplyResources(Me.Label21, "Label21")
        Me.Label21.Name = "Label21"
        '
        'chkRptActSort_Time
        '
        resources.ApplyResources(Me.chkRptActSort_Time, "chkRptActSort_Time")
        Me.chkRptActSort_Time.Name = "chkRptActSort_Time"
        Me.chkRptActSort_Time.UseVisualStyleBackColor = True
        '
        'chkRptActSort_Tag
        '
        resources.ApplyResources(Me.chkRptActSort_Tag, "chkRptActSort_Tag")
        Me.chkRptActSort_Tag.Name = "chkRptActSort_Tag"
        Me.chkRptActSort_Tag.UseVisualStyleBackColor = True
        '
        'clbRptActSort_Trans
        '
        Me.clbRptActSort_Trans.CheckOnClick = True
        resources.ApplyResources(Me.clbRptActSort_Trans, "clbRptActSort_Trans")
        Me.clbRptActSort_Trans.FormattingEnabled = True
        Me.clbRptActSort_Trans.Items.AddRange(New Object() {resources.GetString("clbRptActSort_Trans.Items"), resources.GetString("clbRptActSort_Trans.Items1"), resources.GetString("clbRptActSort_Trans.Items2"), resources.GetString("clbRptActSort_Trans.Items3"), resources.GetString("clbRptActSort_Trans.Items4"), resources.GetString("clbRptActSort_Trans.Items5"), resources.GetString("clbRptActSort_Trans.Items6"), resources.GetString("clbRptActSort_Trans.Items7"), resources.GetString("clbRptActSort_Trans.Items8"), resources.GetString("clbRptActSort_Trans.Items9"), resources.GetString("clbRptActSort_Trans.Items10"), resources.GetString("clbRptActSort_Trans.Items11"), resources.GetString("clbRptActSort_Trans.Items12"), resources.GetString("clbRptActSort_Trans.Items13"), resources.GetString("clbRptActSort_Trans.Items14"), resources.GetString("clbRptActSort_Trans.Items15"), resources.GetString("clbRptActSort_Trans.Items16"), resources.GetString("clbRptActSort_Trans.Items17"), resources.GetString("clbRptActSort_Trans.Items18"), resources.GetString("clbRptActSort_Trans.Items19"), resources.GetString("clbRptActSort_Trans.Items20"), resources.GetString("clbRptActSort_Trans.Items21"), resources.GetString("clbRptActSort_Trans.Items22"), resources.GetString("clbRptActSort_Trans.Items23"), resources.GetString("clbRptActSort_Trans.Items24"), resources.GetString("clbRptActSort_Trans.Items25"), resources.GetString("clbRptActSort_Trans.Items26"), resources.GetString("clbRptActSort_Trans.Items27"), resources.GetString("clbRptActSort_Trans.Items28")})
        Me.clbRptActSort_Trans.MultiColumn = True
        Me.clbRptActSort_Trans.Name = "clbRptActSort_Trans"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'chkRptActSort_AllTrans
        '
        resources.ApplyResources(Me.chkRptActSort_AllTrans, "chkRptActSort_AllTrans")
        Me.chkRptActSort_AllTrans.Checked = True
        Me.chkRptActSort_AllTrans.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkRptActSort_AllTrans.Name = "chkRptActSort_AllTrans"
        Me.chkRptActSort_AllTrans.UseVisualStyleBackColor = True
        '
        'dtpRptActSort_SDate
        '
        resources.ApplyResources(Me.dtpRptActSort_SDate, "dtpRptActSort_SDate")
        Me.dtpRptActSort_SDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpRptActSort_SDate.Name = "dtpRptActSort_SDate"
        '
        'dtpRptActSort_EDate
        '
        resources.ApplyResources(Me.dtpRptActSort_EDate, "dtpRptActSort_EDate")
        Me.dtpRptActSort_EDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpRptActSort_EDate.Name = "dtpRptActSort_EDate"
        '
        'cboRptActSort_STag
        '
        Me.cboRptActSort_STag.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboRptActSort_STag.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        resources.ApplyResources(Me.cboRptActSort_STag, "cboRptActSort_STag")
        Me.cboRptActSort_STag.FormattingEnabled = True
        Me.cboRptActSort_STag.Name = "cboRptActSort_STag"
        '
        'cboRptActSort_ETag
        '
        Me.cboRptActSort_ETag.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboRptActSort_ETag.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        resources.ApplyResources(Me.cboRptActSort_ETag, "cboRptActSort_ETag")
        Me.cboRptActSort_ETag.FormattingEnabled = True
        Me.cboRptActSort_ETag.Name = "cboRptActSort_ETag"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'dtpRptActSort_ETime
        '
        resources.ApplyResources(Me.dtpRptActSort_ETime, "dtpRptActSort_ETime")
        Me.dtpRptActSort_ETime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpRptActSort_ETime.Name = "dtpRptActSort_ETime"
        Me.dtpRptActSort_ETime.ShowUpDown = True
        '
        'dtpRptActSort_STime
        '
        resources.ApplyResources(Me.dtpRptActSort_STime, "dtpRptActSort_STime")
        Me.dtpRptActSort_STime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpRptActSort_STime.Name = "dtpRptActSort_STime"
        Me.dtpRptActSort_STime.ShowUpDown = True
        '
        'cboRptActSort_ECardNo
        '
        Me.cboRptActSort_ECardNo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboRptActSort_ECardNo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        resources.ApplyResources(Me.cboRptActSort_ECardNo, "cboRptActSort_ECardNo")
        Me.cboRptActSort_ECardNo.FormattingEnabled = True
        Me.cboRptActSort_ECardNo.Name = "cboRptActSort_ECardNo"
        '
        'cboRptActSort_SCardNo
        '
        Me.cboRptActSort_SCardNo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboRptActSort_SCardNo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        resources.ApplyResources(Me.cboRptActSort_SCardNo, "cboRptActSort_SCardNo")
        Me.cboRptActSort_SCardNo.FormattingEnabled = True
        Me.cboRptActSort_SCardNo.Name = "cboRptActSort_SCardNo"
        '
        'chkRptActSort_CardNo
        '
        resources.ApplyResources(Me.chkRptActSort_CardNo, "chkRptActSort_CardNo")
        Me.chkRptActSort_CardNo.Name = "chkRptActSort_CardNo"
        Me.chkRptActSort_CardNo.UseVisualStyleBackColor = True
        '
        'PnlStaff
        '
        Me.PnlStaff.Controls.Add(Me.RbtnStfNo)
        Me.PnlStaff.Controls.Add(Me.RbtnStfName)
        Me.PnlStaff.Controls.Add(Me.CboEndStaff)
        Me.PnlStaff.Controls.Add(Me.CboStartStaff)
        resources.ApplyResources(Me.PnlStaff, "PnlStaff")
        Me.PnlStaff.Name = "PnlStaff"
        '
        'RbtnStfNo
        '
        resources.ApplyResources(Me.RbtnStfNo, "RbtnStfNo")
        Me.RbtnStfNo.Name = "RbtnStfNo"
        Me.RbtnStfNo.TabStop = True
        Me.RbtnStfNo.UseVisualStyleBackColor = True
        '
        'RbtnStfName
        '
        resources.ApplyResources(Me.RbtnStfName, "RbtnStfName")
        Me.RbtnStfName.Name = "RbtnStfName"
        Me.RbtnStfName.TabStop = True
        Me.RbtnStfName.UseVisualStyleBackColor = True
        '
        'CboEndStaff
        '
        Me.CboEndStaff.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.CboEndStaff.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CboEndStaff.FormattingEnabled = True
        resources.ApplyResources(Me.CboEndStaff, "CboEndStaff")
        Me.CboEndStaff.Name = "CboEndStaff"
        '
        'CboStartStaff
        '
        Me.CboStartStaff.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.CboStartStaff.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CboStartStaff.FormattingEnabled = True
        resources.ApplyResources(Me.CboStartStaff, "CboStartStaff")
        Me.CboStartStaff.Name = "CboStartStaff"
        '
        'ChkStaff
        '
        resources.ApplyResources(Me.ChkStaff, "ChkStaff")
        Me.ChkStaff.Name = "ChkStaff"
        Me.ChkStaff.UseVisualStyleBackColor = True
        '
        'chkRptActSort_Department
        '
        resources.ApplyResources(Me.chkRptActSort_Department, "chkRptActSort_Department")
        Me.chkRptActSort_Department.Name = "chkRptActSort_Department"
        Me.chkRptActSort_Department.UseVisualStyleBackColor = True
        '
        'cboRptActSort_EDepartment
        '
        Me.cboRptActSort_EDepartment.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboRptActSort_EDepartment.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        resources.ApplyResources(Me.cboRptActSort_EDepartment, "cboRptActSort_EDepartment")
        Me.cboRptActSort_EDepartment.FormattingEnabled = True
        Me.cboRptActSort_EDepartment.Name = "cboRptActSort_EDepartment"
        '
        'cboRptActSort_SDepartment
        '
        Me.cboRptActSort_SDepartment.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboRptActSort_SDepartment.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        resources.ApplyResources(Me.cboRptActSort_SDepartment, "cboRptActSort_SDepartment")
        Me.cboRptActSort_SDepartment.FormattingEnabled = True
        Me.cboRptActSort_SDepartment.Name = "cboRptActSort_SDepartment"
        '
        'frmRptActSort
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.cboRptActSort_EDepartment)
        Me.Controls.Add(Me.cboRptActSort_SDepartment)
        Me.Controls.Add(Me.chkRptActSort_Department)
        Me.Controls.Add(Me.PnlStaff)
        Me.Controls.Add(Me.ChkStaff)
        Me.Controls.Add(Me.cboRptActSort_ECardNo)
        Me.Controls.Add(Me.cboRptActSort_SCardNo)
        Me.Controls.Add(Me.chkRptActSort_CardNo)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cboRptActSort_ETag)
        Me.Controls.Add(Me.cboRptActSort_STag)
        Me.Controls.Add(Me.dtpRptActSort_ETime)
        Me.Controls.Add(Me.dtpRptActSort_STime)
        Me.Controls.Add(Me.dtpRptActSort_EDate)
        Me.Controls.Add(Me.dtpRptActSort_SDate)
        Me.Controls.Add(Me.chkRptActSort_AllTrans)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.clbRptActSort_Trans)
        Me.Controls.Add(Me.chkRptActSort_Tag)
        Me.Controls.Add(Me.chkRptActSort_Time)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.btnRptActSort_Cancel)
        Me.Controls.Add(Me.btnRptActSort_View)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmRptActSort"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.PnlStaff.ResumeLayout(False)
        Me.PnlStaff.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnRptActSort_View As System.Windows.Forms.Button
    Friend WithEvents btnRptActSort_Cancel As System.Windows.Forms.Button
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents chkRptActSort_Time As System.Windows.Forms.CheckBox
    Friend WithEvents chkRptActSort_Tag As System.Windows.Forms.CheckBox
    Friend WithEvents clbRptActSort_Trans As System.Windows.Forms.CheckedListBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chkRptActSort_AllTrans As System.Windows.Forms.CheckBox
    Friend WithEvents dtpRptActSort_SDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpRptActSort_EDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents cboRptActSort_STag As System.Windows.Forms.ComboBox
    Friend WithEvents cboRptActSort_ETag As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dtpRptActSort_ETime As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpRptActSort_STime As System.Windows.Forms.DateTimePicker
    Friend WithEvents cboRptActSort_ECardNo As System.Windows.Forms.ComboBox
    Friend WithEvents cboRptActSort_SCardNo As System.Windows.Forms.ComboBox
    Friend WithEvents chkRptActSort_CardNo As System.Windows.Forms.CheckBox
    Friend WithEvents PnlStaff As System.Windows.Forms.Panel
    Friend WithEvents RbtnStfNo As System.Windows.Forms.RadioButton
    Friend WithEvents RbtnStfName As System.Windows.Forms.RadioButton
    Friend WithEvents CboEndStaff As System.Windows.Forms.ComboBox
    Friend WithEvents CboStartStaff As System.Windows.Forms.ComboBox
    Friend WithEvents ChkStaff As System.Windows.Forms.CheckBox
    Friend WithEvents chkRptActSort_Department As System.Windows.Forms.CheckBox
    Friend WithEvents cboRptActSort_EDepartment As System.Windows.Forms.ComboBox
    Friend WithEvents cboRptActSort_SDepartment As System.Windows.Forms.ComboBox
End Class
