<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTZInfo_VS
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
        Me.components = New System.ComponentModel.Container
        Me.btnTZInfo_Cancel = New System.Windows.Forms.Button
        Me.btnTZInfo_OK = New System.Windows.Forms.Button
        Me.btnTZInfo_ModAll = New System.Windows.Forms.Button
        Me.btnTZInfo_ModHol = New System.Windows.Forms.Button
        Me.btnTZInfo_ModSun = New System.Windows.Forms.Button
        Me.btnTZInfo_ModSat = New System.Windows.Forms.Button
        Me.btnTZInfo_ModFri = New System.Windows.Forms.Button
        Me.ttpTZ = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnTZInfo_ModThu = New System.Windows.Forms.Button
        Me.btnTZInfo_ModWed = New System.Windows.Forms.Button
        Me.btnTZInfo_ModTue = New System.Windows.Forms.Button
        Me.btnTZInfo_ModMon = New System.Windows.Forms.Button
        Me.txtTZInfo_Int2Hol = New System.Windows.Forms.TextBox
        Me.txtTZInfo_Int1Hol = New System.Windows.Forms.TextBox
        Me.txtTZInfo_Int2Sun = New System.Windows.Forms.TextBox
        Me.txtTZInfo_Int1Sun = New System.Windows.Forms.TextBox
        Me.txtTZInfo_Int2Sat = New System.Windows.Forms.TextBox
        Me.txtTZInfo_Int1Sat = New System.Windows.Forms.TextBox
        Me.txtTZInfo_Int2Fri = New System.Windows.Forms.TextBox
        Me.txtTZInfo_Int1Fri = New System.Windows.Forms.TextBox
        Me.txtTZInfo_Int2Thu = New System.Windows.Forms.TextBox
        Me.txtTZInfo_Int1Thu = New System.Windows.Forms.TextBox
        Me.txtTZInfo_Int2Wed = New System.Windows.Forms.TextBox
        Me.txtTZInfo_Int1Wed = New System.Windows.Forms.TextBox
        Me.txtTZInfo_Int2Tue = New System.Windows.Forms.TextBox
        Me.txtTZInfo_Int1Tue = New System.Windows.Forms.TextBox
        Me.txtTZInfo_Int2Mon = New System.Windows.Forms.TextBox
        Me.txtTZInfo_Int1Mon = New System.Windows.Forms.TextBox
        Me.lblTZInfo_Int2 = New System.Windows.Forms.Label
        Me.lblTZInfo_Int1 = New System.Windows.Forms.Label
        Me.txtTZInfo_TagHol = New System.Windows.Forms.TextBox
        Me.txtTZInfo_TagSun = New System.Windows.Forms.TextBox
        Me.txtTZInfo_TagSat = New System.Windows.Forms.TextBox
        Me.txtTZInfo_TagFri = New System.Windows.Forms.TextBox
        Me.txtTZInfo_TagThu = New System.Windows.Forms.TextBox
        Me.txtTZInfo_TagWed = New System.Windows.Forms.TextBox
        Me.txtTZInfo_TagTue = New System.Windows.Forms.TextBox
        Me.txtTZInfo_TagMon = New System.Windows.Forms.TextBox
        Me.lblTZInfo_TmrTag = New System.Windows.Forms.Label
        Me.lblTZInfo_TmrHol = New System.Windows.Forms.Label
        Me.lblTZInfo_TmrSun = New System.Windows.Forms.Label
        Me.lblTZInfo_TmrSat = New System.Windows.Forms.Label
        Me.lblTZInfo_TmrFri = New System.Windows.Forms.Label
        Me.lblTZInfo_TmrThu = New System.Windows.Forms.Label
        Me.lblTZInfo_TmrWed = New System.Windows.Forms.Label
        Me.lblTZInfo_TmrTue = New System.Windows.Forms.Label
        Me.lblTZInfo_TmrMon = New System.Windows.Forms.Label
        Me.lblTZInfo_Timer = New System.Windows.Forms.Label
        Me.lblTZInfo_Tag = New System.Windows.Forms.Label
        Me.txtTZInfo_Tag = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'btnTZInfo_Cancel
        '
        Me.btnTZInfo_Cancel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnTZInfo_Cancel.Location = New System.Drawing.Point(391, 359)
        Me.btnTZInfo_Cancel.Name = "btnTZInfo_Cancel"
        Me.btnTZInfo_Cancel.Size = New System.Drawing.Size(75, 23)
        Me.btnTZInfo_Cancel.TabIndex = 97
        Me.btnTZInfo_Cancel.Text = "Cancel"
        Me.btnTZInfo_Cancel.UseVisualStyleBackColor = True
        '
        'btnTZInfo_OK
        '
        Me.btnTZInfo_OK.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnTZInfo_OK.Location = New System.Drawing.Point(188, 359)
        Me.btnTZInfo_OK.Name = "btnTZInfo_OK"
        Me.btnTZInfo_OK.Size = New System.Drawing.Size(75, 23)
        Me.btnTZInfo_OK.TabIndex = 96
        Me.btnTZInfo_OK.Text = "OK"
        Me.btnTZInfo_OK.UseVisualStyleBackColor = True
        '
        'btnTZInfo_ModAll
        '
        Me.btnTZInfo_ModAll.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnTZInfo_ModAll.Location = New System.Drawing.Point(474, 315)
        Me.btnTZInfo_ModAll.Name = "btnTZInfo_ModAll"
        Me.btnTZInfo_ModAll.Size = New System.Drawing.Size(121, 23)
        Me.btnTZInfo_ModAll.TabIndex = 95
        Me.btnTZInfo_ModAll.Text = "Modify All Timers"
        Me.btnTZInfo_ModAll.UseVisualStyleBackColor = True
        '
        'btnTZInfo_ModHol
        '
        Me.btnTZInfo_ModHol.Enabled = False
        Me.btnTZInfo_ModHol.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnTZInfo_ModHol.Location = New System.Drawing.Point(520, 286)
        Me.btnTZInfo_ModHol.Name = "btnTZInfo_ModHol"
        Me.btnTZInfo_ModHol.Size = New System.Drawing.Size(75, 23)
        Me.btnTZInfo_ModHol.TabIndex = 94
        Me.btnTZInfo_ModHol.Text = "Modify"
        Me.ttpTZ.SetToolTip(Me.btnTZInfo_ModHol, "Modify Holiday Timer")
        Me.btnTZInfo_ModHol.UseVisualStyleBackColor = True
        '
        'btnTZInfo_ModSun
        '
        Me.btnTZInfo_ModSun.Enabled = False
        Me.btnTZInfo_ModSun.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnTZInfo_ModSun.Location = New System.Drawing.Point(520, 257)
        Me.btnTZInfo_ModSun.Name = "btnTZInfo_ModSun"
        Me.btnTZInfo_ModSun.Size = New System.Drawing.Size(75, 23)
        Me.btnTZInfo_ModSun.TabIndex = 93
        Me.btnTZInfo_ModSun.Text = "Modify"
        Me.ttpTZ.SetToolTip(Me.btnTZInfo_ModSun, "Modify Sunday Timer")
        Me.btnTZInfo_ModSun.UseVisualStyleBackColor = True
        '
        'btnTZInfo_ModSat
        '
        Me.btnTZInfo_ModSat.Enabled = False
        Me.btnTZInfo_ModSat.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnTZInfo_ModSat.Location = New System.Drawing.Point(520, 228)
        Me.btnTZInfo_ModSat.Name = "btnTZInfo_ModSat"
        Me.btnTZInfo_ModSat.Size = New System.Drawing.Size(75, 23)
        Me.btnTZInfo_ModSat.TabIndex = 92
        Me.btnTZInfo_ModSat.Text = "Modify"
        Me.ttpTZ.SetToolTip(Me.btnTZInfo_ModSat, "Modify Saturday Timer")
        Me.btnTZInfo_ModSat.UseVisualStyleBackColor = True
        '
        'btnTZInfo_ModFri
        '
        Me.btnTZInfo_ModFri.Enabled = False
        Me.btnTZInfo_ModFri.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnTZInfo_ModFri.Location = New System.Drawing.Point(520, 199)
        Me.btnTZInfo_ModFri.Name = "btnTZInfo_ModFri"
        Me.btnTZInfo_ModFri.Size = New System.Drawing.Size(75, 23)
        Me.btnTZInfo_ModFri.TabIndex = 91
        Me.btnTZInfo_ModFri.Text = "Modify"
        Me.ttpTZ.SetToolTip(Me.btnTZInfo_ModFri, "Modify Friday Timer")
        Me.btnTZInfo_ModFri.UseVisualStyleBackColor = True
        '
        'btnTZInfo_ModThu
        '
        Me.btnTZInfo_ModThu.Enabled = False
        Me.btnTZInfo_ModThu.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnTZInfo_ModThu.Location = New System.Drawing.Point(520, 170)
        Me.btnTZInfo_ModThu.Name = "btnTZInfo_ModThu"
        Me.btnTZInfo_ModThu.Size = New System.Drawing.Size(75, 23)
        Me.btnTZInfo_ModThu.TabIndex = 90
        Me.btnTZInfo_ModThu.Text = "Modify"
        Me.ttpTZ.SetToolTip(Me.btnTZInfo_ModThu, "Modify Thursday Timer")
        Me.btnTZInfo_ModThu.UseVisualStyleBackColor = True
        '
        'btnTZInfo_ModWed
        '
        Me.btnTZInfo_ModWed.Enabled = False
        Me.btnTZInfo_ModWed.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnTZInfo_ModWed.Location = New System.Drawing.Point(520, 141)
        Me.btnTZInfo_ModWed.Name = "btnTZInfo_ModWed"
        Me.btnTZInfo_ModWed.Size = New System.Drawing.Size(75, 23)
        Me.btnTZInfo_ModWed.TabIndex = 89
        Me.btnTZInfo_ModWed.Text = "Modify"
        Me.ttpTZ.SetToolTip(Me.btnTZInfo_ModWed, "Modify Wednesday Timer")
        Me.btnTZInfo_ModWed.UseVisualStyleBackColor = True
        '
        'btnTZInfo_ModTue
        '
        Me.btnTZInfo_ModTue.Enabled = False
        Me.btnTZInfo_ModTue.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnTZInfo_ModTue.Location = New System.Drawing.Point(520, 112)
        Me.btnTZInfo_ModTue.Name = "btnTZInfo_ModTue"
        Me.btnTZInfo_ModTue.Size = New System.Drawing.Size(75, 23)
        Me.btnTZInfo_ModTue.TabIndex = 88
        Me.btnTZInfo_ModTue.Text = "Modify"
        Me.ttpTZ.SetToolTip(Me.btnTZInfo_ModTue, "Modify Tuesday Timer")
        Me.btnTZInfo_ModTue.UseVisualStyleBackColor = True
        '
        'btnTZInfo_ModMon
        '
        Me.btnTZInfo_ModMon.Enabled = False
        Me.btnTZInfo_ModMon.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnTZInfo_ModMon.Location = New System.Drawing.Point(520, 83)
        Me.btnTZInfo_ModMon.Name = "btnTZInfo_ModMon"
        Me.btnTZInfo_ModMon.Size = New System.Drawing.Size(75, 23)
        Me.btnTZInfo_ModMon.TabIndex = 87
        Me.btnTZInfo_ModMon.Text = "Modify"
        Me.ttpTZ.SetToolTip(Me.btnTZInfo_ModMon, "Modify Monday Timer")
        Me.btnTZInfo_ModMon.UseVisualStyleBackColor = True
        '
        'txtTZInfo_Int2Hol
        '
        Me.txtTZInfo_Int2Hol.BackColor = System.Drawing.SystemColors.Window
        Me.txtTZInfo_Int2Hol.Location = New System.Drawing.Point(416, 287)
        Me.txtTZInfo_Int2Hol.Name = "txtTZInfo_Int2Hol"
        Me.txtTZInfo_Int2Hol.ReadOnly = True
        Me.txtTZInfo_Int2Hol.Size = New System.Drawing.Size(78, 20)
        Me.txtTZInfo_Int2Hol.TabIndex = 86
        Me.txtTZInfo_Int2Hol.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtTZInfo_Int1Hol
        '
        Me.txtTZInfo_Int1Hol.BackColor = System.Drawing.SystemColors.Window
        Me.txtTZInfo_Int1Hol.Location = New System.Drawing.Point(315, 287)
        Me.txtTZInfo_Int1Hol.Name = "txtTZInfo_Int1Hol"
        Me.txtTZInfo_Int1Hol.ReadOnly = True
        Me.txtTZInfo_Int1Hol.Size = New System.Drawing.Size(78, 20)
        Me.txtTZInfo_Int1Hol.TabIndex = 85
        Me.txtTZInfo_Int1Hol.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtTZInfo_Int2Sun
        '
        Me.txtTZInfo_Int2Sun.BackColor = System.Drawing.SystemColors.Window
        Me.txtTZInfo_Int2Sun.Location = New System.Drawing.Point(416, 258)
        Me.txtTZInfo_Int2Sun.Name = "txtTZInfo_Int2Sun"
        Me.txtTZInfo_Int2Sun.ReadOnly = True
        Me.txtTZInfo_Int2Sun.Size = New System.Drawing.Size(78, 20)
        Me.txtTZInfo_Int2Sun.TabIndex = 84
        Me.txtTZInfo_Int2Sun.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtTZInfo_Int1Sun
        '
        Me.txtTZInfo_Int1Sun.BackColor = System.Drawing.SystemColors.Window
        Me.txtTZInfo_Int1Sun.Location = New System.Drawing.Point(315, 258)
        Me.txtTZInfo_Int1Sun.Name = "txtTZInfo_Int1Sun"
        Me.txtTZInfo_Int1Sun.ReadOnly = True
        Me.txtTZInfo_Int1Sun.Size = New System.Drawing.Size(78, 20)
        Me.txtTZInfo_Int1Sun.TabIndex = 83
        Me.txtTZInfo_Int1Sun.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtTZInfo_Int2Sat
        '
        Me.txtTZInfo_Int2Sat.BackColor = System.Drawing.SystemColors.Window
        Me.txtTZInfo_Int2Sat.Location = New System.Drawing.Point(416, 229)
        Me.txtTZInfo_Int2Sat.Name = "txtTZInfo_Int2Sat"
        Me.txtTZInfo_Int2Sat.ReadOnly = True
        Me.txtTZInfo_Int2Sat.Size = New System.Drawing.Size(78, 20)
        Me.txtTZInfo_Int2Sat.TabIndex = 82
        Me.txtTZInfo_Int2Sat.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtTZInfo_Int1Sat
        '
        Me.txtTZInfo_Int1Sat.BackColor = System.Drawing.SystemColors.Window
        Me.txtTZInfo_Int1Sat.Location = New System.Drawing.Point(315, 229)
        Me.txtTZInfo_Int1Sat.Name = "txtTZInfo_Int1Sat"
        Me.txtTZInfo_Int1Sat.ReadOnly = True
        Me.txtTZInfo_Int1Sat.Size = New System.Drawing.Size(78, 20)
        Me.txtTZInfo_Int1Sat.TabIndex = 81
        Me.txtTZInfo_Int1Sat.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtTZInfo_Int2Fri
        '
        Me.txtTZInfo_Int2Fri.BackColor = System.Drawing.SystemColors.Window
        Me.txtTZInfo_Int2Fri.Location = New System.Drawing.Point(416, 200)
        Me.txtTZInfo_Int2Fri.Name = "txtTZInfo_Int2Fri"
        Me.txtTZInfo_Int2Fri.ReadOnly = True
        Me.txtTZInfo_Int2Fri.Size = New System.Drawing.Size(78, 20)
        Me.txtTZInfo_Int2Fri.TabIndex = 80
        Me.txtTZInfo_Int2Fri.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtTZInfo_Int1Fri
        '
        Me.txtTZInfo_Int1Fri.BackColor = System.Drawing.SystemColors.Window
        Me.txtTZInfo_Int1Fri.Location = New System.Drawing.Point(315, 200)
        Me.txtTZInfo_Int1Fri.Name = "txtTZInfo_Int1Fri"
        Me.txtTZInfo_Int1Fri.ReadOnly = True
        Me.txtTZInfo_Int1Fri.Size = New System.Drawing.Size(78, 20)
        Me.txtTZInfo_Int1Fri.TabIndex = 79
        Me.txtTZInfo_Int1Fri.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtTZInfo_Int2Thu
        '
        Me.txtTZInfo_Int2Thu.BackColor = System.Drawing.SystemColors.Window
        Me.txtTZInfo_Int2Thu.Location = New System.Drawing.Point(416, 171)
        Me.txtTZInfo_Int2Thu.Name = "txtTZInfo_Int2Thu"
        Me.txtTZInfo_Int2Thu.ReadOnly = True
        Me.txtTZInfo_Int2Thu.Size = New System.Drawing.Size(78, 20)
        Me.txtTZInfo_Int2Thu.TabIndex = 78
        Me.txtTZInfo_Int2Thu.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtTZInfo_Int1Thu
        '
        Me.txtTZInfo_Int1Thu.BackColor = System.Drawing.SystemColors.Window
        Me.txtTZInfo_Int1Thu.Location = New System.Drawing.Point(315, 171)
        Me.txtTZInfo_Int1Thu.Name = "txtTZInfo_Int1Thu"
        Me.txtTZInfo_Int1Thu.ReadOnly = True
        Me.txtTZInfo_Int1Thu.Size = New System.Drawing.Size(78, 20)
        Me.txtTZInfo_Int1Thu.TabIndex = 77
        Me.txtTZInfo_Int1Thu.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtTZInfo_Int2Wed
        '
        Me.txtTZInfo_Int2Wed.BackColor = System.Drawing.SystemColors.Window
        Me.txtTZInfo_Int2Wed.Location = New System.Drawing.Point(416, 142)
        Me.txtTZInfo_Int2Wed.Name = "txtTZInfo_Int2Wed"
        Me.txtTZInfo_Int2Wed.ReadOnly = True
        Me.txtTZInfo_Int2Wed.Size = New System.Drawing.Size(78, 20)
        Me.txtTZInfo_Int2Wed.TabIndex = 76
        Me.txtTZInfo_Int2Wed.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtTZInfo_Int1Wed
        '
        Me.txtTZInfo_Int1Wed.BackColor = System.Drawing.SystemColors.Window
        Me.txtTZInfo_Int1Wed.Location = New System.Drawing.Point(315, 142)
        Me.txtTZInfo_Int1Wed.Name = "txtTZInfo_Int1Wed"
        Me.txtTZInfo_Int1Wed.ReadOnly = True
        Me.txtTZInfo_Int1Wed.Size = New System.Drawing.Size(78, 20)
        Me.txtTZInfo_Int1Wed.TabIndex = 75
        Me.txtTZInfo_Int1Wed.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtTZInfo_Int2Tue
        '
        Me.txtTZInfo_Int2Tue.BackColor = System.Drawing.SystemColors.Window
        Me.txtTZInfo_Int2Tue.Location = New System.Drawing.Point(416, 113)
        Me.txtTZInfo_Int2Tue.Name = "txtTZInfo_Int2Tue"
        Me.txtTZInfo_Int2Tue.ReadOnly = True
        Me.txtTZInfo_Int2Tue.Size = New System.Drawing.Size(78, 20)
        Me.txtTZInfo_Int2Tue.TabIndex = 74
        Me.txtTZInfo_Int2Tue.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtTZInfo_Int1Tue
        '
        Me.txtTZInfo_Int1Tue.BackColor = System.Drawing.SystemColors.Window
        Me.txtTZInfo_Int1Tue.Location = New System.Drawing.Point(315, 113)
        Me.txtTZInfo_Int1Tue.Name = "txtTZInfo_Int1Tue"
        Me.txtTZInfo_Int1Tue.ReadOnly = True
        Me.txtTZInfo_Int1Tue.Size = New System.Drawing.Size(78, 20)
        Me.txtTZInfo_Int1Tue.TabIndex = 73
        Me.txtTZInfo_Int1Tue.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtTZInfo_Int2Mon
        '
        Me.txtTZInfo_Int2Mon.BackColor = System.Drawing.SystemColors.Window
        Me.txtTZInfo_Int2Mon.Location = New System.Drawing.Point(416, 84)
        Me.txtTZInfo_Int2Mon.Name = "txtTZInfo_Int2Mon"
        Me.txtTZInfo_Int2Mon.ReadOnly = True
        Me.txtTZInfo_Int2Mon.Size = New System.Drawing.Size(78, 20)
        Me.txtTZInfo_Int2Mon.TabIndex = 72
        Me.txtTZInfo_Int2Mon.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtTZInfo_Int1Mon
        '
        Me.txtTZInfo_Int1Mon.BackColor = System.Drawing.SystemColors.Window
        Me.txtTZInfo_Int1Mon.Location = New System.Drawing.Point(315, 84)
        Me.txtTZInfo_Int1Mon.Name = "txtTZInfo_Int1Mon"
        Me.txtTZInfo_Int1Mon.ReadOnly = True
        Me.txtTZInfo_Int1Mon.Size = New System.Drawing.Size(78, 20)
        Me.txtTZInfo_Int1Mon.TabIndex = 71
        Me.txtTZInfo_Int1Mon.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblTZInfo_Int2
        '
        Me.lblTZInfo_Int2.AutoSize = True
        Me.lblTZInfo_Int2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblTZInfo_Int2.Location = New System.Drawing.Point(430, 68)
        Me.lblTZInfo_Int2.Name = "lblTZInfo_Int2"
        Me.lblTZInfo_Int2.Size = New System.Drawing.Size(51, 13)
        Me.lblTZInfo_Int2.TabIndex = 70
        Me.lblTZInfo_Int2.Text = "Interval 2"
        '
        'lblTZInfo_Int1
        '
        Me.lblTZInfo_Int1.AutoSize = True
        Me.lblTZInfo_Int1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblTZInfo_Int1.Location = New System.Drawing.Point(329, 68)
        Me.lblTZInfo_Int1.Name = "lblTZInfo_Int1"
        Me.lblTZInfo_Int1.Size = New System.Drawing.Size(51, 13)
        Me.lblTZInfo_Int1.TabIndex = 69
        Me.lblTZInfo_Int1.Text = "Interval 1"
        '
        'txtTZInfo_TagHol
        '
        Me.txtTZInfo_TagHol.BackColor = System.Drawing.SystemColors.Window
        Me.txtTZInfo_TagHol.Location = New System.Drawing.Point(125, 287)
        Me.txtTZInfo_TagHol.Name = "txtTZInfo_TagHol"
        Me.txtTZInfo_TagHol.ReadOnly = True
        Me.txtTZInfo_TagHol.Size = New System.Drawing.Size(170, 20)
        Me.txtTZInfo_TagHol.TabIndex = 68
        '
        'txtTZInfo_TagSun
        '
        Me.txtTZInfo_TagSun.BackColor = System.Drawing.SystemColors.Window
        Me.txtTZInfo_TagSun.Location = New System.Drawing.Point(125, 258)
        Me.txtTZInfo_TagSun.Name = "txtTZInfo_TagSun"
        Me.txtTZInfo_TagSun.ReadOnly = True
        Me.txtTZInfo_TagSun.Size = New System.Drawing.Size(170, 20)
        Me.txtTZInfo_TagSun.TabIndex = 67
        '
        'txtTZInfo_TagSat
        '
        Me.txtTZInfo_TagSat.BackColor = System.Drawing.SystemColors.Window
        Me.txtTZInfo_TagSat.Location = New System.Drawing.Point(125, 229)
        Me.txtTZInfo_TagSat.Name = "txtTZInfo_TagSat"
        Me.txtTZInfo_TagSat.ReadOnly = True
        Me.txtTZInfo_TagSat.Size = New System.Drawing.Size(170, 20)
        Me.txtTZInfo_TagSat.TabIndex = 66
        '
        'txtTZInfo_TagFri
        '
        Me.txtTZInfo_TagFri.BackColor = System.Drawing.SystemColors.Window
        Me.txtTZInfo_TagFri.Location = New System.Drawing.Point(125, 200)
        Me.txtTZInfo_TagFri.Name = "txtTZInfo_TagFri"
        Me.txtTZInfo_TagFri.ReadOnly = True
        Me.txtTZInfo_TagFri.Size = New System.Drawing.Size(170, 20)
        Me.txtTZInfo_TagFri.TabIndex = 65
        '
        'txtTZInfo_TagThu
        '
        Me.txtTZInfo_TagThu.BackColor = System.Drawing.SystemColors.Window
        Me.txtTZInfo_TagThu.Location = New System.Drawing.Point(125, 171)
        Me.txtTZInfo_TagThu.Name = "txtTZInfo_TagThu"
        Me.txtTZInfo_TagThu.ReadOnly = True
        Me.txtTZInfo_TagThu.Size = New System.Drawing.Size(170, 20)
        Me.txtTZInfo_TagThu.TabIndex = 64
        '
        'txtTZInfo_TagWed
        '
        Me.txtTZInfo_TagWed.BackColor = System.Drawing.SystemColors.Window
        Me.txtTZInfo_TagWed.Location = New System.Drawing.Point(125, 142)
        Me.txtTZInfo_TagWed.Name = "txtTZInfo_TagWed"
        Me.txtTZInfo_TagWed.ReadOnly = True
        Me.txtTZInfo_TagWed.Size = New System.Drawing.Size(170, 20)
        Me.txtTZInfo_TagWed.TabIndex = 63
        '
        'txtTZInfo_TagTue
        '
        Me.txtTZInfo_TagTue.BackColor = System.Drawing.SystemColors.Window
        Me.txtTZInfo_TagTue.Location = New System.Drawing.Point(125, 113)
        Me.txtTZInfo_TagTue.Name = "txtTZInfo_TagTue"
        Me.txtTZInfo_TagTue.ReadOnly = True
        Me.txtTZInfo_TagTue.Size = New System.Drawing.Size(170, 20)
        Me.txtTZInfo_TagTue.TabIndex = 62
        '
        'txtTZInfo_TagMon
        '
        Me.txtTZInfo_TagMon.BackColor = System.Drawing.SystemColors.Window
        Me.txtTZInfo_TagMon.Location = New System.Drawing.Point(125, 84)
        Me.txtTZInfo_TagMon.Name = "txtTZInfo_TagMon"
        Me.txtTZInfo_TagMon.ReadOnly = True
        Me.txtTZInfo_TagMon.Size = New System.Drawing.Size(170, 20)
        Me.txtTZInfo_TagMon.TabIndex = 61
        '
        'lblTZInfo_TmrTag
        '
        Me.lblTZInfo_TmrTag.AutoSize = True
        Me.lblTZInfo_TmrTag.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblTZInfo_TmrTag.Location = New System.Drawing.Point(167, 68)
        Me.lblTZInfo_TmrTag.Name = "lblTZInfo_TmrTag"
        Me.lblTZInfo_TmrTag.Size = New System.Drawing.Size(86, 13)
        Me.lblTZInfo_TmrTag.TabIndex = 60
        Me.lblTZInfo_TmrTag.Text = "Timer Tag Name"
        '
        'lblTZInfo_TmrHol
        '
        Me.lblTZInfo_TmrHol.AutoSize = True
        Me.lblTZInfo_TmrHol.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblTZInfo_TmrHol.Location = New System.Drawing.Point(61, 291)
        Me.lblTZInfo_TmrHol.Name = "lblTZInfo_TmrHol"
        Me.lblTZInfo_TmrHol.Size = New System.Drawing.Size(42, 13)
        Me.lblTZInfo_TmrHol.TabIndex = 59
        Me.lblTZInfo_TmrHol.Text = "Holiday"
        '
        'lblTZInfo_TmrSun
        '
        Me.lblTZInfo_TmrSun.AutoSize = True
        Me.lblTZInfo_TmrSun.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblTZInfo_TmrSun.Location = New System.Drawing.Point(60, 262)
        Me.lblTZInfo_TmrSun.Name = "lblTZInfo_TmrSun"
        Me.lblTZInfo_TmrSun.Size = New System.Drawing.Size(43, 13)
        Me.lblTZInfo_TmrSun.TabIndex = 58
        Me.lblTZInfo_TmrSun.Text = "Sunday"
        '
        'lblTZInfo_TmrSat
        '
        Me.lblTZInfo_TmrSat.AutoSize = True
        Me.lblTZInfo_TmrSat.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblTZInfo_TmrSat.Location = New System.Drawing.Point(54, 233)
        Me.lblTZInfo_TmrSat.Name = "lblTZInfo_TmrSat"
        Me.lblTZInfo_TmrSat.Size = New System.Drawing.Size(49, 13)
        Me.lblTZInfo_TmrSat.TabIndex = 57
        Me.lblTZInfo_TmrSat.Text = "Saturday"
        '
        'lblTZInfo_TmrFri
        '
        Me.lblTZInfo_TmrFri.AutoSize = True
        Me.lblTZInfo_TmrFri.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblTZInfo_TmrFri.Location = New System.Drawing.Point(68, 204)
        Me.lblTZInfo_TmrFri.Name = "lblTZInfo_TmrFri"
        Me.lblTZInfo_TmrFri.Size = New System.Drawing.Size(35, 13)
        Me.lblTZInfo_TmrFri.TabIndex = 56
        Me.lblTZInfo_TmrFri.Text = "Friday"
        '
        'lblTZInfo_TmrThu
        '
        Me.lblTZInfo_TmrThu.AutoSize = True
        Me.lblTZInfo_TmrThu.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblTZInfo_TmrThu.Location = New System.Drawing.Point(52, 175)
        Me.lblTZInfo_TmrThu.Name = "lblTZInfo_TmrThu"
        Me.lblTZInfo_TmrThu.Size = New System.Drawing.Size(51, 13)
        Me.lblTZInfo_TmrThu.TabIndex = 55
        Me.lblTZInfo_TmrThu.Text = "Thursday"
        '
        'lblTZInfo_TmrWed
        '
        Me.lblTZInfo_TmrWed.AutoSize = True
        Me.lblTZInfo_TmrWed.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblTZInfo_TmrWed.Location = New System.Drawing.Point(39, 146)
        Me.lblTZInfo_TmrWed.Name = "lblTZInfo_TmrWed"
        Me.lblTZInfo_TmrWed.Size = New System.Drawing.Size(64, 13)
        Me.lblTZInfo_TmrWed.TabIndex = 54
        Me.lblTZInfo_TmrWed.Text = "Wednesday"
        '
        'lblTZInfo_TmrTue
        '
        Me.lblTZInfo_TmrTue.AutoSize = True
        Me.lblTZInfo_TmrTue.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblTZInfo_TmrTue.Location = New System.Drawing.Point(55, 117)
        Me.lblTZInfo_TmrTue.Name = "lblTZInfo_TmrTue"
        Me.lblTZInfo_TmrTue.Size = New System.Drawing.Size(48, 13)
        Me.lblTZInfo_TmrTue.TabIndex = 53
        Me.lblTZInfo_TmrTue.Text = "Tuesday"
        '
        'lblTZInfo_TmrMon
        '
        Me.lblTZInfo_TmrMon.AutoSize = True
        Me.lblTZInfo_TmrMon.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblTZInfo_TmrMon.Location = New System.Drawing.Point(58, 88)
        Me.lblTZInfo_TmrMon.Name = "lblTZInfo_TmrMon"
        Me.lblTZInfo_TmrMon.Size = New System.Drawing.Size(45, 13)
        Me.lblTZInfo_TmrMon.TabIndex = 52
        Me.lblTZInfo_TmrMon.Text = "Monday"
        '
        'lblTZInfo_Timer
        '
        Me.lblTZInfo_Timer.AutoSize = True
        Me.lblTZInfo_Timer.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblTZInfo_Timer.Location = New System.Drawing.Point(70, 68)
        Me.lblTZInfo_Timer.Name = "lblTZInfo_Timer"
        Me.lblTZInfo_Timer.Size = New System.Drawing.Size(33, 13)
        Me.lblTZInfo_Timer.TabIndex = 51
        Me.lblTZInfo_Timer.Text = "Timer"
        '
        'lblTZInfo_Tag
        '
        Me.lblTZInfo_Tag.AutoSize = True
        Me.lblTZInfo_Tag.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblTZInfo_Tag.Location = New System.Drawing.Point(126, 21)
        Me.lblTZInfo_Tag.Name = "lblTZInfo_Tag"
        Me.lblTZInfo_Tag.Size = New System.Drawing.Size(75, 13)
        Me.lblTZInfo_Tag.TabIndex = 50
        Me.lblTZInfo_Tag.Text = "Timezone Tag"
        '
        'txtTZInfo_Tag
        '
        Me.txtTZInfo_Tag.Location = New System.Drawing.Point(237, 18)
        Me.txtTZInfo_Tag.MaxLength = 25
        Me.txtTZInfo_Tag.Name = "txtTZInfo_Tag"
        Me.txtTZInfo_Tag.Size = New System.Drawing.Size(257, 20)
        Me.txtTZInfo_Tag.TabIndex = 49
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Red
        Me.Label1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label1.Location = New System.Drawing.Point(118, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(11, 13)
        Me.Label1.TabIndex = 98
        Me.Label1.Text = "*"
        '
        'frmTZInfo_VS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(634, 401)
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
        Me.Name = "frmTZInfo_VS"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmTZInfo_VS"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnTZInfo_Cancel As System.Windows.Forms.Button
    Friend WithEvents btnTZInfo_OK As System.Windows.Forms.Button
    Friend WithEvents btnTZInfo_ModAll As System.Windows.Forms.Button
    Friend WithEvents btnTZInfo_ModHol As System.Windows.Forms.Button
    Friend WithEvents ttpTZ As System.Windows.Forms.ToolTip
    Friend WithEvents btnTZInfo_ModSun As System.Windows.Forms.Button
    Friend WithEvents btnTZInfo_ModSat As System.Windows.Forms.Button
    Friend WithEvents btnTZInfo_ModFri As System.Windows.Forms.Button
    Friend WithEvents btnTZInfo_ModThu As System.Windows.Forms.Button
    Friend WithEvents btnTZInfo_ModWed As System.Windows.Forms.Button
    Friend WithEvents btnTZInfo_ModTue As System.Windows.Forms.Button
    Friend WithEvents btnTZInfo_ModMon As System.Windows.Forms.Button
    Friend WithEvents txtTZInfo_Int2Hol As System.Windows.Forms.TextBox
    Friend WithEvents txtTZInfo_Int1Hol As System.Windows.Forms.TextBox
    Friend WithEvents txtTZInfo_Int2Sun As System.Windows.Forms.TextBox
    Friend WithEvents txtTZInfo_Int1Sun As System.Windows.Forms.TextBox
    Friend WithEvents txtTZInfo_Int2Sat As System.Windows.Forms.TextBox
    Friend WithEvents txtTZInfo_Int1Sat As System.Windows.Forms.TextBox
    Friend WithEvents txtTZInfo_Int2Fri As System.Windows.Forms.TextBox
    Friend WithEvents txtTZInfo_Int1Fri As System.Windows.Forms.TextBox
    Friend WithEvents txtTZInfo_Int2Thu As System.Windows.Forms.TextBox
    Friend WithEvents txtTZInfo_Int1Thu As System.Windows.Forms.TextBox
    Friend WithEvents txtTZInfo_Int2Wed As System.Windows.Forms.TextBox
    Friend WithEvents txtTZInfo_Int1Wed As System.Windows.Forms.TextBox
    Friend WithEvents txtTZInfo_Int2Tue As System.Windows.Forms.TextBox
    Friend WithEvents txtTZInfo_Int1Tue As System.Windows.Forms.TextBox
    Friend WithEvents txtTZInfo_Int2Mon As System.Windows.Forms.TextBox
    Friend WithEvents txtTZInfo_Int1Mon As System.Windows.Forms.TextBox
    Friend WithEvents lblTZInfo_Int2 As System.Windows.Forms.Label
    Friend WithEvents lblTZInfo_Int1 As System.Windows.Forms.Label
    Friend WithEvents txtTZInfo_TagHol As System.Windows.Forms.TextBox
    Friend WithEvents txtTZInfo_TagSun As System.Windows.Forms.TextBox
    Friend WithEvents txtTZInfo_TagSat As System.Windows.Forms.TextBox
    Friend WithEvents txtTZInfo_TagFri As System.Windows.Forms.TextBox
    Friend WithEvents txtTZInfo_TagThu As System.Windows.Forms.TextBox
    Friend WithEvents txtTZInfo_TagWed As System.Windows.Forms.TextBox
    Friend WithEvents txtTZInfo_TagTue As System.Windows.Forms.TextBox
    Friend WithEvents txtTZInfo_TagMon As System.Windows.Forms.TextBox
    Friend WithEvents lblTZInfo_TmrTag As System.Windows.Forms.Label
    Friend WithEvents lblTZInfo_TmrHol As System.Windows.Forms.Label
    Friend WithEvents lblTZInfo_TmrSun As System.Windows.Forms.Label
    Friend WithEvents lblTZInfo_TmrSat As System.Windows.Forms.Label
    Friend WithEvents lblTZInfo_TmrFri As System.Windows.Forms.Label
    Friend WithEvents lblTZInfo_TmrThu As System.Windows.Forms.Label
    Friend WithEvents lblTZInfo_TmrWed As System.Windows.Forms.Label
    Friend WithEvents lblTZInfo_TmrTue As System.Windows.Forms.Label
    Friend WithEvents lblTZInfo_TmrMon As System.Windows.Forms.Label
    Friend WithEvents lblTZInfo_Timer As System.Windows.Forms.Label
    Friend WithEvents lblTZInfo_Tag As System.Windows.Forms.Label
    Friend WithEvents txtTZInfo_Tag As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label

End Class
