<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDownloadCard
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDownloadCard))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.grpboxDLCard_CardByAcc = New System.Windows.Forms.GroupBox
        Me.cbbDLCard_Add = New System.Windows.Forms.ComboBox
        Me.btnDLCard_Add = New System.Windows.Forms.Button
        Me.Label5 = New System.Windows.Forms.Label
        Me.btnDLCard_Remove = New System.Windows.Forms.Button
        Me.btnDLCard_Clear = New System.Windows.Forms.Button
        Me.btnDLCard_Select = New System.Windows.Forms.Button
        Me.lstDLCard_CardByAcc = New System.Windows.Forms.ListBox
        Me.cboDLCard_Options = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.rdoDLCard_Remove = New System.Windows.Forms.RadioButton
        Me.rdoDLCard_Upload = New System.Windows.Forms.RadioButton
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.ComboBox4 = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.ComboBox3 = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.cboDLCard_CardTo = New System.Windows.Forms.ComboBox
        Me.lblDLCard_CardTo = New System.Windows.Forms.Label
        Me.lblDLCard_CardFrom = New System.Windows.Forms.Label
        Me.cboDLCard_AccGrp = New System.Windows.Forms.ComboBox
        Me.cboDLCard_CardFrom = New System.Windows.Forms.ComboBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.clbDLCard_Rdr = New System.Windows.Forms.CheckedListBox
        Me.btnDLCard_Send = New System.Windows.Forms.Button
        Me.btnDLCard_Close = New System.Windows.Forms.Button
        Me.pnlStatus = New System.Windows.Forms.Panel
        Me.lblDLCP_Processing = New System.Windows.Forms.Label
        Me.btnDLCard_OK = New System.Windows.Forms.Button
        Me.lblDLCard_Successful = New System.Windows.Forms.Label
        Me.btnPnlSendCard_Cancel = New System.Windows.Forms.Button
        Me.pbarStatus = New System.Windows.Forms.ProgressBar
        Me.GroupBox1.SuspendLayout()
        Me.grpboxDLCard_CardByAcc.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.pnlStatus.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.grpboxDLCard_CardByAcc)
        Me.GroupBox1.Controls.Add(Me.cboDLCard_Options)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.rdoDLCard_Remove)
        Me.GroupBox1.Controls.Add(Me.rdoDLCard_Upload)
        Me.GroupBox1.Controls.Add(Me.GroupBox3)
        Me.GroupBox1.Controls.Add(Me.cboDLCard_CardTo)
        Me.GroupBox1.Controls.Add(Me.lblDLCard_CardTo)
        Me.GroupBox1.Controls.Add(Me.lblDLCard_CardFrom)
        Me.GroupBox1.Controls.Add(Me.cboDLCard_AccGrp)
        Me.GroupBox1.Controls.Add(Me.cboDLCard_CardFrom)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(317, 439)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Cards"
        '
        'grpboxDLCard_CardByAcc
        '
        Me.grpboxDLCard_CardByAcc.Controls.Add(Me.cbbDLCard_Add)
        Me.grpboxDLCard_CardByAcc.Controls.Add(Me.btnDLCard_Add)
        Me.grpboxDLCard_CardByAcc.Controls.Add(Me.Label5)
        Me.grpboxDLCard_CardByAcc.Controls.Add(Me.btnDLCard_Remove)
        Me.grpboxDLCard_CardByAcc.Controls.Add(Me.btnDLCard_Clear)
        Me.grpboxDLCard_CardByAcc.Controls.Add(Me.btnDLCard_Select)
        Me.grpboxDLCard_CardByAcc.Controls.Add(Me.lstDLCard_CardByAcc)
        Me.grpboxDLCard_CardByAcc.Location = New System.Drawing.Point(16, 122)
        Me.grpboxDLCard_CardByAcc.Name = "grpboxDLCard_CardByAcc"
        Me.grpboxDLCard_CardByAcc.Size = New System.Drawing.Size(286, 304)
        Me.grpboxDLCard_CardByAcc.TabIndex = 6
        Me.grpboxDLCard_CardByAcc.TabStop = False
        Me.grpboxDLCard_CardByAcc.Text = "Cards By Accessibility"
        Me.grpboxDLCard_CardByAcc.Visible = False
        '
        'cbbDLCard_Add
        '
        Me.cbbDLCard_Add.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbbDLCard_Add.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbbDLCard_Add.FormattingEnabled = True
        Me.cbbDLCard_Add.Location = New System.Drawing.Point(67, 278)
        Me.cbbDLCard_Add.Name = "cbbDLCard_Add"
        Me.cbbDLCard_Add.Size = New System.Drawing.Size(90, 21)
        Me.cbbDLCard_Add.Sorted = True
        Me.cbbDLCard_Add.TabIndex = 8
        '
        'btnDLCard_Add
        '
        Me.btnDLCard_Add.Location = New System.Drawing.Point(163, 276)
        Me.btnDLCard_Add.Name = "btnDLCard_Add"
        Me.btnDLCard_Add.Size = New System.Drawing.Size(48, 23)
        Me.btnDLCard_Add.TabIndex = 7
        Me.btnDLCard_Add.Text = "Add"
        Me.btnDLCard_Add.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 281)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(49, 13)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "Card No."
        '
        'btnDLCard_Remove
        '
        Me.btnDLCard_Remove.Enabled = False
        Me.btnDLCard_Remove.Location = New System.Drawing.Point(219, 66)
        Me.btnDLCard_Remove.Name = "btnDLCard_Remove"
        Me.btnDLCard_Remove.Size = New System.Drawing.Size(57, 23)
        Me.btnDLCard_Remove.TabIndex = 4
        Me.btnDLCard_Remove.Text = "Remove"
        Me.btnDLCard_Remove.UseVisualStyleBackColor = True
        '
        'btnDLCard_Clear
        '
        Me.btnDLCard_Clear.Location = New System.Drawing.Point(219, 99)
        Me.btnDLCard_Clear.Name = "btnDLCard_Clear"
        Me.btnDLCard_Clear.Size = New System.Drawing.Size(57, 23)
        Me.btnDLCard_Clear.TabIndex = 2
        Me.btnDLCard_Clear.Text = "Clear"
        Me.btnDLCard_Clear.UseVisualStyleBackColor = True
        '
        'btnDLCard_Select
        '
        Me.btnDLCard_Select.Location = New System.Drawing.Point(219, 32)
        Me.btnDLCard_Select.Name = "btnDLCard_Select"
        Me.btnDLCard_Select.Size = New System.Drawing.Size(57, 23)
        Me.btnDLCard_Select.TabIndex = 1
        Me.btnDLCard_Select.Text = "Select"
        Me.btnDLCard_Select.UseVisualStyleBackColor = True
        '
        'lstDLCard_CardByAcc
        '
        Me.lstDLCard_CardByAcc.FormattingEnabled = True
        Me.lstDLCard_CardByAcc.Location = New System.Drawing.Point(15, 18)
        Me.lstDLCard_CardByAcc.Name = "lstDLCard_CardByAcc"
        Me.lstDLCard_CardByAcc.Size = New System.Drawing.Size(196, 251)
        Me.lstDLCard_CardByAcc.Sorted = True
        Me.lstDLCard_CardByAcc.TabIndex = 3
        '
        'cboDLCard_Options
        '
        Me.cboDLCard_Options.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDLCard_Options.FormattingEnabled = True
        Me.cboDLCard_Options.Items.AddRange(New Object() {"All cards", "A range of cards", "Selected cards", "Cards by accessibility", "Anti-Passback Card", "Skip Anti-Passback Card"})
        Me.cboDLCard_Options.Location = New System.Drawing.Point(115, 46)
        Me.cboDLCard_Options.Name = "cboDLCard_Options"
        Me.cboDLCard_Options.Size = New System.Drawing.Size(187, 21)
        Me.cboDLCard_Options.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(13, 49)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(43, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Options"
        '
        'rdoDLCard_Remove
        '
        Me.rdoDLCard_Remove.AutoSize = True
        Me.rdoDLCard_Remove.Location = New System.Drawing.Point(167, 22)
        Me.rdoDLCard_Remove.Name = "rdoDLCard_Remove"
        Me.rdoDLCard_Remove.Size = New System.Drawing.Size(101, 17)
        Me.rdoDLCard_Remove.TabIndex = 1
        Me.rdoDLCard_Remove.Text = "Remove Card(s)"
        Me.rdoDLCard_Remove.UseVisualStyleBackColor = True
        '
        'rdoDLCard_Upload
        '
        Me.rdoDLCard_Upload.AutoSize = True
        Me.rdoDLCard_Upload.Checked = True
        Me.rdoDLCard_Upload.Location = New System.Drawing.Point(16, 22)
        Me.rdoDLCard_Upload.Name = "rdoDLCard_Upload"
        Me.rdoDLCard_Upload.Size = New System.Drawing.Size(95, 17)
        Me.rdoDLCard_Upload.TabIndex = 0
        Me.rdoDLCard_Upload.TabStop = True
        Me.rdoDLCard_Upload.Text = "Upload Card(s)"
        Me.rdoDLCard_Upload.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.ComboBox4)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Controls.Add(Me.ComboBox3)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Location = New System.Drawing.Point(16, 122)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(286, 294)
        Me.GroupBox3.TabIndex = 5
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Card Range"
        Me.GroupBox3.Visible = False
        '
        'ComboBox4
        '
        Me.ComboBox4.FormattingEnabled = True
        Me.ComboBox4.Location = New System.Drawing.Point(99, 83)
        Me.ComboBox4.Name = "ComboBox4"
        Me.ComboBox4.Size = New System.Drawing.Size(153, 21)
        Me.ComboBox4.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(28, 86)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(20, 13)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "To"
        '
        'ComboBox3
        '
        Me.ComboBox3.FormattingEnabled = True
        Me.ComboBox3.Location = New System.Drawing.Point(99, 39)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.Size = New System.Drawing.Size(153, 21)
        Me.ComboBox3.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(28, 42)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(55, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Start From"
        '
        'cboDLCard_CardTo
        '
        Me.cboDLCard_CardTo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboDLCard_CardTo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboDLCard_CardTo.FormattingEnabled = True
        Me.cboDLCard_CardTo.Location = New System.Drawing.Point(115, 99)
        Me.cboDLCard_CardTo.Name = "cboDLCard_CardTo"
        Me.cboDLCard_CardTo.Size = New System.Drawing.Size(187, 21)
        Me.cboDLCard_CardTo.TabIndex = 9
        Me.cboDLCard_CardTo.Visible = False
        '
        'lblDLCard_CardTo
        '
        Me.lblDLCard_CardTo.AutoSize = True
        Me.lblDLCard_CardTo.Location = New System.Drawing.Point(13, 102)
        Me.lblDLCard_CardTo.Name = "lblDLCard_CardTo"
        Me.lblDLCard_CardTo.Size = New System.Drawing.Size(20, 13)
        Me.lblDLCard_CardTo.TabIndex = 8
        Me.lblDLCard_CardTo.Text = "To"
        Me.lblDLCard_CardTo.Visible = False
        '
        'lblDLCard_CardFrom
        '
        Me.lblDLCard_CardFrom.AutoSize = True
        Me.lblDLCard_CardFrom.Location = New System.Drawing.Point(13, 75)
        Me.lblDLCard_CardFrom.Name = "lblDLCard_CardFrom"
        Me.lblDLCard_CardFrom.Size = New System.Drawing.Size(30, 13)
        Me.lblDLCard_CardFrom.TabIndex = 7
        Me.lblDLCard_CardFrom.Text = "From"
        Me.lblDLCard_CardFrom.Visible = False
        '
        'cboDLCard_AccGrp
        '
        Me.cboDLCard_AccGrp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDLCard_AccGrp.FormattingEnabled = True
        Me.cboDLCard_AccGrp.Location = New System.Drawing.Point(115, 72)
        Me.cboDLCard_AccGrp.Name = "cboDLCard_AccGrp"
        Me.cboDLCard_AccGrp.Size = New System.Drawing.Size(187, 21)
        Me.cboDLCard_AccGrp.TabIndex = 4
        Me.cboDLCard_AccGrp.Visible = False
        '
        'cboDLCard_CardFrom
        '
        Me.cboDLCard_CardFrom.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboDLCard_CardFrom.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboDLCard_CardFrom.FormattingEnabled = True
        Me.cboDLCard_CardFrom.Location = New System.Drawing.Point(115, 72)
        Me.cboDLCard_CardFrom.Name = "cboDLCard_CardFrom"
        Me.cboDLCard_CardFrom.Size = New System.Drawing.Size(187, 21)
        Me.cboDLCard_CardFrom.TabIndex = 7
        Me.cboDLCard_CardFrom.Visible = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.clbDLCard_Rdr)
        Me.GroupBox2.Location = New System.Drawing.Point(335, 12)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(524, 439)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Readers"
        '
        'clbDLCard_Rdr
        '
        Me.clbDLCard_Rdr.CheckOnClick = True
        Me.clbDLCard_Rdr.ColumnWidth = 180
        Me.clbDLCard_Rdr.FormattingEnabled = True
        Me.clbDLCard_Rdr.HorizontalScrollbar = True
        Me.clbDLCard_Rdr.Items.AddRange(New Object() {"Reader Main", "2", "3", "4", "5", "6", "7", "8", "9", "1234567890123456789012345", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29", "30", "31", "32", "33", "34", "35", "36", "37", "38", "39", "40", "41", "42", "43", "abcdefghijklmnopqrstuvwxy", "45", "46", "47", "48", "49", "50", "51", "52", "53", "54", "55", "56", "57", "58", "abcdefghijklmnopqrstuvwxy", "60", "61", "62", "63", "Back Entrance"})
        Me.clbDLCard_Rdr.Location = New System.Drawing.Point(6, 17)
        Me.clbDLCard_Rdr.MultiColumn = True
        Me.clbDLCard_Rdr.Name = "clbDLCard_Rdr"
        Me.clbDLCard_Rdr.Size = New System.Drawing.Size(512, 409)
        Me.clbDLCard_Rdr.TabIndex = 0
        Me.clbDLCard_Rdr.ThreeDCheckBoxes = True
        Me.clbDLCard_Rdr.UseCompatibleTextRendering = True
        '
        'btnDLCard_Send
        '
        Me.btnDLCard_Send.Location = New System.Drawing.Point(249, 460)
        Me.btnDLCard_Send.Name = "btnDLCard_Send"
        Me.btnDLCard_Send.Size = New System.Drawing.Size(100, 30)
        Me.btnDLCard_Send.TabIndex = 2
        Me.btnDLCard_Send.Text = "Send Command"
        Me.btnDLCard_Send.UseVisualStyleBackColor = True
        '
        'btnDLCard_Close
        '
        Me.btnDLCard_Close.Location = New System.Drawing.Point(519, 460)
        Me.btnDLCard_Close.Name = "btnDLCard_Close"
        Me.btnDLCard_Close.Size = New System.Drawing.Size(100, 30)
        Me.btnDLCard_Close.TabIndex = 3
        Me.btnDLCard_Close.Text = "Cancel"
        Me.btnDLCard_Close.UseVisualStyleBackColor = True
        '
        'pnlStatus
        '
        Me.pnlStatus.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlStatus.Controls.Add(Me.lblDLCP_Processing)
        Me.pnlStatus.Controls.Add(Me.btnDLCard_OK)
        Me.pnlStatus.Controls.Add(Me.lblDLCard_Successful)
        Me.pnlStatus.Controls.Add(Me.btnPnlSendCard_Cancel)
        Me.pnlStatus.Controls.Add(Me.pbarStatus)
        Me.pnlStatus.Location = New System.Drawing.Point(282, 158)
        Me.pnlStatus.Name = "pnlStatus"
        Me.pnlStatus.Size = New System.Drawing.Size(297, 109)
        Me.pnlStatus.TabIndex = 10
        Me.pnlStatus.Visible = False
        '
        'lblDLCP_Processing
        '
        Me.lblDLCP_Processing.AutoSize = True
        Me.lblDLCP_Processing.Location = New System.Drawing.Point(80, 51)
        Me.lblDLCP_Processing.Name = "lblDLCP_Processing"
        Me.lblDLCP_Processing.Size = New System.Drawing.Size(131, 13)
        Me.lblDLCP_Processing.TabIndex = 1
        Me.lblDLCP_Processing.Text = "Processing... Please Wait!"
        '
        'btnDLCard_OK
        '
        Me.btnDLCard_OK.Location = New System.Drawing.Point(112, 72)
        Me.btnDLCard_OK.Name = "btnDLCard_OK"
        Me.btnDLCard_OK.Size = New System.Drawing.Size(75, 24)
        Me.btnDLCard_OK.TabIndex = 11
        Me.btnDLCard_OK.Text = "OK"
        Me.btnDLCard_OK.UseVisualStyleBackColor = True
        '
        'lblDLCard_Successful
        '
        Me.lblDLCard_Successful.AutoSize = True
        Me.lblDLCard_Successful.Location = New System.Drawing.Point(116, 51)
        Me.lblDLCard_Successful.Name = "lblDLCard_Successful"
        Me.lblDLCard_Successful.Size = New System.Drawing.Size(71, 13)
        Me.lblDLCard_Successful.TabIndex = 10
        Me.lblDLCard_Successful.Text = "Successful !!!"
        '
        'btnPnlSendCard_Cancel
        '
        Me.btnPnlSendCard_Cancel.Location = New System.Drawing.Point(111, 72)
        Me.btnPnlSendCard_Cancel.Name = "btnPnlSendCard_Cancel"
        Me.btnPnlSendCard_Cancel.Size = New System.Drawing.Size(76, 25)
        Me.btnPnlSendCard_Cancel.TabIndex = 9
        Me.btnPnlSendCard_Cancel.Text = "Cancel"
        Me.btnPnlSendCard_Cancel.UseVisualStyleBackColor = True
        '
        'pbarStatus
        '
        Me.pbarStatus.Location = New System.Drawing.Point(12, 17)
        Me.pbarStatus.Name = "pbarStatus"
        Me.pbarStatus.Size = New System.Drawing.Size(271, 23)
        Me.pbarStatus.TabIndex = 0
        '
        'frmDownloadCard
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(871, 505)
        Me.Controls.Add(Me.pnlStatus)
        Me.Controls.Add(Me.btnDLCard_Close)
        Me.Controls.Add(Me.btnDLCard_Send)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDownloadCard"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Upload/Remove Cards"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.grpboxDLCard_CardByAcc.ResumeLayout(False)
        Me.grpboxDLCard_CardByAcc.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.pnlStatus.ResumeLayout(False)
        Me.pnlStatus.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents rdoDLCard_Remove As System.Windows.Forms.RadioButton
    Friend WithEvents rdoDLCard_Upload As System.Windows.Forms.RadioButton
    Friend WithEvents cboDLCard_Options As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboDLCard_AccGrp As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents ComboBox4 As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ComboBox3 As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents grpboxDLCard_CardByAcc As System.Windows.Forms.GroupBox
    Friend WithEvents btnDLCard_Clear As System.Windows.Forms.Button
    Friend WithEvents btnDLCard_Select As System.Windows.Forms.Button
    Friend WithEvents clbDLCard_Rdr As System.Windows.Forms.CheckedListBox
    Friend WithEvents btnDLCard_Send As System.Windows.Forms.Button
    Friend WithEvents btnDLCard_Close As System.Windows.Forms.Button
    Friend WithEvents cboDLCard_CardTo As System.Windows.Forms.ComboBox
    Friend WithEvents cboDLCard_CardFrom As System.Windows.Forms.ComboBox
    Friend WithEvents lblDLCard_CardTo As System.Windows.Forms.Label
    Friend WithEvents lblDLCard_CardFrom As System.Windows.Forms.Label
    Friend WithEvents pnlStatus As System.Windows.Forms.Panel
    Friend WithEvents btnPnlSendCard_Cancel As System.Windows.Forms.Button
    Friend WithEvents lblDLCP_Processing As System.Windows.Forms.Label
    Friend WithEvents pbarStatus As System.Windows.Forms.ProgressBar
    Friend WithEvents lstDLCard_CardByAcc As System.Windows.Forms.ListBox
    Friend WithEvents btnDLCard_Remove As System.Windows.Forms.Button
    Friend WithEvents btnDLCard_Add As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cbbDLCard_Add As System.Windows.Forms.ComboBox
    Friend WithEvents lblDLCard_Successful As System.Windows.Forms.Label
    Friend WithEvents btnDLCard_OK As System.Windows.Forms.Button
End Class
