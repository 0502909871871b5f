<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRptAlmAckSort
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
        Me.lblRptSortAlmAck_End = New System.Windows.Forms.Label
        Me.lblRptSortAlmAck_Start = New System.Windows.Forms.Label
        Me.chkRptSortAlmAck_Date = New System.Windows.Forms.CheckBox
        Me.chkRptSortAlmAck_Time = New System.Windows.Forms.CheckBox
        Me.chkRptSortAlmAck_DevTag = New System.Windows.Forms.CheckBox
        Me.cboRptSortAlmAck_DevTagEd = New System.Windows.Forms.ComboBox
        Me.cboRptSortAlmAck_DevTagSt = New System.Windows.Forms.ComboBox
        Me.chkRptSortAlmAck_Usr = New System.Windows.Forms.CheckBox
        Me.cboRptSortAlmAck_UsrEd = New System.Windows.Forms.ComboBox
        Me.cboRptSortAlmAck_UsrSt = New System.Windows.Forms.ComboBox
        Me.btnRptSortAlmAck_Cancel = New System.Windows.Forms.Button
        Me.btnRptSortAlmAck_View = New System.Windows.Forms.Button
        Me.dtpRptSortAlmAck_DateSt = New System.Windows.Forms.DateTimePicker
        Me.dtpRptSortAlmAck_TimeEd = New System.Windows.Forms.DateTimePicker
        Me.dtpRptSortAlmAck_TimeSt = New System.Windows.Forms.DateTimePicker
        Me.dtpRptSortAlmAck_DateEd = New System.Windows.Forms.DateTimePicker
        Me.SuspendLayout()
        '
        'lblRptSortAlmAck_End
        '
        Me.lblRptSortAlmAck_End.AutoSize = True
        Me.lblRptSortAlmAck_End.Location = New System.Drawing.Point(403, 14)
        Me.lblRptSortAlmAck_End.Name = "lblRptSortAlmAck_End"
        Me.lblRptSortAlmAck_End.Size = New System.Drawing.Size(28, 13)
        Me.lblRptSortAlmAck_End.TabIndex = 8
        Me.lblRptSortAlmAck_End.Text = "Until"
        '
        'lblRptSortAlmAck_Start
        '
        Me.lblRptSortAlmAck_Start.AutoSize = True
        Me.lblRptSortAlmAck_Start.Location = New System.Drawing.Point(221, 14)
        Me.lblRptSortAlmAck_Start.Name = "lblRptSortAlmAck_Start"
        Me.lblRptSortAlmAck_Start.Size = New System.Drawing.Size(55, 13)
        Me.lblRptSortAlmAck_Start.TabIndex = 7
        Me.lblRptSortAlmAck_Start.Text = "Start From"
        '
        'chkRptSortAlmAck_Date
        '
        Me.chkRptSortAlmAck_Date.AutoSize = True
        Me.chkRptSortAlmAck_Date.Location = New System.Drawing.Point(13, 37)
        Me.chkRptSortAlmAck_Date.Name = "chkRptSortAlmAck_Date"
        Me.chkRptSortAlmAck_Date.Size = New System.Drawing.Size(49, 17)
        Me.chkRptSortAlmAck_Date.TabIndex = 11
        Me.chkRptSortAlmAck_Date.Text = "Date"
        Me.chkRptSortAlmAck_Date.UseVisualStyleBackColor = True
        '
        'chkRptSortAlmAck_Time
        '
        Me.chkRptSortAlmAck_Time.AutoSize = True
        Me.chkRptSortAlmAck_Time.Location = New System.Drawing.Point(13, 64)
        Me.chkRptSortAlmAck_Time.Name = "chkRptSortAlmAck_Time"
        Me.chkRptSortAlmAck_Time.Size = New System.Drawing.Size(49, 17)
        Me.chkRptSortAlmAck_Time.TabIndex = 14
        Me.chkRptSortAlmAck_Time.Text = "Time"
        Me.chkRptSortAlmAck_Time.UseVisualStyleBackColor = True
        '
        'chkRptSortAlmAck_DevTag
        '
        Me.chkRptSortAlmAck_DevTag.AutoSize = True
        Me.chkRptSortAlmAck_DevTag.Location = New System.Drawing.Point(13, 91)
        Me.chkRptSortAlmAck_DevTag.Name = "chkRptSortAlmAck_DevTag"
        Me.chkRptSortAlmAck_DevTag.Size = New System.Drawing.Size(82, 17)
        Me.chkRptSortAlmAck_DevTag.TabIndex = 17
        Me.chkRptSortAlmAck_DevTag.Text = "Device Tag"
        Me.chkRptSortAlmAck_DevTag.UseVisualStyleBackColor = True
        '
        'cboRptSortAlmAck_DevTagEd
        '
        Me.cboRptSortAlmAck_DevTagEd.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRptSortAlmAck_DevTagEd.Enabled = False
        Me.cboRptSortAlmAck_DevTagEd.FormattingEnabled = True
        Me.cboRptSortAlmAck_DevTagEd.Location = New System.Drawing.Point(340, 89)
        Me.cboRptSortAlmAck_DevTagEd.Name = "cboRptSortAlmAck_DevTagEd"
        Me.cboRptSortAlmAck_DevTagEd.Size = New System.Drawing.Size(154, 21)
        Me.cboRptSortAlmAck_DevTagEd.TabIndex = 16
        '
        'cboRptSortAlmAck_DevTagSt
        '
        Me.cboRptSortAlmAck_DevTagSt.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRptSortAlmAck_DevTagSt.Enabled = False
        Me.cboRptSortAlmAck_DevTagSt.FormattingEnabled = True
        Me.cboRptSortAlmAck_DevTagSt.Location = New System.Drawing.Point(171, 89)
        Me.cboRptSortAlmAck_DevTagSt.Name = "cboRptSortAlmAck_DevTagSt"
        Me.cboRptSortAlmAck_DevTagSt.Size = New System.Drawing.Size(154, 21)
        Me.cboRptSortAlmAck_DevTagSt.TabIndex = 15
        '
        'chkRptSortAlmAck_Usr
        '
        Me.chkRptSortAlmAck_Usr.AutoSize = True
        Me.chkRptSortAlmAck_Usr.Location = New System.Drawing.Point(13, 118)
        Me.chkRptSortAlmAck_Usr.Name = "chkRptSortAlmAck_Usr"
        Me.chkRptSortAlmAck_Usr.Size = New System.Drawing.Size(142, 17)
        Me.chkRptSortAlmAck_Usr.TabIndex = 20
        Me.chkRptSortAlmAck_Usr.Text = "Acknowledge Username"
        Me.chkRptSortAlmAck_Usr.UseVisualStyleBackColor = True
        '
        'cboRptSortAlmAck_UsrEd
        '
        Me.cboRptSortAlmAck_UsrEd.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRptSortAlmAck_UsrEd.Enabled = False
        Me.cboRptSortAlmAck_UsrEd.FormattingEnabled = True
        Me.cboRptSortAlmAck_UsrEd.Location = New System.Drawing.Point(340, 116)
        Me.cboRptSortAlmAck_UsrEd.Name = "cboRptSortAlmAck_UsrEd"
        Me.cboRptSortAlmAck_UsrEd.Size = New System.Drawing.Size(154, 21)
        Me.cboRptSortAlmAck_UsrEd.TabIndex = 19
        '
        'cboRptSortAlmAck_UsrSt
        '
        Me.cboRptSortAlmAck_UsrSt.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRptSortAlmAck_UsrSt.Enabled = False
        Me.cboRptSortAlmAck_UsrSt.FormattingEnabled = True
        Me.cboRptSortAlmAck_UsrSt.Location = New System.Drawing.Point(171, 116)
        Me.cboRptSortAlmAck_UsrSt.Name = "cboRptSortAlmAck_UsrSt"
        Me.cboRptSortAlmAck_UsrSt.Size = New System.Drawing.Size(154, 21)
        Me.cboRptSortAlmAck_UsrSt.TabIndex = 18
        '
        'btnRptSortAlmAck_Cancel
        '
        Me.btnRptSortAlmAck_Cancel.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnRptSortAlmAck_Cancel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnRptSortAlmAck_Cancel.Location = New System.Drawing.Point(277, 167)
        Me.btnRptSortAlmAck_Cancel.Name = "btnRptSortAlmAck_Cancel"
        Me.btnRptSortAlmAck_Cancel.Size = New System.Drawing.Size(119, 23)
        Me.btnRptSortAlmAck_Cancel.TabIndex = 22
        Me.btnRptSortAlmAck_Cancel.Text = "Cancel"
        Me.btnRptSortAlmAck_Cancel.UseVisualStyleBackColor = True
        '
        'btnRptSortAlmAck_View
        '
        Me.btnRptSortAlmAck_View.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnRptSortAlmAck_View.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnRptSortAlmAck_View.Location = New System.Drawing.Point(117, 167)
        Me.btnRptSortAlmAck_View.Name = "btnRptSortAlmAck_View"
        Me.btnRptSortAlmAck_View.Size = New System.Drawing.Size(119, 23)
        Me.btnRptSortAlmAck_View.TabIndex = 21
        Me.btnRptSortAlmAck_View.Text = "View Report"
        Me.btnRptSortAlmAck_View.UseVisualStyleBackColor = True
        '
        'dtpRptSortAlmAck_DateSt
        '
        Me.dtpRptSortAlmAck_DateSt.CustomFormat = "dd/MM/yyyy"
        Me.dtpRptSortAlmAck_DateSt.Enabled = False
        Me.dtpRptSortAlmAck_DateSt.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpRptSortAlmAck_DateSt.Location = New System.Drawing.Point(171, 35)
        Me.dtpRptSortAlmAck_DateSt.Name = "dtpRptSortAlmAck_DateSt"
        Me.dtpRptSortAlmAck_DateSt.ShowUpDown = True
        Me.dtpRptSortAlmAck_DateSt.Size = New System.Drawing.Size(154, 20)
        Me.dtpRptSortAlmAck_DateSt.TabIndex = 23
        '
        'dtpRptSortAlmAck_TimeEd
        '
        Me.dtpRptSortAlmAck_TimeEd.CustomFormat = "HH:mm"
        Me.dtpRptSortAlmAck_TimeEd.Enabled = False
        Me.dtpRptSortAlmAck_TimeEd.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpRptSortAlmAck_TimeEd.Location = New System.Drawing.Point(340, 62)
        Me.dtpRptSortAlmAck_TimeEd.Name = "dtpRptSortAlmAck_TimeEd"
        Me.dtpRptSortAlmAck_TimeEd.ShowUpDown = True
        Me.dtpRptSortAlmAck_TimeEd.Size = New System.Drawing.Size(154, 20)
        Me.dtpRptSortAlmAck_TimeEd.TabIndex = 26
        '
        'dtpRptSortAlmAck_TimeSt
        '
        Me.dtpRptSortAlmAck_TimeSt.CustomFormat = "HH:mm"
        Me.dtpRptSortAlmAck_TimeSt.Enabled = False
        Me.dtpRptSortAlmAck_TimeSt.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpRptSortAlmAck_TimeSt.Location = New System.Drawing.Point(171, 62)
        Me.dtpRptSortAlmAck_TimeSt.Name = "dtpRptSortAlmAck_TimeSt"
        Me.dtpRptSortAlmAck_TimeSt.ShowUpDown = True
        Me.dtpRptSortAlmAck_TimeSt.Size = New System.Drawing.Size(154, 20)
        Me.dtpRptSortAlmAck_TimeSt.TabIndex = 25
        '
        'dtpRptSortAlmAck_DateEd
        '
        Me.dtpRptSortAlmAck_DateEd.CustomFormat = "dd/MM/yyyy"
        Me.dtpRptSortAlmAck_DateEd.Enabled = False
        Me.dtpRptSortAlmAck_DateEd.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpRptSortAlmAck_DateEd.Location = New System.Drawing.Point(340, 35)
        Me.dtpRptSortAlmAck_DateEd.Name = "dtpRptSortAlmAck_DateEd"
        Me.dtpRptSortAlmAck_DateEd.ShowUpDown = True
        Me.dtpRptSortAlmAck_DateEd.Size = New System.Drawing.Size(154, 20)
        Me.dtpRptSortAlmAck_DateEd.TabIndex = 27
        '
        'frmRptAlmAckSort
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(508, 206)
        Me.Controls.Add(Me.dtpRptSortAlmAck_DateEd)
        Me.Controls.Add(Me.dtpRptSortAlmAck_TimeEd)
        Me.Controls.Add(Me.dtpRptSortAlmAck_TimeSt)
        Me.Controls.Add(Me.dtpRptSortAlmAck_DateSt)
        Me.Controls.Add(Me.btnRptSortAlmAck_Cancel)
        Me.Controls.Add(Me.btnRptSortAlmAck_View)
        Me.Controls.Add(Me.chkRptSortAlmAck_Usr)
        Me.Controls.Add(Me.cboRptSortAlmAck_UsrEd)
        Me.Controls.Add(Me.cboRptSortAlmAck_UsrSt)
        Me.Controls.Add(Me.chkRptSortAlmAck_DevTag)
        Me.Controls.Add(Me.cboRptSortAlmAck_DevTagEd)
        Me.Controls.Add(Me.cboRptSortAlmAck_DevTagSt)
        Me.Controls.Add(Me.chkRptSortAlmAck_Time)
        Me.Controls.Add(Me.chkRptSortAlmAck_Date)
        Me.Controls.Add(Me.lblRptSortAlmAck_End)
        Me.Controls.Add(Me.lblRptSortAlmAck_Start)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmRptAlmAckSort"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Report Sorting : Alarm Acknowledgement"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblRptSortAlmAck_End As System.Windows.Forms.Label
    Friend WithEvents lblRptSortAlmAck_Start As System.Windows.Forms.Label
    Friend WithEvents chkRptSortAlmAck_Date As System.Windows.Forms.CheckBox
    Friend WithEvents chkRptSortAlmAck_Time As System.Windows.Forms.CheckBox
    Friend WithEvents chkRptSortAlmAck_DevTag As System.Windows.Forms.CheckBox
    Friend WithEvents cboRptSortAlmAck_DevTagEd As System.Windows.Forms.ComboBox
    Friend WithEvents cboRptSortAlmAck_DevTagSt As System.Windows.Forms.ComboBox
    Friend WithEvents chkRptSortAlmAck_Usr As System.Windows.Forms.CheckBox
    Friend WithEvents cboRptSortAlmAck_UsrEd As System.Windows.Forms.ComboBox
    Friend WithEvents cboRptSortAlmAck_UsrSt As System.Windows.Forms.ComboBox
    Friend WithEvents btnRptSortAlmAck_Cancel As System.Windows.Forms.Button
    Friend WithEvents btnRptSortAlmAck_View As System.Windows.Forms.Button
    Friend WithEvents dtpRptSortAlmAck_DateSt As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpRptSortAlmAck_TimeEd As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpRptSortAlmAck_TimeSt As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpRptSortAlmAck_DateEd As System.Windows.Forms.DateTimePicker
End Class
