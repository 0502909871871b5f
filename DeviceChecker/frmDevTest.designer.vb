<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDevTest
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDevTest))
        Me.lblDevUNo01 = New System.Windows.Forms.Label
        Me.pnlBus1 = New System.Windows.Forms.Panel
        Me.txtDevInfo08 = New System.Windows.Forms.TextBox
        Me.txtDevInfo07 = New System.Windows.Forms.TextBox
        Me.txtDevInfo06 = New System.Windows.Forms.TextBox
        Me.txtDevInfo05 = New System.Windows.Forms.TextBox
        Me.txtDevInfo04 = New System.Windows.Forms.TextBox
        Me.txtDevInfo03 = New System.Windows.Forms.TextBox
        Me.txtDevInfo02 = New System.Windows.Forms.TextBox
        Me.txtDevInfo01 = New System.Windows.Forms.TextBox
        Me.txtStatDev08 = New System.Windows.Forms.TextBox
        Me.txtStatDev07 = New System.Windows.Forms.TextBox
        Me.txtStatDev06 = New System.Windows.Forms.TextBox
        Me.txtStatDev05 = New System.Windows.Forms.TextBox
        Me.txtStatDev04 = New System.Windows.Forms.TextBox
        Me.txtStatDev03 = New System.Windows.Forms.TextBox
        Me.txtStatDev02 = New System.Windows.Forms.TextBox
        Me.txtStatDev01 = New System.Windows.Forms.TextBox
        Me.lblDevInfo01 = New System.Windows.Forms.Label
        Me.lblDevStat01 = New System.Windows.Forms.Label
        Me.txtStatDev09 = New System.Windows.Forms.TextBox
        Me.txtStatDev10 = New System.Windows.Forms.TextBox
        Me.txtStatDev11 = New System.Windows.Forms.TextBox
        Me.txtStatDev12 = New System.Windows.Forms.TextBox
        Me.txtStatDev13 = New System.Windows.Forms.TextBox
        Me.txtStatDev14 = New System.Windows.Forms.TextBox
        Me.txtStatDev15 = New System.Windows.Forms.TextBox
        Me.txtStatDev16 = New System.Windows.Forms.TextBox
        Me.txtDevInfo09 = New System.Windows.Forms.TextBox
        Me.txtDevInfo12 = New System.Windows.Forms.TextBox
        Me.txtDevInfo11 = New System.Windows.Forms.TextBox
        Me.txtDevInfo10 = New System.Windows.Forms.TextBox
        Me.txtDevInfo15 = New System.Windows.Forms.TextBox
        Me.txtDevInfo14 = New System.Windows.Forms.TextBox
        Me.txtDevInfo13 = New System.Windows.Forms.TextBox
        Me.txtDevInfo16 = New System.Windows.Forms.TextBox
        Me.pnlBus2 = New System.Windows.Forms.Panel
        Me.lblDevInfo02 = New System.Windows.Forms.Label
        Me.lblDevStat02 = New System.Windows.Forms.Label
        Me.lblMsg = New System.Windows.Forms.Label
        Me.cboBus = New System.Windows.Forms.ComboBox
        Me.btnTest = New System.Windows.Forms.Button
        Me.lblSvrMsg = New System.Windows.Forms.Label
        Me.txtSvrStat = New System.Windows.Forms.TextBox
        Me.wskConn = New AxMSWinsockLib.AxWinsock
        Me.chkDevUNo01 = New System.Windows.Forms.CheckBox
        Me.chkDevUNo02 = New System.Windows.Forms.CheckBox
        Me.chkDevUNo03 = New System.Windows.Forms.CheckBox
        Me.chkDevUNo04 = New System.Windows.Forms.CheckBox
        Me.chkDevUNo05 = New System.Windows.Forms.CheckBox
        Me.chkDevUNo06 = New System.Windows.Forms.CheckBox
        Me.chkDevUNo07 = New System.Windows.Forms.CheckBox
        Me.chkDevUNo08 = New System.Windows.Forms.CheckBox
        Me.chkDevUNo16 = New System.Windows.Forms.CheckBox
        Me.chkDevUNo15 = New System.Windows.Forms.CheckBox
        Me.chkDevUNo14 = New System.Windows.Forms.CheckBox
        Me.chkDevUNo13 = New System.Windows.Forms.CheckBox
        Me.chkDevUNo12 = New System.Windows.Forms.CheckBox
        Me.chkDevUNo11 = New System.Windows.Forms.CheckBox
        Me.chkDevUNo10 = New System.Windows.Forms.CheckBox
        Me.lblDevUNo02 = New System.Windows.Forms.Label
        Me.chkDevUNo09 = New System.Windows.Forms.CheckBox
        Me.chkAll = New System.Windows.Forms.CheckBox
        Me.btnReconnect = New System.Windows.Forms.Button
        Me.lnlSettings = New System.Windows.Forms.LinkLabel
        Me.lblSvrTitle = New System.Windows.Forms.Label
        Me.txtSvrSettings = New System.Windows.Forms.TextBox
        Me.btnSvrSettings = New System.Windows.Forms.Button
        Me.CommPort = New System.IO.Ports.SerialPort(Me.components)
        Me.pnlBus1.SuspendLayout()
        Me.pnlBus2.SuspendLayout()
        CType(Me.wskConn, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblDevUNo01
        '
        Me.lblDevUNo01.AutoSize = True
        Me.lblDevUNo01.Location = New System.Drawing.Point(25, 119)
        Me.lblDevUNo01.Name = "lblDevUNo01"
        Me.lblDevUNo01.Size = New System.Drawing.Size(80, 13)
        Me.lblDevUNo01.TabIndex = 0
        Me.lblDevUNo01.Text = "Device Unit No"
        '
        'pnlBus1
        '
        Me.pnlBus1.Controls.Add(Me.txtDevInfo08)
        Me.pnlBus1.Controls.Add(Me.txtDevInfo07)
        Me.pnlBus1.Controls.Add(Me.txtDevInfo06)
        Me.pnlBus1.Controls.Add(Me.txtDevInfo05)
        Me.pnlBus1.Controls.Add(Me.txtDevInfo04)
        Me.pnlBus1.Controls.Add(Me.txtDevInfo03)
        Me.pnlBus1.Controls.Add(Me.txtDevInfo02)
        Me.pnlBus1.Controls.Add(Me.txtDevInfo01)
        Me.pnlBus1.Controls.Add(Me.txtStatDev08)
        Me.pnlBus1.Controls.Add(Me.txtStatDev07)
        Me.pnlBus1.Controls.Add(Me.txtStatDev06)
        Me.pnlBus1.Controls.Add(Me.txtStatDev05)
        Me.pnlBus1.Controls.Add(Me.txtStatDev04)
        Me.pnlBus1.Controls.Add(Me.txtStatDev03)
        Me.pnlBus1.Controls.Add(Me.txtStatDev02)
        Me.pnlBus1.Controls.Add(Me.txtStatDev01)
        Me.pnlBus1.Controls.Add(Me.lblDevInfo01)
        Me.pnlBus1.Controls.Add(Me.lblDevStat01)
        Me.pnlBus1.Location = New System.Drawing.Point(108, 109)
        Me.pnlBus1.Name = "pnlBus1"
        Me.pnlBus1.Size = New System.Drawing.Size(246, 247)
        Me.pnlBus1.TabIndex = 17
        '
        'txtDevInfo08
        '
        Me.txtDevInfo08.BackColor = System.Drawing.SystemColors.Window
        Me.txtDevInfo08.Location = New System.Drawing.Point(68, 213)
        Me.txtDevInfo08.Name = "txtDevInfo08"
        Me.txtDevInfo08.ReadOnly = True
        Me.txtDevInfo08.Size = New System.Drawing.Size(174, 20)
        Me.txtDevInfo08.TabIndex = 40
        Me.txtDevInfo08.Tag = "Info08"
        '
        'txtDevInfo07
        '
        Me.txtDevInfo07.BackColor = System.Drawing.SystemColors.Window
        Me.txtDevInfo07.Location = New System.Drawing.Point(68, 187)
        Me.txtDevInfo07.Name = "txtDevInfo07"
        Me.txtDevInfo07.ReadOnly = True
        Me.txtDevInfo07.Size = New System.Drawing.Size(174, 20)
        Me.txtDevInfo07.TabIndex = 39
        Me.txtDevInfo07.Tag = "Info07"
        '
        'txtDevInfo06
        '
        Me.txtDevInfo06.BackColor = System.Drawing.SystemColors.Window
        Me.txtDevInfo06.Location = New System.Drawing.Point(68, 161)
        Me.txtDevInfo06.Name = "txtDevInfo06"
        Me.txtDevInfo06.ReadOnly = True
        Me.txtDevInfo06.Size = New System.Drawing.Size(174, 20)
        Me.txtDevInfo06.TabIndex = 38
        Me.txtDevInfo06.Tag = "Info06"
        '
        'txtDevInfo05
        '
        Me.txtDevInfo05.BackColor = System.Drawing.SystemColors.Window
        Me.txtDevInfo05.Location = New System.Drawing.Point(68, 135)
        Me.txtDevInfo05.Name = "txtDevInfo05"
        Me.txtDevInfo05.ReadOnly = True
        Me.txtDevInfo05.Size = New System.Drawing.Size(174, 20)
        Me.txtDevInfo05.TabIndex = 37
        Me.txtDevInfo05.Tag = "Info05"
        '
        'txtDevInfo04
        '
        Me.txtDevInfo04.BackColor = System.Drawing.SystemColors.Window
        Me.txtDevInfo04.Location = New System.Drawing.Point(68, 109)
        Me.txtDevInfo04.Name = "txtDevInfo04"
        Me.txtDevInfo04.ReadOnly = True
        Me.txtDevInfo04.Size = New System.Drawing.Size(174, 20)
        Me.txtDevInfo04.TabIndex = 36
        Me.txtDevInfo04.Tag = "Info04"
        '
        'txtDevInfo03
        '
        Me.txtDevInfo03.BackColor = System.Drawing.SystemColors.Window
        Me.txtDevInfo03.Location = New System.Drawing.Point(68, 83)
        Me.txtDevInfo03.Name = "txtDevInfo03"
        Me.txtDevInfo03.ReadOnly = True
        Me.txtDevInfo03.Size = New System.Drawing.Size(174, 20)
        Me.txtDevInfo03.TabIndex = 35
        Me.txtDevInfo03.Tag = "Info03"
        '
        'txtDevInfo02
        '
        Me.txtDevInfo02.BackColor = System.Drawing.SystemColors.Window
        Me.txtDevInfo02.Location = New System.Drawing.Point(68, 57)
        Me.txtDevInfo02.Name = "txtDevInfo02"
        Me.txtDevInfo02.ReadOnly = True
        Me.txtDevInfo02.Size = New System.Drawing.Size(174, 20)
        Me.txtDevInfo02.TabIndex = 34
        Me.txtDevInfo02.Tag = "Info02"
        '
        'txtDevInfo01
        '
        Me.txtDevInfo01.BackColor = System.Drawing.SystemColors.Window
        Me.txtDevInfo01.Location = New System.Drawing.Point(68, 31)
        Me.txtDevInfo01.Name = "txtDevInfo01"
        Me.txtDevInfo01.ReadOnly = True
        Me.txtDevInfo01.Size = New System.Drawing.Size(174, 20)
        Me.txtDevInfo01.TabIndex = 18
        Me.txtDevInfo01.Tag = "Info01"
        Me.txtDevInfo01.Text = "DAC200v200 20080526 1507"
        '
        'txtStatDev08
        '
        Me.txtStatDev08.BackColor = System.Drawing.SystemColors.Window
        Me.txtStatDev08.Location = New System.Drawing.Point(3, 213)
        Me.txtStatDev08.Name = "txtStatDev08"
        Me.txtStatDev08.ReadOnly = True
        Me.txtStatDev08.Size = New System.Drawing.Size(59, 20)
        Me.txtStatDev08.TabIndex = 25
        Me.txtStatDev08.Tag = "Stat08"
        Me.txtStatDev08.Text = "Failed"
        Me.txtStatDev08.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtStatDev07
        '
        Me.txtStatDev07.BackColor = System.Drawing.SystemColors.Window
        Me.txtStatDev07.Location = New System.Drawing.Point(3, 187)
        Me.txtStatDev07.Name = "txtStatDev07"
        Me.txtStatDev07.ReadOnly = True
        Me.txtStatDev07.Size = New System.Drawing.Size(59, 20)
        Me.txtStatDev07.TabIndex = 24
        Me.txtStatDev07.Tag = "Stat07"
        Me.txtStatDev07.Text = "Failed"
        Me.txtStatDev07.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtStatDev06
        '
        Me.txtStatDev06.BackColor = System.Drawing.SystemColors.Window
        Me.txtStatDev06.Location = New System.Drawing.Point(3, 161)
        Me.txtStatDev06.Name = "txtStatDev06"
        Me.txtStatDev06.ReadOnly = True
        Me.txtStatDev06.Size = New System.Drawing.Size(59, 20)
        Me.txtStatDev06.TabIndex = 23
        Me.txtStatDev06.Tag = "Stat06"
        Me.txtStatDev06.Text = "Failed"
        Me.txtStatDev06.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtStatDev05
        '
        Me.txtStatDev05.BackColor = System.Drawing.SystemColors.Window
        Me.txtStatDev05.Location = New System.Drawing.Point(3, 135)
        Me.txtStatDev05.Name = "txtStatDev05"
        Me.txtStatDev05.ReadOnly = True
        Me.txtStatDev05.Size = New System.Drawing.Size(59, 20)
        Me.txtStatDev05.TabIndex = 22
        Me.txtStatDev05.Tag = "Stat05"
        Me.txtStatDev05.Text = "Failed"
        Me.txtStatDev05.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtStatDev04
        '
        Me.txtStatDev04.BackColor = System.Drawing.SystemColors.Window
        Me.txtStatDev04.Location = New System.Drawing.Point(3, 109)
        Me.txtStatDev04.Name = "txtStatDev04"
        Me.txtStatDev04.ReadOnly = True
        Me.txtStatDev04.Size = New System.Drawing.Size(59, 20)
        Me.txtStatDev04.TabIndex = 21
        Me.txtStatDev04.Tag = "Stat04"
        Me.txtStatDev04.Text = "Failed"
        Me.txtStatDev04.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtStatDev03
        '
        Me.txtStatDev03.BackColor = System.Drawing.SystemColors.Window
        Me.txtStatDev03.Location = New System.Drawing.Point(3, 83)
        Me.txtStatDev03.Name = "txtStatDev03"
        Me.txtStatDev03.ReadOnly = True
        Me.txtStatDev03.Size = New System.Drawing.Size(59, 20)
        Me.txtStatDev03.TabIndex = 20
        Me.txtStatDev03.Tag = "Stat03"
        Me.txtStatDev03.Text = "Failed"
        Me.txtStatDev03.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtStatDev02
        '
        Me.txtStatDev02.BackColor = System.Drawing.SystemColors.Window
        Me.txtStatDev02.Location = New System.Drawing.Point(3, 57)
        Me.txtStatDev02.Name = "txtStatDev02"
        Me.txtStatDev02.ReadOnly = True
        Me.txtStatDev02.Size = New System.Drawing.Size(59, 20)
        Me.txtStatDev02.TabIndex = 19
        Me.txtStatDev02.Tag = "Stat02"
        Me.txtStatDev02.Text = "Failed"
        Me.txtStatDev02.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtStatDev01
        '
        Me.txtStatDev01.BackColor = System.Drawing.SystemColors.Window
        Me.txtStatDev01.Location = New System.Drawing.Point(3, 31)
        Me.txtStatDev01.Name = "txtStatDev01"
        Me.txtStatDev01.ReadOnly = True
        Me.txtStatDev01.Size = New System.Drawing.Size(59, 20)
        Me.txtStatDev01.TabIndex = 18
        Me.txtStatDev01.Tag = "Stat01"
        Me.txtStatDev01.Text = "Failed"
        Me.txtStatDev01.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblDevInfo01
        '
        Me.lblDevInfo01.AutoSize = True
        Me.lblDevInfo01.Location = New System.Drawing.Point(107, 10)
        Me.lblDevInfo01.Name = "lblDevInfo01"
        Me.lblDevInfo01.Size = New System.Drawing.Size(96, 13)
        Me.lblDevInfo01.TabIndex = 18
        Me.lblDevInfo01.Text = "Device Information"
        '
        'lblDevStat01
        '
        Me.lblDevStat01.AutoSize = True
        Me.lblDevStat01.Location = New System.Drawing.Point(15, 10)
        Me.lblDevStat01.Name = "lblDevStat01"
        Me.lblDevStat01.Size = New System.Drawing.Size(37, 13)
        Me.lblDevStat01.TabIndex = 0
        Me.lblDevStat01.Text = "Status"
        '
        'txtStatDev09
        '
        Me.txtStatDev09.BackColor = System.Drawing.SystemColors.Window
        Me.txtStatDev09.Location = New System.Drawing.Point(3, 31)
        Me.txtStatDev09.Name = "txtStatDev09"
        Me.txtStatDev09.ReadOnly = True
        Me.txtStatDev09.Size = New System.Drawing.Size(59, 20)
        Me.txtStatDev09.TabIndex = 26
        Me.txtStatDev09.Tag = "Stat09"
        Me.txtStatDev09.Text = "Failed"
        Me.txtStatDev09.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtStatDev10
        '
        Me.txtStatDev10.BackColor = System.Drawing.SystemColors.Window
        Me.txtStatDev10.Location = New System.Drawing.Point(3, 57)
        Me.txtStatDev10.Name = "txtStatDev10"
        Me.txtStatDev10.ReadOnly = True
        Me.txtStatDev10.Size = New System.Drawing.Size(59, 20)
        Me.txtStatDev10.TabIndex = 27
        Me.txtStatDev10.Tag = "Stat10"
        Me.txtStatDev10.Text = "Failed"
        Me.txtStatDev10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtStatDev11
        '
        Me.txtStatDev11.BackColor = System.Drawing.SystemColors.Window
        Me.txtStatDev11.Location = New System.Drawing.Point(3, 83)
        Me.txtStatDev11.Name = "txtStatDev11"
        Me.txtStatDev11.ReadOnly = True
        Me.txtStatDev11.Size = New System.Drawing.Size(59, 20)
        Me.txtStatDev11.TabIndex = 28
        Me.txtStatDev11.Tag = "Stat11"
        Me.txtStatDev11.Text = "Failed"
        Me.txtStatDev11.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtStatDev12
        '
        Me.txtStatDev12.BackColor = System.Drawing.SystemColors.Window
        Me.txtStatDev12.Location = New System.Drawing.Point(3, 109)
        Me.txtStatDev12.Name = "txtStatDev12"
        Me.txtStatDev12.ReadOnly = True
        Me.txtStatDev12.Size = New System.Drawing.Size(59, 20)
        Me.txtStatDev12.TabIndex = 29
        Me.txtStatDev12.Tag = "Stat12"
        Me.txtStatDev12.Text = "Failed"
        Me.txtStatDev12.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtStatDev13
        '
        Me.txtStatDev13.BackColor = System.Drawing.SystemColors.Window
        Me.txtStatDev13.Location = New System.Drawing.Point(3, 135)
        Me.txtStatDev13.Name = "txtStatDev13"
        Me.txtStatDev13.ReadOnly = True
        Me.txtStatDev13.Size = New System.Drawing.Size(59, 20)
        Me.txtStatDev13.TabIndex = 30
        Me.txtStatDev13.Tag = "Stat13"
        Me.txtStatDev13.Text = "Failed"
        Me.txtStatDev13.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtStatDev14
        '
        Me.txtStatDev14.BackColor = System.Drawing.SystemColors.Window
        Me.txtStatDev14.Location = New System.Drawing.Point(3, 161)
        Me.txtStatDev14.Name = "txtStatDev14"
        Me.txtStatDev14.ReadOnly = True
        Me.txtStatDev14.Size = New System.Drawing.Size(59, 20)
        Me.txtStatDev14.TabIndex = 31
        Me.txtStatDev14.Tag = "Stat14"
        Me.txtStatDev14.Text = "Failed"
        Me.txtStatDev14.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtStatDev15
        '
        Me.txtStatDev15.BackColor = System.Drawing.SystemColors.Window
        Me.txtStatDev15.Location = New System.Drawing.Point(3, 187)
        Me.txtStatDev15.Name = "txtStatDev15"
        Me.txtStatDev15.ReadOnly = True
        Me.txtStatDev15.Size = New System.Drawing.Size(59, 20)
        Me.txtStatDev15.TabIndex = 32
        Me.txtStatDev15.Tag = "Stat15"
        Me.txtStatDev15.Text = "Failed"
        Me.txtStatDev15.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtStatDev16
        '
        Me.txtStatDev16.BackColor = System.Drawing.SystemColors.Window
        Me.txtStatDev16.Location = New System.Drawing.Point(3, 213)
        Me.txtStatDev16.Name = "txtStatDev16"
        Me.txtStatDev16.ReadOnly = True
        Me.txtStatDev16.Size = New System.Drawing.Size(59, 20)
        Me.txtStatDev16.TabIndex = 33
        Me.txtStatDev16.Tag = "Stat16"
        Me.txtStatDev16.Text = "Failed"
        Me.txtStatDev16.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDevInfo09
        '
        Me.txtDevInfo09.BackColor = System.Drawing.SystemColors.Window
        Me.txtDevInfo09.Location = New System.Drawing.Point(68, 31)
        Me.txtDevInfo09.Name = "txtDevInfo09"
        Me.txtDevInfo09.ReadOnly = True
        Me.txtDevInfo09.Size = New System.Drawing.Size(174, 20)
        Me.txtDevInfo09.TabIndex = 41
        Me.txtDevInfo09.Tag = "Info09"
        '
        'txtDevInfo12
        '
        Me.txtDevInfo12.BackColor = System.Drawing.SystemColors.Window
        Me.txtDevInfo12.Location = New System.Drawing.Point(68, 109)
        Me.txtDevInfo12.Name = "txtDevInfo12"
        Me.txtDevInfo12.ReadOnly = True
        Me.txtDevInfo12.Size = New System.Drawing.Size(174, 20)
        Me.txtDevInfo12.TabIndex = 44
        Me.txtDevInfo12.Tag = "Info12"
        '
        'txtDevInfo11
        '
        Me.txtDevInfo11.BackColor = System.Drawing.SystemColors.Window
        Me.txtDevInfo11.Location = New System.Drawing.Point(68, 83)
        Me.txtDevInfo11.Name = "txtDevInfo11"
        Me.txtDevInfo11.ReadOnly = True
        Me.txtDevInfo11.Size = New System.Drawing.Size(174, 20)
        Me.txtDevInfo11.TabIndex = 43
        Me.txtDevInfo11.Tag = "Info11"
        '
        'txtDevInfo10
        '
        Me.txtDevInfo10.BackColor = System.Drawing.SystemColors.Window
        Me.txtDevInfo10.Location = New System.Drawing.Point(68, 57)
        Me.txtDevInfo10.Name = "txtDevInfo10"
        Me.txtDevInfo10.ReadOnly = True
        Me.txtDevInfo10.Size = New System.Drawing.Size(174, 20)
        Me.txtDevInfo10.TabIndex = 42
        Me.txtDevInfo10.Tag = "Info10"
        '
        'txtDevInfo15
        '
        Me.txtDevInfo15.BackColor = System.Drawing.SystemColors.Window
        Me.txtDevInfo15.Location = New System.Drawing.Point(68, 187)
        Me.txtDevInfo15.Name = "txtDevInfo15"
        Me.txtDevInfo15.ReadOnly = True
        Me.txtDevInfo15.Size = New System.Drawing.Size(174, 20)
        Me.txtDevInfo15.TabIndex = 47
        Me.txtDevInfo15.Tag = "Info15"
        '
        'txtDevInfo14
        '
        Me.txtDevInfo14.BackColor = System.Drawing.SystemColors.Window
        Me.txtDevInfo14.Location = New System.Drawing.Point(68, 161)
        Me.txtDevInfo14.Name = "txtDevInfo14"
        Me.txtDevInfo14.ReadOnly = True
        Me.txtDevInfo14.Size = New System.Drawing.Size(174, 20)
        Me.txtDevInfo14.TabIndex = 46
        Me.txtDevInfo14.Tag = "Info14"
        '
        'txtDevInfo13
        '
        Me.txtDevInfo13.BackColor = System.Drawing.SystemColors.Window
        Me.txtDevInfo13.Location = New System.Drawing.Point(68, 135)
        Me.txtDevInfo13.Name = "txtDevInfo13"
        Me.txtDevInfo13.ReadOnly = True
        Me.txtDevInfo13.Size = New System.Drawing.Size(174, 20)
        Me.txtDevInfo13.TabIndex = 45
        Me.txtDevInfo13.Tag = "Info13"
        '
        'txtDevInfo16
        '
        Me.txtDevInfo16.BackColor = System.Drawing.SystemColors.Window
        Me.txtDevInfo16.Location = New System.Drawing.Point(68, 213)
        Me.txtDevInfo16.Name = "txtDevInfo16"
        Me.txtDevInfo16.ReadOnly = True
        Me.txtDevInfo16.Size = New System.Drawing.Size(174, 20)
        Me.txtDevInfo16.TabIndex = 48
        Me.txtDevInfo16.Tag = "Info16"
        '
        'pnlBus2
        '
        Me.pnlBus2.Controls.Add(Me.txtDevInfo16)
        Me.pnlBus2.Controls.Add(Me.lblDevInfo02)
        Me.pnlBus2.Controls.Add(Me.txtDevInfo15)
        Me.pnlBus2.Controls.Add(Me.lblDevStat02)
        Me.pnlBus2.Controls.Add(Me.txtDevInfo14)
        Me.pnlBus2.Controls.Add(Me.txtStatDev09)
        Me.pnlBus2.Controls.Add(Me.txtDevInfo13)
        Me.pnlBus2.Controls.Add(Me.txtStatDev10)
        Me.pnlBus2.Controls.Add(Me.txtDevInfo12)
        Me.pnlBus2.Controls.Add(Me.txtStatDev11)
        Me.pnlBus2.Controls.Add(Me.txtDevInfo11)
        Me.pnlBus2.Controls.Add(Me.txtStatDev12)
        Me.pnlBus2.Controls.Add(Me.txtDevInfo10)
        Me.pnlBus2.Controls.Add(Me.txtStatDev13)
        Me.pnlBus2.Controls.Add(Me.txtDevInfo09)
        Me.pnlBus2.Controls.Add(Me.txtStatDev14)
        Me.pnlBus2.Controls.Add(Me.txtStatDev15)
        Me.pnlBus2.Controls.Add(Me.txtStatDev16)
        Me.pnlBus2.Location = New System.Drawing.Point(481, 109)
        Me.pnlBus2.Name = "pnlBus2"
        Me.pnlBus2.Size = New System.Drawing.Size(246, 247)
        Me.pnlBus2.TabIndex = 18
        '
        'lblDevInfo02
        '
        Me.lblDevInfo02.AutoSize = True
        Me.lblDevInfo02.Location = New System.Drawing.Point(107, 10)
        Me.lblDevInfo02.Name = "lblDevInfo02"
        Me.lblDevInfo02.Size = New System.Drawing.Size(96, 13)
        Me.lblDevInfo02.TabIndex = 18
        Me.lblDevInfo02.Text = "Device Information"
        '
        'lblDevStat02
        '
        Me.lblDevStat02.AutoSize = True
        Me.lblDevStat02.Location = New System.Drawing.Point(15, 10)
        Me.lblDevStat02.Name = "lblDevStat02"
        Me.lblDevStat02.Size = New System.Drawing.Size(37, 13)
        Me.lblDevStat02.TabIndex = 0
        Me.lblDevStat02.Text = "Status"
        '
        'lblMsg
        '
        Me.lblMsg.AutoSize = True
        Me.lblMsg.Location = New System.Drawing.Point(25, 68)
        Me.lblMsg.Name = "lblMsg"
        Me.lblMsg.Size = New System.Drawing.Size(132, 13)
        Me.lblMsg.TabIndex = 20
        Me.lblMsg.Text = "Select Which Bus To Test"
        '
        'cboBus
        '
        Me.cboBus.FormattingEnabled = True
        Me.cboBus.Items.AddRange(New Object() {"BUS 1", "BUS 2", "BUS 3", "BUS 4"})
        Me.cboBus.Location = New System.Drawing.Point(176, 64)
        Me.cboBus.Name = "cboBus"
        Me.cboBus.Size = New System.Drawing.Size(96, 21)
        Me.cboBus.TabIndex = 21
        '
        'btnTest
        '
        Me.btnTest.Location = New System.Drawing.Point(315, 63)
        Me.btnTest.Name = "btnTest"
        Me.btnTest.Size = New System.Drawing.Size(118, 23)
        Me.btnTest.TabIndex = 1
        Me.btnTest.Text = "Click To Test"
        Me.btnTest.UseVisualStyleBackColor = True
        '
        'lblSvrMsg
        '
        Me.lblSvrMsg.AutoSize = True
        Me.lblSvrMsg.Location = New System.Drawing.Point(25, 25)
        Me.lblSvrMsg.Name = "lblSvrMsg"
        Me.lblSvrMsg.Size = New System.Drawing.Size(128, 13)
        Me.lblSvrMsg.TabIndex = 23
        Me.lblSvrMsg.Text = "Server Connection Status"
        '
        'txtSvrStat
        '
        Me.txtSvrStat.BackColor = System.Drawing.SystemColors.Window
        Me.txtSvrStat.Location = New System.Drawing.Point(176, 21)
        Me.txtSvrStat.Name = "txtSvrStat"
        Me.txtSvrStat.ReadOnly = True
        Me.txtSvrStat.Size = New System.Drawing.Size(96, 20)
        Me.txtSvrStat.TabIndex = 24
        Me.txtSvrStat.Text = "Disconnected"
        Me.txtSvrStat.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'wskConn
        '
        Me.wskConn.Enabled = True
        Me.wskConn.Location = New System.Drawing.Point(0, 0)
        Me.wskConn.Name = "wskConn"
        Me.wskConn.OcxState = CType(resources.GetObject("wskConn.OcxState"), System.Windows.Forms.AxHost.State)
        Me.wskConn.Size = New System.Drawing.Size(28, 28)
        Me.wskConn.TabIndex = 25
        '
        'chkDevUNo01
        '
        Me.chkDevUNo01.AutoSize = True
        Me.chkDevUNo01.Location = New System.Drawing.Point(46, 142)
        Me.chkDevUNo01.Name = "chkDevUNo01"
        Me.chkDevUNo01.Size = New System.Drawing.Size(38, 17)
        Me.chkDevUNo01.TabIndex = 26
        Me.chkDevUNo01.Tag = "1"
        Me.chkDevUNo01.Text = "01"
        Me.chkDevUNo01.UseVisualStyleBackColor = True
        '
        'chkDevUNo02
        '
        Me.chkDevUNo02.AutoSize = True
        Me.chkDevUNo02.Location = New System.Drawing.Point(46, 168)
        Me.chkDevUNo02.Name = "chkDevUNo02"
        Me.chkDevUNo02.Size = New System.Drawing.Size(38, 17)
        Me.chkDevUNo02.TabIndex = 27
        Me.chkDevUNo02.Tag = "2"
        Me.chkDevUNo02.Text = "02"
        Me.chkDevUNo02.UseVisualStyleBackColor = True
        '
        'chkDevUNo03
        '
        Me.chkDevUNo03.AutoSize = True
        Me.chkDevUNo03.Location = New System.Drawing.Point(46, 194)
        Me.chkDevUNo03.Name = "chkDevUNo03"
        Me.chkDevUNo03.Size = New System.Drawing.Size(38, 17)
        Me.chkDevUNo03.TabIndex = 28
        Me.chkDevUNo03.Tag = "3"
        Me.chkDevUNo03.Text = "03"
        Me.chkDevUNo03.UseVisualStyleBackColor = True
        '
        'chkDevUNo04
        '
        Me.chkDevUNo04.AutoSize = True
        Me.chkDevUNo04.Location = New System.Drawing.Point(46, 220)
        Me.chkDevUNo04.Name = "chkDevUNo04"
        Me.chkDevUNo04.Size = New System.Drawing.Size(38, 17)
        Me.chkDevUNo04.TabIndex = 29
        Me.chkDevUNo04.Tag = "4"
        Me.chkDevUNo04.Text = "04"
        Me.chkDevUNo04.UseVisualStyleBackColor = True
        '
        'chkDevUNo05
        '
        Me.chkDevUNo05.AutoSize = True
        Me.chkDevUNo05.Location = New System.Drawing.Point(46, 246)
        Me.chkDevUNo05.Name = "chkDevUNo05"
        Me.chkDevUNo05.Size = New System.Drawing.Size(38, 17)
        Me.chkDevUNo05.TabIndex = 30
        Me.chkDevUNo05.Tag = "5"
        Me.chkDevUNo05.Text = "05"
        Me.chkDevUNo05.UseVisualStyleBackColor = True
        '
        'chkDevUNo06
        '
        Me.chkDevUNo06.AutoSize = True
        Me.chkDevUNo06.Location = New System.Drawing.Point(46, 272)
        Me.chkDevUNo06.Name = "chkDevUNo06"
        Me.chkDevUNo06.Size = New System.Drawing.Size(38, 17)
        Me.chkDevUNo06.TabIndex = 31
        Me.chkDevUNo06.Tag = "6"
        Me.chkDevUNo06.Text = "06"
        Me.chkDevUNo06.UseVisualStyleBackColor = True
        '
        'chkDevUNo07
        '
        Me.chkDevUNo07.AutoSize = True
        Me.chkDevUNo07.Location = New System.Drawing.Point(46, 298)
        Me.chkDevUNo07.Name = "chkDevUNo07"
        Me.chkDevUNo07.Size = New System.Drawing.Size(38, 17)
        Me.chkDevUNo07.TabIndex = 32
        Me.chkDevUNo07.Tag = "7"
        Me.chkDevUNo07.Text = "07"
        Me.chkDevUNo07.UseVisualStyleBackColor = True
        '
        'chkDevUNo08
        '
        Me.chkDevUNo08.AutoSize = True
        Me.chkDevUNo08.Location = New System.Drawing.Point(46, 324)
        Me.chkDevUNo08.Name = "chkDevUNo08"
        Me.chkDevUNo08.Size = New System.Drawing.Size(38, 17)
        Me.chkDevUNo08.TabIndex = 33
        Me.chkDevUNo08.Tag = "8"
        Me.chkDevUNo08.Text = "08"
        Me.chkDevUNo08.UseVisualStyleBackColor = True
        '
        'chkDevUNo16
        '
        Me.chkDevUNo16.AutoSize = True
        Me.chkDevUNo16.Location = New System.Drawing.Point(416, 324)
        Me.chkDevUNo16.Name = "chkDevUNo16"
        Me.chkDevUNo16.Size = New System.Drawing.Size(38, 17)
        Me.chkDevUNo16.TabIndex = 42
        Me.chkDevUNo16.Tag = "16"
        Me.chkDevUNo16.Text = "16"
        Me.chkDevUNo16.UseVisualStyleBackColor = True
        '
        'chkDevUNo15
        '
        Me.chkDevUNo15.AutoSize = True
        Me.chkDevUNo15.Location = New System.Drawing.Point(416, 298)
        Me.chkDevUNo15.Name = "chkDevUNo15"
        Me.chkDevUNo15.Size = New System.Drawing.Size(38, 17)
        Me.chkDevUNo15.TabIndex = 41
        Me.chkDevUNo15.Tag = "15"
        Me.chkDevUNo15.Text = "15"
        Me.chkDevUNo15.UseVisualStyleBackColor = True
        '
        'chkDevUNo14
        '
        Me.chkDevUNo14.AutoSize = True
        Me.chkDevUNo14.Location = New System.Drawing.Point(416, 272)
        Me.chkDevUNo14.Name = "chkDevUNo14"
        Me.chkDevUNo14.Size = New System.Drawing.Size(38, 17)
        Me.chkDevUNo14.TabIndex = 40
        Me.chkDevUNo14.Tag = "14"
        Me.chkDevUNo14.Text = "14"
        Me.chkDevUNo14.UseVisualStyleBackColor = True
        '
        'chkDevUNo13
        '
        Me.chkDevUNo13.AutoSize = True
        Me.chkDevUNo13.Location = New System.Drawing.Point(416, 246)
        Me.chkDevUNo13.Name = "chkDevUNo13"
        Me.chkDevUNo13.Size = New System.Drawing.Size(38, 17)
        Me.chkDevUNo13.TabIndex = 39
        Me.chkDevUNo13.Tag = "13"
        Me.chkDevUNo13.Text = "13"
        Me.chkDevUNo13.UseVisualStyleBackColor = True
        '
        'chkDevUNo12
        '
        Me.chkDevUNo12.AutoSize = True
        Me.chkDevUNo12.Location = New System.Drawing.Point(416, 220)
        Me.chkDevUNo12.Name = "chkDevUNo12"
        Me.chkDevUNo12.Size = New System.Drawing.Size(38, 17)
        Me.chkDevUNo12.TabIndex = 38
        Me.chkDevUNo12.Tag = "12"
        Me.chkDevUNo12.Text = "12"
        Me.chkDevUNo12.UseVisualStyleBackColor = True
        '
        'chkDevUNo11
        '
        Me.chkDevUNo11.AutoSize = True
        Me.chkDevUNo11.Location = New System.Drawing.Point(416, 194)
        Me.chkDevUNo11.Name = "chkDevUNo11"
        Me.chkDevUNo11.Size = New System.Drawing.Size(38, 17)
        Me.chkDevUNo11.TabIndex = 37
        Me.chkDevUNo11.Tag = "11"
        Me.chkDevUNo11.Text = "11"
        Me.chkDevUNo11.UseVisualStyleBackColor = True
        '
        'chkDevUNo10
        '
        Me.chkDevUNo10.AutoSize = True
        Me.chkDevUNo10.Location = New System.Drawing.Point(416, 168)
        Me.chkDevUNo10.Name = "chkDevUNo10"
        Me.chkDevUNo10.Size = New System.Drawing.Size(38, 17)
        Me.chkDevUNo10.TabIndex = 36
        Me.chkDevUNo10.Tag = "10"
        Me.chkDevUNo10.Text = "10"
        Me.chkDevUNo10.UseVisualStyleBackColor = True
        '
        'lblDevUNo02
        '
        Me.lblDevUNo02.AutoSize = True
        Me.lblDevUNo02.Location = New System.Drawing.Point(395, 119)
        Me.lblDevUNo02.Name = "lblDevUNo02"
        Me.lblDevUNo02.Size = New System.Drawing.Size(80, 13)
        Me.lblDevUNo02.TabIndex = 34
        Me.lblDevUNo02.Text = "Device Unit No"
        '
        'chkDevUNo09
        '
        Me.chkDevUNo09.AutoSize = True
        Me.chkDevUNo09.Location = New System.Drawing.Point(416, 142)
        Me.chkDevUNo09.Name = "chkDevUNo09"
        Me.chkDevUNo09.Size = New System.Drawing.Size(38, 17)
        Me.chkDevUNo09.TabIndex = 35
        Me.chkDevUNo09.Tag = "9"
        Me.chkDevUNo09.Text = "09"
        Me.chkDevUNo09.UseVisualStyleBackColor = True
        '
        'chkAll
        '
        Me.chkAll.AutoSize = True
        Me.chkAll.Location = New System.Drawing.Point(46, 377)
        Me.chkAll.Name = "chkAll"
        Me.chkAll.Size = New System.Drawing.Size(61, 17)
        Me.chkAll.TabIndex = 43
        Me.chkAll.Text = "Test All"
        Me.chkAll.UseVisualStyleBackColor = True
        '
        'btnReconnect
        '
        Me.btnReconnect.Location = New System.Drawing.Point(315, 20)
        Me.btnReconnect.Name = "btnReconnect"
        Me.btnReconnect.Size = New System.Drawing.Size(118, 23)
        Me.btnReconnect.TabIndex = 44
        Me.btnReconnect.Text = "Click To Connect"
        Me.btnReconnect.UseVisualStyleBackColor = True
        '
        'lnlSettings
        '
        Me.lnlSettings.AutoSize = True
        Me.lnlSettings.Location = New System.Drawing.Point(634, 377)
        Me.lnlSettings.Name = "lnlSettings"
        Me.lnlSettings.Size = New System.Drawing.Size(60, 13)
        Me.lnlSettings.TabIndex = 45
        Me.lnlSettings.TabStop = True
        Me.lnlSettings.Text = "Settings >>"
        '
        'lblSvrTitle
        '
        Me.lblSvrTitle.AutoSize = True
        Me.lblSvrTitle.Location = New System.Drawing.Point(46, 423)
        Me.lblSvrTitle.Name = "lblSvrTitle"
        Me.lblSvrTitle.Size = New System.Drawing.Size(51, 13)
        Me.lblSvrTitle.TabIndex = 46
        Me.lblSvrTitle.Text = "Server IP"
        '
        'txtSvrSettings
        '
        Me.txtSvrSettings.Location = New System.Drawing.Point(111, 419)
        Me.txtSvrSettings.Name = "txtSvrSettings"
        Me.txtSvrSettings.Size = New System.Drawing.Size(161, 20)
        Me.txtSvrSettings.TabIndex = 47
        '
        'btnSvrSettings
        '
        Me.btnSvrSettings.Location = New System.Drawing.Point(315, 418)
        Me.btnSvrSettings.Name = "btnSvrSettings"
        Me.btnSvrSettings.Size = New System.Drawing.Size(75, 23)
        Me.btnSvrSettings.TabIndex = 48
        Me.btnSvrSettings.Text = "Update"
        Me.btnSvrSettings.UseVisualStyleBackColor = True
        '
        'frmDevTest
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(760, 457)
        Me.Controls.Add(Me.btnSvrSettings)
        Me.Controls.Add(Me.txtSvrSettings)
        Me.Controls.Add(Me.lblSvrTitle)
        Me.Controls.Add(Me.lnlSettings)
        Me.Controls.Add(Me.btnReconnect)
        Me.Controls.Add(Me.chkAll)
        Me.Controls.Add(Me.chkDevUNo16)
        Me.Controls.Add(Me.chkDevUNo15)
        Me.Controls.Add(Me.chkDevUNo14)
        Me.Controls.Add(Me.chkDevUNo13)
        Me.Controls.Add(Me.chkDevUNo12)
        Me.Controls.Add(Me.chkDevUNo11)
        Me.Controls.Add(Me.chkDevUNo10)
        Me.Controls.Add(Me.lblDevUNo02)
        Me.Controls.Add(Me.chkDevUNo09)
        Me.Controls.Add(Me.chkDevUNo08)
        Me.Controls.Add(Me.chkDevUNo07)
        Me.Controls.Add(Me.chkDevUNo06)
        Me.Controls.Add(Me.chkDevUNo05)
        Me.Controls.Add(Me.chkDevUNo04)
        Me.Controls.Add(Me.chkDevUNo03)
        Me.Controls.Add(Me.chkDevUNo02)
        Me.Controls.Add(Me.wskConn)
        Me.Controls.Add(Me.txtSvrStat)
        Me.Controls.Add(Me.lblSvrMsg)
        Me.Controls.Add(Me.btnTest)
        Me.Controls.Add(Me.cboBus)
        Me.Controls.Add(Me.lblMsg)
        Me.Controls.Add(Me.pnlBus2)
        Me.Controls.Add(Me.pnlBus1)
        Me.Controls.Add(Me.lblDevUNo01)
        Me.Controls.Add(Me.chkDevUNo01)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDevTest"
        Me.Text = "MAIS Device Test Tool"
        Me.pnlBus1.ResumeLayout(False)
        Me.pnlBus1.PerformLayout()
        Me.pnlBus2.ResumeLayout(False)
        Me.pnlBus2.PerformLayout()
        CType(Me.wskConn, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblDevUNo01 As System.Windows.Forms.Label
    Friend WithEvents pnlBus1 As System.Windows.Forms.Panel
    Friend WithEvents lblDevStat01 As System.Windows.Forms.Label
    Friend WithEvents lblDevInfo01 As System.Windows.Forms.Label
    Friend WithEvents txtStatDev05 As System.Windows.Forms.TextBox
    Friend WithEvents txtStatDev04 As System.Windows.Forms.TextBox
    Friend WithEvents txtStatDev03 As System.Windows.Forms.TextBox
    Friend WithEvents txtStatDev02 As System.Windows.Forms.TextBox
    Friend WithEvents txtStatDev01 As System.Windows.Forms.TextBox
    Friend WithEvents txtStatDev16 As System.Windows.Forms.TextBox
    Friend WithEvents txtStatDev15 As System.Windows.Forms.TextBox
    Friend WithEvents txtStatDev14 As System.Windows.Forms.TextBox
    Friend WithEvents txtStatDev13 As System.Windows.Forms.TextBox
    Friend WithEvents txtStatDev12 As System.Windows.Forms.TextBox
    Friend WithEvents txtStatDev11 As System.Windows.Forms.TextBox
    Friend WithEvents txtStatDev10 As System.Windows.Forms.TextBox
    Friend WithEvents txtStatDev09 As System.Windows.Forms.TextBox
    Friend WithEvents txtStatDev08 As System.Windows.Forms.TextBox
    Friend WithEvents txtStatDev07 As System.Windows.Forms.TextBox
    Friend WithEvents txtStatDev06 As System.Windows.Forms.TextBox
    Friend WithEvents txtDevInfo16 As System.Windows.Forms.TextBox
    Friend WithEvents txtDevInfo15 As System.Windows.Forms.TextBox
    Friend WithEvents txtDevInfo14 As System.Windows.Forms.TextBox
    Friend WithEvents txtDevInfo13 As System.Windows.Forms.TextBox
    Friend WithEvents txtDevInfo12 As System.Windows.Forms.TextBox
    Friend WithEvents txtDevInfo11 As System.Windows.Forms.TextBox
    Friend WithEvents txtDevInfo10 As System.Windows.Forms.TextBox
    Friend WithEvents txtDevInfo09 As System.Windows.Forms.TextBox
    Friend WithEvents txtDevInfo08 As System.Windows.Forms.TextBox
    Friend WithEvents txtDevInfo07 As System.Windows.Forms.TextBox
    Friend WithEvents txtDevInfo06 As System.Windows.Forms.TextBox
    Friend WithEvents txtDevInfo05 As System.Windows.Forms.TextBox
    Friend WithEvents txtDevInfo04 As System.Windows.Forms.TextBox
    Friend WithEvents txtDevInfo03 As System.Windows.Forms.TextBox
    Friend WithEvents txtDevInfo02 As System.Windows.Forms.TextBox
    Friend WithEvents txtDevInfo01 As System.Windows.Forms.TextBox
    Friend WithEvents pnlBus2 As System.Windows.Forms.Panel
    Friend WithEvents lblDevInfo02 As System.Windows.Forms.Label
    Friend WithEvents lblDevStat02 As System.Windows.Forms.Label
    Friend WithEvents lblMsg As System.Windows.Forms.Label
    Friend WithEvents cboBus As System.Windows.Forms.ComboBox
    Friend WithEvents btnTest As System.Windows.Forms.Button
    Friend WithEvents lblSvrMsg As System.Windows.Forms.Label
    Friend WithEvents txtSvrStat As System.Windows.Forms.TextBox
    Friend WithEvents wskConn As AxMSWinsockLib.AxWinsock
    Friend WithEvents chkDevUNo01 As System.Windows.Forms.CheckBox
    Friend WithEvents chkDevUNo02 As System.Windows.Forms.CheckBox
    Friend WithEvents chkDevUNo03 As System.Windows.Forms.CheckBox
    Friend WithEvents chkDevUNo04 As System.Windows.Forms.CheckBox
    Friend WithEvents chkDevUNo05 As System.Windows.Forms.CheckBox
    Friend WithEvents chkDevUNo06 As System.Windows.Forms.CheckBox
    Friend WithEvents chkDevUNo07 As System.Windows.Forms.CheckBox
    Friend WithEvents chkDevUNo08 As System.Windows.Forms.CheckBox
    Friend WithEvents chkDevUNo16 As System.Windows.Forms.CheckBox
    Friend WithEvents chkDevUNo15 As System.Windows.Forms.CheckBox
    Friend WithEvents chkDevUNo14 As System.Windows.Forms.CheckBox
    Friend WithEvents chkDevUNo13 As System.Windows.Forms.CheckBox
    Friend WithEvents chkDevUNo12 As System.Windows.Forms.CheckBox
    Friend WithEvents chkDevUNo11 As System.Windows.Forms.CheckBox
    Friend WithEvents chkDevUNo10 As System.Windows.Forms.CheckBox
    Friend WithEvents lblDevUNo02 As System.Windows.Forms.Label
    Friend WithEvents chkDevUNo09 As System.Windows.Forms.CheckBox
    Friend WithEvents chkAll As System.Windows.Forms.CheckBox
    Friend WithEvents btnReconnect As System.Windows.Forms.Button
    Friend WithEvents lnlSettings As System.Windows.Forms.LinkLabel
    Friend WithEvents lblSvrTitle As System.Windows.Forms.Label
    Friend WithEvents txtSvrSettings As System.Windows.Forms.TextBox
    Friend WithEvents btnSvrSettings As System.Windows.Forms.Button
    Friend WithEvents CommPort As System.IO.Ports.SerialPort

End Class
