<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFloorZone_Info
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFloorZone_Info))
        Me.lblFloorZone_Tag = New System.Windows.Forms.Label()
        Me.txtFloorZone_Tag = New System.Windows.Forms.TextBox()
        Me.lblFloorZone_Monday = New System.Windows.Forms.Label()
        Me.lblFloorZone_Tuesday = New System.Windows.Forms.Label()
        Me.lblFloorZone_Wednesday = New System.Windows.Forms.Label()
        Me.lblFloorZone_Thursday = New System.Windows.Forms.Label()
        Me.lblFloorZone_Friday = New System.Windows.Forms.Label()
        Me.lblFloorZone_Saturday = New System.Windows.Forms.Label()
        Me.lblFloorZone_Sunday = New System.Windows.Forms.Label()
        Me.lblFloorZone_Holiday = New System.Windows.Forms.Label()
        Me.lblFloorZone_FlrSelTag = New System.Windows.Forms.Label()
        Me.txtFloorZone_MonFlrSelTag = New System.Windows.Forms.TextBox()
        Me.txtFloorZone_TueFlrSelTag = New System.Windows.Forms.TextBox()
        Me.txtFloorZone_WedFlrSelTag = New System.Windows.Forms.TextBox()
        Me.txtFloorZone_ThuFlrSelTag = New System.Windows.Forms.TextBox()
        Me.txtFloorZone_FriFlrSelTag = New System.Windows.Forms.TextBox()
        Me.txtFloorZone_SatFlrSelTag = New System.Windows.Forms.TextBox()
        Me.txtFloorZone_SunFlrSelTag = New System.Windows.Forms.TextBox()
        Me.txtFloorZone_HolFlrSelTag = New System.Windows.Forms.TextBox()
        Me.txtFloorZone_FloorsHol = New System.Windows.Forms.TextBox()
        Me.txtFloorZone_FloorsSun = New System.Windows.Forms.TextBox()
        Me.txtFloorZone_FloorsSat = New System.Windows.Forms.TextBox()
        Me.txtFloorZone_FloorsFri = New System.Windows.Forms.TextBox()
        Me.txtFloorZone_FloorsThu = New System.Windows.Forms.TextBox()
        Me.txtFloorZone_FloorsWed = New System.Windows.Forms.TextBox()
        Me.txtFloorZone_FloorsTue = New System.Windows.Forms.TextBox()
        Me.txtFloorZone_FloorsMon = New System.Windows.Forms.TextBox()
        Me.lblFloorZone_Floors = New System.Windows.Forms.Label()
        Me.btnFloorZone_ModifyMon = New System.Windows.Forms.Button()
        Me.btnFloorZone_ModifyTue = New System.Windows.Forms.Button()
        Me.btnFloorZone_ModifyWed = New System.Windows.Forms.Button()
        Me.btnFloorZone_ModifyThu = New System.Windows.Forms.Button()
        Me.btnFloorZone_ModifyFri = New System.Windows.Forms.Button()
        Me.btnFloorZone_ModifySat = New System.Windows.Forms.Button()
        Me.btnFloorZone_ModifySun = New System.Windows.Forms.Button()
        Me.btnFloorZone_ModifyHol = New System.Windows.Forms.Button()
        Me.btnFloorZone_ModifyAll = New System.Windows.Forms.Button()
        Me.btnFloorZone_OK = New System.Windows.Forms.Button()
        Me.btnFloorZone_Cancel = New System.Windows.Forms.Button()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lblFloorZone_Tag
        '
        resources.ApplyResources(Me.lblFloorZone_Tag, "lblFloorZone_Tag")
        Me.lblFloorZone_Tag.Name = "lblFloorZone_Tag"
        '
        'txtFloorZone_Tag
        '
        resources.ApplyResources(Me.txtFloorZone_Tag, "txtFloorZone_Tag")
        Me.txtFloorZone_Tag.Name = "txtFloorZone_Tag"
        '
        'lblFloorZone_Monday
        '
        resources.ApplyResources(Me.lblFloorZone_Monday, "lblFloorZone_Monday")
        Me.lblFloorZone_Monday.Name = "lblFloorZone_Monday"
        '
        'lblFloorZone_Tuesday
        '
        resources.ApplyResources(Me.lblFloorZone_Tuesday, "lblFloorZone_Tuesday")
        Me.lblFloorZone_Tuesday.Name = "lblFloorZone_Tuesday"
        '
        'lblFloorZone_Wednesday
        '
        resources.ApplyResources(Me.lblFloorZone_Wednesday, "lblFloorZone_Wednesday")
        Me.lblFloorZone_Wednesday.Name = "lblFloorZone_Wednesday"
        '
        'lblFloorZone_Thursday
        '
        resources.ApplyResources(Me.lblFloorZone_Thursday, "lblFloorZone_Thursday")
        Me.lblFloorZone_Thursday.Name = "lblFloorZone_Thursday"
        '
        'lblFloorZone_Friday
        '
        resources.ApplyResources(Me.lblFloorZone_Friday, "lblFloorZone_Friday")
        Me.lblFloorZone_Friday.Name = "lblFloorZone_Friday"
        '
        'lblFloorZone_Saturday
        '
        resources.ApplyResources(Me.lblFloorZone_Saturday, "lblFloorZone_Saturday")
        Me.lblFloorZone_Saturday.Name = "lblFloorZone_Saturday"
        '
        'lblFloorZone_Sunday
        '
        resources.ApplyResources(Me.lblFloorZone_Sunday, "lblFloorZone_Sunday")
        Me.lblFloorZone_Sunday.Name = "lblFloorZone_Sunday"
        '
        'lblFloorZone_Holiday
        '
        resources.ApplyResources(Me.lblFloorZone_Holiday, "lblFloorZone_Holiday")
        Me.lblFloorZone_Holiday.Name = "lblFloorZone_Holiday"
        '
        'lblFloorZone_FlrSelTag
        '
        resources.ApplyResources(Me.lblFloorZone_FlrSelTag, "lblFloorZone_FlrSelTag")
        Me.lblFloorZone_FlrSelTag.Name = "lblFloorZone_FlrSelTag"
        '
        'txtFloorZone_MonFlrSelTag
        '
        Me.txtFloorZone_MonFlrSelTag.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtFloorZone_MonFlrSelTag, "txtFloorZone_MonFlrSelTag")
        Me.txtFloorZone_MonFlrSelTag.Name = "txtFloorZone_MonFlrSelTag"
        Me.txtFloorZone_MonFlrSelTag.ReadOnly = True
        '
        'txtFloorZone_TueFlrSelTag
        '
        Me.txtFloorZone_TueFlrSelTag.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtFloorZone_TueFlrSelTag, "txtFloorZone_TueFlrSelTag")
        Me.txtFloorZone_TueFlrSelTag.Name = "txtFloorZone_TueFlrSelTag"
        Me.txtFloorZone_TueFlrSelTag.ReadOnly = True
        '
        'txtFloorZone_WedFlrSelTag
        '
        Me.txtFloorZone_WedFlrSelTag.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtFloorZone_WedFlrSelTag, "txtFloorZone_WedFlrSelTag")
        Me.txtFloorZone_WedFlrSelTag.Name = "txtFloorZone_WedFlrSelTag"
        Me.txtFloorZone_WedFlrSelTag.ReadOnly = True
        '
        'txtFloorZone_ThuFlrSelTag
        '
        Me.txtFloorZone_ThuFlrSelTag.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtFloorZone_ThuFlrSelTag, "txtFloorZone_ThuFlrSelTag")
        Me.txtFloorZone_ThuFlrSelTag.Name = "txtFloorZone_ThuFlrSelTag"
        Me.txtFloorZone_ThuFlrSelTag.ReadOnly = True
        '
        'txtFloorZone_FriFlrSelTag
        '
        Me.txtFloorZone_FriFlrSelTag.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtFloorZone_FriFlrSelTag, "txtFloorZone_FriFlrSelTag")
        Me.txtFloorZone_FriFlrSelTag.Name = "txtFloorZone_FriFlrSelTag"
        Me.txtFloorZone_FriFlrSelTag.ReadOnly = True
        '
        'txtFloorZone_SatFlrSelTag
        '
        Me.txtFloorZone_SatFlrSelTag.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtFloorZone_SatFlrSelTag, "txtFloorZone_SatFlrSelTag")
        Me.txtFloorZone_SatFlrSelTag.Name = "txtFloorZone_SatFlrSelTag"
        Me.txtFloorZone_SatFlrSelTag.ReadOnly = True
        '
        'txtFloorZone_SunFlrSelTag
        '
        Me.txtFloorZone_SunFlrSelTag.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtFloorZone_SunFlrSelTag, "txtFloorZone_SunFlrSelTag")
        Me.txtFloorZone_SunFlrSelTag.Name = "txtFloorZone_SunFlrSelTag"
        Me.txtFloorZone_SunFlrSelTag.ReadOnly = True
        '
        'txtFloorZone_HolFlrSelTag
        '
        Me.txtFloorZone_HolFlrSelTag.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtFloorZone_HolFlrSelTag, "txtFloorZone_HolFlrSelTag")
        Me.txtFloorZone_HolFlrSelTag.Name = "txtFloorZone_HolFlrSelTag"
        Me.txtFloorZone_HolFlrSelTag.ReadOnly = True
        '
        'txtFloorZone_FloorsHol
        '
        Me.txtFloorZone_FloorsHol.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtFloorZone_FloorsHol, "txtFloorZone_FloorsHol")
        Me.txtFloorZone_FloorsHol.Name = "txtFloorZone_FloorsHol"
        Me.txtFloorZone_FloorsHol.ReadOnly = True
        '
        'txtFloorZone_FloorsSun
        '
        Me.txtFloorZone_FloorsSun.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtFloorZone_FloorsSun, "txtFloorZone_FloorsSun")
        Me.txtFloorZone_FloorsSun.Name = "txtFloorZone_FloorsSun"
        Me.txtFloorZone_FloorsSun.ReadOnly = True
        '
        'txtFloorZone_FloorsSat
        '
        Me.txtFloorZone_FloorsSat.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtFloorZone_FloorsSat, "txtFloorZone_FloorsSat")
        Me.txtFloorZone_FloorsSat.Name = "txtFloorZone_FloorsSat"
        Me.txtFloorZone_FloorsSat.ReadOnly = True
        '
        'txtFloorZone_FloorsFri
        '
        Me.txtFloorZone_FloorsFri.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtFloorZone_FloorsFri, "txtFloorZone_FloorsFri")
        Me.txtFloorZone_FloorsFri.Name = "txtFloorZone_FloorsFri"
        Me.txtFloorZone_FloorsFri.ReadOnly = True
        '
        'txtFloorZone_FloorsThu
        '
        Me.txtFloorZone_FloorsThu.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtFloorZone_FloorsThu, "txtFloorZone_FloorsThu")
        Me.txtFloorZone_FloorsThu.Name = "txtFloorZone_FloorsThu"
        Me.txtFloorZone_FloorsThu.ReadOnly = True
        '
        'txtFloorZone_FloorsWed
        '
        Me.txtFloorZone_FloorsWed.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtFloorZone_FloorsWed, "txtFloorZone_FloorsWed")
        Me.txtFloorZone_FloorsWed.Name = "txtFloorZone_FloorsWed"
        Me.txtFloorZone_FloorsWed.ReadOnly = True
        '
        'txtFloorZone_FloorsTue
        '
        Me.txtFloorZone_FloorsTue.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtFloorZone_FloorsTue, "txtFloorZone_FloorsTue")
        Me.txtFloorZone_FloorsTue.Name = "txtFloorZone_FloorsTue"
        Me.txtFloorZone_FloorsTue.ReadOnly = True
        '
        'txtFloorZone_FloorsMon
        '
        Me.txtFloorZone_FloorsMon.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtFloorZone_FloorsMon, "txtFloorZone_FloorsMon")
        Me.txtFloorZone_FloorsMon.Name = "txtFloorZone_FloorsMon"
        Me.txtFloorZone_FloorsMon.ReadOnly = True
        '
        'lblFloorZone_Floors
        '
        resources.ApplyResources(Me.lblFloorZone_Floors, "lblFloorZone_Floors")
        Me.lblFloorZone_Floors.Name = "lblFloorZone_Floors"
        '
        'btnFloorZone_ModifyMon
        '
        resources.ApplyResources(Me.btnFloorZone_ModifyMon, "btnFloorZone_ModifyMon")
        Me.btnFloorZone_ModifyMon.Name = "btnFloorZone_ModifyMon"
        Me.btnFloorZone_ModifyMon.UseVisualStyleBackColor = True
        '
        'btnFloorZone_ModifyTue
        '
        resources.ApplyResources(Me.btnFloorZone_ModifyTue, "btnFloorZone_ModifyTue")
        Me.btnFloorZone_ModifyTue.Name = "btnFloorZone_ModifyTue"
        Me.btnFloorZone_ModifyTue.UseVisualStyleBackColor = True
        '
        'btnFloorZone_ModifyWed
        '
        resources.ApplyResources(Me.btnFloorZone_ModifyWed, "btnFloorZone_ModifyWed")
        Me.btnFloorZone_ModifyWed.Name = "btnFloorZone_ModifyWed"
        Me.btnFloorZone_ModifyWed.UseVisualStyleBackColor = True
        '
        'btnFloorZone_ModifyThu
        '
        resources.ApplyResources(Me.btnFloorZone_ModifyThu, "btnFloorZone_ModifyThu")
        Me.btnFloorZone_ModifyThu.Name = "btnFloorZone_ModifyThu"
        Me.btnFloorZone_ModifyThu.UseVisualStyleBackColor = True
        '
        'btnFloorZone_ModifyFri
        '
        resources.ApplyResources(Me.btnFloorZone_ModifyFri, "btnFloorZone_ModifyFri")
        Me.btnFloorZone_ModifyFri.Name = "btnFloorZone_ModifyFri"
        Me.btnFloorZone_ModifyFri.UseVisualStyleBackColor = True
        '
        'btnFloorZone_ModifySat
        '
        resources.ApplyResources(Me.btnFloorZone_ModifySat, "btnFloorZone_ModifySat")
        Me.btnFloorZone_ModifySat.Name = "btnFloorZone_ModifySat"
        Me.btnFloorZone_ModifySat.UseVisualStyleBackColor = True
        '
        'btnFloorZone_ModifySun
        '
        resources.ApplyResources(Me.btnFloorZone_ModifySun, "btnFloorZone_ModifySun")
        Me.btnFloorZone_ModifySun.Name = "btnFloorZone_ModifySun"
        Me.btnFloorZone_ModifySun.UseVisualStyleBackColor = True
        '
        'btnFloorZone_ModifyHol
        '
        resources.ApplyResources(Me.btnFloorZone_ModifyHol, "btnFloorZone_ModifyHol")
        Me.btnFloorZone_ModifyHol.Name = "btnFloorZone_ModifyHol"
        Me.btnFloorZone_ModifyHol.UseVisualStyleBackColor = True
        '
        'btnFloorZone_ModifyAll
        '
        resources.ApplyResources(Me.btnFloorZone_ModifyAll, "btnFloorZone_ModifyAll")
        Me.btnFloorZone_ModifyAll.Name = "btnFloorZone_ModifyAll"
        Me.btnFloorZone_ModifyAll.UseVisualStyleBackColor = True
        '
        'btnFloorZone_OK
        '
        resources.ApplyResources(Me.btnFloorZone_OK, "btnFloorZone_OK")
        Me.btnFloorZone_OK.Name = "btnFloorZone_OK"
        Me.btnFloorZone_OK.UseVisualStyleBackColor = True
        '
        'btnFloorZone_Cancel
        '
        resources.ApplyResources(Me.btnFloorZone_Cancel, "btnFloorZone_Cancel")
        Me.btnFloorZone_Cancel.Name = "btnFloorZone_Cancel"
        Me.btnFloorZone_Cancel.UseVisualStyleBackColor = True
        '
        'Label15
        '
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.BackColor = System.Drawing.SystemColors.Control
        Me.Label15.ForeColor = System.Drawing.Color.Red
        Me.Label15.Name = "Label15"
        '
        'frmFloorZone_Info
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.btnFloorZone_Cancel)
        Me.Controls.Add(Me.btnFloorZone_OK)
        Me.Controls.Add(Me.btnFloorZone_ModifyAll)
        Me.Controls.Add(Me.btnFloorZone_ModifyHol)
        Me.Controls.Add(Me.btnFloorZone_ModifySun)
        Me.Controls.Add(Me.btnFloorZone_ModifySat)
        Me.Controls.Add(Me.btnFloorZone_ModifyFri)
        Me.Controls.Add(Me.btnFloorZone_ModifyThu)
        Me.Controls.Add(Me.btnFloorZone_ModifyWed)
        Me.Controls.Add(Me.btnFloorZone_ModifyTue)
        Me.Controls.Add(Me.btnFloorZone_ModifyMon)
        Me.Controls.Add(Me.lblFloorZone_Floors)
        Me.Controls.Add(Me.txtFloorZone_FloorsHol)
        Me.Controls.Add(Me.txtFloorZone_FloorsSun)
        Me.Controls.Add(Me.txtFloorZone_FloorsSat)
        Me.Controls.Add(Me.txtFloorZone_FloorsFri)
        Me.Controls.Add(Me.txtFloorZone_FloorsThu)
        Me.Controls.Add(Me.txtFloorZone_FloorsWed)
        Me.Controls.Add(Me.txtFloorZone_FloorsTue)
        Me.Controls.Add(Me.txtFloorZone_FloorsMon)
        Me.Controls.Add(Me.txtFloorZone_HolFlrSelTag)
        Me.Controls.Add(Me.txtFloorZone_SunFlrSelTag)
        Me.Controls.Add(Me.txtFloorZone_SatFlrSelTag)
        Me.Controls.Add(Me.txtFloorZone_FriFlrSelTag)
        Me.Controls.Add(Me.txtFloorZone_ThuFlrSelTag)
        Me.Controls.Add(Me.txtFloorZone_WedFlrSelTag)
        Me.Controls.Add(Me.txtFloorZone_TueFlrSelTag)
        Me.Controls.Add(Me.txtFloorZone_MonFlrSelTag)
        Me.Controls.Add(Me.lblFloorZone_FlrSelTag)
        Me.Controls.Add(Me.lblFloorZone_Holiday)
        Me.Controls.Add(Me.lblFloorZone_Sunday)
        Me.Controls.Add(Me.lblFloorZone_Saturday)
        Me.Controls.Add(Me.lblFloorZone_Friday)
        Me.Controls.Add(Me.lblFloorZone_Thursday)
        Me.Controls.Add(Me.lblFloorZone_Wednesday)
        Me.Controls.Add(Me.lblFloorZone_Tuesday)
        Me.Controls.Add(Me.lblFloorZone_Monday)
        Me.Controls.Add(Me.txtFloorZone_Tag)
        Me.Controls.Add(Me.lblFloorZone_Tag)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmFloorZone_Info"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblFloorZone_Tag As System.Windows.Forms.Label
    Friend WithEvents txtFloorZone_Tag As System.Windows.Forms.TextBox
    Friend WithEvents lblFloorZone_Monday As System.Windows.Forms.Label
    Friend WithEvents lblFloorZone_Tuesday As System.Windows.Forms.Label
    Friend WithEvents lblFloorZone_Wednesday As System.Windows.Forms.Label
    Friend WithEvents lblFloorZone_Thursday As System.Windows.Forms.Label
    Friend WithEvents lblFloorZone_Friday As System.Windows.Forms.Label
    Friend WithEvents lblFloorZone_Saturday As System.Windows.Forms.Label
    Friend WithEvents lblFloorZone_Sunday As System.Windows.Forms.Label
    Friend WithEvents lblFloorZone_Holiday As System.Windows.Forms.Label
    Friend WithEvents lblFloorZone_FlrSelTag As System.Windows.Forms.Label
    Friend WithEvents txtFloorZone_MonFlrSelTag As System.Windows.Forms.TextBox
    Friend WithEvents txtFloorZone_TueFlrSelTag As System.Windows.Forms.TextBox
    Friend WithEvents txtFloorZone_WedFlrSelTag As System.Windows.Forms.TextBox
    Friend WithEvents txtFloorZone_ThuFlrSelTag As System.Windows.Forms.TextBox
    Friend WithEvents txtFloorZone_FriFlrSelTag As System.Windows.Forms.TextBox
    Friend WithEvents txtFloorZone_SatFlrSelTag As System.Windows.Forms.TextBox
    Friend WithEvents txtFloorZone_SunFlrSelTag As System.Windows.Forms.TextBox
    Friend WithEvents txtFloorZone_HolFlrSelTag As System.Windows.Forms.TextBox
    Friend WithEvents txtFloorZone_FloorsHol As System.Windows.Forms.TextBox
    Friend WithEvents txtFloorZone_FloorsSun As System.Windows.Forms.TextBox
    Friend WithEvents txtFloorZone_FloorsSat As System.Windows.Forms.TextBox
    Friend WithEvents txtFloorZone_FloorsFri As System.Windows.Forms.TextBox
    Friend WithEvents txtFloorZone_FloorsThu As System.Windows.Forms.TextBox
    Friend WithEvents txtFloorZone_FloorsWed As System.Windows.Forms.TextBox
    Friend WithEvents txtFloorZone_FloorsTue As System.Windows.Forms.TextBox
    Friend WithEvents txtFloorZone_FloorsMon As System.Windows.Forms.TextBox
    Friend WithEvents lblFloorZone_Floors As System.Windows.Forms.Label
    Friend WithEvents btnFloorZone_ModifyMon As System.Windows.Forms.Button
    Friend WithEvents btnFloorZone_ModifyTue As System.Windows.Forms.Button
    Friend WithEvents btnFloorZone_ModifyWed As System.Windows.Forms.Button
    Friend WithEvents btnFloorZone_ModifyThu As System.Windows.Forms.Button
    Friend WithEvents btnFloorZone_ModifyFri As System.Windows.Forms.Button
    Friend WithEvents btnFloorZone_ModifySat As System.Windows.Forms.Button
    Friend WithEvents btnFloorZone_ModifySun As System.Windows.Forms.Button
    Friend WithEvents btnFloorZone_ModifyHol As System.Windows.Forms.Button
    Friend WithEvents btnFloorZone_ModifyAll As System.Windows.Forms.Button
    Friend WithEvents btnFloorZone_OK As System.Windows.Forms.Button
    Friend WithEvents btnFloorZone_Cancel As System.Windows.Forms.Button
    Friend WithEvents Label15 As System.Windows.Forms.Label
End Class
