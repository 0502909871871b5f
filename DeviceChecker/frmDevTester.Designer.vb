<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDevTester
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDevTester))
        Me.chkDevUNo16 = New System.Windows.Forms.CheckBox()
        Me.chkDevUNo15 = New System.Windows.Forms.CheckBox()
        Me.chkDevUNo14 = New System.Windows.Forms.CheckBox()
        Me.chkDevUNo13 = New System.Windows.Forms.CheckBox()
        Me.chkDevUNo12 = New System.Windows.Forms.CheckBox()
        Me.chkDevUNo11 = New System.Windows.Forms.CheckBox()
        Me.chkDevUNo10 = New System.Windows.Forms.CheckBox()
        Me.lblDevUNo02 = New System.Windows.Forms.Label()
        Me.chkDevUNo09 = New System.Windows.Forms.CheckBox()
        Me.chkDevUNo08 = New System.Windows.Forms.CheckBox()
        Me.chkDevUNo07 = New System.Windows.Forms.CheckBox()
        Me.chkDevUNo06 = New System.Windows.Forms.CheckBox()
        Me.chkDevUNo05 = New System.Windows.Forms.CheckBox()
        Me.chkDevUNo04 = New System.Windows.Forms.CheckBox()
        Me.chkDevUNo03 = New System.Windows.Forms.CheckBox()
        Me.chkDevUNo02 = New System.Windows.Forms.CheckBox()
        Me.pnlBus2 = New System.Windows.Forms.Panel()
        Me.txtDevInfo16 = New System.Windows.Forms.TextBox()
        Me.lblDevInfo02 = New System.Windows.Forms.Label()
        Me.txtDevInfo15 = New System.Windows.Forms.TextBox()
        Me.lblDevStat02 = New System.Windows.Forms.Label()
        Me.txtDevInfo14 = New System.Windows.Forms.TextBox()
        Me.txtStatDev09 = New System.Windows.Forms.TextBox()
        Me.txtDevInfo13 = New System.Windows.Forms.TextBox()
        Me.txtStatDev10 = New System.Windows.Forms.TextBox()
        Me.txtDevInfo12 = New System.Windows.Forms.TextBox()
        Me.txtStatDev11 = New System.Windows.Forms.TextBox()
        Me.txtDevInfo11 = New System.Windows.Forms.TextBox()
        Me.txtStatDev12 = New System.Windows.Forms.TextBox()
        Me.txtDevInfo10 = New System.Windows.Forms.TextBox()
        Me.txtStatDev13 = New System.Windows.Forms.TextBox()
        Me.txtDevInfo09 = New System.Windows.Forms.TextBox()
        Me.txtStatDev14 = New System.Windows.Forms.TextBox()
        Me.txtStatDev15 = New System.Windows.Forms.TextBox()
        Me.txtStatDev16 = New System.Windows.Forms.TextBox()
        Me.pnlBus1 = New System.Windows.Forms.Panel()
        Me.txtDevInfo08 = New System.Windows.Forms.TextBox()
        Me.txtDevInfo07 = New System.Windows.Forms.TextBox()
        Me.txtDevInfo06 = New System.Windows.Forms.TextBox()
        Me.txtDevInfo05 = New System.Windows.Forms.TextBox()
        Me.txtDevInfo04 = New System.Windows.Forms.TextBox()
        Me.txtDevInfo03 = New System.Windows.Forms.TextBox()
        Me.txtDevInfo02 = New System.Windows.Forms.TextBox()
        Me.txtDevInfo01 = New System.Windows.Forms.TextBox()
        Me.txtStatDev08 = New System.Windows.Forms.TextBox()
        Me.txtStatDev07 = New System.Windows.Forms.TextBox()
        Me.txtStatDev06 = New System.Windows.Forms.TextBox()
        Me.txtStatDev05 = New System.Windows.Forms.TextBox()
        Me.txtStatDev04 = New System.Windows.Forms.TextBox()
        Me.txtStatDev03 = New System.Windows.Forms.TextBox()
        Me.txtStatDev02 = New System.Windows.Forms.TextBox()
        Me.txtStatDev01 = New System.Windows.Forms.TextBox()
        Me.lblDevInfo01 = New System.Windows.Forms.Label()
        Me.lblDevStat01 = New System.Windows.Forms.Label()
        Me.lblDevUNo01 = New System.Windows.Forms.Label()
        Me.chkDevUNo01 = New System.Windows.Forms.CheckBox()
        Me.btnTest = New System.Windows.Forms.Button()
        Me.cboBus = New System.Windows.Forms.ComboBox()
        Me.lblMsg = New System.Windows.Forms.Label()
        Me.chkAll = New System.Windows.Forms.CheckBox()
        Me.spCOM = New System.IO.Ports.SerialPort(Me.components)
        Me.tmrTO = New System.Windows.Forms.Timer(Me.components)
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.sspInfo = New System.Windows.Forms.StatusStrip()
        Me.tsslblStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblTimeout = New System.Windows.Forms.Label()
        Me.nudTO = New System.Windows.Forms.NumericUpDown()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.cboBaud = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.pnlBus2.SuspendLayout()
        Me.pnlBus1.SuspendLayout()
        Me.sspInfo.SuspendLayout()
        CType(Me.nudTO, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'chkDevUNo16
        '
        resources.ApplyResources(Me.chkDevUNo16, "chkDevUNo16")
        Me.chkDevUNo16.Name = "chkDevUNo16"
        Me.chkDevUNo16.Tag = "16"
        Me.chkDevUNo16.UseVisualStyleBackColor = True
        '
        'chkDevUNo15
        '
        resources.ApplyResources(Me.chkDevUNo15, "chkDevUNo15")
        Me.chkDevUNo15.Name = "chkDevUNo15"
        Me.chkDevUNo15.Tag = "15"
        Me.chkDevUNo15.UseVisualStyleBackColor = True
        '
        'chkDevUNo14
        '
        resources.ApplyResources(Me.chkDevUNo14, "chkDevUNo14")
        Me.chkDevUNo14.Name = "chkDevUNo14"
        Me.chkDevUNo14.Tag = "14"
        Me.chkDevUNo14.UseVisualStyleBackColor = True
        '
        'chkDevUNo13
        '
        resources.ApplyResources(Me.chkDevUNo13, "chkDevUNo13")
        Me.chkDevUNo13.Name = "chkDevUNo13"
        Me.chkDevUNo13.Tag = "13"
        Me.chkDevUNo13.UseVisualStyleBackColor = True
        '
        'chkDevUNo12
        '
        resources.ApplyResources(Me.chkDevUNo12, "chkDevUNo12")
        Me.chkDevUNo12.Name = "chkDevUNo12"
        Me.chkDevUNo12.Tag = "12"
        Me.chkDevUNo12.UseVisualStyleBackColor = True
        '
        'chkDevUNo11
        '
        resources.ApplyResources(Me.chkDevUNo11, "chkDevUNo11")
        Me.chkDevUNo11.Name = "chkDevUNo11"
        Me.chkDevUNo11.Tag = "11"
        Me.chkDevUNo11.UseVisualStyleBackColor = True
        '
        'chkDevUNo10
        '
        resources.ApplyResources(Me.chkDevUNo10, "chkDevUNo10")
        Me.chkDevUNo10.Name = "chkDevUNo10"
        Me.chkDevUNo10.Tag = "10"
        Me.chkDevUNo10.UseVisualStyleBackColor = True
        '
        'lblDevUNo02
        '
        resources.ApplyResources(Me.lblDevUNo02, "lblDevUNo02")
        Me.lblDevUNo02.Name = "lblDevUNo02"
        '
        'chkDevUNo09
        '
        resources.ApplyResources(Me.chkDevUNo09, "chkDevUNo09")
        Me.chkDevUNo09.Name = "chkDevUNo09"
        Me.chkDevUNo09.Tag = "09"
        Me.chkDevUNo09.UseVisualStyleBackColor = True
        '
        'chkDevUNo08
        '
        resources.ApplyResources(Me.chkDevUNo08, "chkDevUNo08")
        Me.chkDevUNo08.Name = "chkDevUNo08"
        Me.chkDevUNo08.Tag = "08"
        Me.chkDevUNo08.UseVisualStyleBackColor = True
        '
        'chkDevUNo07
        '
        resources.ApplyResources(Me.chkDevUNo07, "chkDevUNo07")
        Me.chkDevUNo07.Name = "chkDevUNo07"
        Me.chkDevUNo07.Tag = "07"
        Me.chkDevUNo07.UseVisualStyleBackColor = True
        '
        'chkDevUNo06
        '
        resources.ApplyResources(Me.chkDevUNo06, "chkDevUNo06")
        Me.chkDevUNo06.Name = "chkDevUNo06"
        Me.chkDevUNo06.Tag = "06"
        Me.chkDevUNo06.UseVisualStyleBackColor = True
        '
        'chkDevUNo05
        '
        resources.ApplyResources(Me.chkDevUNo05, "chkDevUNo05")
        Me.chkDevUNo05.Name = "chkDevUNo05"
        Me.chkDevUNo05.Tag = "05"
        Me.chkDevUNo05.UseVisualStyleBackColor = True
        '
        'chkDevUNo04
        '
        resources.ApplyResources(Me.chkDevUNo04, "chkDevUNo04")
        Me.chkDevUNo04.Name = "chkDevUNo04"
        Me.chkDevUNo04.Tag = "04"
        Me.chkDevUNo04.UseVisualStyleBackColor = True
        '
        'chkDevUNo03
        '
        resources.ApplyResources(Me.chkDevUNo03, "chkDevUNo03")
        Me.chkDevUNo03.Name = "chkDevUNo03"
        Me.chkDevUNo03.Tag = "03"
        Me.chkDevUNo03.UseVisualStyleBackColor = True
        '
        'chkDevUNo02
        '
        resources.ApplyResources(Me.chkDevUNo02, "chkDevUNo02")
        Me.chkDevUNo02.Name = "chkDevUNo02"
        Me.chkDevUNo02.Tag = "02"
        Me.chkDevUNo02.UseVisualStyleBackColor = True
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
        resources.ApplyResources(Me.pnlBus2, "pnlBus2")
        Me.pnlBus2.Name = "pnlBus2"
        '
        'txtDevInfo16
        '
        Me.txtDevInfo16.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtDevInfo16, "txtDevInfo16")
        Me.txtDevInfo16.Name = "txtDevInfo16"
        Me.txtDevInfo16.ReadOnly = True
        Me.txtDevInfo16.Tag = "Info16"
        '
        'lblDevInfo02
        '
        resources.ApplyResources(Me.lblDevInfo02, "lblDevInfo02")
        Me.lblDevInfo02.Name = "lblDevInfo02"
        '
        'txtDevInfo15
        '
        Me.txtDevInfo15.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtDevInfo15, "txtDevInfo15")
        Me.txtDevInfo15.Name = "txtDevInfo15"
        Me.txtDevInfo15.ReadOnly = True
        Me.txtDevInfo15.Tag = "Info15"
        '
        'lblDevStat02
        '
        resources.ApplyResources(Me.lblDevStat02, "lblDevStat02")
        Me.lblDevStat02.Name = "lblDevStat02"
        '
        'txtDevInfo14
        '
        Me.txtDevInfo14.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtDevInfo14, "txtDevInfo14")
        Me.txtDevInfo14.Name = "txtDevInfo14"
        Me.txtDevInfo14.ReadOnly = True
        Me.txtDevInfo14.Tag = "Info14"
        '
        'txtStatDev09
        '
        Me.txtStatDev09.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtStatDev09, "txtStatDev09")
        Me.txtStatDev09.Name = "txtStatDev09"
        Me.txtStatDev09.ReadOnly = True
        Me.txtStatDev09.Tag = "Stat09"
        '
        'txtDevInfo13
        '
        Me.txtDevInfo13.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtDevInfo13, "txtDevInfo13")
        Me.txtDevInfo13.Name = "txtDevInfo13"
        Me.txtDevInfo13.ReadOnly = True
        Me.txtDevInfo13.Tag = "Info13"
        '
        'txtStatDev10
        '
        Me.txtStatDev10.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtStatDev10, "txtStatDev10")
        Me.txtStatDev10.Name = "txtStatDev10"
        Me.txtStatDev10.ReadOnly = True
        Me.txtStatDev10.Tag = "Stat10"
        '
        'txtDevInfo12
        '
        Me.txtDevInfo12.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtDevInfo12, "txtDevInfo12")
        Me.txtDevInfo12.Name = "txtDevInfo12"
        Me.txtDevInfo12.ReadOnly = True
        Me.txtDevInfo12.Tag = "Info12"
        '
        'txtStatDev11
        '
        Me.txtStatDev11.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtStatDev11, "txtStatDev11")
        Me.txtStatDev11.Name = "txtStatDev11"
        Me.txtStatDev11.ReadOnly = True
        Me.txtStatDev11.Tag = "Stat11"
        '
        'txtDevInfo11
        '
        Me.txtDevInfo11.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtDevInfo11, "txtDevInfo11")
        Me.txtDevInfo11.Name = "txtDevInfo11"
        Me.txtDevInfo11.ReadOnly = True
        Me.txtDevInfo11.Tag = "Info11"
        '
        'txtStatDev12
        '
        Me.txtStatDev12.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtStatDev12, "txtStatDev12")
        Me.txtStatDev12.Name = "txtStatDev12"
        Me.txtStatDev12.ReadOnly = True
        Me.txtStatDev12.Tag = "Stat12"
        '
        'txtDevInfo10
        '
        Me.txtDevInfo10.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtDevInfo10, "txtDevInfo10")
        Me.txtDevInfo10.Name = "txtDevInfo10"
        Me.txtDevInfo10.ReadOnly = True
        Me.txtDevInfo10.Tag = "Info10"
        '
        'txtStatDev13
        '
        Me.txtStatDev13.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtStatDev13, "txtStatDev13")
        Me.txtStatDev13.Name = "txtStatDev13"
        Me.txtStatDev13.ReadOnly = True
        Me.txtStatDev13.Tag = "Stat13"
        '
        'txtDevInfo09
        '
        Me.txtDevInfo09.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtDevInfo09, "txtDevInfo09")
        Me.txtDevInfo09.Name = "txtDevInfo09"
        Me.txtDevInfo09.ReadOnly = True
        Me.txtDevInfo09.Tag = "Info09"
        '
        'txtStatDev14
        '
        Me.txtStatDev14.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtStatDev14, "txtStatDev14")
        Me.txtStatDev14.Name = "txtStatDev14"
        Me.txtStatDev14.ReadOnly = True
        Me.txtStatDev14.Tag = "Stat14"
        '
        'txtStatDev15
        '
        Me.txtStatDev15.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtStatDev15, "txtStatDev15")
        Me.txtStatDev15.Name = "txtStatDev15"
        Me.txtStatDev15.ReadOnly = True
        Me.txtStatDev15.Tag = "Stat15"
        '
        'txtStatDev16
        '
        Me.txtStatDev16.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtStatDev16, "txtStatDev16")
        Me.txtStatDev16.Name = "txtStatDev16"
        Me.txtStatDev16.ReadOnly = True
        Me.txtStatDev16.Tag = "Stat16"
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
        resources.ApplyResources(Me.pnlBus1, "pnlBus1")
        Me.pnlBus1.Name = "pnlBus1"
        '
        'txtDevInfo08
        '
        Me.txtDevInfo08.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtDevInfo08, "txtDevInfo08")
        Me.txtDevInfo08.Name = "txtDevInfo08"
        Me.txtDevInfo08.ReadOnly = True
        Me.txtDevInfo08.Tag = "Info08"
        '
        'txtDevInfo07
        '
        Me.txtDevInfo07.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtDevInfo07, "txtDevInfo07")
        Me.txtDevInfo07.Name = "txtDevInfo07"
        Me.txtDevInfo07.ReadOnly = True
        Me.txtDevInfo07.Tag = "Info07"
        '
        'txtDevInfo06
        '
        Me.txtDevInfo06.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtDevInfo06, "txtDevInfo06")
        Me.txtDevInfo06.Name = "txtDevInfo06"
        Me.txtDevInfo06.ReadOnly = True
        Me.txtDevInfo06.Tag = "Info06"
        '
        'txtDevInfo05
        '
        Me.txtDevInfo05.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtDevInfo05, "txtDevInfo05")
        Me.txtDevInfo05.Name = "txtDevInfo05"
        Me.txtDevInfo05.ReadOnly = True
        Me.txtDevInfo05.Tag = "Info05"
        '
        'txtDevInfo04
        '
        Me.txtDevInfo04.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtDevInfo04, "txtDevInfo04")
        Me.txtDevInfo04.Name = "txtDevInfo04"
        Me.txtDevInfo04.ReadOnly = True
        Me.txtDevInfo04.Tag = "Info04"
        '
        'txtDevInfo03
        '
        Me.txtDevInfo03.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtDevInfo03, "txtDevInfo03")
        Me.txtDevInfo03.Name = "txtDevInfo03"
        Me.txtDevInfo03.ReadOnly = True
        Me.txtDevInfo03.Tag = "Info03"
        '
        'txtDevInfo02
        '
        Me.txtDevInfo02.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtDevInfo02, "txtDevInfo02")
        Me.txtDevInfo02.Name = "txtDevInfo02"
        Me.txtDevInfo02.ReadOnly = True
        Me.txtDevInfo02.Tag = "Info02"
        '
        'txtDevInfo01
        '
        Me.txtDevInfo01.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtDevInfo01, "txtDevInfo01")
        Me.txtDevInfo01.Name = "txtDevInfo01"
        Me.txtDevInfo01.ReadOnly = True
        Me.txtDevInfo01.Tag = "Info01"
        '
        'txtStatDev08
        '
        Me.txtStatDev08.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtStatDev08, "txtStatDev08")
        Me.txtStatDev08.Name = "txtStatDev08"
        Me.txtStatDev08.ReadOnly = True
        Me.txtStatDev08.Tag = "Stat08"
        '
        'txtStatDev07
        '
        Me.txtStatDev07.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtStatDev07, "txtStatDev07")
        Me.txtStatDev07.Name = "txtStatDev07"
        Me.txtStatDev07.ReadOnly = True
        Me.txtStatDev07.Tag = "Stat07"
        '
        'txtStatDev06
        '
        Me.txtStatDev06.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtStatDev06, "txtStatDev06")
        Me.txtStatDev06.Name = "txtStatDev06"
        Me.txtStatDev06.ReadOnly = True
        Me.txtStatDev06.Tag = "Stat06"
        '
        'txtStatDev05
        '
        Me.txtStatDev05.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtStatDev05, "txtStatDev05")
        Me.txtStatDev05.Name = "txtStatDev05"
        Me.txtStatDev05.ReadOnly = True
        Me.txtStatDev05.Tag = "Stat05"
        '
        'txtStatDev04
        '
        Me.txtStatDev04.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtStatDev04, "txtStatDev04")
        Me.txtStatDev04.Name = "txtStatDev04"
        Me.txtStatDev04.ReadOnly = True
        Me.txtStatDev04.Tag = "Stat04"
        '
        'txtStatDev03
        '
        Me.txtStatDev03.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtStatDev03, "txtStatDev03")
        Me.txtStatDev03.Name = "txtStatDev03"
        Me.txtStatDev03.ReadOnly = True
        Me.txtStatDev03.Tag = "Stat03"
        '
        'txtStatDev02
        '
        Me.txtStatDev02.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtStatDev02, "txtStatDev02")
        Me.txtStatDev02.Name = "txtStatDev02"
        Me.txtStatDev02.ReadOnly = True
        Me.txtStatDev02.Tag = "Stat02"
        '
        'txtStatDev01
        '
        Me.txtStatDev01.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtStatDev01, "txtStatDev01")
        Me.txtStatDev01.Name = "txtStatDev01"
        Me.txtStatDev01.ReadOnly = True
        Me.txtStatDev01.Tag = "Stat01"
        '
        'lblDevInfo01
        '
        resources.ApplyResources(Me.lblDevInfo01, "lblDevInfo01")
        Me.lblDevInfo01.Name = "lblDevInfo01"
        '
        'lblDevStat01
        '
        resources.ApplyResources(Me.lblDevStat01, "lblDevStat01")
        Me.lblDevStat01.Name = "lblDevStat01"
        '
        'lblDevUNo01
        '
        resources.ApplyResources(Me.lblDevUNo01, "lblDevUNo01")
        Me.lblDevUNo01.Name = "lblDevUNo01"
        '
        'chkDevUNo01
        '
        resources.ApplyResources(Me.chkDevUNo01, "chkDevUNo01")
        Me.chkDevUNo01.Name = "chkDevUNo01"
        Me.chkDevUNo01.Tag = "01"
        Me.chkDevUNo01.UseVisualStyleBackColor = True
        '
        'btnTest
        '
        resources.ApplyResources(Me.btnTest, "btnTest")
        Me.btnTest.Name = "btnTest"
        Me.btnTest.UseVisualStyleBackColor = True
        '
        'cboBus
        '
        Me.cboBus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBus.FormattingEnabled = True
        resources.ApplyResources(Me.cboBus, "cboBus")
        Me.cboBus.Name = "cboBus"
        '
        'lblMsg
        '
        resources.ApplyResources(Me.lblMsg, "lblMsg")
        Me.lblMsg.Name = "lblMsg"
        '
        'chkAll
        '
        resources.ApplyResources(Me.chkAll, "chkAll")
        Me.chkAll.Name = "chkAll"
        Me.chkAll.UseVisualStyleBackColor = True
        '
        'tmrTO
        '
        Me.tmrTO.Interval = 1000
        '
        'btnCancel
        '
        resources.ApplyResources(Me.btnCancel, "btnCancel")
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'sspInfo
        '
        Me.sspInfo.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsslblStatus})
        resources.ApplyResources(Me.sspInfo, "sspInfo")
        Me.sspInfo.Name = "sspInfo"
        '
        'tsslblStatus
        '
        Me.tsslblStatus.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsslblStatus.Name = "tsslblStatus"
        resources.ApplyResources(Me.tsslblStatus, "tsslblStatus")
        '
        'lblTimeout
        '
        resources.ApplyResources(Me.lblTimeout, "lblTimeout")
        Me.lblTimeout.Name = "lblTimeout"
        '
        'nudTO
        '
        resources.ApplyResources(Me.nudTO, "nudTO")
        Me.nudTO.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudTO.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudTO.Name = "nudTO"
        Me.nudTO.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'btnClose
        '
        resources.ApplyResources(Me.btnClose, "btnClose")
        Me.btnClose.Name = "btnClose"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'cboBaud
        '
        Me.cboBaud.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBaud.FormattingEnabled = True
        Me.cboBaud.Items.AddRange(New Object() {resources.GetString("cboBaud.Items"), resources.GetString("cboBaud.Items1"), resources.GetString("cboBaud.Items2"), resources.GetString("cboBaud.Items3"), resources.GetString("cboBaud.Items4"), resources.GetString("cboBaud.Items5"), resources.GetString("cboBaud.Items6")})
        resources.ApplyResources(Me.cboBaud, "cboBaud")
        Me.cboBaud.Name = "cboBaud"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'frmDevTester
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.cboBaud)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.nudTO)
        Me.Controls.Add(Me.lblTimeout)
        Me.Controls.Add(Me.sspInfo)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.chkAll)
        Me.Controls.Add(Me.btnTest)
        Me.Controls.Add(Me.cboBus)
        Me.Controls.Add(Me.lblMsg)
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
        Me.Controls.Add(Me.pnlBus2)
        Me.Controls.Add(Me.pnlBus1)
        Me.Controls.Add(Me.lblDevUNo01)
        Me.Controls.Add(Me.chkDevUNo01)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDevTester"
        Me.pnlBus2.ResumeLayout(False)
        Me.pnlBus2.PerformLayout()
        Me.pnlBus1.ResumeLayout(False)
        Me.pnlBus1.PerformLayout()
        Me.sspInfo.ResumeLayout(False)
        Me.sspInfo.PerformLayout()
        CType(Me.nudTO, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents chkDevUNo16 As System.Windows.Forms.CheckBox
    Friend WithEvents chkDevUNo15 As System.Windows.Forms.CheckBox
    Friend WithEvents chkDevUNo14 As System.Windows.Forms.CheckBox
    Friend WithEvents chkDevUNo13 As System.Windows.Forms.CheckBox
    Friend WithEvents chkDevUNo12 As System.Windows.Forms.CheckBox
    Friend WithEvents chkDevUNo11 As System.Windows.Forms.CheckBox
    Friend WithEvents chkDevUNo10 As System.Windows.Forms.CheckBox
    Friend WithEvents lblDevUNo02 As System.Windows.Forms.Label
    Friend WithEvents chkDevUNo09 As System.Windows.Forms.CheckBox
    Friend WithEvents chkDevUNo08 As System.Windows.Forms.CheckBox
    Friend WithEvents chkDevUNo07 As System.Windows.Forms.CheckBox
    Friend WithEvents chkDevUNo06 As System.Windows.Forms.CheckBox
    Friend WithEvents chkDevUNo05 As System.Windows.Forms.CheckBox
    Friend WithEvents chkDevUNo04 As System.Windows.Forms.CheckBox
    Friend WithEvents chkDevUNo03 As System.Windows.Forms.CheckBox
    Friend WithEvents chkDevUNo02 As System.Windows.Forms.CheckBox
    Friend WithEvents pnlBus2 As System.Windows.Forms.Panel
    Friend WithEvents txtDevInfo16 As System.Windows.Forms.TextBox
    Friend WithEvents lblDevInfo02 As System.Windows.Forms.Label
    Friend WithEvents txtDevInfo15 As System.Windows.Forms.TextBox
    Friend WithEvents lblDevStat02 As System.Windows.Forms.Label
    Friend WithEvents txtDevInfo14 As System.Windows.Forms.TextBox
    Friend WithEvents txtStatDev09 As System.Windows.Forms.TextBox
    Friend WithEvents txtDevInfo13 As System.Windows.Forms.TextBox
    Friend WithEvents txtStatDev10 As System.Windows.Forms.TextBox
    Friend WithEvents txtDevInfo12 As System.Windows.Forms.TextBox
    Friend WithEvents txtStatDev11 As System.Windows.Forms.TextBox
    Friend WithEvents txtDevInfo11 As System.Windows.Forms.TextBox
    Friend WithEvents txtStatDev12 As System.Windows.Forms.TextBox
    Friend WithEvents txtDevInfo10 As System.Windows.Forms.TextBox
    Friend WithEvents txtStatDev13 As System.Windows.Forms.TextBox
    Friend WithEvents txtDevInfo09 As System.Windows.Forms.TextBox
    Friend WithEvents txtStatDev14 As System.Windows.Forms.TextBox
    Friend WithEvents txtStatDev15 As System.Windows.Forms.TextBox
    Friend WithEvents txtStatDev16 As System.Windows.Forms.TextBox
    Friend WithEvents pnlBus1 As System.Windows.Forms.Panel
    Friend WithEvents txtDevInfo08 As System.Windows.Forms.TextBox
    Friend WithEvents txtDevInfo07 As System.Windows.Forms.TextBox
    Friend WithEvents txtDevInfo06 As System.Windows.Forms.TextBox
    Friend WithEvents txtDevInfo05 As System.Windows.Forms.TextBox
    Friend WithEvents txtDevInfo04 As System.Windows.Forms.TextBox
    Friend WithEvents txtDevInfo03 As System.Windows.Forms.TextBox
    Friend WithEvents txtDevInfo02 As System.Windows.Forms.TextBox
    Friend WithEvents txtDevInfo01 As System.Windows.Forms.TextBox
    Friend WithEvents txtStatDev08 As System.Windows.Forms.TextBox
    Friend WithEvents txtStatDev07 As System.Windows.Forms.TextBox
    Friend WithEvents txtStatDev06 As System.Windows.Forms.TextBox
    Friend WithEvents txtStatDev05 As System.Windows.Forms.TextBox
    Friend WithEvents txtStatDev04 As System.Windows.Forms.TextBox
    Friend WithEvents txtStatDev03 As System.Windows.Forms.TextBox
    Friend WithEvents txtStatDev02 As System.Windows.Forms.TextBox
    Friend WithEvents txtStatDev01 As System.Windows.Forms.TextBox
    Friend WithEvents lblDevInfo01 As System.Windows.Forms.Label
    Friend WithEvents lblDevStat01 As System.Windows.Forms.Label
    Friend WithEvents lblDevUNo01 As System.Windows.Forms.Label
    Friend WithEvents chkDevUNo01 As System.Windows.Forms.CheckBox
    Friend WithEvents btnTest As System.Windows.Forms.Button
    Friend WithEvents cboBus As System.Windows.Forms.ComboBox
    Friend WithEvents lblMsg As System.Windows.Forms.Label
    Friend WithEvents chkAll As System.Windows.Forms.CheckBox
    Friend WithEvents spCOM As System.IO.Ports.SerialPort
    Friend WithEvents tmrTO As System.Windows.Forms.Timer
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents sspInfo As System.Windows.Forms.StatusStrip
    Friend WithEvents tsslblStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lblTimeout As System.Windows.Forms.Label
    Friend WithEvents nudTO As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents cboBaud As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label

End Class
