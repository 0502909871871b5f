Partial Class fMSvr2
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(fMSvr2))
        Me.lblConnCli = New System.Windows.Forms.Label()
        Me.lstConnCli = New System.Windows.Forms.ListBox()
        Me.lblCommMsgStat = New System.Windows.Forms.Label()
        Me.txtCommStat = New System.Windows.Forms.TextBox()
        Me.lblPollingStat = New System.Windows.Forms.Label()
        Me.lblBus2 = New System.Windows.Forms.Label()
        Me.lblBus1 = New System.Windows.Forms.Label()
        Me.lblBus3 = New System.Windows.Forms.Label()
        Me.lblBus4 = New System.Windows.Forms.Label()
        Me.txtBusStat1 = New System.Windows.Forms.TextBox()
        Me.txtBusStat2 = New System.Windows.Forms.TextBox()
        Me.txtBusStat3 = New System.Windows.Forms.TextBox()
        Me.txtBusStat4 = New System.Windows.Forms.TextBox()
        Me.txtCmdQ = New System.Windows.Forms.TextBox()
        Me.lblCmdQ = New System.Windows.Forms.Label()
        Me.lblSend = New System.Windows.Forms.Label()
        Me.lblRcv = New System.Windows.Forms.Label()
        Me.pboSend1 = New System.Windows.Forms.PictureBox()
        Me.pboRcv1 = New System.Windows.Forms.PictureBox()
        Me.btnStart = New System.Windows.Forms.Button()
        Me.btnPause = New System.Windows.Forms.Button()
        Me.btnStop = New System.Windows.Forms.Button()
        Me.btnShutdown = New System.Windows.Forms.Button()
        Me.lblKey = New System.Windows.Forms.Label()
        Me.lnkConfigSettings = New System.Windows.Forms.LinkLabel()
        Me.sPortBus1 = New System.IO.Ports.SerialPort(Me.components)
        Me.sPortBus2 = New System.IO.Ports.SerialPort(Me.components)
        Me.sPortBus3 = New System.IO.Ports.SerialPort(Me.components)
        Me.sPortBus4 = New System.IO.Ports.SerialPort(Me.components)
        Me.wskListener1 = New AxMSWinsockLib.AxWinsock()
        Me.wskClient1 = New AxMSWinsockLib.AxWinsock()
        Me.wskClient2 = New AxMSWinsockLib.AxWinsock()
        Me.wskClient3 = New AxMSWinsockLib.AxWinsock()
        Me.wskClient4 = New AxMSWinsockLib.AxWinsock()
        Me.wskListener2 = New AxMSWinsockLib.AxWinsock()
        Me.wskClientA = New AxMSWinsockLib.AxWinsock()
        Me.noiMAIS = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.imlMAIS = New System.Windows.Forms.ImageList(Me.components)
        Me.tmrSendCmdTOCounter = New System.Windows.Forms.Timer(Me.components)
        Me.tmrCardExp = New System.Windows.Forms.Timer(Me.components)
        Me.tmrResetCardAPB = New System.Windows.Forms.Timer(Me.components)
        Me.tmrUpdateDateTime = New System.Windows.Forms.Timer(Me.components)
        Me.tmrAutoRestart = New System.Windows.Forms.Timer(Me.components)
        Me.txtDebugSendWaitTime = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chkDebugSendString = New System.Windows.Forms.CheckBox()
        Me.btnDebugSet = New System.Windows.Forms.Button()
        Me.nudDebugBUS = New System.Windows.Forms.NumericUpDown()
        Me.tmrBusPollCounter = New System.Windows.Forms.Timer(Me.components)
        Me.pboSend2 = New System.Windows.Forms.PictureBox()
        Me.pboRcv2 = New System.Windows.Forms.PictureBox()
        Me.pboSend3 = New System.Windows.Forms.PictureBox()
        Me.pboRcv3 = New System.Windows.Forms.PictureBox()
        Me.pboSend4 = New System.Windows.Forms.PictureBox()
        Me.pboRcv4 = New System.Windows.Forms.PictureBox()
        Me.lnkKey = New System.Windows.Forms.LinkLabel()
        Me.tmrCheckDongle = New System.Windows.Forms.Timer(Me.components)
        Me.pboxAuxPort = New System.Windows.Forms.PictureBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.tipSvr = New System.Windows.Forms.ToolTip(Me.components)
        Me.lblBus5 = New System.Windows.Forms.Label()
        Me.txtBusStat5 = New System.Windows.Forms.TextBox()
        Me.pboSend5 = New System.Windows.Forms.PictureBox()
        Me.pboRcv5 = New System.Windows.Forms.PictureBox()
        Me.sPortBus5 = New System.IO.Ports.SerialPort(Me.components)
        Me.lblBus6 = New System.Windows.Forms.Label()
        Me.txtBusStat6 = New System.Windows.Forms.TextBox()
        Me.pboSend6 = New System.Windows.Forms.PictureBox()
        Me.pboRcv6 = New System.Windows.Forms.PictureBox()
        Me.lblBus7 = New System.Windows.Forms.Label()
        Me.txtBusStat7 = New System.Windows.Forms.TextBox()
        Me.pboSend7 = New System.Windows.Forms.PictureBox()
        Me.pboRcv7 = New System.Windows.Forms.PictureBox()
        Me.lblBus8 = New System.Windows.Forms.Label()
        Me.txtBusStat8 = New System.Windows.Forms.TextBox()
        Me.pboSend8 = New System.Windows.Forms.PictureBox()
        Me.pboRcv8 = New System.Windows.Forms.PictureBox()
        Me.sPortBus6 = New System.IO.Ports.SerialPort(Me.components)
        Me.sPortBus7 = New System.IO.Ports.SerialPort(Me.components)
        Me.sPortBus8 = New System.IO.Ports.SerialPort(Me.components)
        Me.tmrEnCardCommand = New System.Windows.Forms.Timer(Me.components)
        Me.Label2 = New System.Windows.Forms.Label()
        Me.wskListener3 = New AxMSWinsockLib.AxWinsock()
        CType(Me.pboSend1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pboRcv1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.wskListener1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.wskClient1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.wskClient2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.wskClient3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.wskClient4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.wskListener2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.wskClientA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudDebugBUS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pboSend2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pboRcv2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pboSend3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pboRcv3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pboSend4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pboRcv4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pboxAuxPort, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pboSend5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pboRcv5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pboSend6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pboRcv6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pboSend7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pboRcv7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pboSend8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pboRcv8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.wskListener3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblConnCli
        '
        resources.ApplyResources(Me.lblConnCli, "lblConnCli")
        Me.lblConnCli.Name = "lblConnCli"
        '
        'lstConnCli
        '
        Me.lstConnCli.FormattingEnabled = True
        resources.ApplyResources(Me.lstConnCli, "lstConnCli")
        Me.lstConnCli.Name = "lstConnCli"
        '
        'lblCommMsgStat
        '
        resources.ApplyResources(Me.lblCommMsgStat, "lblCommMsgStat")
        Me.lblCommMsgStat.Name = "lblCommMsgStat"
        '
        'txtCommStat
        '
        Me.txtCommStat.BackColor = System.Drawing.Color.Black
        Me.txtCommStat.ForeColor = System.Drawing.Color.Lime
        resources.ApplyResources(Me.txtCommStat, "txtCommStat")
        Me.txtCommStat.Name = "txtCommStat"
        '
        'lblPollingStat
        '
        resources.ApplyResources(Me.lblPollingStat, "lblPollingStat")
        Me.lblPollingStat.Name = "lblPollingStat"
        '
        'lblBus2
        '
        resources.ApplyResources(Me.lblBus2, "lblBus2")
        Me.lblBus2.Name = "lblBus2"
        '
        'lblBus1
        '
        resources.ApplyResources(Me.lblBus1, "lblBus1")
        Me.lblBus1.Name = "lblBus1"
        '
        'lblBus3
        '
        resources.ApplyResources(Me.lblBus3, "lblBus3")
        Me.lblBus3.Name = "lblBus3"
        '
        'lblBus4
        '
        resources.ApplyResources(Me.lblBus4, "lblBus4")
        Me.lblBus4.Name = "lblBus4"
        '
        'txtBusStat1
        '
        Me.txtBusStat1.BackColor = System.Drawing.Color.Black
        Me.txtBusStat1.ForeColor = System.Drawing.Color.Lime
        resources.ApplyResources(Me.txtBusStat1, "txtBusStat1")
        Me.txtBusStat1.Name = "txtBusStat1"
        '
        'txtBusStat2
        '
        Me.txtBusStat2.BackColor = System.Drawing.Color.Black
        Me.txtBusStat2.ForeColor = System.Drawing.Color.Lime
        resources.ApplyResources(Me.txtBusStat2, "txtBusStat2")
        Me.txtBusStat2.Name = "txtBusStat2"
        '
        'txtBusStat3
        '
        Me.txtBusStat3.BackColor = System.Drawing.Color.Black
        Me.txtBusStat3.ForeColor = System.Drawing.Color.Lime
        resources.ApplyResources(Me.txtBusStat3, "txtBusStat3")
        Me.txtBusStat3.Name = "txtBusStat3"
        '
        'txtBusStat4
        '
        Me.txtBusStat4.BackColor = System.Drawing.Color.Black
        Me.txtBusStat4.ForeColor = System.Drawing.Color.Lime
        resources.ApplyResources(Me.txtBusStat4, "txtBusStat4")
        Me.txtBusStat4.Name = "txtBusStat4"
        '
        'txtCmdQ
        '
        Me.txtCmdQ.BackColor = System.Drawing.Color.Black
        Me.txtCmdQ.ForeColor = System.Drawing.Color.Lime
        resources.ApplyResources(Me.txtCmdQ, "txtCmdQ")
        Me.txtCmdQ.Name = "txtCmdQ"
        Me.txtCmdQ.ReadOnly = True
        '
        'lblCmdQ
        '
        resources.ApplyResources(Me.lblCmdQ, "lblCmdQ")
        Me.lblCmdQ.Name = "lblCmdQ"
        '
        'lblSend
        '
        resources.ApplyResources(Me.lblSend, "lblSend")
        Me.lblSend.Name = "lblSend"
        '
        'lblRcv
        '
        resources.ApplyResources(Me.lblRcv, "lblRcv")
        Me.lblRcv.Name = "lblRcv"
        '
        'pboSend1
        '
        Me.pboSend1.BackColor = System.Drawing.Color.Black
        Me.pboSend1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.pboSend1, "pboSend1")
        Me.pboSend1.Name = "pboSend1"
        Me.pboSend1.TabStop = False
        '
        'pboRcv1
        '
        Me.pboRcv1.BackColor = System.Drawing.Color.Black
        Me.pboRcv1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.pboRcv1, "pboRcv1")
        Me.pboRcv1.Name = "pboRcv1"
        Me.pboRcv1.TabStop = False
        '
        'btnStart
        '
        resources.ApplyResources(Me.btnStart, "btnStart")
        Me.btnStart.Name = "btnStart"
        Me.btnStart.UseVisualStyleBackColor = True
        '
        'btnPause
        '
        resources.ApplyResources(Me.btnPause, "btnPause")
        Me.btnPause.Name = "btnPause"
        Me.btnPause.UseVisualStyleBackColor = True
        '
        'btnStop
        '
        resources.ApplyResources(Me.btnStop, "btnStop")
        Me.btnStop.Name = "btnStop"
        Me.btnStop.UseVisualStyleBackColor = True
        '
        'btnShutdown
        '
        resources.ApplyResources(Me.btnShutdown, "btnShutdown")
        Me.btnShutdown.Name = "btnShutdown"
        Me.btnShutdown.UseVisualStyleBackColor = True
        '
        'lblKey
        '
        resources.ApplyResources(Me.lblKey, "lblKey")
        Me.lblKey.Name = "lblKey"
        '
        'lnkConfigSettings
        '
        resources.ApplyResources(Me.lnkConfigSettings, "lnkConfigSettings")
        Me.lnkConfigSettings.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnkConfigSettings.Name = "lnkConfigSettings"
        Me.lnkConfigSettings.TabStop = True
        '
        'wskListener1
        '
        resources.ApplyResources(Me.wskListener1, "wskListener1")
        Me.wskListener1.Name = "wskListener1"
        Me.wskListener1.OcxState = CType(resources.GetObject("wskListener1.OcxState"), System.Windows.Forms.AxHost.State)
        '
        'wskClient1
        '
        resources.ApplyResources(Me.wskClient1, "wskClient1")
        Me.wskClient1.Name = "wskClient1"
        Me.wskClient1.OcxState = CType(resources.GetObject("wskClient1.OcxState"), System.Windows.Forms.AxHost.State)
        '
        'wskClient2
        '
        resources.ApplyResources(Me.wskClient2, "wskClient2")
        Me.wskClient2.Name = "wskClient2"
        Me.wskClient2.OcxState = CType(resources.GetObject("wskClient2.OcxState"), System.Windows.Forms.AxHost.State)
        '
        'wskClient3
        '
        resources.ApplyResources(Me.wskClient3, "wskClient3")
        Me.wskClient3.Name = "wskClient3"
        Me.wskClient3.OcxState = CType(resources.GetObject("wskClient3.OcxState"), System.Windows.Forms.AxHost.State)
        '
        'wskClient4
        '
        resources.ApplyResources(Me.wskClient4, "wskClient4")
        Me.wskClient4.Name = "wskClient4"
        Me.wskClient4.OcxState = CType(resources.GetObject("wskClient4.OcxState"), System.Windows.Forms.AxHost.State)
        '
        'wskListener2
        '
        resources.ApplyResources(Me.wskListener2, "wskListener2")
        Me.wskListener2.Name = "wskListener2"
        Me.wskListener2.OcxState = CType(resources.GetObject("wskListener2.OcxState"), System.Windows.Forms.AxHost.State)
        '
        'wskClientA
        '
        resources.ApplyResources(Me.wskClientA, "wskClientA")
        Me.wskClientA.Name = "wskClientA"
        Me.wskClientA.OcxState = CType(resources.GetObject("wskClientA.OcxState"), System.Windows.Forms.AxHost.State)
        '
        'noiMAIS
        '
        resources.ApplyResources(Me.noiMAIS, "noiMAIS")
        '
        'imlMAIS
        '
        Me.imlMAIS.ImageStream = CType(resources.GetObject("imlMAIS.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlMAIS.TransparentColor = System.Drawing.Color.Transparent
        ' The image stream cannot be serialised under Mono: two blank placeholders stand for the two logos.
        If Me.imlMAIS.Images.Count = 0 Then Me.imlMAIS.Images.AddRange(New System.Drawing.Image() {New System.Drawing.Bitmap(16, 16), New System.Drawing.Bitmap(16, 16)})
        Me.imlMAIS.Images.SetKeyName(0, "LORVARENNot_LogoColor.jpg")
        Me.imlMAIS.Images.SetKeyName(1, "LORVARENNot_LogoGray.jpg")
        '
        'tmrSendCmdTOCounter
        '
        Me.tmrSendCmdTOCounter.Enabled = True
        Me.tmrSendCmdTOCounter.Interval = CountCmdQueueInterval
        '
        'tmrCardExp
        '
        Me.tmrCardExp.Interval = 10000
        '
        'tmrResetCardAPB
        '
        Me.tmrResetCardAPB.Interval = 10000
        '
        'tmrUpdateDateTime
        '
        Me.tmrUpdateDateTime.Interval = 10000
        '
        'tmrAutoRestart
        '
        Me.tmrAutoRestart.Interval = 10000
        Me.tmrAutoRestart.Tag = ""
        '
        'txtDebugSendWaitTime
        '
        resources.ApplyResources(Me.txtDebugSendWaitTime, "txtDebugSendWaitTime")
        Me.txtDebugSendWaitTime.Name = "txtDebugSendWaitTime"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'chkDebugSendString
        '
        resources.ApplyResources(Me.chkDebugSendString, "chkDebugSendString")
        Me.chkDebugSendString.Name = "chkDebugSendString"
        Me.chkDebugSendString.UseVisualStyleBackColor = True
        '
        'btnDebugSet
        '
        resources.ApplyResources(Me.btnDebugSet, "btnDebugSet")
        Me.btnDebugSet.Name = "btnDebugSet"
        Me.btnDebugSet.UseVisualStyleBackColor = True
        '
        'nudDebugBUS
        '
        resources.ApplyResources(Me.nudDebugBUS, "nudDebugBUS")
        Me.nudDebugBUS.Maximum = New Decimal(New Integer() {8, 0, 0, 0})
        Me.nudDebugBUS.Name = "nudDebugBUS"
        '
        'tmrBusPollCounter
        '
        Me.tmrBusPollCounter.Enabled = True
        Me.tmrBusPollCounter.Interval = 10000
        Me.tmrBusPollCounter.Tag = ""
        '
        'pboSend2
        '
        Me.pboSend2.BackColor = System.Drawing.Color.Black
        Me.pboSend2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.pboSend2, "pboSend2")
        Me.pboSend2.Name = "pboSend2"
        Me.pboSend2.TabStop = False
        '
        'pboRcv2
        '
        Me.pboRcv2.BackColor = System.Drawing.Color.Black
        Me.pboRcv2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.pboRcv2, "pboRcv2")
        Me.pboRcv2.Name = "pboRcv2"
        Me.pboRcv2.TabStop = False
        '
        'pboSend3
        '
        Me.pboSend3.BackColor = System.Drawing.Color.Black
        Me.pboSend3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.pboSend3, "pboSend3")
        Me.pboSend3.Name = "pboSend3"
        Me.pboSend3.TabStop = False
        '
        'pboRcv3
        '
        Me.pboRcv3.BackColor = System.Drawing.Color.Black
        Me.pboRcv3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.pboRcv3, "pboRcv3")
        Me.pboRcv3.Name = "pboRcv3"
        Me.pboRcv3.TabStop = False
        '
        'pboSend4
        '
        Me.pboSend4.BackColor = System.Drawing.Color.Black
        Me.pboSend4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.pboSend4, "pboSend4")
        Me.pboSend4.Name = "pboSend4"
        Me.pboSend4.TabStop = False
        '
        'pboRcv4
        '
        Me.pboRcv4.BackColor = System.Drawing.Color.Black
        Me.pboRcv4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.pboRcv4, "pboRcv4")
        Me.pboRcv4.Name = "pboRcv4"
        Me.pboRcv4.TabStop = False
        '
        'lnkKey
        '
        resources.ApplyResources(Me.lnkKey, "lnkKey")
        Me.lnkKey.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnkKey.Name = "lnkKey"
        Me.lnkKey.TabStop = True
        Me.lnkKey.UseCompatibleTextRendering = True
        '
        'tmrCheckDongle
        '
        Me.tmrCheckDongle.Interval = MainDisplayResetInterval
        '
        'pboxAuxPort
        '
        Me.pboxAuxPort.BackColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.pboxAuxPort, "pboxAuxPort")
        Me.pboxAuxPort.Name = "pboxAuxPort"
        Me.pboxAuxPort.TabStop = False
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'lblBus5
        '
        resources.ApplyResources(Me.lblBus5, "lblBus5")
        Me.lblBus5.Name = "lblBus5"
        '
        'txtBusStat5
        '
        Me.txtBusStat5.BackColor = System.Drawing.Color.Black
        Me.txtBusStat5.ForeColor = System.Drawing.Color.Lime
        resources.ApplyResources(Me.txtBusStat5, "txtBusStat5")
        Me.txtBusStat5.Name = "txtBusStat5"
        '
        'pboSend5
        '
        Me.pboSend5.BackColor = System.Drawing.Color.Black
        Me.pboSend5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.pboSend5, "pboSend5")
        Me.pboSend5.Name = "pboSend5"
        Me.pboSend5.TabStop = False
        '
        'pboRcv5
        '
        Me.pboRcv5.BackColor = System.Drawing.Color.Black
        Me.pboRcv5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.pboRcv5, "pboRcv5")
        Me.pboRcv5.Name = "pboRcv5"
        Me.pboRcv5.TabStop = False
        '
        'lblBus6
        '
        resources.ApplyResources(Me.lblBus6, "lblBus6")
        Me.lblBus6.Name = "lblBus6"
        '
        'txtBusStat6
        '
        Me.txtBusStat6.BackColor = System.Drawing.Color.Black
        Me.txtBusStat6.ForeColor = System.Drawing.Color.Lime
        resources.ApplyResources(Me.txtBusStat6, "txtBusStat6")
        Me.txtBusStat6.Name = "txtBusStat6"
        '
        'pboSend6
        '
        Me.pboSend6.BackColor = System.Drawing.Color.Black
        Me.pboSend6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.pboSend6, "pboSend6")
        Me.pboSend6.Name = "pboSend6"
        Me.pboSend6.TabStop = False
        '
        'pboRcv6
        '
        Me.pboRcv6.BackColor = System.Drawing.Color.Black
        Me.pboRcv6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.pboRcv6, "pboRcv6")
        Me.pboRcv6.Name = "pboRcv6"
        Me.pboRcv6.TabStop = False
        '
        'lblBus7
        '
        resources.ApplyResources(Me.lblBus7, "lblBus7")
        Me.lblBus7.Name = "lblBus7"
        '
        'txtBusStat7
        '
        Me.txtBusStat7.BackColor = System.Drawing.Color.Black
        Me.txtBusStat7.ForeColor = System.Drawing.Color.Lime
        resources.ApplyResources(Me.txtBusStat7, "txtBusStat7")
        Me.txtBusStat7.Name = "txtBusStat7"
        '
        'pboSend7
        '
        Me.pboSend7.BackColor = System.Drawing.Color.Black
        Me.pboSend7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.pboSend7, "pboSend7")
        Me.pboSend7.Name = "pboSend7"
        Me.pboSend7.TabStop = False
        '
        'pboRcv7
        '
        Me.pboRcv7.BackColor = System.Drawing.Color.Black
        Me.pboRcv7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.pboRcv7, "pboRcv7")
        Me.pboRcv7.Name = "pboRcv7"
        Me.pboRcv7.TabStop = False
        '
        'lblBus8
        '
        resources.ApplyResources(Me.lblBus8, "lblBus8")
        Me.lblBus8.Name = "lblBus8"
        '
        'txtBusStat8
        '
        Me.txtBusStat8.BackColor = System.Drawing.Color.Black
        Me.txtBusStat8.ForeColor = System.Drawing.Color.Lime
        resources.ApplyResources(Me.txtBusStat8, "txtBusStat8")
        Me.txtBusStat8.Name = "txtBusStat8"
        '
        'pboSend8
        '
        Me.pboSend8.BackColor = System.Drawing.Color.Black
        Me.pboSend8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.pboSend8, "pboSend8")
        Me.pboSend8.Name = "pboSend8"
        Me.pboSend8.TabStop = False
        '
        'pboRcv8
        '
        Me.pboRcv8.BackColor = System.Drawing.Color.Black
        Me.pboRcv8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.pboRcv8, "pboRcv8")
        Me.pboRcv8.Name = "pboRcv8"
        Me.pboRcv8.TabStop = False
        '
        'tmrEnCardCommand
        '
        Me.tmrEnCardCommand.Interval = CountCmdQueueInterval
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'wskListener3
        '
        resources.ApplyResources(Me.wskListener3, "wskListener3")
        Me.wskListener3.Name = "wskListener3"
        Me.wskListener3.OcxState = CType(resources.GetObject("wskListener3.OcxState"), System.Windows.Forms.AxHost.State)
        '
        'fMSvr2
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.wskListener3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.pboxAuxPort)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.lnkKey)
        Me.Controls.Add(Me.nudDebugBUS)
        Me.Controls.Add(Me.btnDebugSet)
        Me.Controls.Add(Me.chkDebugSendString)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtDebugSendWaitTime)
        Me.Controls.Add(Me.wskClientA)
        Me.Controls.Add(Me.wskListener2)
        Me.Controls.Add(Me.wskClient4)
        Me.Controls.Add(Me.wskClient3)
        Me.Controls.Add(Me.wskClient2)
        Me.Controls.Add(Me.wskClient1)
        Me.Controls.Add(Me.wskListener1)
        Me.Controls.Add(Me.lnkConfigSettings)
        Me.Controls.Add(Me.lblKey)
        Me.Controls.Add(Me.btnShutdown)
        Me.Controls.Add(Me.btnStop)
        Me.Controls.Add(Me.btnPause)
        Me.Controls.Add(Me.btnStart)
        Me.Controls.Add(Me.pboRcv8)
        Me.Controls.Add(Me.pboRcv7)
        Me.Controls.Add(Me.pboRcv6)
        Me.Controls.Add(Me.pboRcv5)
        Me.Controls.Add(Me.pboRcv4)
        Me.Controls.Add(Me.pboRcv3)
        Me.Controls.Add(Me.pboRcv2)
        Me.Controls.Add(Me.pboRcv1)
        Me.Controls.Add(Me.pboSend8)
        Me.Controls.Add(Me.pboSend7)
        Me.Controls.Add(Me.pboSend6)
        Me.Controls.Add(Me.pboSend5)
        Me.Controls.Add(Me.pboSend4)
        Me.Controls.Add(Me.pboSend3)
        Me.Controls.Add(Me.pboSend2)
        Me.Controls.Add(Me.pboSend1)
        Me.Controls.Add(Me.lblRcv)
        Me.Controls.Add(Me.lblSend)
        Me.Controls.Add(Me.txtCmdQ)
        Me.Controls.Add(Me.lblCmdQ)
        Me.Controls.Add(Me.txtBusStat8)
        Me.Controls.Add(Me.txtBusStat7)
        Me.Controls.Add(Me.txtBusStat6)
        Me.Controls.Add(Me.txtBusStat5)
        Me.Controls.Add(Me.lblBus8)
        Me.Controls.Add(Me.txtBusStat4)
        Me.Controls.Add(Me.lblBus7)
        Me.Controls.Add(Me.txtBusStat3)
        Me.Controls.Add(Me.lblBus6)
        Me.Controls.Add(Me.txtBusStat2)
        Me.Controls.Add(Me.lblBus5)
        Me.Controls.Add(Me.txtBusStat1)
        Me.Controls.Add(Me.lblBus4)
        Me.Controls.Add(Me.lblBus3)
        Me.Controls.Add(Me.lblBus1)
        Me.Controls.Add(Me.lblBus2)
        Me.Controls.Add(Me.lblPollingStat)
        Me.Controls.Add(Me.txtCommStat)
        Me.Controls.Add(Me.lblCommMsgStat)
        Me.Controls.Add(Me.lstConnCli)
        Me.Controls.Add(Me.lblConnCli)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "fMSvr2"
        CType(Me.pboSend1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pboRcv1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.wskListener1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.wskClient1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.wskClient2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.wskClient3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.wskClient4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.wskListener2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.wskClientA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDebugBUS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pboSend2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pboRcv2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pboSend3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pboRcv3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pboSend4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pboRcv4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pboxAuxPort, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pboSend5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pboRcv5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pboSend6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pboRcv6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pboSend7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pboRcv7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pboSend8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pboRcv8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.wskListener3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblConnCli As System.Windows.Forms.Label
    Friend WithEvents lstConnCli As System.Windows.Forms.ListBox
    Friend WithEvents lblCommMsgStat As System.Windows.Forms.Label
End Class
