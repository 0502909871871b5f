<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.pnlWait = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.btnSearchDBPath = New System.Windows.Forms.Button()
        Me.cboDBPath = New System.Windows.Forms.ComboBox()
        Me.txtUsr = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnReset = New System.Windows.Forms.Button()
        Me.txtPwd = New System.Windows.Forms.TextBox()
        Me.tabResetTool = New System.Windows.Forms.TabControl()
        Me.tbPassword = New System.Windows.Forms.TabPage()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtResetCode = New System.Windows.Forms.TextBox()
        Me.tbLogin = New System.Windows.Forms.TabPage()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.pnlWait.SuspendLayout()
        Me.tabResetTool.SuspendLayout()
        Me.tbPassword.SuspendLayout()
        Me.tbLogin.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlWait
        '
        Me.pnlWait.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlWait.Controls.Add(Me.Label4)
        Me.pnlWait.Location = New System.Drawing.Point(46, 43)
        Me.pnlWait.Name = "pnlWait"
        Me.pnlWait.Size = New System.Drawing.Size(346, 112)
        Me.pnlWait.TabIndex = 18
        Me.pnlWait.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label4.Location = New System.Drawing.Point(117, 43)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(104, 20)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Please Wait"
        '
        'btnSearchDBPath
        '
        Me.btnSearchDBPath.Location = New System.Drawing.Point(369, 17)
        Me.btnSearchDBPath.Name = "btnSearchDBPath"
        Me.btnSearchDBPath.Size = New System.Drawing.Size(26, 23)
        Me.btnSearchDBPath.TabIndex = 17
        Me.btnSearchDBPath.Text = "..."
        Me.btnSearchDBPath.UseVisualStyleBackColor = True
        '
        'cboDBPath
        '
        Me.cboDBPath.FormattingEnabled = True
        Me.cboDBPath.Location = New System.Drawing.Point(140, 18)
        Me.cboDBPath.Name = "cboDBPath"
        Me.cboDBPath.Size = New System.Drawing.Size(223, 21)
        Me.cboDBPath.TabIndex = 16
        '
        'txtUsr
        '
        Me.txtUsr.Location = New System.Drawing.Point(156, 11)
        Me.txtUsr.Name = "txtUsr"
        Me.txtUsr.Size = New System.Drawing.Size(223, 20)
        Me.txtUsr.TabIndex = 12
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(16, 40)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(116, 13)
        Me.Label3.TabIndex = 15
        Me.Label3.Text = "Administrator Password"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(16, 14)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(118, 13)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = "Administrator Username"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(25, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(97, 13)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "Database Location"
        '
        'btnReset
        '
        Me.btnReset.Location = New System.Drawing.Point(67, 164)
        Me.btnReset.Name = "btnReset"
        Me.btnReset.Size = New System.Drawing.Size(100, 34)
        Me.btnReset.TabIndex = 11
        Me.btnReset.Text = "Reset"
        Me.btnReset.UseVisualStyleBackColor = True
        '
        'txtPwd
        '
        Me.txtPwd.Location = New System.Drawing.Point(156, 37)
        Me.txtPwd.Name = "txtPwd"
        Me.txtPwd.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPwd.Size = New System.Drawing.Size(223, 20)
        Me.txtPwd.TabIndex = 14
        '
        'tabResetTool
        '
        Me.tabResetTool.Controls.Add(Me.tbPassword)
        Me.tabResetTool.Controls.Add(Me.tbLogin)
        Me.tabResetTool.Location = New System.Drawing.Point(12, 45)
        Me.tabResetTool.Name = "tabResetTool"
        Me.tabResetTool.SelectedIndex = 0
        Me.tabResetTool.Size = New System.Drawing.Size(415, 100)
        Me.tabResetTool.TabIndex = 19
        '
        'tbPassword
        '
        Me.tbPassword.Controls.Add(Me.Label5)
        Me.tbPassword.Controls.Add(Me.txtResetCode)
        Me.tbPassword.Location = New System.Drawing.Point(4, 22)
        Me.tbPassword.Name = "tbPassword"
        Me.tbPassword.Padding = New System.Windows.Forms.Padding(3)
        Me.tbPassword.Size = New System.Drawing.Size(407, 74)
        Me.tbPassword.TabIndex = 0
        Me.tbPassword.Text = "Reset Password"
        Me.tbPassword.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(18, 29)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(69, 13)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "Reset Code :"
        '
        'txtResetCode
        '
        Me.txtResetCode.Location = New System.Drawing.Point(108, 26)
        Me.txtResetCode.Name = "txtResetCode"
        Me.txtResetCode.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtResetCode.Size = New System.Drawing.Size(271, 20)
        Me.txtResetCode.TabIndex = 10
        '
        'tbLogin
        '
        Me.tbLogin.Controls.Add(Me.txtUsr)
        Me.tbLogin.Controls.Add(Me.txtPwd)
        Me.tbLogin.Controls.Add(Me.Label2)
        Me.tbLogin.Controls.Add(Me.Label3)
        Me.tbLogin.Location = New System.Drawing.Point(4, 22)
        Me.tbLogin.Name = "tbLogin"
        Me.tbLogin.Padding = New System.Windows.Forms.Padding(3)
        Me.tbLogin.Size = New System.Drawing.Size(407, 74)
        Me.tbLogin.TabIndex = 1
        Me.tbLogin.Text = "Clear Login"
        Me.tbLogin.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(273, 164)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(100, 34)
        Me.btnClose.TabIndex = 12
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(437, 218)
        Me.Controls.Add(Me.pnlWait)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.tabResetTool)
        Me.Controls.Add(Me.btnReset)
        Me.Controls.Add(Me.btnSearchDBPath)
        Me.Controls.Add(Me.cboDBPath)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Pellarex Reset Tool"
        Me.pnlWait.ResumeLayout(False)
        Me.pnlWait.PerformLayout()
        Me.tabResetTool.ResumeLayout(False)
        Me.tbPassword.ResumeLayout(False)
        Me.tbPassword.PerformLayout()
        Me.tbLogin.ResumeLayout(False)
        Me.tbLogin.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnlWait As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnSearchDBPath As System.Windows.Forms.Button
    Friend WithEvents cboDBPath As System.Windows.Forms.ComboBox
    Friend WithEvents txtUsr As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnReset As System.Windows.Forms.Button
    Friend WithEvents txtPwd As System.Windows.Forms.TextBox
    Friend WithEvents tabResetTool As System.Windows.Forms.TabControl
    Friend WithEvents tbPassword As System.Windows.Forms.TabPage
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtResetCode As System.Windows.Forms.TextBox
    Friend WithEvents tbLogin As System.Windows.Forms.TabPage
    Friend WithEvents btnClose As System.Windows.Forms.Button

End Class
