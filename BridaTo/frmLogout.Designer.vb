<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLogout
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLogout))
        Me.BtnCancel = New System.Windows.Forms.Button
        Me.BtnLogout = New System.Windows.Forms.Button
        Me.txtPassword = New System.Windows.Forms.TextBox
        Me.lblPwd = New System.Windows.Forms.Label
        Me.lblUsrname = New System.Windows.Forms.Label
        Me.CmbBoxOption = New System.Windows.Forms.ComboBox
        Me.lblLogoutOpt = New System.Windows.Forms.Label
        Me.txtUsrname = New System.Windows.Forms.TextBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BtnCancel
        '
        Me.BtnCancel.Location = New System.Drawing.Point(239, 126)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(75, 23)
        Me.BtnCancel.TabIndex = 7
        Me.BtnCancel.Text = "Cancel"
        Me.BtnCancel.UseVisualStyleBackColor = True
        '
        'BtnLogout
        '
        Me.BtnLogout.Location = New System.Drawing.Point(119, 126)
        Me.BtnLogout.Name = "BtnLogout"
        Me.BtnLogout.Size = New System.Drawing.Size(75, 23)
        Me.BtnLogout.TabIndex = 6
        Me.BtnLogout.Text = "Logout"
        Me.BtnLogout.UseVisualStyleBackColor = True
        '
        'txtPassword
        '
        Me.txtPassword.Location = New System.Drawing.Point(119, 100)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.Size = New System.Drawing.Size(195, 20)
        Me.txtPassword.TabIndex = 5
        '
        'lblPwd
        '
        Me.lblPwd.AutoSize = True
        Me.lblPwd.BackColor = System.Drawing.Color.Transparent
        Me.lblPwd.Location = New System.Drawing.Point(32, 100)
        Me.lblPwd.Name = "lblPwd"
        Me.lblPwd.Size = New System.Drawing.Size(53, 13)
        Me.lblPwd.TabIndex = 4
        Me.lblPwd.Text = "Password"
        '
        'lblUsrname
        '
        Me.lblUsrname.AutoSize = True
        Me.lblUsrname.BackColor = System.Drawing.Color.Transparent
        Me.lblUsrname.Location = New System.Drawing.Point(32, 77)
        Me.lblUsrname.Name = "lblUsrname"
        Me.lblUsrname.Size = New System.Drawing.Size(55, 13)
        Me.lblUsrname.TabIndex = 0
        Me.lblUsrname.Text = "Username"
        '
        'CmbBoxOption
        '
        Me.CmbBoxOption.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbBoxOption.FormattingEnabled = True
        Me.CmbBoxOption.Items.AddRange(New Object() {"Logout System", "Shut Down"})
        Me.CmbBoxOption.Location = New System.Drawing.Point(119, 47)
        Me.CmbBoxOption.Name = "CmbBoxOption"
        Me.CmbBoxOption.Size = New System.Drawing.Size(195, 21)
        Me.CmbBoxOption.TabIndex = 1
        '
        'lblLogoutOpt
        '
        Me.lblLogoutOpt.AutoSize = True
        Me.lblLogoutOpt.BackColor = System.Drawing.Color.Transparent
        Me.lblLogoutOpt.Location = New System.Drawing.Point(32, 50)
        Me.lblLogoutOpt.Name = "lblLogoutOpt"
        Me.lblLogoutOpt.Size = New System.Drawing.Size(77, 13)
        Me.lblLogoutOpt.TabIndex = 8
        Me.lblLogoutOpt.Text = "Logout Option:"
        '
        'txtUsrname
        '
        Me.txtUsrname.Location = New System.Drawing.Point(119, 74)
        Me.txtUsrname.Name = "txtUsrname"
        Me.txtUsrname.ReadOnly = True
        Me.txtUsrname.Size = New System.Drawing.Size(195, 20)
        Me.txtUsrname.TabIndex = 9
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(2, 2)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(180, 34)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 12
        Me.PictureBox1.TabStop = False
        '
        'frmLogout
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(359, 158)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.txtUsrname)
        Me.Controls.Add(Me.lblLogoutOpt)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.BtnLogout)
        Me.Controls.Add(Me.txtPassword)
        Me.Controls.Add(Me.lblPwd)
        Me.Controls.Add(Me.CmbBoxOption)
        Me.Controls.Add(Me.lblUsrname)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLogout"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "System Logout"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
    Friend WithEvents BtnLogout As System.Windows.Forms.Button
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents lblPwd As System.Windows.Forms.Label
    Friend WithEvents lblUsrname As System.Windows.Forms.Label
    Friend WithEvents CmbBoxOption As System.Windows.Forms.ComboBox
    Friend WithEvents lblLogoutOpt As System.Windows.Forms.Label
    Friend WithEvents txtUsrname As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
End Class
