<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cboCommType = New System.Windows.Forms.ComboBox()
        Me.lblTCPPort = New System.Windows.Forms.Label()
        Me.txtTCPPort = New System.Windows.Forms.TextBox()
        Me.txtTCPAddr = New System.Windows.Forms.TextBox()
        Me.lblAddr = New System.Windows.Forms.Label()
        Me.cboSPort = New System.Windows.Forms.ComboBox()
        Me.btnConnect = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtMsgSnd = New System.Windows.Forms.TextBox()
        Me.btnSndData = New System.Windows.Forms.Button()
        Me.gbxSettings = New System.Windows.Forms.GroupBox()
        Me.cboCommBaud = New System.Windows.Forms.ComboBox()
        Me.lblBaud = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.SerPort = New System.IO.Ports.SerialPort(Me.components)
        Me.lsvMsg = New System.Windows.Forms.ListView()
        Me.txtDatCS = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.nudUnitNo = New System.Windows.Forms.NumericUpDown()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.CliSock = New AxMSWinsockLib.AxWinsock()
        Me.chkAutoPoll = New System.Windows.Forms.CheckBox()
        Me.chkShowRaw = New System.Windows.Forms.CheckBox()
        Me.btnSendDirect = New System.Windows.Forms.Button()
        Me.txtProtocolCmd = New System.Windows.Forms.TextBox()
        Me.txtCheckSum = New System.Windows.Forms.TextBox()
        Me.gbxSettings.SuspendLayout()
        CType(Me.nudUnitNo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CliSock, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(18, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(106, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Communication Type"
        '
        'cboCommType
        '
        Me.cboCommType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCommType.FormattingEnabled = True
        Me.cboCommType.Items.AddRange(New Object() {"Serial Communication", "TCP/IP Communication"})
        Me.cboCommType.Location = New System.Drawing.Point(130, 20)
        Me.cboCommType.Name = "cboCommType"
        Me.cboCommType.Size = New System.Drawing.Size(147, 21)
        Me.cboCommType.TabIndex = 1
        '
        'lblTCPPort
        '
        Me.lblTCPPort.AutoSize = True
        Me.lblTCPPort.Location = New System.Drawing.Point(316, 56)
        Me.lblTCPPort.Name = "lblTCPPort"
        Me.lblTCPPort.Size = New System.Drawing.Size(26, 13)
        Me.lblTCPPort.TabIndex = 2
        Me.lblTCPPort.Text = "Port"
        '
        'txtTCPPort
        '
        Me.txtTCPPort.Location = New System.Drawing.Point(368, 52)
        Me.txtTCPPort.Name = "txtTCPPort"
        Me.txtTCPPort.Size = New System.Drawing.Size(147, 20)
        Me.txtTCPPort.TabIndex = 6
        '
        'txtTCPAddr
        '
        Me.txtTCPAddr.Location = New System.Drawing.Point(130, 52)
        Me.txtTCPAddr.Name = "txtTCPAddr"
        Me.txtTCPAddr.Size = New System.Drawing.Size(147, 20)
        Me.txtTCPAddr.TabIndex = 5
        '
        'lblAddr
        '
        Me.lblAddr.AutoSize = True
        Me.lblAddr.Location = New System.Drawing.Point(18, 56)
        Me.lblAddr.Name = "lblAddr"
        Me.lblAddr.Size = New System.Drawing.Size(69, 13)
        Me.lblAddr.TabIndex = 4
        Me.lblAddr.Text = "TCP Address"
        '
        'cboSPort
        '
        Me.cboSPort.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSPort.FormattingEnabled = True
        Me.cboSPort.Location = New System.Drawing.Point(130, 52)
        Me.cboSPort.Name = "cboSPort"
        Me.cboSPort.Size = New System.Drawing.Size(147, 21)
        Me.cboSPort.TabIndex = 6
        '
        'btnConnect
        '
        Me.btnConnect.Location = New System.Drawing.Point(580, 57)
        Me.btnConnect.Name = "btnConnect"
        Me.btnConnect.Size = New System.Drawing.Size(102, 23)
        Me.btnConnect.TabIndex = 7
        Me.btnConnect.Text = "Connect"
        Me.btnConnect.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(148, 153)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(68, 13)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Data to send"
        '
        'txtMsgSnd
        '
        Me.txtMsgSnd.Enabled = False
        Me.txtMsgSnd.Location = New System.Drawing.Point(269, 150)
        Me.txtMsgSnd.Name = "txtMsgSnd"
        Me.txtMsgSnd.Size = New System.Drawing.Size(243, 20)
        Me.txtMsgSnd.TabIndex = 9
        '
        'btnSndData
        '
        Me.btnSndData.Enabled = False
        Me.btnSndData.Location = New System.Drawing.Point(580, 148)
        Me.btnSndData.Name = "btnSndData"
        Me.btnSndData.Size = New System.Drawing.Size(102, 23)
        Me.btnSndData.TabIndex = 10
        Me.btnSndData.Text = "Send"
        Me.btnSndData.UseVisualStyleBackColor = True
        '
        'gbxSettings
        '
        Me.gbxSettings.Controls.Add(Me.cboCommBaud)
        Me.gbxSettings.Controls.Add(Me.lblBaud)
        Me.gbxSettings.Controls.Add(Me.Label1)
        Me.gbxSettings.Controls.Add(Me.lblTCPPort)
        Me.gbxSettings.Controls.Add(Me.txtTCPPort)
        Me.gbxSettings.Controls.Add(Me.lblAddr)
        Me.gbxSettings.Controls.Add(Me.txtTCPAddr)
        Me.gbxSettings.Controls.Add(Me.cboCommType)
        Me.gbxSettings.Controls.Add(Me.cboSPort)
        Me.gbxSettings.Location = New System.Drawing.Point(15, 5)
        Me.gbxSettings.Name = "gbxSettings"
        Me.gbxSettings.Size = New System.Drawing.Size(538, 88)
        Me.gbxSettings.TabIndex = 11
        Me.gbxSettings.TabStop = False
        Me.gbxSettings.Text = "Settings"
        '
        'cboCommBaud
        '
        Me.cboCommBaud.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCommBaud.FormattingEnabled = True
        Me.cboCommBaud.Items.AddRange(New Object() {"9600", "19200", "38400"})
        Me.cboCommBaud.Location = New System.Drawing.Point(368, 20)
        Me.cboCommBaud.Name = "cboCommBaud"
        Me.cboCommBaud.Size = New System.Drawing.Size(147, 21)
        Me.cboCommBaud.TabIndex = 8
        '
        'lblBaud
        '
        Me.lblBaud.AutoSize = True
        Me.lblBaud.Location = New System.Drawing.Point(316, 24)
        Me.lblBaud.Name = "lblBaud"
        Me.lblBaud.Size = New System.Drawing.Size(32, 13)
        Me.lblBaud.TabIndex = 7
        Me.lblBaud.Text = "Baud"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(19, 235)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(55, 13)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "Messages"
        '
        'lsvMsg
        '
        Me.lsvMsg.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lsvMsg.Location = New System.Drawing.Point(22, 251)
        Me.lsvMsg.MultiSelect = False
        Me.lsvMsg.Name = "lsvMsg"
        Me.lsvMsg.Size = New System.Drawing.Size(660, 262)
        Me.lsvMsg.TabIndex = 14
        Me.lsvMsg.UseCompatibleStateImageBehavior = False
        Me.lsvMsg.View = System.Windows.Forms.View.List
        '
        'txtDatCS
        '
        Me.txtDatCS.Enabled = False
        Me.txtDatCS.Location = New System.Drawing.Point(180, 107)
        Me.txtDatCS.Name = "txtDatCS"
        Me.txtDatCS.Size = New System.Drawing.Size(251, 20)
        Me.txtDatCS.TabIndex = 16
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(19, 111)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(155, 13)
        Me.Label4.TabIndex = 15
        Me.Label4.Text = "Data to calculate for checksum"
        '
        'Button1
        '
        Me.Button1.Enabled = False
        Me.Button1.Location = New System.Drawing.Point(580, 107)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(102, 21)
        Me.Button1.TabIndex = 17
        Me.Button1.Text = "Calculate && Insert"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Enabled = False
        Me.Button2.Location = New System.Drawing.Point(334, 206)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(102, 23)
        Me.Button2.TabIndex = 18
        Me.Button2.Text = "Poll Transaction"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Enabled = False
        Me.Button3.Location = New System.Drawing.Point(458, 206)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(102, 23)
        Me.Button3.TabIndex = 19
        Me.Button3.Text = "Move Pointer"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(19, 153)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(43, 13)
        Me.Label5.TabIndex = 20
        Me.Label5.Text = "Unit No"
        '
        'nudUnitNo
        '
        Me.nudUnitNo.Enabled = False
        Me.nudUnitNo.Location = New System.Drawing.Point(69, 149)
        Me.nudUnitNo.Maximum = New Decimal(New Integer() {16, 0, 0, 0})
        Me.nudUnitNo.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudUnitNo.Name = "nudUnitNo"
        Me.nudUnitNo.Size = New System.Drawing.Size(56, 20)
        Me.nudUnitNo.TabIndex = 21
        Me.nudUnitNo.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Button4
        '
        Me.Button4.Enabled = False
        Me.Button4.Location = New System.Drawing.Point(580, 206)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(102, 23)
        Me.Button4.TabIndex = 22
        Me.Button4.Text = "Get Device Info"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'CliSock
        '
        Me.CliSock.Enabled = True
        Me.CliSock.Location = New System.Drawing.Point(591, 13)
        Me.CliSock.Name = "CliSock"
        Me.CliSock.OcxState = CType(resources.GetObject("CliSock.OcxState"), System.Windows.Forms.AxHost.State)
        Me.CliSock.Size = New System.Drawing.Size(28, 28)
        Me.CliSock.TabIndex = 23
        '
        'chkAutoPoll
        '
        Me.chkAutoPoll.AutoSize = True
        Me.chkAutoPoll.Location = New System.Drawing.Point(22, 210)
        Me.chkAutoPoll.Name = "chkAutoPoll"
        Me.chkAutoPoll.Size = New System.Drawing.Size(118, 17)
        Me.chkAutoPoll.TabIndex = 9
        Me.chkAutoPoll.Text = "Enable Auto Polling"
        Me.chkAutoPoll.UseVisualStyleBackColor = True
        '
        'chkShowRaw
        '
        Me.chkShowRaw.AutoSize = True
        Me.chkShowRaw.Location = New System.Drawing.Point(146, 210)
        Me.chkShowRaw.Name = "chkShowRaw"
        Me.chkShowRaw.Size = New System.Drawing.Size(104, 17)
        Me.chkShowRaw.TabIndex = 24
        Me.chkShowRaw.Text = "Show Raw Data"
        Me.chkShowRaw.UseVisualStyleBackColor = True
        '
        'btnSendDirect
        '
        Me.btnSendDirect.Enabled = False
        Me.btnSendDirect.Location = New System.Drawing.Point(580, 177)
        Me.btnSendDirect.Name = "btnSendDirect"
        Me.btnSendDirect.Size = New System.Drawing.Size(102, 23)
        Me.btnSendDirect.TabIndex = 25
        Me.btnSendDirect.Text = "Send Direct"
        Me.btnSendDirect.UseVisualStyleBackColor = True
        '
        'txtProtocolCmd
        '
        Me.txtProtocolCmd.Location = New System.Drawing.Point(222, 150)
        Me.txtProtocolCmd.Name = "txtProtocolCmd"
        Me.txtProtocolCmd.Size = New System.Drawing.Size(41, 20)
        Me.txtProtocolCmd.TabIndex = 26
        '
        'txtCheckSum
        '
        Me.txtCheckSum.Location = New System.Drawing.Point(518, 150)
        Me.txtCheckSum.Name = "txtCheckSum"
        Me.txtCheckSum.Size = New System.Drawing.Size(35, 20)
        Me.txtCheckSum.TabIndex = 27
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(707, 525)
        Me.Controls.Add(Me.txtCheckSum)
        Me.Controls.Add(Me.txtProtocolCmd)
        Me.Controls.Add(Me.btnSendDirect)
        Me.Controls.Add(Me.chkShowRaw)
        Me.Controls.Add(Me.chkAutoPoll)
        Me.Controls.Add(Me.CliSock)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.nudUnitNo)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.txtDatCS)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lsvMsg)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.gbxSettings)
        Me.Controls.Add(Me.btnSndData)
        Me.Controls.Add(Me.txtMsgSnd)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btnConnect)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form1"
        Me.Text = "Port Communication Tool"
        Me.gbxSettings.ResumeLayout(False)
        Me.gbxSettings.PerformLayout()
        CType(Me.nudUnitNo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CliSock, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboCommType As System.Windows.Forms.ComboBox
    Friend WithEvents lblTCPPort As System.Windows.Forms.Label
    Friend WithEvents txtTCPPort As System.Windows.Forms.TextBox
    Friend WithEvents txtTCPAddr As System.Windows.Forms.TextBox
    Friend WithEvents lblAddr As System.Windows.Forms.Label
    Friend WithEvents cboSPort As System.Windows.Forms.ComboBox
    Friend WithEvents btnConnect As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtMsgSnd As System.Windows.Forms.TextBox
    Friend WithEvents btnSndData As System.Windows.Forms.Button
    Friend WithEvents gbxSettings As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents SerPort As System.IO.Ports.SerialPort
    Friend WithEvents lsvMsg As System.Windows.Forms.ListView
    Friend WithEvents txtDatCS As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents nudUnitNo As System.Windows.Forms.NumericUpDown
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents CliSock As AxMSWinsockLib.AxWinsock
    Friend WithEvents cboCommBaud As System.Windows.Forms.ComboBox
    Friend WithEvents lblBaud As System.Windows.Forms.Label
    Friend WithEvents chkAutoPoll As System.Windows.Forms.CheckBox
    Friend WithEvents chkShowRaw As System.Windows.Forms.CheckBox
    Friend WithEvents btnSendDirect As System.Windows.Forms.Button
    Friend WithEvents txtProtocolCmd As System.Windows.Forms.TextBox
    Friend WithEvents txtCheckSum As System.Windows.Forms.TextBox

End Class
