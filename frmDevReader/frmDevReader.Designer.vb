Partial Class frmDevReader
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDevReader))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtDevRdr_RdrTag = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.nudDevRdr_UnitNo = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cboDevRdr_RdrType = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtDevRdr_Desc = New System.Windows.Forms.TextBox()
        Me.cboDevRdr_AreaIn = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblLRT = New System.Windows.Forms.Label()
        Me.txtDevRdr_LRTime = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cboDevRdr_CardDB = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.cboDevRdr_Keypad_Type = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.cboDevRdr_DoorSensor = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.cboDevRdr_LocalAPB = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.cboDevRdr_TZPin = New System.Windows.Forms.ComboBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.cboDevRdr_Card_PIN = New System.Windows.Forms.ComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.cboDevRdr_AutoLR = New System.Windows.Forms.ComboBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.cboDevRdr_LRTZ = New System.Windows.Forms.ComboBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.cboDevRdr_EventType = New System.Windows.Forms.ComboBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtDevRdr_EventDuration = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.btnDevRdr_Save = New System.Windows.Forms.Button()
        Me.btnDevRdr_Close = New System.Windows.Forms.Button()
        Me.cboDevRdr_AreaOut = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtDevRdr_DOT = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.cboDevRdr_TS = New System.Windows.Forms.ComboBox()
        Me.lblDevRdr_TS = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.cboDevRdr_CommType = New System.Windows.Forms.ComboBox()
        Me.scReaderSettings = New System.Windows.Forms.SplitContainer()
        Me.btnDevRdr_Advance = New System.Windows.Forms.Button()
        Me.pnlDevReader_wait = New System.Windows.Forms.Panel()
        Me.lblSysConfig_Testing = New System.Windows.Forms.Label()
        Me.pnlIP = New System.Windows.Forms.Panel()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtIPAddr4th = New System.Windows.Forms.TextBox()
        Me.txtIPAddr3rd = New System.Windows.Forms.TextBox()
        Me.txtIPAddr2nd = New System.Windows.Forms.TextBox()
        Me.txtIPAddr1st = New System.Windows.Forms.TextBox()
        Me.lblIPAddr_TS = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cboDevRdr_CtrlType = New System.Windows.Forms.ComboBox()
        Me.Label23 = New System.Windows.Forms.Label()
        CType(Me.nudDevRdr_UnitNo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.scReaderSettings, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.scReaderSettings.Panel1.SuspendLayout()
        Me.scReaderSettings.Panel2.SuspendLayout()
        Me.scReaderSettings.SuspendLayout()
        Me.pnlDevReader_wait.SuspendLayout()
        Me.pnlIP.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(25, 17)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(52, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Door Tag"
        '
        'txtDevRdr_RdrTag
        '
        Me.txtDevRdr_RdrTag.Location = New System.Drawing.Point(177, 14)
        Me.txtDevRdr_RdrTag.MaxLength = 25
        Me.txtDevRdr_RdrTag.Name = "txtDevRdr_RdrTag"
        Me.txtDevRdr_RdrTag.ShortcutsEnabled = False
        Me.txtDevRdr_RdrTag.Size = New System.Drawing.Size(138, 20)
        Me.txtDevRdr_RdrTag.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(25, 42)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(72, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Door Unit No."
        '
        'nudDevRdr_UnitNo
        '
        Me.nudDevRdr_UnitNo.Location = New System.Drawing.Point(177, 40)
        Me.nudDevRdr_UnitNo.Maximum = New Decimal(New Integer() {128, 0, 0, 0})
        Me.nudDevRdr_UnitNo.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudDevRdr_UnitNo.Name = "nudDevRdr_UnitNo"
        Me.nudDevRdr_UnitNo.Size = New System.Drawing.Size(59, 20)
        Me.nudDevRdr_UnitNo.TabIndex = 3
        Me.nudDevRdr_UnitNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudDevRdr_UnitNo.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(333, 42)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(83, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Controller Model"
        '
        'cboDevRdr_RdrType
        '
        Me.cboDevRdr_RdrType.DropDownHeight = 150
        Me.cboDevRdr_RdrType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDevRdr_RdrType.FormattingEnabled = True
        Me.cboDevRdr_RdrType.IntegralHeight = False
        Me.cboDevRdr_RdrType.Location = New System.Drawing.Point(456, 39)
        Me.cboDevRdr_RdrType.Name = "cboDevRdr_RdrType"
        Me.cboDevRdr_RdrType.Size = New System.Drawing.Size(104, 21)
        Me.cboDevRdr_RdrType.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(25, 97)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(60, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Description"
        '
        'txtDevRdr_Desc
        '
        Me.txtDevRdr_Desc.Location = New System.Drawing.Point(177, 93)
        Me.txtDevRdr_Desc.MaxLength = 255
        Me.txtDevRdr_Desc.Multiline = True
        Me.txtDevRdr_Desc.Name = "txtDevRdr_Desc"
        Me.txtDevRdr_Desc.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDevRdr_Desc.Size = New System.Drawing.Size(383, 58)
        Me.txtDevRdr_Desc.TabIndex = 7
        '
        'cboDevRdr_AreaIn
        '
        Me.cboDevRdr_AreaIn.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDevRdr_AreaIn.FormattingEnabled = True
        Me.cboDevRdr_AreaIn.Location = New System.Drawing.Point(177, 5)
        Me.cboDevRdr_AreaIn.Name = "cboDevRdr_AreaIn"
        Me.cboDevRdr_AreaIn.Size = New System.Drawing.Size(104, 21)
        Me.cboDevRdr_AreaIn.TabIndex = 11
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(24, 8)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(41, 13)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "Area In"
        '
        'lblLRT
        '
        Me.lblLRT.AutoSize = True
        Me.lblLRT.Location = New System.Drawing.Point(312, 9)
        Me.lblLRT.Name = "lblLRT"
        Me.lblLRT.Size = New System.Drawing.Size(99, 13)
        Me.lblLRT.TabIndex = 14
        Me.lblLRT.Text = "Lock Release Time"
        '
        'txtDevRdr_LRTime
        '
        Me.txtDevRdr_LRTime.Location = New System.Drawing.Point(456, 5)
        Me.txtDevRdr_LRTime.MaxLength = 2
        Me.txtDevRdr_LRTime.Name = "txtDevRdr_LRTime"
        Me.txtDevRdr_LRTime.Size = New System.Drawing.Size(59, 20)
        Me.txtDevRdr_LRTime.TabIndex = 15
        Me.txtDevRdr_LRTime.Text = "05"
        Me.txtDevRdr_LRTime.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(525, 9)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(35, 13)
        Me.Label9.TabIndex = 16
        Me.Label9.Text = "(secs)"
        '
        'cboDevRdr_CardDB
        '
        Me.cboDevRdr_CardDB.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDevRdr_CardDB.FormattingEnabled = True
        Me.cboDevRdr_CardDB.Items.AddRange(New Object() {"Enable", "Disable"})
        Me.cboDevRdr_CardDB.Location = New System.Drawing.Point(456, 32)
        Me.cboDevRdr_CardDB.Name = "cboDevRdr_CardDB"
        Me.cboDevRdr_CardDB.Size = New System.Drawing.Size(104, 21)
        Me.cboDevRdr_CardDB.TabIndex = 18
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(312, 37)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(126, 13)
        Me.Label10.TabIndex = 17
        Me.Label10.Text = "Card Database Checking"
        '
        'cboDevRdr_Keypad_Type
        '
        Me.cboDevRdr_Keypad_Type.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDevRdr_Keypad_Type.FormattingEnabled = True
        Me.cboDevRdr_Keypad_Type.Items.AddRange(New Object() {"Default(Pellarex)", "Rosslare AY-D19M"})
        Me.cboDevRdr_Keypad_Type.Location = New System.Drawing.Point(456, 59)
        Me.cboDevRdr_Keypad_Type.Name = "cboDevRdr_Keypad_Type"
        Me.cboDevRdr_Keypad_Type.Size = New System.Drawing.Size(104, 21)
        Me.cboDevRdr_Keypad_Type.TabIndex = 20
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(312, 62)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(70, 13)
        Me.Label11.TabIndex = 19
        Me.Label11.Text = "Keypad Type"
        '
        'cboDevRdr_DoorSensor
        '
        Me.cboDevRdr_DoorSensor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDevRdr_DoorSensor.FormattingEnabled = True
        Me.cboDevRdr_DoorSensor.Items.AddRange(New Object() {"Enable", "Disable"})
        Me.cboDevRdr_DoorSensor.Location = New System.Drawing.Point(177, 86)
        Me.cboDevRdr_DoorSensor.Name = "cboDevRdr_DoorSensor"
        Me.cboDevRdr_DoorSensor.Size = New System.Drawing.Size(104, 21)
        Me.cboDevRdr_DoorSensor.TabIndex = 22
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(24, 89)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(66, 13)
        Me.Label12.TabIndex = 21
        Me.Label12.Text = "Door Sensor"
        '
        'cboDevRdr_LocalAPB
        '
        Me.cboDevRdr_LocalAPB.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDevRdr_LocalAPB.FormattingEnabled = True
        Me.cboDevRdr_LocalAPB.Items.AddRange(New Object() {"Disable", "Enable"})
        Me.cboDevRdr_LocalAPB.Location = New System.Drawing.Point(177, 59)
        Me.cboDevRdr_LocalAPB.Name = "cboDevRdr_LocalAPB"
        Me.cboDevRdr_LocalAPB.Size = New System.Drawing.Size(104, 21)
        Me.cboDevRdr_LocalAPB.TabIndex = 24
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(24, 62)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(104, 13)
        Me.Label13.TabIndex = 23
        Me.Label13.Text = "Local Anti-Passback"
        '
        'cboDevRdr_TZPin
        '
        Me.cboDevRdr_TZPin.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDevRdr_TZPin.Enabled = False
        Me.cboDevRdr_TZPin.FormattingEnabled = True
        Me.cboDevRdr_TZPin.Location = New System.Drawing.Point(456, 140)
        Me.cboDevRdr_TZPin.Name = "cboDevRdr_TZPin"
        Me.cboDevRdr_TZPin.Size = New System.Drawing.Size(104, 21)
        Me.cboDevRdr_TZPin.TabIndex = 26
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(312, 143)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(112, 13)
        Me.Label14.TabIndex = 25
        Me.Label14.Text = "PIN Disable Timezone"
        '
        'cboDevRdr_Card_PIN
        '
        Me.cboDevRdr_Card_PIN.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDevRdr_Card_PIN.FormattingEnabled = True
        Me.cboDevRdr_Card_PIN.Items.AddRange(New Object() {"Disable", "Enable"})
        Me.cboDevRdr_Card_PIN.Location = New System.Drawing.Point(177, 114)
        Me.cboDevRdr_Card_PIN.Name = "cboDevRdr_Card_PIN"
        Me.cboDevRdr_Card_PIN.Size = New System.Drawing.Size(104, 21)
        Me.cboDevRdr_Card_PIN.TabIndex = 28
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(24, 116)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(59, 13)
        Me.Label15.TabIndex = 27
        Me.Label15.Text = "Card + PIN"
        '
        'cboDevRdr_AutoLR
        '
        Me.cboDevRdr_AutoLR.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDevRdr_AutoLR.FormattingEnabled = True
        Me.cboDevRdr_AutoLR.Items.AddRange(New Object() {"Disable", "Enable"})
        Me.cboDevRdr_AutoLR.Location = New System.Drawing.Point(177, 140)
        Me.cboDevRdr_AutoLR.Name = "cboDevRdr_AutoLR"
        Me.cboDevRdr_AutoLR.Size = New System.Drawing.Size(104, 21)
        Me.cboDevRdr_AutoLR.TabIndex = 30
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(24, 143)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(147, 13)
        Me.Label16.TabIndex = 29
        Me.Label16.Text = "Auto Lock Release Timezone"
        '
        'cboDevRdr_LRTZ
        '
        Me.cboDevRdr_LRTZ.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDevRdr_LRTZ.Enabled = False
        Me.cboDevRdr_LRTZ.FormattingEnabled = True
        Me.cboDevRdr_LRTZ.Location = New System.Drawing.Point(177, 167)
        Me.cboDevRdr_LRTZ.Name = "cboDevRdr_LRTZ"
        Me.cboDevRdr_LRTZ.Size = New System.Drawing.Size(104, 21)
        Me.cboDevRdr_LRTZ.TabIndex = 32
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(24, 170)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(122, 13)
        Me.Label17.TabIndex = 31
        Me.Label17.Text = "Lock Release Timezone"
        '
        'cboDevRdr_EventType
        '
        Me.cboDevRdr_EventType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDevRdr_EventType.FormattingEnabled = True
        Me.cboDevRdr_EventType.Items.AddRange(New Object() {"Default", "Valid In", "Valid Out", "Invalid In", "Invalid Out", "Valid PIN", "Invalid PIN", "Door Force Open Alarm", "Door Left Open Alarm", "Push Button", "Buffer Overwrite", "Add Card", "Delete Card", "Reset", "Cold Start", "Wrong Timezone", "Anti-passback Error", "Wrong Customer Code", "Error Read", "Zone Alarm", "Duress Alarm", "Security ON", "Security OFF", "Zone 2", "AC Fail"})
        Me.cboDevRdr_EventType.Location = New System.Drawing.Point(456, 86)
        Me.cboDevRdr_EventType.Name = "cboDevRdr_EventType"
        Me.cboDevRdr_EventType.Size = New System.Drawing.Size(104, 21)
        Me.cboDevRdr_EventType.TabIndex = 34
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(312, 89)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(62, 13)
        Me.Label18.TabIndex = 33
        Me.Label18.Text = "Event Type"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(525, 117)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(35, 13)
        Me.Label19.TabIndex = 37
        Me.Label19.Text = "(secs)"
        '
        'txtDevRdr_EventDuration
        '
        Me.txtDevRdr_EventDuration.Location = New System.Drawing.Point(456, 113)
        Me.txtDevRdr_EventDuration.MaxLength = 2
        Me.txtDevRdr_EventDuration.Name = "txtDevRdr_EventDuration"
        Me.txtDevRdr_EventDuration.Size = New System.Drawing.Size(59, 20)
        Me.txtDevRdr_EventDuration.TabIndex = 36
        Me.txtDevRdr_EventDuration.Text = "99"
        Me.txtDevRdr_EventDuration.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(312, 116)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(78, 13)
        Me.Label20.TabIndex = 35
        Me.Label20.Text = "Event Duration"
        '
        'btnDevRdr_Save
        '
        Me.btnDevRdr_Save.Location = New System.Drawing.Point(149, 40)
        Me.btnDevRdr_Save.Name = "btnDevRdr_Save"
        Me.btnDevRdr_Save.Size = New System.Drawing.Size(120, 30)
        Me.btnDevRdr_Save.TabIndex = 38
        Me.btnDevRdr_Save.Text = "Save Reader Settings"
        Me.btnDevRdr_Save.UseVisualStyleBackColor = True
        '
        'btnDevRdr_Close
        '
        Me.btnDevRdr_Close.Location = New System.Drawing.Point(352, 40)
        Me.btnDevRdr_Close.Name = "btnDevRdr_Close"
        Me.btnDevRdr_Close.Size = New System.Drawing.Size(120, 30)
        Me.btnDevRdr_Close.TabIndex = 39
        Me.btnDevRdr_Close.Text = "Close"
        Me.btnDevRdr_Close.UseVisualStyleBackColor = True
        '
        'cboDevRdr_AreaOut
        '
        Me.cboDevRdr_AreaOut.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDevRdr_AreaOut.FormattingEnabled = True
        Me.cboDevRdr_AreaOut.Location = New System.Drawing.Point(177, 32)
        Me.cboDevRdr_AreaOut.Name = "cboDevRdr_AreaOut"
        Me.cboDevRdr_AreaOut.Size = New System.Drawing.Size(104, 21)
        Me.cboDevRdr_AreaOut.TabIndex = 41
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(24, 35)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(49, 13)
        Me.Label5.TabIndex = 40
        Me.Label5.Text = "Area Out"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(312, 170)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(85, 13)
        Me.Label7.TabIndex = 42
        Me.Label7.Text = "Door Open Time"
        '
        'txtDevRdr_DOT
        '
        Me.txtDevRdr_DOT.Location = New System.Drawing.Point(456, 168)
        Me.txtDevRdr_DOT.MaxLength = 2
        Me.txtDevRdr_DOT.Name = "txtDevRdr_DOT"
        Me.txtDevRdr_DOT.Size = New System.Drawing.Size(59, 20)
        Me.txtDevRdr_DOT.TabIndex = 43
        Me.txtDevRdr_DOT.Text = "05"
        Me.txtDevRdr_DOT.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(525, 170)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(35, 13)
        Me.Label21.TabIndex = 44
        Me.Label21.Text = "(secs)"
        '
        'cboDevRdr_TS
        '
        Me.cboDevRdr_TS.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDevRdr_TS.DropDownWidth = 130
        Me.cboDevRdr_TS.FormattingEnabled = True
        Me.cboDevRdr_TS.Location = New System.Drawing.Point(456, 66)
        Me.cboDevRdr_TS.Name = "cboDevRdr_TS"
        Me.cboDevRdr_TS.Size = New System.Drawing.Size(104, 21)
        Me.cboDevRdr_TS.TabIndex = 52
        '
        'lblDevRdr_TS
        '
        Me.lblDevRdr_TS.AutoSize = True
        Me.lblDevRdr_TS.Location = New System.Drawing.Point(310, 69)
        Me.lblDevRdr_TS.Name = "lblDevRdr_TS"
        Me.lblDevRdr_TS.Size = New System.Drawing.Size(81, 13)
        Me.lblDevRdr_TS.TabIndex = 51
        Me.lblDevRdr_TS.Text = "Terminal Server"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(24, 69)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(106, 13)
        Me.Label22.TabIndex = 50
        Me.Label22.Text = "Communication Type"
        '
        'cboDevRdr_CommType
        '
        Me.cboDevRdr_CommType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDevRdr_CommType.FormattingEnabled = True
        Me.cboDevRdr_CommType.Items.AddRange(New Object() {"COM Port", "LAN/TCP"})
        Me.cboDevRdr_CommType.Location = New System.Drawing.Point(177, 66)
        Me.cboDevRdr_CommType.Name = "cboDevRdr_CommType"
        Me.cboDevRdr_CommType.Size = New System.Drawing.Size(102, 21)
        Me.cboDevRdr_CommType.TabIndex = 49
        '
        'scReaderSettings
        '
        Me.scReaderSettings.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.scReaderSettings.Location = New System.Drawing.Point(0, 153)
        Me.scReaderSettings.Name = "scReaderSettings"
        Me.scReaderSettings.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'scReaderSettings.Panel1
        '
        Me.scReaderSettings.Panel1.Controls.Add(Me.Label6)
        Me.scReaderSettings.Panel1.Controls.Add(Me.cboDevRdr_AreaIn)
        Me.scReaderSettings.Panel1.Controls.Add(Me.lblLRT)
        Me.scReaderSettings.Panel1.Controls.Add(Me.txtDevRdr_LRTime)
        Me.scReaderSettings.Panel1.Controls.Add(Me.Label9)
        Me.scReaderSettings.Panel1.Controls.Add(Me.Label21)
        Me.scReaderSettings.Panel1.Controls.Add(Me.Label10)
        Me.scReaderSettings.Panel1.Controls.Add(Me.txtDevRdr_DOT)
        Me.scReaderSettings.Panel1.Controls.Add(Me.cboDevRdr_CardDB)
        Me.scReaderSettings.Panel1.Controls.Add(Me.Label7)
        Me.scReaderSettings.Panel1.Controls.Add(Me.Label11)
        Me.scReaderSettings.Panel1.Controls.Add(Me.cboDevRdr_AreaOut)
        Me.scReaderSettings.Panel1.Controls.Add(Me.cboDevRdr_Keypad_Type)
        Me.scReaderSettings.Panel1.Controls.Add(Me.Label5)
        Me.scReaderSettings.Panel1.Controls.Add(Me.Label12)
        Me.scReaderSettings.Panel1.Controls.Add(Me.cboDevRdr_DoorSensor)
        Me.scReaderSettings.Panel1.Controls.Add(Me.Label13)
        Me.scReaderSettings.Panel1.Controls.Add(Me.Label19)
        Me.scReaderSettings.Panel1.Controls.Add(Me.cboDevRdr_LocalAPB)
        Me.scReaderSettings.Panel1.Controls.Add(Me.txtDevRdr_EventDuration)
        Me.scReaderSettings.Panel1.Controls.Add(Me.Label14)
        Me.scReaderSettings.Panel1.Controls.Add(Me.Label20)
        Me.scReaderSettings.Panel1.Controls.Add(Me.cboDevRdr_TZPin)
        Me.scReaderSettings.Panel1.Controls.Add(Me.cboDevRdr_EventType)
        Me.scReaderSettings.Panel1.Controls.Add(Me.Label15)
        Me.scReaderSettings.Panel1.Controls.Add(Me.Label18)
        Me.scReaderSettings.Panel1.Controls.Add(Me.cboDevRdr_Card_PIN)
        Me.scReaderSettings.Panel1.Controls.Add(Me.cboDevRdr_LRTZ)
        Me.scReaderSettings.Panel1.Controls.Add(Me.Label16)
        Me.scReaderSettings.Panel1.Controls.Add(Me.Label17)
        Me.scReaderSettings.Panel1.Controls.Add(Me.cboDevRdr_AutoLR)
        '
        'scReaderSettings.Panel2
        '
        Me.scReaderSettings.Panel2.Controls.Add(Me.btnDevRdr_Advance)
        Me.scReaderSettings.Panel2.Controls.Add(Me.btnDevRdr_Save)
        Me.scReaderSettings.Panel2.Controls.Add(Me.btnDevRdr_Close)
        Me.scReaderSettings.Size = New System.Drawing.Size(598, 274)
        Me.scReaderSettings.SplitterDistance = 194
        Me.scReaderSettings.SplitterWidth = 1
        Me.scReaderSettings.TabIndex = 53
        '
        'btnDevRdr_Advance
        '
        Me.btnDevRdr_Advance.Location = New System.Drawing.Point(35, 6)
        Me.btnDevRdr_Advance.Name = "btnDevRdr_Advance"
        Me.btnDevRdr_Advance.Size = New System.Drawing.Size(77, 28)
        Me.btnDevRdr_Advance.TabIndex = 41
        Me.btnDevRdr_Advance.Text = "Advance >>"
        Me.btnDevRdr_Advance.UseVisualStyleBackColor = True
        '
        'pnlDevReader_wait
        '
        Me.pnlDevReader_wait.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlDevReader_wait.Controls.Add(Me.lblSysConfig_Testing)
        Me.pnlDevReader_wait.Location = New System.Drawing.Point(217, 84)
        Me.pnlDevReader_wait.Name = "pnlDevReader_wait"
        Me.pnlDevReader_wait.Size = New System.Drawing.Size(165, 58)
        Me.pnlDevReader_wait.TabIndex = 69
        Me.pnlDevReader_wait.Visible = False
        '
        'lblSysConfig_Testing
        '
        Me.lblSysConfig_Testing.AutoSize = True
        Me.lblSysConfig_Testing.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.lblSysConfig_Testing.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblSysConfig_Testing.Location = New System.Drawing.Point(30, 17)
        Me.lblSysConfig_Testing.Name = "lblSysConfig_Testing"
        Me.lblSysConfig_Testing.Size = New System.Drawing.Size(105, 20)
        Me.lblSysConfig_Testing.TabIndex = 0
        Me.lblSysConfig_Testing.Text = "Please wait "
        '
        'pnlIP
        '
        Me.pnlIP.Controls.Add(Me.Label24)
        Me.pnlIP.Controls.Add(Me.txtIPAddr4th)
        Me.pnlIP.Controls.Add(Me.txtIPAddr3rd)
        Me.pnlIP.Controls.Add(Me.txtIPAddr2nd)
        Me.pnlIP.Controls.Add(Me.txtIPAddr1st)
        Me.pnlIP.Controls.Add(Me.lblIPAddr_TS)
        Me.pnlIP.Location = New System.Drawing.Point(315, 65)
        Me.pnlIP.Name = "pnlIP"
        Me.pnlIP.Size = New System.Drawing.Size(255, 28)
        Me.pnlIP.TabIndex = 70
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.ForeColor = System.Drawing.Color.Red
        Me.Label24.Location = New System.Drawing.Point(11, 6)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(11, 13)
        Me.Label24.TabIndex = 110
        Me.Label24.Text = "*"
        '
        'txtIPAddr4th
        '
        Me.txtIPAddr4th.Location = New System.Drawing.Point(210, 3)
        Me.txtIPAddr4th.MaxLength = 3
        Me.txtIPAddr4th.Name = "txtIPAddr4th"
        Me.txtIPAddr4th.Size = New System.Drawing.Size(35, 20)
        Me.txtIPAddr4th.TabIndex = 14
        Me.txtIPAddr4th.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtIPAddr3rd
        '
        Me.txtIPAddr3rd.Location = New System.Drawing.Point(169, 3)
        Me.txtIPAddr3rd.MaxLength = 3
        Me.txtIPAddr3rd.Name = "txtIPAddr3rd"
        Me.txtIPAddr3rd.Size = New System.Drawing.Size(35, 20)
        Me.txtIPAddr3rd.TabIndex = 13
        Me.txtIPAddr3rd.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtIPAddr2nd
        '
        Me.txtIPAddr2nd.Location = New System.Drawing.Point(128, 3)
        Me.txtIPAddr2nd.MaxLength = 3
        Me.txtIPAddr2nd.Name = "txtIPAddr2nd"
        Me.txtIPAddr2nd.Size = New System.Drawing.Size(35, 20)
        Me.txtIPAddr2nd.TabIndex = 12
        Me.txtIPAddr2nd.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtIPAddr1st
        '
        Me.txtIPAddr1st.Location = New System.Drawing.Point(87, 3)
        Me.txtIPAddr1st.MaxLength = 3
        Me.txtIPAddr1st.Name = "txtIPAddr1st"
        Me.txtIPAddr1st.Size = New System.Drawing.Size(35, 20)
        Me.txtIPAddr1st.TabIndex = 11
        Me.txtIPAddr1st.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblIPAddr_TS
        '
        Me.lblIPAddr_TS.AutoSize = True
        Me.lblIPAddr_TS.Location = New System.Drawing.Point(20, 6)
        Me.lblIPAddr_TS.Name = "lblIPAddr_TS"
        Me.lblIPAddr_TS.Size = New System.Drawing.Size(61, 13)
        Me.lblIPAddr_TS.TabIndex = 10
        Me.lblIPAddr_TS.Text = "IP Address:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(333, 17)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(96, 13)
        Me.Label8.TabIndex = 71
        Me.Label8.Text = "Controller Category"
        '
        'cboDevRdr_CtrlType
        '
        Me.cboDevRdr_CtrlType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDevRdr_CtrlType.FormattingEnabled = True
        Me.cboDevRdr_CtrlType.Location = New System.Drawing.Point(456, 12)
        Me.cboDevRdr_CtrlType.Name = "cboDevRdr_CtrlType"
        Me.cboDevRdr_CtrlType.Size = New System.Drawing.Size(104, 21)
        Me.cboDevRdr_CtrlType.TabIndex = 72
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.ForeColor = System.Drawing.Color.Red
        Me.Label23.Location = New System.Drawing.Point(16, 17)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(11, 13)
        Me.Label23.TabIndex = 109
        Me.Label23.Text = "*"
        '
        'frmDevReader
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(598, 427)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.pnlDevReader_wait)
        Me.Controls.Add(Me.pnlIP)
        Me.Controls.Add(Me.cboDevRdr_CtrlType)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.lblDevRdr_TS)
        Me.Controls.Add(Me.scReaderSettings)
        Me.Controls.Add(Me.cboDevRdr_TS)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.cboDevRdr_CommType)
        Me.Controls.Add(Me.txtDevRdr_Desc)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cboDevRdr_RdrType)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.nudDevRdr_UnitNo)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtDevRdr_RdrTag)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDevReader"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Reader Device Setting"
        CType(Me.nudDevRdr_UnitNo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.scReaderSettings.Panel1.ResumeLayout(False)
        Me.scReaderSettings.Panel1.PerformLayout()
        Me.scReaderSettings.Panel2.ResumeLayout(False)
        CType(Me.scReaderSettings, System.ComponentModel.ISupportInitialize).EndInit()
        Me.scReaderSettings.ResumeLayout(False)
        Me.pnlDevReader_wait.ResumeLayout(False)
        Me.pnlDevReader_wait.PerformLayout()
        Me.pnlIP.ResumeLayout(False)
        Me.pnlIP.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
