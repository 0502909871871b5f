<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCardLocation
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCardLocation))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtCardLocTrace_CardNo = New System.Windows.Forms.TextBox()
        Me.txtCardLocTrace_StaffNo = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtCardLocTrace_Area = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtCardLocTrace_Date = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtCardLocTrace_StaffName = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.picCardLocTrace_Photo = New System.Windows.Forms.PictureBox()
        Me.btnCardLocTrace_Search = New System.Windows.Forms.Button()
        Me.btnCardLocTrace_Close = New System.Windows.Forms.Button()
        Me.btnCardLocTrace_ShowMap = New System.Windows.Forms.Button()
        Me.btnCardLocTrace_Report = New System.Windows.Forms.Button()
        Me.cboCardLocTrace_CardNo = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtCardLocTrace_Time = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        CType(Me.picCardLocTrace_Photo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'txtCardLocTrace_CardNo
        '
        resources.ApplyResources(Me.txtCardLocTrace_CardNo, "txtCardLocTrace_CardNo")
        Me.txtCardLocTrace_CardNo.Name = "txtCardLocTrace_CardNo"
        Me.txtCardLocTrace_CardNo.ReadOnly = True
        '
        'txtCardLocTrace_StaffNo
        '
        resources.ApplyResources(Me.txtCardLocTrace_StaffNo, "txtCardLocTrace_StaffNo")
        Me.txtCardLocTrace_StaffNo.Name = "txtCardLocTrace_StaffNo"
        Me.txtCardLocTrace_StaffNo.ReadOnly = True
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'txtCardLocTrace_Area
        '
        resources.ApplyResources(Me.txtCardLocTrace_Area, "txtCardLocTrace_Area")
        Me.txtCardLocTrace_Area.Name = "txtCardLocTrace_Area"
        Me.txtCardLocTrace_Area.ReadOnly = True
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'txtCardLocTrace_Date
        '
        resources.ApplyResources(Me.txtCardLocTrace_Date, "txtCardLocTrace_Date")
        Me.txtCardLocTrace_Date.Name = "txtCardLocTrace_Date"
        Me.txtCardLocTrace_Date.ReadOnly = True
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'txtCardLocTrace_StaffName
        '
        resources.ApplyResources(Me.txtCardLocTrace_StaffName, "txtCardLocTrace_StaffName")
        Me.txtCardLocTrace_StaffName.Name = "txtCardLocTrace_StaffName"
        Me.txtCardLocTrace_StaffName.ReadOnly = True
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'picCardLocTrace_Photo
        '
        Me.picCardLocTrace_Photo.Image = My.Resources.Resources.NoPhoto
        Me.picCardLocTrace_Photo.InitialImage = My.Resources.Resources.NoPhoto
        resources.ApplyResources(Me.picCardLocTrace_Photo, "picCardLocTrace_Photo")
        Me.picCardLocTrace_Photo.Name = "picCardLocTrace_Photo"
        Me.picCardLocTrace_Photo.TabStop = False
        '
        'btnCardLocTrace_Search
        '
        resources.ApplyResources(Me.btnCardLocTrace_Search, "btnCardLocTrace_Search")
        Me.btnCardLocTrace_Search.Name = "btnCardLocTrace_Search"
        Me.btnCardLocTrace_Search.UseVisualStyleBackColor = True
        '
        'btnCardLocTrace_Close
        '
        resources.ApplyResources(Me.btnCardLocTrace_Close, "btnCardLocTrace_Close")
        Me.btnCardLocTrace_Close.Name = "btnCardLocTrace_Close"
        Me.btnCardLocTrace_Close.UseVisualStyleBackColor = True
        '
        'btnCardLocTrace_ShowMap
        '
        resources.ApplyResources(Me.btnCardLocTrace_ShowMap, "btnCardLocTrace_ShowMap")
        Me.btnCardLocTrace_ShowMap.Name = "btnCardLocTrace_ShowMap"
        Me.btnCardLocTrace_ShowMap.UseVisualStyleBackColor = True
        '
        'btnCardLocTrace_Report
        '
        resources.ApplyResources(Me.btnCardLocTrace_Report, "btnCardLocTrace_Report")
        Me.btnCardLocTrace_Report.Name = "btnCardLocTrace_Report"
        Me.btnCardLocTrace_Report.UseVisualStyleBackColor = True
        '
        'cboCardLocTrace_CardNo
        '
        Me.cboCardLocTrace_CardNo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cboCardLocTrace_CardNo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboCardLocTrace_CardNo.FormattingEnabled = True
        resources.ApplyResources(Me.cboCardLocTrace_CardNo, "cboCardLocTrace_CardNo")
        Me.cboCardLocTrace_CardNo.Name = "cboCardLocTrace_CardNo"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'txtCardLocTrace_Time
        '
        resources.ApplyResources(Me.txtCardLocTrace_Time, "txtCardLocTrace_Time")
        Me.txtCardLocTrace_Time.Name = "txtCardLocTrace_Time"
        Me.txtCardLocTrace_Time.ReadOnly = True
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'frmCardLocation
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.txtCardLocTrace_Time)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.cboCardLocTrace_CardNo)
        Me.Controls.Add(Me.btnCardLocTrace_Report)
        Me.Controls.Add(Me.btnCardLocTrace_ShowMap)
        Me.Controls.Add(Me.btnCardLocTrace_Close)
        Me.Controls.Add(Me.btnCardLocTrace_Search)
        Me.Controls.Add(Me.picCardLocTrace_Photo)
        Me.Controls.Add(Me.txtCardLocTrace_StaffName)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtCardLocTrace_Date)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtCardLocTrace_Area)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtCardLocTrace_StaffNo)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtCardLocTrace_CardNo)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCardLocation"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        CType(Me.picCardLocTrace_Photo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtCardLocTrace_CardNo As System.Windows.Forms.TextBox
    Friend WithEvents txtCardLocTrace_StaffNo As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtCardLocTrace_Area As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtCardLocTrace_Date As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtCardLocTrace_StaffName As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents picCardLocTrace_Photo As System.Windows.Forms.PictureBox
    Friend WithEvents btnCardLocTrace_Search As System.Windows.Forms.Button
    Friend WithEvents btnCardLocTrace_Close As System.Windows.Forms.Button
    Friend WithEvents btnCardLocTrace_ShowMap As System.Windows.Forms.Button
    Friend WithEvents btnCardLocTrace_Report As System.Windows.Forms.Button
    Friend WithEvents cboCardLocTrace_CardNo As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtCardLocTrace_Time As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
End Class
