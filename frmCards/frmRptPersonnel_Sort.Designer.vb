<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRptPersonnel_Sort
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRptPersonnel_Sort))
        Me.btnPersonnelSort_Close = New System.Windows.Forms.Button()
        Me.btnPersonnelSort_ViewRpt = New System.Windows.Forms.Button()
        Me.cboPersonnelSort_Sort = New System.Windows.Forms.ComboBox()
        Me.chkPersonnelSort_Sort = New System.Windows.Forms.CheckBox()
        Me.cboPersonnelSort_DateJoinedUntil = New System.Windows.Forms.ComboBox()
        Me.cboPersonnelSort_DateJoinedFrom = New System.Windows.Forms.ComboBox()
        Me.chkPersonnelSort_DateJoined = New System.Windows.Forms.CheckBox()
        Me.cboPersonnelSort_PostUntil = New System.Windows.Forms.ComboBox()
        Me.cboPersonnelSort_PostFrom = New System.Windows.Forms.ComboBox()
        Me.chkPersonnelSort_Post = New System.Windows.Forms.CheckBox()
        Me.cboPersonnelSort_DeptUntil = New System.Windows.Forms.ComboBox()
        Me.cboPersonnelSort_DeptFrom = New System.Windows.Forms.ComboBox()
        Me.chkPersonnelSort_Dept = New System.Windows.Forms.CheckBox()
        Me.cboPersonnelSort_ICNoUntil = New System.Windows.Forms.ComboBox()
        Me.cboPersonnelSort_ICNoFrom = New System.Windows.Forms.ComboBox()
        Me.chkPersonnelSort_Name = New System.Windows.Forms.CheckBox()
        Me.cboPersonnelSort_NameUntil = New System.Windows.Forms.ComboBox()
        Me.cboPersonnelSort_NameFrom = New System.Windows.Forms.ComboBox()
        Me.chkPersonnelSort_ICNo = New System.Windows.Forms.CheckBox()
        Me.cboPersonnelSort_StfUntil = New System.Windows.Forms.ComboBox()
        Me.cboPersonnelSort_StfFrom = New System.Windows.Forms.ComboBox()
        Me.lblCardSort_Until = New System.Windows.Forms.Label()
        Me.chkPersonnelSort_StaffNo = New System.Windows.Forms.CheckBox()
        Me.lblCardSort_Begin = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'btnPersonnelSort_Close
        '
        resources.ApplyResources(Me.btnPersonnelSort_Close, "btnPersonnelSort_Close")
        Me.btnPersonnelSort_Close.Name = "btnPersonnelSort_Close"
        Me.btnPersonnelSort_Close.UseVisualStyleBackColor = True
        '
        'btnPersonnelSort_ViewRpt
        '
        resources.ApplyResources(Me.btnPersonnelSort_ViewRpt, "btnPersonnelSort_ViewRpt")
        Me.btnPersonnelSort_ViewRpt.Name = "btnPersonnelSort_ViewRpt"
        Me.btnPersonnelSort_ViewRpt.UseVisualStyleBackColor = True
        '
        'cboPersonnelSort_Sort
        '
        Me.cboPersonnelSort_Sort.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboPersonnelSort_Sort, "cboPersonnelSort_Sort")
        Me.cboPersonnelSort_Sort.FormattingEnabled = True
        Me.cboPersonnelSort_Sort.Items.AddRange(New Object() {resources.GetString("cboPersonnelSort_Sort.Items"), resources.GetString("cboPersonnelSort_Sort.Items1"), resources.GetString("cboPersonnelSort_Sort.Items2"), resources.GetString("cboPersonnelSort_Sort.Items3"), resources.GetString("cboPersonnelSort_Sort.Items4"), resources.GetString("cboPersonnelSort_Sort.Items5")})
        Me.cboPersonnelSort_Sort.Name = "cboPersonnelSort_Sort"
        '
        'chkPersonnelSort_Sort
        '
        resources.ApplyResources(Me.chkPersonnelSort_Sort, "chkPersonnelSort_Sort")
        Me.chkPersonnelSort_Sort.Name = "chkPersonnelSort_Sort"
        Me.chkPersonnelSort_Sort.UseVisualStyleBackColor = True
        '
        'cboPersonnelSort_DateJoinedUntil
        '
        Me.cboPersonnelSort_DateJoinedUntil.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboPersonnelSort_DateJoinedUntil, "cboPersonnelSort_DateJoinedUntil")
        Me.cboPersonnelSort_DateJoinedUntil.FormattingEnabled = True
        Me.cboPersonnelSort_DateJoinedUntil.Name = "cboPersonnelSort_DateJoinedUntil"
        '
        'cboPersonnelSort_DateJoinedFrom
        '
        Me.cboPersonnelSort_DateJoinedFrom.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboPersonnelSort_DateJoinedFrom, "cboPersonnelSort_DateJoinedFrom")
        Me.cboPersonnelSort_DateJoinedFrom.FormattingEnabled = True
        Me.cboPersonnelSort_DateJoinedFrom.Name = "cboPersonnelSort_DateJoinedFrom"
        '
        'chkPersonnelSort_DateJoined
        '
        resources.ApplyResources(Me.chkPersonnelSort_DateJoined, "chkPersonnelSort_DateJoined")
        Me.chkPersonnelSort_DateJoined.Name = "chkPersonnelSort_DateJoined"
        Me.chkPersonnelSort_DateJoined.UseVisualStyleBackColor = True
        '
        'cboPersonnelSort_PostUntil
        '
        Me.cboPersonnelSort_PostUntil.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboPersonnelSort_PostUntil, "cboPersonnelSort_PostUntil")
        Me.cboPersonnelSort_PostUntil.FormattingEnabled = True
        Me.cboPersonnelSort_PostUntil.Name = "cboPersonnelSort_PostUntil"
        '
        'cboPersonnelSort_PostFrom
        '
        Me.cboPersonnelSort_PostFrom.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboPersonnelSort_PostFrom, "cboPersonnelSort_PostFrom")
        Me.cboPersonnelSort_PostFrom.FormattingEnabled = True
        Me.cboPersonnelSort_PostFrom.Name = "cboPersonnelSort_PostFrom"
        '
        'chkPersonnelSort_Post
        '
        resources.ApplyResources(Me.chkPersonnelSort_Post, "chkPersonnelSort_Post")
        Me.chkPersonnelSort_Post.Name = "chkPersonnelSort_Post"
        Me.chkPersonnelSort_Post.UseVisualStyleBackColor = True
        '
        'cboPersonnelSort_DeptUntil
        '
        Me.cboPersonnelSort_DeptUntil.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboPersonnelSort_DeptUntil, "cboPersonnelSort_DeptUntil")
        Me.cboPersonnelSort_DeptUntil.FormattingEnabled = True
        Me.cboPersonnelSort_DeptUntil.Name = "cboPersonnelSort_DeptUntil"
        '
        'cboPersonnelSort_DeptFrom
        '
        Me.cboPersonnelSort_DeptFrom.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboPersonnelSort_DeptFrom, "cboPersonnelSort_DeptFrom")
        Me.cboPersonnelSort_DeptFrom.FormattingEnabled = True
        Me.cboPersonnelSort_DeptFrom.Name = "cboPersonnelSort_DeptFrom"
        '
        'chkPersonnelSort_Dept
        '
        resources.ApplyResources(Me.chkPersonnelSort_Dept, "chkPersonnelSort_Dept")
        Me.chkPersonnelSort_Dept.Name = "chkPersonnelSort_Dept"
        Me.chkPersonnelSort_Dept.UseVisualStyleBackColor = True
        '
        'cboPersonnelSort_ICNoUntil
        '
        Me.cboPersonnelSort_ICNoUntil.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboPersonnelSort_ICNoUntil, "cboPersonnelSort_ICNoUntil")
        Me.cboPersonnelSort_ICNoUntil.FormattingEnabled = True
        Me.cboPersonnelSort_ICNoUntil.Name = "cboPersonnelSort_ICNoUntil"
        '
        'cboPersonnelSort_ICNoFrom
        '
        Me.cboPersonnelSort_ICNoFrom.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboPersonnelSort_ICNoFrom, "cboPersonnelSort_ICNoFrom")
        Me.cboPersonnelSort_ICNoFrom.FormattingEnabled = True
        Me.cboPersonnelSort_ICNoFrom.Name = "cboPersonnelSort_ICNoFrom"
        '
        'chkPersonnelSort_Name
        '
        resources.ApplyResources(Me.chkPersonnelSort_Name, "chkPersonnelSort_Name")
        Me.chkPersonnelSort_Name.Name = "chkPersonnelSort_Name"
        Me.chkPersonnelSort_Name.UseVisualStyleBackColor = True
        '
        'cboPersonnelSort_NameUntil
        '
        Me.cboPersonnelSort_NameUntil.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboPersonnelSort_NameUntil, "cboPersonnelSort_NameUntil")
        Me.cboPersonnelSort_NameUntil.FormattingEnabled = True
        Me.cboPersonnelSort_NameUntil.Name = "cboPersonnelSort_NameUntil"
        '
        'cboPersonnelSort_NameFrom
        '
        Me.cboPersonnelSort_NameFrom.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboPersonnelSort_NameFrom, "cboPersonnelSort_NameFrom")
        Me.cboPersonnelSort_NameFrom.FormattingEnabled = True
        Me.cboPersonnelSort_NameFrom.Name = "cboPersonnelSort_NameFrom"
        '
        'chkPersonnelSort_ICNo
        '
        resources.ApplyResources(Me.chkPersonnelSort_ICNo, "chkPersonnelSort_ICNo")
        Me.chkPersonnelSort_ICNo.Name = "chkPersonnelSort_ICNo"
        Me.chkPersonnelSort_ICNo.UseVisualStyleBackColor = True
        '
        'cboPersonnelSort_StfUntil
        '
        Me.cboPersonnelSort_StfUntil.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboPersonnelSort_StfUntil, "cboPersonnelSort_StfUntil")
        Me.cboPersonnelSort_StfUntil.FormattingEnabled = True
        Me.cboPersonnelSort_StfUntil.Name = "cboPersonnelSort_StfUntil"
        '
        'cboPersonnelSort_StfFrom
        '
        Me.cboPersonnelSort_StfFrom.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboPersonnelSort_StfFrom, "cboPersonnelSort_StfFrom")
        Me.cboPersonnelSort_StfFrom.FormattingEnabled = True
        Me.cboPersonnelSort_StfFrom.Name = "cboPersonnelSort_StfFrom"
        '
        'lblCardSort_Until
        '
        resources.ApplyResources(Me.lblCardSort_Until, "lblCardSort_Until")
        Me.lblCardSort_Until.Name = "lblCardSort_Until"
        '
        'chkPersonnelSort_StaffNo
        '
        resources.ApplyResources(Me.chkPersonnelSort_StaffNo, "chkPersonnelSort_StaffNo")
        Me.chkPersonnelSort_StaffNo.Name = "chkPersonnelSort_StaffNo"
        Me.chkPersonnelSort_StaffNo.UseVisualStyleBackColor = True
        '
        'lblCardSort_Begin
        '
        resources.ApplyResources(Me.lblCardSort_Begin, "lblCardSort_Begin")
        Me.lblCardSort_Begin.Name = "lblCardSort_Begin"
        '
        'frmRptPersonnel_Sort
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.btnPersonnelSort_Close)
        Me.Controls.Add(Me.btnPersonnelSort_ViewRpt)
        Me.Controls.Add(Me.cboPersonnelSort_Sort)
        Me.Controls.Add(Me.chkPersonnelSort_Sort)
        Me.Controls.Add(Me.cboPersonnelSort_DateJoinedUntil)
        Me.Controls.Add(Me.cboPersonnelSort_DateJoinedFrom)
        Me.Controls.Add(Me.chkPersonnelSort_DateJoined)
        Me.Controls.Add(Me.cboPersonnelSort_PostUntil)
        Me.Controls.Add(Me.cboPersonnelSort_PostFrom)
        Me.Controls.Add(Me.chkPersonnelSort_Post)
        Me.Controls.Add(Me.cboPersonnelSort_DeptUntil)
        Me.Controls.Add(Me.cboPersonnelSort_DeptFrom)
        Me.Controls.Add(Me.chkPersonnelSort_Dept)
        Me.Controls.Add(Me.cboPersonnelSort_ICNoUntil)
        Me.Controls.Add(Me.cboPersonnelSort_ICNoFrom)
        Me.Controls.Add(Me.chkPersonnelSort_Name)
        Me.Controls.Add(Me.cboPersonnelSort_NameUntil)
        Me.Controls.Add(Me.cboPersonnelSort_NameFrom)
        Me.Controls.Add(Me.chkPersonnelSort_ICNo)
        Me.Controls.Add(Me.cboPersonnelSort_StfUntil)
        Me.Controls.Add(Me.cboPersonnelSort_StfFrom)
        Me.Controls.Add(Me.lblCardSort_Until)
        Me.Controls.Add(Me.chkPersonnelSort_StaffNo)
        Me.Controls.Add(Me.lblCardSort_Begin)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmRptPersonnel_Sort"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnPersonnelSort_Close As System.Windows.Forms.Button
    Friend WithEvents btnPersonnelSort_ViewRpt As System.Windows.Forms.Button
    Friend WithEvents cboPersonnelSort_Sort As System.Windows.Forms.ComboBox
    Friend WithEvents chkPersonnelSort_Sort As System.Windows.Forms.CheckBox
    Friend WithEvents cboPersonnelSort_DateJoinedUntil As System.Windows.Forms.ComboBox
    Friend WithEvents cboPersonnelSort_DateJoinedFrom As System.Windows.Forms.ComboBox
    Friend WithEvents chkPersonnelSort_DateJoined As System.Windows.Forms.CheckBox
    Friend WithEvents cboPersonnelSort_PostUntil As System.Windows.Forms.ComboBox
    Friend WithEvents cboPersonnelSort_PostFrom As System.Windows.Forms.ComboBox
    Friend WithEvents chkPersonnelSort_Post As System.Windows.Forms.CheckBox
    Friend WithEvents cboPersonnelSort_DeptUntil As System.Windows.Forms.ComboBox
    Friend WithEvents cboPersonnelSort_DeptFrom As System.Windows.Forms.ComboBox
    Friend WithEvents chkPersonnelSort_Dept As System.Windows.Forms.CheckBox
    Friend WithEvents cboPersonnelSort_ICNoUntil As System.Windows.Forms.ComboBox
    Friend WithEvents cboPersonnelSort_ICNoFrom As System.Windows.Forms.ComboBox
    Friend WithEvents chkPersonnelSort_Name As System.Windows.Forms.CheckBox
    Friend WithEvents cboPersonnelSort_NameUntil As System.Windows.Forms.ComboBox
    Friend WithEvents cboPersonnelSort_NameFrom As System.Windows.Forms.ComboBox
    Friend WithEvents chkPersonnelSort_ICNo As System.Windows.Forms.CheckBox
    Friend WithEvents cboPersonnelSort_StfUntil As System.Windows.Forms.ComboBox
    Friend WithEvents cboPersonnelSort_StfFrom As System.Windows.Forms.ComboBox
    Friend WithEvents lblCardSort_Until As System.Windows.Forms.Label
    Friend WithEvents chkPersonnelSort_StaffNo As System.Windows.Forms.CheckBox
    Friend WithEvents lblCardSort_Begin As System.Windows.Forms.Label
End Class
