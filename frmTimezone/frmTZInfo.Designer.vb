<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTZInfo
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTZInfo))
        Me.txtTZInfo_Tag = New System.Windows.Forms.TextBox
        Me.lblTZInfo_Tag = New System.Windows.Forms.Label
        Me.lblTZInfo_Timer = New System.Windows.Forms.Label
        Me.lblTZInfo_TmrMon = New System.Windows.Forms.Label
        Me.lblTZInfo_TmrTue = New System.Windows.Forms.Label
        Me.lblTZInfo_TmrWed = New System.Windows.Forms.Label
        Me.lblTZInfo_TmrThu = New System.Windows.Forms.Label
        Me.lblTZInfo_TmrFri = New System.Windows.Forms.Label
        Me.lblTZInfo_TmrSat = New System.Windows.Forms.Label
        Me.lblTZInfo_TmrSun = New System.Windows.Forms.Label
        Me.lblTZInfo_TmrHol = New System.Windows.Forms.Label
        Me.lblTZInfo_TmrTag = New System.Windows.Forms.Label
        Me.txtTZInfo_TagMon = New System.Windows.Forms.TextBox
        Me.txtTZInfo_TagTue = New System.Windows.Forms.TextBox
        Me.txtTZInfo_TagWed = New System.Windows.Forms.TextBox
        Me.txtTZInfo_TagThu = New System.Windows.Forms.TextBox
        Me.txtTZInfo_TagFri = New System.Windows.Forms.TextBox
        Me.txtTZInfo_TagSat = New System.Windows.Forms.TextBox
        Me.txtTZInfo_TagSun = New System.Windows.Forms.TextBox
        Me.txtTZInfo_TagHol = New System.Windows.Forms.TextBox
        Me.lblTZInfo_Int1 = New System.Windows.Forms.Label
        Me.lblTZInfo_Int2 = New System.Windows.Forms.Label
        Me.txtTZInfo_Int1Mon = New System.Windows.Forms.TextBox
        Me.txtTZInfo_Int2Mon = New System.Windows.Forms.TextBox
        Me.txtTZInfo_Int2Tue = New System.Windows.Forms.TextBox
        Me.txtTZInfo_Int1Tue = New System.Windows.Forms.TextBox
        Me.txtTZInfo_Int2Wed = New System.Windows.Forms.TextBox
        Me.txtTZInfo_Int1Wed = New System.Windows.Forms.TextBox
        Me.txtTZInfo_Int2Thu = New System.Windows.Forms.TextBox
        Me.txtTZInfo_Int1Thu = New System.Windows.Forms.TextBox
        Me.txtTZInfo_Int2Fri = New System.Windows.Forms.TextBox
        Me.txtTZInfo_Int1Fri = New System.Windows.Forms.TextBox
        Me.txtTZInfo_Int2Sat = New System.Windows.Forms.TextBox
        Me.txtTZInfo_Int1Sat = New System.Windows.Forms.TextBox
        Me.txtTZInfo_Int2Sun = New System.Windows.Forms.TextBox
        Me.txtTZInfo_Int1Sun = New System.Windows.Forms.TextBox
        Me.txtTZInfo_Int2Hol = New System.Windows.Forms.TextBox
        Me.txtTZInfo_Int1Hol = New System.Windows.Forms.TextBox
        Me.btnTZInfo_ModMon = New System.Windows.Forms.Button
        Me.btnTZInfo_ModTue = New System.Windows.Forms.Button
        Me.btnTZInfo_ModWed = New System.Windows.Forms.Button
        Me.btnTZInfo_ModThu = New System.Windows.Forms.Button
        Me.btnTZInfo_ModFri = New System.Windows.Forms.Button
        Me.btnTZInfo_ModSat = New System.Windows.Forms.Button
        Me.btnTZInfo_ModSun = New System.Windows.Forms.Button
        Me.btnTZInfo_ModHol = New System.Windows.Forms.Button
        Me.ttpTZ = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnTZInfo_ModAll = New System.Windows.Forms.Button
        Me.btnTZInfo_OK = New System.Windows.Forms.Button
        Me.btnTZInfo_Cancel = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'txtTZInfo_Tag
        '
        resources.ApplyResources(Me.txtTZInfo_Tag, "txtTZInfo_Tag")
        Me.txtTZInfo_Tag.Name = "txtTZInfo_Tag"
        '
        'lblTZInfo_Tag
        '
        resources.ApplyResources(Me.lblTZInfo_Tag, "lblTZInfo_Tag")
        Me.lblTZInfo_Tag.Name = "lblTZInfo_Tag"
        '
        'lblTZInfo_Timer
        '
        resources.ApplyResources(Me.lblTZInfo_Timer, "lblTZInfo_Timer")
        Me.lblTZInfo_Timer.Name = "lblTZInfo_Timer"
        '
        'lblTZInfo_TmrMon
        '
        resources.ApplyResources(Me.lblTZInfo_TmrMon, "lblTZInfo_TmrMon")
        Me.lblTZInfo_TmrMon.Name = "lblTZInfo_TmrMon"
        '
        'lblTZInfo_TmrTue
        '
        resources.ApplyResources(Me.lblTZInfo_TmrTue, "lblTZInfo_TmrTue")
        Me.lblTZInfo_TmrTue.Name = "lblTZInfo_TmrTue"
        '
        'lblTZInfo_TmrWed
        '
        resources.ApplyResources(Me.lblTZInfo_TmrWed, "lblTZInfo_TmrWed")
        Me.lblTZInfo_TmrWed.Name = "lblTZInfo_TmrWed"
        '
        'lblTZInfo_TmrThu
        '
        resources.ApplyResources(Me.lblTZInfo_TmrThu, "lblTZInfo_TmrThu")
        Me.lblTZInfo_TmrThu.Name = "lblTZInfo_TmrThu"
        '
        'lblTZInfo_TmrFri
        '
        resources.ApplyResources(Me.lblTZInfo_TmrFri, "lblTZInfo_TmrFri")
        Me.lblTZInfo_TmrFri.Name = "lblTZInfo_TmrFri"
        '
        'lblTZInfo_TmrSat
        '
        resources.ApplyResources(Me.lblTZInfo_TmrSat, "lblTZInfo_TmrSat")
        Me.lblTZInfo_TmrSat.Name = "lblTZInfo_TmrSat"
        '
        'lblTZInfo_TmrSun
        '
        resources.ApplyResources(Me.lblTZInfo_TmrSun, "lblTZInfo_TmrSun")
        Me.lblTZInfo_TmrSun.Name = "lblTZInfo_TmrSun"
        '
        'lblTZInfo_TmrHol
        '
        resources.ApplyResources(Me.lblTZInfo_TmrHol, "lblTZInfo_TmrHol")
        Me.lblTZInfo_TmrHol.Name = "lblTZInfo_TmrHol"
        '
        'lblTZInfo_TmrTag
        '
        resources.ApplyResources(Me.lblTZInfo_TmrTag, "lblTZInfo_TmrTag")
        Me.lblTZInfo_TmrTag.Name = "lblTZInfo_TmrTag"
        '
        'txtTZInfo_TagMon
        '
        Me.txtTZInfo_TagMon.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtTZInfo_TagMon, "txtTZInfo_TagMon")
        Me.txtTZInfo_TagMon.Name = "txtTZInfo_TagMon"
        Me.txtTZInfo_TagMon.ReadOnly = True
        '
        'txtTZInfo_TagTue
        '
        Me.txtTZInfo_TagTue.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtTZInfo_TagTue, "txtTZInfo_TagTue")
        Me.txtTZInfo_TagTue.Name = "txtTZInfo_TagTue"
        Me.txtTZInfo_TagTue.ReadOnly = True
        '
        'txtTZInfo_TagWed
        '
        Me.txtTZInfo_TagWed.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtTZInfo_TagWed, "txtTZInfo_TagWed")
        Me.txtTZInfo_TagWed.Name = "txtTZInfo_TagWed"
        Me.txtTZInfo_TagWed.ReadOnly = True
        '
        'txtTZInfo_TagThu
        '
        Me.txtTZInfo_TagThu.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtTZInfo_TagThu, "txtTZInfo_TagThu")
        Me.txtTZInfo_TagThu.Name = "txtTZInfo_TagThu"
        Me.txtTZInfo_TagThu.ReadOnly = True
        '
        'txtTZInfo_TagFri
        '
        Me.txtTZInfo_TagFri.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtTZInfo_TagFri, "txtTZInfo_TagFri")
        Me.txtTZInfo_TagFri.Name = "txtTZInfo_TagFri"
        Me.txtTZInfo_TagFri.ReadOnly = True
        '
        'txtTZInfo_TagSat
        '
        Me.txtTZInfo_TagSat.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtTZInfo_TagSat, "txtTZInfo_TagSat")
        Me.txtTZInfo_TagSat.Name = "txtTZInfo_TagSat"
        Me.txtTZInfo_TagSat.ReadOnly = True
        '
        'txtTZInfo_TagSun
        '
        Me.txtTZInfo_TagSun.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtTZInfo_TagSun, "txtTZInfo_TagSun")
        Me.txtTZInfo_TagSun.Name = "txtTZInfo_TagSun"
        Me.txtTZInfo_TagSun.ReadOnly = True
        '
        'txtTZInfo_TagHol
        '
        Me.txtTZInfo_TagHol.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtTZInfo_TagHol, "txtTZInfo_TagHol")
        Me.txtTZInfo_TagHol.Name = "txtTZInfo_TagHol"
        Me.txtTZInfo_TagHol.ReadOnly = True
        '
        'lblTZInfo_Int1
        '
        resources.ApplyResources(Me.lblTZInfo_Int1, "lblTZInfo_Int1")
        Me.lblTZInfo_Int1.Name = "lblTZInfo_Int1"
        '
        'lblTZInfo_Int2
        '
        resources.ApplyResources(Me.lblTZInfo_Int2, "lblTZInfo_Int2")
        Me.lblTZInfo_Int2.Name = "lblTZInfo_Int2"
        '
        'txtTZInfo_Int1Mon
        '
        Me.txtTZInfo_Int1Mon.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtTZInfo_Int1Mon, "txtTZInfo_Int1Mon")
        Me.txtTZInfo_Int1Mon.Name = "txtTZInfo_Int1Mon"
        Me.txtTZInfo_Int1Mon.ReadOnly = True
        '
        'txtTZInfo_Int2Mon
        '
        Me.txtTZInfo_Int2Mon.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtTZInfo_Int2Mon, "txtTZInfo_Int2Mon")
        Me.txtTZInfo_Int2Mon.Name = "txtTZInfo_Int2Mon"
        Me.txtTZInfo_Int2Mon.ReadOnly = True
        '
        'txtTZInfo_Int2Tue
        '
        Me.txtTZInfo_Int2Tue.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtTZInfo_Int2Tue, "txtTZInfo_Int2Tue")
        Me.txtTZInfo_Int2Tue.Name = "txtTZInfo_Int2Tue"
        Me.txtTZInfo_Int2Tue.ReadOnly = True
        '
        'txtTZInfo_Int1Tue
        '
        Me.txtTZInfo_Int1Tue.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtTZInfo_Int1Tue, "txtTZInfo_Int1Tue")
        Me.txtTZInfo_Int1Tue.Name = "txtTZInfo_Int1Tue"
        Me.txtTZInfo_Int1Tue.ReadOnly = True
        '
        'txtTZInfo_Int2Wed
        '
        Me.txtTZInfo_Int2Wed.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtTZInfo_Int2Wed, "txtTZInfo_Int2Wed")
        Me.txtTZInfo_Int2Wed.Name = "txtTZInfo_Int2Wed"
        Me.txtTZInfo_Int2Wed.ReadOnly = True
        '
        'txtTZInfo_Int1Wed
        '
        Me.txtTZInfo_Int1Wed.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtTZInfo_Int1Wed, "txtTZInfo_Int1Wed")
        Me.txtTZInfo_Int1Wed.Name = "txtTZInfo_Int1Wed"
        Me.txtTZInfo_Int1Wed.ReadOnly = True
        '
        'txtTZInfo_Int2Thu
        '
        Me.txtTZInfo_Int2Thu.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtTZInfo_Int2Thu, "txtTZInfo_Int2Thu")
        Me.txtTZInfo_Int2Thu.Name = "txtTZInfo_Int2Thu"
        Me.txtTZInfo_Int2Thu.ReadOnly = True
        '
        'txtTZInfo_Int1Thu
        '
        Me.txtTZInfo_Int1Thu.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtTZInfo_Int1Thu, "txtTZInfo_Int1Thu")
        Me.txtTZInfo_Int1Thu.Name = "txtTZInfo_Int1Thu"
        Me.txtTZInfo_Int1Thu.ReadOnly = True
        '
        'txtTZInfo_Int2Fri
        '
        Me.txtTZInfo_Int2Fri.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtTZInfo_Int2Fri, "txtTZInfo_Int2Fri")
        Me.txtTZInfo_Int2Fri.Name = "txtTZInfo_Int2Fri"
        Me.txtTZInfo_Int2Fri.ReadOnly = True
        '
        'txtTZInfo_Int1Fri
        '
        Me.txtTZInfo_Int1Fri.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtTZInfo_Int1Fri, "txtTZInfo_Int1Fri")
        Me.txtTZInfo_Int1Fri.Name = "txtTZInfo_Int1Fri"
        Me.txtTZInfo_Int1Fri.ReadOnly = True
        '
        'txtTZInfo_Int2Sat
        '
        Me.txtTZInfo_Int2Sat.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtTZInfo_Int2Sat, "txtTZInfo_Int2Sat")
        Me.txtTZInfo_Int2Sat.Name = "txtTZInfo_Int2Sat"
        Me.txtTZInfo_Int2Sat.ReadOnly = True
        '
        'txtTZInfo_Int1Sat
        '
        Me.txtTZInfo_Int1Sat.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtTZInfo_Int1Sat, "txtTZInfo_Int1Sat")
        Me.txtTZInfo_Int1Sat.Name = "txtTZInfo_Int1Sat"
        Me.txtTZInfo_Int1Sat.ReadOnly = True
        '
        'txtTZInfo_Int2Sun
        '
        Me.txtTZInfo_Int2Sun.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtTZInfo_Int2Sun, "txtTZInfo_Int2Sun")
        Me.txtTZInfo_Int2Sun.Name = "txtTZInfo_Int2Sun"
        Me.txtTZInfo_Int2Sun.ReadOnly = True
        '
        'txtTZInfo_Int1Sun
        '
        Me.txtTZInfo_Int1Sun.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtTZInfo_Int1Sun, "txtTZInfo_Int1Sun")
        Me.txtTZInfo_Int1Sun.Name = "txtTZInfo_Int1Sun"
        Me.txtTZInfo_Int1Sun.ReadOnly = True
        '
        'txtTZInfo_Int2Hol
        '
        Me.txtTZInfo_Int2Hol.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtTZInfo_Int2Hol, "txtTZInfo_Int2Hol")
        Me.txtTZInfo_Int2Hol.Name = "txtTZInfo_Int2Hol"
        Me.txtTZInfo_Int2Hol.ReadOnly = True
        '
        'txtTZInfo_Int1Hol
        '
        Me.txtTZInfo_Int1Hol.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtTZInfo_Int1Hol, "txtTZInfo_Int1Hol")
        Me.txtTZInfo_Int1Hol.Name = "txtTZInfo_Int1Hol"
        Me.txtTZInfo_Int1Hol.ReadOnly = True
        '
        'btnTZInfo_ModMon
        '
        resources.ApplyResources(Me.btnTZInfo_ModMon, "btnTZInfo_ModMon")
        Me.btnTZInfo_ModMon.Name = "btnTZInfo_ModMon"
        Me.ttpTZ.SetToolTip(Me.btnTZInfo_ModMon, resources.GetString("btnTZInfo_ModMon.ToolTip"))
        Me.btnTZInfo_ModMon.UseVisualStyleBackColor = True
        '
        'btnTZInfo_ModTue
        '
        resources.ApplyResources(Me.btnTZInfo_ModTue, "btnTZInfo_ModTue")
        Me.btnTZInfo_ModTue.Name = "btnTZInfo_ModTue"
        Me.ttpTZ.SetToolTip(Me.btnTZInfo_ModTue, resources.GetString("btnTZInfo_ModTue.ToolTip"))
        Me.btnTZInfo_ModTue.UseVisualStyleBackColor = True
        '
        'btnTZInfo_ModWed
        '
        resources.ApplyResources(Me.btnTZInfo_ModWed, "btnTZInfo_ModWed")
        Me.btnTZInfo_ModWed.Name = "btnTZInfo_ModWed"
        Me.ttpTZ.SetToolTip(Me.btnTZInfo_ModWed, resources.GetString("btnTZInfo_ModWed.ToolTip"))
        Me.btnTZInfo_ModWed.UseVisualStyleBackColor = True
        '
        'btnTZInfo_ModThu
        '
        resources.ApplyResources(Me.btnTZInfo_ModThu, "btnTZInfo_ModThu")
        Me.btnTZInfo_ModThu.Name = "btnTZInfo_ModThu"
        Me.ttpTZ.SetToolTip(Me.btnTZInfo_ModThu, resources.GetString("btnTZInfo_ModThu.ToolTip"))
        Me.btnTZInfo_ModThu.UseVisualStyleBackColor = True
        '
        'btnTZInfo_ModFri
        '
        resources.ApplyResources(Me.btnTZInfo_ModFri, "btnTZInfo_ModFri")
        Me.btnTZInfo_ModFri.Name = "btnTZInfo_ModFri"
        Me.ttpTZ.SetToolTip(Me.btnTZInfo_ModFri, resources.GetString("btnTZInfo_ModFri.ToolTip"))
        Me.btnTZInfo_ModFri.UseVisualStyleBackColor = True
        '
        'btnTZInfo_ModSat
        '
        resources.ApplyResources(Me.btnTZInfo_ModSat, "btnTZInfo_ModSat")
        Me.btnTZInfo_ModSat.Name = "btnTZInfo_ModSat"
        Me.ttpTZ.SetToolTip(Me.btnTZInfo_ModSat, resources.GetString("btnTZInfo_ModSat.ToolTip"))
        Me.btnTZInfo_ModSat.UseVisualStyleBackColor = True
        '
        'btnTZInfo_ModSun
        '
        resources.ApplyResources(Me.btnTZInfo_ModSun, "btnTZInfo_ModSun")
        Me.btnTZInfo_ModSun.Name = "btnTZInfo_ModSun"
        Me.ttpTZ.SetToolTip(Me.btnTZInfo_ModSun, resources.GetString("btnTZInfo_ModSun.ToolTip"))
        Me.btnTZInfo_ModSun.UseVisualStyleBackColor = True
        '
        'btnTZInfo_ModHol
        '
        resources.ApplyResources(Me.btnTZInfo_ModHol, "btnTZInfo_ModHol")
        Me.btnTZInfo_ModHol.Name = "btnTZInfo_ModHol"
        Me.ttpTZ.SetToolTip(Me.btnTZInfo_ModHol, resources.GetString("btnTZInfo_ModHol.ToolTip"))
        Me.btnTZInfo_ModHol.UseVisualStyleBackColor = True
        '
        'btnTZInfo_ModAll
        '
        resources.ApplyResources(Me.btnTZInfo_ModAll, "btnTZInfo_ModAll")
        Me.btnTZInfo_ModAll.Name = "btnTZInfo_ModAll"
        Me.btnTZInfo_ModAll.UseVisualStyleBackColor = True
        '
        'btnTZInfo_OK
        '
        resources.ApplyResources(Me.btnTZInfo_OK, "btnTZInfo_OK")
        Me.btnTZInfo_OK.Name = "btnTZInfo_OK"
        Me.btnTZInfo_OK.UseVisualStyleBackColor = True
        '
        'btnTZInfo_Cancel
        '
        resources.ApplyResources(Me.btnTZInfo_Cancel, "btnTZInfo_Cancel")
        Me.btnTZInfo_Cancel.Name = "btnTZInfo_Cancel"
        Me.btnTZInfo_Cancel.UseVisualStyleBackColor = True
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ForeColor = System.Drawing.Color.Red
        Me.Label1.Name = "Label1"
        '
        'frmTZInfo
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnTZInfo_Cancel)
        Me.Controls.Add(Me.btnTZInfo_OK)
        Me.Controls.Add(Me.btnTZInfo_ModAll)
        Me.Controls.Add(Me.btnTZInfo_ModHol)
        Me.Controls.Add(Me.btnTZInfo_ModSun)
        Me.Controls.Add(Me.btnTZInfo_ModSat)
        Me.Controls.Add(Me.btnTZInfo_ModFri)
        Me.Controls.Add(Me.btnTZInfo_ModThu)
        Me.Controls.Add(Me.btnTZInfo_ModWed)
        Me.Controls.Add(Me.btnTZInfo_ModTue)
        Me.Controls.Add(Me.btnTZInfo_ModMon)
        Me.Controls.Add(Me.txtTZInfo_Int2Hol)
        Me.Controls.Add(Me.txtTZInfo_Int1Hol)
        Me.Controls.Add(Me.txtTZInfo_Int2Sun)
        Me.Controls.Add(Me.txtTZInfo_Int1Sun)
        Me.Controls.Add(Me.txtTZInfo_Int2Sat)
        Me.Controls.Add(Me.txtTZInfo_Int1Sat)
        Me.Controls.Add(Me.txtTZInfo_Int2Fri)
        Me.Controls.Add(Me.txtTZInfo_Int1Fri)
        Me.Controls.Add(Me.txtTZInfo_Int2Thu)
        Me.Controls.Add(Me.txtTZInfo_Int1Thu)
        Me.Controls.Add(Me.txtTZInfo_Int2Wed)
        Me.Controls.Add(Me.txtTZInfo_Int1Wed)
        Me.Controls.Add(Me.txtTZInfo_Int2Tue)
        Me.Controls.Add(Me.txtTZInfo_Int1Tue)
        Me.Controls.Add(Me.txtTZInfo_Int2Mon)
        Me.Controls.Add(Me.txtTZInfo_Int1Mon)
        Me.Controls.Add(Me.lblTZInfo_Int2)
        Me.Controls.Add(Me.lblTZInfo_Int1)
        Me.Controls.Add(Me.txtTZInfo_TagHol)
        Me.Controls.Add(Me.txtTZInfo_TagSun)
        Me.Controls.Add(Me.txtTZInfo_TagSat)
        Me.Controls.Add(Me.txtTZInfo_TagFri)
        Me.Controls.Add(Me.txtTZInfo_TagThu)
        Me.Controls.Add(Me.txtTZInfo_TagWed)
        Me.Controls.Add(Me.txtTZInfo_TagTue)
        Me.Controls.Add(Me.txtTZInfo_TagMon)
        Me.Controls.Add(Me.lblTZInfo_TmrTag)
        Me.Controls.Add(Me.lblTZInfo_TmrHol)
        Me.Controls.Add(Me.lblTZInfo_TmrSun)
        Me.Controls.Add(Me.lblTZInfo_TmrSat)
        Me.Controls.Add(Me.lblTZInfo_TmrFri)
        Me.Controls.Add(Me.lblTZInfo_TmrThu)
        Me.Controls.Add(Me.lblTZInfo_TmrWed)
        Me.Controls.Add(Me.lblTZInfo_TmrTue)
        Me.Controls.Add(Me.lblTZInfo_TmrMon)
        Me.Controls.Add(Me.lblTZInfo_Timer)
        Me.Controls.Add(Me.lblTZInfo_Tag)
        Me.Controls.Add(Me.txtTZInfo_Tag)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTZInfo"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtTZInfo_Tag As System.Windows.Forms.TextBox
    Friend WithEvents lblTZInfo_Tag As System.Windows.Forms.Label
    Friend WithEvents lblTZInfo_Timer As System.Windows.Forms.Label
    Friend WithEvents lblTZInfo_TmrMon As System.Windows.Forms.Label
    Friend WithEvents lblTZInfo_TmrTue As System.Windows.Forms.Label
    Friend WithEvents lblTZInfo_TmrWed As System.Windows.Forms.Label
    Friend WithEvents lblTZInfo_TmrThu As System.Windows.Forms.Label
    Friend WithEvents lblTZInfo_TmrFri As System.Windows.Forms.Label
    Friend WithEvents lblTZInfo_TmrSat As System.Windows.Forms.Label
    Friend WithEvents lblTZInfo_TmrSun As System.Windows.Forms.Label
    Friend WithEvents lblTZInfo_TmrHol As System.Windows.Forms.Label
    Friend WithEvents lblTZInfo_TmrTag As System.Windows.Forms.Label
    Friend WithEvents txtTZInfo_TagMon As System.Windows.Forms.TextBox
    Friend WithEvents txtTZInfo_TagTue As System.Windows.Forms.TextBox
    Friend WithEvents txtTZInfo_TagWed As System.Windows.Forms.TextBox
    Friend WithEvents txtTZInfo_TagThu As System.Windows.Forms.TextBox
    Friend WithEvents txtTZInfo_TagFri As System.Windows.Forms.TextBox
    Friend WithEvents txtTZInfo_TagSat As System.Windows.Forms.TextBox
    Friend WithEvents txtTZInfo_TagSun As System.Windows.Forms.TextBox
    Friend WithEvents txtTZInfo_TagHol As System.Windows.Forms.TextBox
    Friend WithEvents lblTZInfo_Int1 As System.Windows.Forms.Label
    Friend WithEvents lblTZInfo_Int2 As System.Windows.Forms.Label
    Friend WithEvents txtTZInfo_Int1Mon As System.Windows.Forms.TextBox
    Friend WithEvents txtTZInfo_Int2Mon As System.Windows.Forms.TextBox
    Friend WithEvents txtTZInfo_Int2Tue As System.Windows.Forms.TextBox
    Friend WithEvents txtTZInfo_Int1Tue As System.Windows.Forms.TextBox
    Friend WithEvents txtTZInfo_Int2Wed As System.Windows.Forms.TextBox
    Friend WithEvents txtTZInfo_Int1Wed As System.Windows.Forms.TextBox
    Friend WithEvents txtTZInfo_Int2Thu As System.Windows.Forms.TextBox
    Friend WithEvents txtTZInfo_Int1Thu As System.Windows.Forms.TextBox
    Friend WithEvents txtTZInfo_Int2Fri As System.Windows.Forms.TextBox
    Friend WithEvents txtTZInfo_Int1Fri As System.Windows.Forms.TextBox
    Friend WithEvents txtTZInfo_Int2Sat As System.Windows.Forms.TextBox
    Friend WithEvents txtTZInfo_Int1Sat As System.Windows.Forms.TextBox
    Friend WithEvents txtTZInfo_Int2Sun As System.Windows.Forms.TextBox
    Friend WithEvents txtTZInfo_Int1Sun As System.Windows.Forms.TextBox
    Friend WithEvents txtTZInfo_Int2Hol As System.Windows.Forms.TextBox
    Friend WithEvents txtTZInfo_Int1Hol As System.Windows.Forms.TextBox
    Friend WithEvents btnTZInfo_ModMon As System.Windows.Forms.Button
    Friend WithEvents btnTZInfo_ModTue As System.Windows.Forms.Button
    Friend WithEvents btnTZInfo_ModWed As System.Windows.Forms.Button
    Friend WithEvents btnTZInfo_ModThu As System.Windows.Forms.Button
    Friend WithEvents btnTZInfo_ModFri As System.Windows.Forms.Button
    Friend WithEvents btnTZInfo_ModSat As System.Windows.Forms.Button
    Friend WithEvents btnTZInfo_ModSun As System.Windows.Forms.Button
    Friend WithEvents btnTZInfo_ModHol As System.Windows.Forms.Button
    Friend WithEvents ttpTZ As System.Windows.Forms.ToolTip
    Friend WithEvents btnTZInfo_ModAll As System.Windows.Forms.Button
    Friend WithEvents btnTZInfo_OK As System.Windows.Forms.Button
    Friend WithEvents btnTZInfo_Cancel As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
