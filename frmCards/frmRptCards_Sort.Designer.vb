<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRptCards_Sort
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRptCards_Sort))
        Me.lblCardSort_Begin = New System.Windows.Forms.Label
        Me.chkCardSort_StaffNo = New System.Windows.Forms.CheckBox
        Me.lblCardSort_Until = New System.Windows.Forms.Label
        Me.cboCardSort_StfFrom = New System.Windows.Forms.ComboBox
        Me.cboCardSort_StfUntil = New System.Windows.Forms.ComboBox
        Me.chkCardSort_CardNo = New System.Windows.Forms.CheckBox
        Me.cboCardSort_CardUntil = New System.Windows.Forms.ComboBox
        Me.cboCardSort_CardFrom = New System.Windows.Forms.ComboBox
        Me.cboCardSort_NameUntil = New System.Windows.Forms.ComboBox
        Me.cboCardSort_NameFrom = New System.Windows.Forms.ComboBox
        Me.chkCardSort_Name = New System.Windows.Forms.CheckBox
        Me.cboCardSort_DeptUntil = New System.Windows.Forms.ComboBox
        Me.cboCardSort_DeptFrom = New System.Windows.Forms.ComboBox
        Me.chkCardSort_Dept = New System.Windows.Forms.CheckBox
        Me.cboCardSort_PostUntil = New System.Windows.Forms.ComboBox
        Me.cboCardSort_PostFrom = New System.Windows.Forms.ComboBox
        Me.chkCardSort_Post = New System.Windows.Forms.CheckBox
        Me.cboCardSort_AccUntil = New System.Windows.Forms.ComboBox
        Me.cboCardSort_AccFrom = New System.Windows.Forms.ComboBox
        Me.chkCardSort_Acc = New System.Windows.Forms.CheckBox
        Me.chkCardSort_Sort = New System.Windows.Forms.CheckBox
        Me.cboCardSort_Sort = New System.Windows.Forms.ComboBox
        Me.btnCardSort_ViewRpt = New System.Windows.Forms.Button
        Me.btnCardSort_Close = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lblCardSort_Begin
        '
        resources.ApplyResources(Me.lblCardSort_Begin, "lblCardSort_Begin")
        Me.lblCardSort_Begin.Name = "lblCardSort_Begin"
        '
        'chkCardSort_StaffNo
        '
        resources.ApplyResources(Me.chkCardSort_StaffNo, "chkCardSort_StaffNo")
        Me.chkCardSort_StaffNo.Name = "chkCardSort_StaffNo"
        Me.chkCardSort_StaffNo.UseVisualStyleBackColor = True
        '
        'lblCardSort_Until
        '
        resources.ApplyResources(Me.lblCardSort_Until, "lblCardSort_Until")
        Me.lblCardSort_Until.Name = "lblCardSort_Until"
        '
        'cboCardSort_StfFrom
        '
        Me.cboCardSort_StfFrom.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboCardSort_StfFrom, "cboCardSort_StfFrom")
        Me.cboCardSort_StfFrom.FormattingEnabled = True
        Me.cboCardSort_StfFrom.Name = "cboCardSort_StfFrom"
        '
        'cboCardSort_StfUntil
        '
        Me.cboCardSort_StfUntil.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboCardSort_StfUntil, "cboCardSort_StfUntil")
        Me.cboCardSort_StfUntil.FormattingEnabled = True
        Me.cboCardSort_StfUntil.Name = "cboCardSort_StfUntil"
        '
        'chkCardSort_CardNo
        '
        resources.ApplyResources(Me.chkCardSort_CardNo, "chkCardSort_CardNo")
        Me.chkCardSort_CardNo.Name = "chkCardSort_CardNo"
        Me.chkCardSort_CardNo.UseVisualStyleBackColor = True
        '
        'cboCardSort_CardUntil
        '
        Me.cboCardSort_CardUntil.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboCardSort_CardUntil, "cboCardSort_CardUntil")
        Me.cboCardSort_CardUntil.FormattingEnabled = True
        Me.cboCardSort_CardUntil.Name = "cboCardSort_CardUntil"
        '
        'cboCardSort_CardFrom
        '
        Me.cboCardSort_CardFrom.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboCardSort_CardFrom, "cboCardSort_CardFrom")
        Me.cboCardSort_CardFrom.FormattingEnabled = True
        Me.cboCardSort_CardFrom.Name = "cboCardSort_CardFrom"
        '
        'cboCardSort_NameUntil
        '
        Me.cboCardSort_NameUntil.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboCardSort_NameUntil, "cboCardSort_NameUntil")
        Me.cboCardSort_NameUntil.FormattingEnabled = True
        Me.cboCardSort_NameUntil.Name = "cboCardSort_NameUntil"
        '
        'cboCardSort_NameFrom
        '
        Me.cboCardSort_NameFrom.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboCardSort_NameFrom, "cboCardSort_NameFrom")
        Me.cboCardSort_NameFrom.FormattingEnabled = True
        Me.cboCardSort_NameFrom.Name = "cboCardSort_NameFrom"
        '
        'chkCardSort_Name
        '
        resources.ApplyResources(Me.chkCardSort_Name, "chkCardSort_Name")
        Me.chkCardSort_Name.Name = "chkCardSort_Name"
        Me.chkCardSort_Name.UseVisualStyleBackColor = True
        '
        'cboCardSort_DeptUntil
        '
        Me.cboCardSort_DeptUntil.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboCardSort_DeptUntil, "cboCardSort_DeptUntil")
        Me.cboCardSort_DeptUntil.FormattingEnabled = True
        Me.cboCardSort_DeptUntil.Name = "cboCardSort_DeptUntil"
        '
        'cboCardSort_DeptFrom
        '
        Me.cboCardSort_DeptFrom.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboCardSort_DeptFrom, "cboCardSort_DeptFrom")
        Me.cboCardSort_DeptFrom.FormattingEnabled = True
        Me.cboCardSort_DeptFrom.Name = "cboCardSort_DeptFrom"
        '
        'chkCardSort_Dept
        '
        resources.ApplyResources(Me.chkCardSort_Dept, "chkCardSort_Dept")
        Me.chkCardSort_Dept.Name = "chkCardSort_Dept"
        Me.chkCardSort_Dept.UseVisualStyleBackColor = True
        '
        'cboCardSort_PostUntil
        '
        Me.cboCardSort_PostUntil.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboCardSort_PostUntil, "cboCardSort_PostUntil")
        Me.cboCardSort_PostUntil.FormattingEnabled = True
        Me.cboCardSort_PostUntil.Name = "cboCardSort_PostUntil"
        '
        'cboCardSort_PostFrom
        '
        Me.cboCardSort_PostFrom.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboCardSort_PostFrom, "cboCardSort_PostFrom")
        Me.cboCardSort_PostFrom.FormattingEnabled = True
        Me.cboCardSort_PostFrom.Name = "cboCardSort_PostFrom"
        '
        'chkCardSort_Post
        '
        resources.ApplyResources(Me.chkCardSort_Post, "chkCardSort_Post")
        Me.chkCardSort_Post.Name = "chkCardSort_Post"
        Me.chkCardSort_Post.UseVisualStyleBackColor = True
        '
        'cboCardSort_AccUntil
        '
        Me.cboCardSort_AccUntil.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboCardSort_AccUntil, "cboCardSort_AccUntil")
        Me.cboCardSort_AccUntil.FormattingEnabled = True
        Me.cboCardSort_AccUntil.Name = "cboCardSort_AccUntil"
        '
        'cboCardSort_AccFrom
        '
        Me.cboCardSort_AccFrom.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboCardSort_AccFrom, "cboCardSort_AccFrom")
        Me.cboCardSort_AccFrom.FormattingEnabled = True
        Me.cboCardSort_AccFrom.Name = "cboCardSort_AccFrom"
        '
        'chkCardSort_Acc
        '
        resources.ApplyResources(Me.chkCardSort_Acc, "chkCardSort_Acc")
        Me.chkCardSort_Acc.Name = "chkCardSort_Acc"
        Me.chkCardSort_Acc.UseVisualStyleBackColor = True
        '
        'chkCardSort_Sort
        '
        resources.ApplyResources(Me.chkCardSort_Sort, "chkCardSort_Sort")
        Me.chkCardSort_Sort.Name = "chkCardSort_Sort"
        Me.chkCardSort_Sort.UseVisualStyleBackColor = True
        '
        'cboCardSort_Sort
        '
        Me.cboCardSort_Sort.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboCardSort_Sort, "cboCardSort_Sort")
        Me.cboCardSort_Sort.FormattingEnabled = True
        Me.cboCardSort_Sort.Items.AddRange(New Object() {resources.GetString("cboCardSort_Sort.Items"), resources.GetString("cboCardSort_Sort.Items1"), resources.GetString("cboCardSort_Sort.Items2"), resources.GetString("cboCardSort_Sort.Items3"), resources.GetString("cboCardSort_Sort.Items4"), resources.GetString("cboCardSort_Sort.Items5")})
        Me.cboCardSort_Sort.Name = "cboCardSort_Sort"
        '
        'btnCardSort_ViewRpt
        '
        resources.ApplyResources(Me.btnCardSort_ViewRpt, "btnCardSort_ViewRpt")
        Me.btnCardSort_ViewRpt.Name = "btnCardSort_ViewRpt"
        Me.btnCardSort_ViewRpt.UseVisualStyleBackColor = True
        '
        'btnCardSort_Close
        '
        resources.ApplyResources(Me.btnCardSort_Close, "btnCardSort_Close")
        Me.btnCardSort_Close.Name = "btnCardSort_Close"
        Me.btnCardSort_Close.UseVisualStyleBackColor = True
        '
        'frmRptCards_Sort
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.btnCardSort_Close)
        Me.Controls.Add(Me.btnCardSort_ViewRpt)
        Me.Controls.Add(Me.cboCardSort_Sort)
        Me.Controls.Add(Me.chkCardSort_Sort)
        Me.Controls.Add(Me.cboCardSort_AccUntil)
        Me.Controls.Add(Me.cboCardSort_AccFrom)
        Me.Controls.Add(Me.chkCardSort_Acc)
        Me.Controls.Add(Me.cboCardSort_PostUntil)
        Me.Controls.Add(Me.cboCardSort_PostFrom)
        Me.Controls.Add(Me.chkCardSort_Post)
        Me.Controls.Add(Me.cboCardSort_DeptUntil)
        Me.Controls.Add(Me.cboCardSort_DeptFrom)
        Me.Controls.Add(Me.chkCardSort_Dept)
        Me.Controls.Add(Me.cboCardSort_NameUntil)
        Me.Controls.Add(Me.cboCardSort_NameFrom)
        Me.Controls.Add(Me.chkCardSort_Name)
        Me.Controls.Add(Me.cboCardSort_CardUntil)
        Me.Controls.Add(Me.cboCardSort_CardFrom)
        Me.Controls.Add(Me.chkCardSort_CardNo)
        Me.Controls.Add(Me.cboCardSort_StfUntil)
        Me.Controls.Add(Me.cboCardSort_StfFrom)
        Me.Controls.Add(Me.lblCardSort_Until)
        Me.Controls.Add(Me.chkCardSort_StaffNo)
        Me.Controls.Add(Me.lblCardSort_Begin)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmRptCards_Sort"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblCardSort_Begin As System.Windows.Forms.Label
    Friend WithEvents chkCardSort_StaffNo As System.Windows.Forms.CheckBox
    Friend WithEvents lblCardSort_Until As System.Windows.Forms.Label
    Friend WithEvents cboCardSort_StfFrom As System.Windows.Forms.ComboBox
    Friend WithEvents cboCardSort_StfUntil As System.Windows.Forms.ComboBox
    Friend WithEvents chkCardSort_CardNo As System.Windows.Forms.CheckBox
    Friend WithEvents cboCardSort_CardUntil As System.Windows.Forms.ComboBox
    Friend WithEvents cboCardSort_CardFrom As System.Windows.Forms.ComboBox
    Friend WithEvents cboCardSort_NameUntil As System.Windows.Forms.ComboBox
    Friend WithEvents cboCardSort_NameFrom As System.Windows.Forms.ComboBox
    Friend WithEvents chkCardSort_Name As System.Windows.Forms.CheckBox
    Friend WithEvents cboCardSort_DeptUntil As System.Windows.Forms.ComboBox
    Friend WithEvents cboCardSort_DeptFrom As System.Windows.Forms.ComboBox
    Friend WithEvents chkCardSort_Dept As System.Windows.Forms.CheckBox
    Friend WithEvents cboCardSort_PostUntil As System.Windows.Forms.ComboBox
    Friend WithEvents cboCardSort_PostFrom As System.Windows.Forms.ComboBox
    Friend WithEvents chkCardSort_Post As System.Windows.Forms.CheckBox
    Friend WithEvents cboCardSort_AccUntil As System.Windows.Forms.ComboBox
    Friend WithEvents cboCardSort_AccFrom As System.Windows.Forms.ComboBox
    Friend WithEvents chkCardSort_Acc As System.Windows.Forms.CheckBox
    Friend WithEvents chkCardSort_Sort As System.Windows.Forms.CheckBox
    Friend WithEvents cboCardSort_Sort As System.Windows.Forms.ComboBox
    Friend WithEvents btnCardSort_ViewRpt As System.Windows.Forms.Button
    Friend WithEvents btnCardSort_Close As System.Windows.Forms.Button
End Class
