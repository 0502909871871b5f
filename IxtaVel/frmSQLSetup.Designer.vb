<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmSQLSetup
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

    Friend WithEvents lblSvrName As System.Windows.Forms.Label
    Friend WithEvents lblSlogin As System.Windows.Forms.Label
    Friend WithEvents lblSpwd As System.Windows.Forms.Label
    Friend WithEvents lblMessage As System.Windows.Forms.Label

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblSvrName = New System.Windows.Forms.Label
        Me.cbo_SvrName = New System.Windows.Forms.ComboBox
        Me.btnSearchServer = New System.Windows.Forms.Button
        Me.lblSlogin = New System.Windows.Forms.Label
        Me.txt_Slogin = New System.Windows.Forms.TextBox
        Me.lblSpwd = New System.Windows.Forms.Label
        Me.txt_Spwd = New System.Windows.Forms.TextBox
        Me.pgrSetup = New System.Windows.Forms.ProgressBar
        Me.pnl_Message = New System.Windows.Forms.Panel
        Me.lblMessage = New System.Windows.Forms.Label
        Me.picMap = New System.Windows.Forms.PictureBox
        Me.btn_Connect = New System.Windows.Forms.Button
        Me.btn_Close = New System.Windows.Forms.Button
        Me.pnl_Message.SuspendLayout()
        CType(Me.picMap, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblSvrName
        '
        Me.lblSvrName.AutoSize = True
        Me.lblSvrName.Location = New System.Drawing.Point(12, 16)
        Me.lblSvrName.Name = "lblSvrName"
        Me.lblSvrName.Text = "SQL Server"
        '
        'cbo_SvrName
        '
        Me.cbo_SvrName.Location = New System.Drawing.Point(100, 12)
        Me.cbo_SvrName.Name = "cbo_SvrName"
        Me.cbo_SvrName.Size = New System.Drawing.Size(220, 21)
        Me.cbo_SvrName.TabIndex = 0
        '
        'btnSearchServer
        '
        Me.btnSearchServer.Location = New System.Drawing.Point(330, 11)
        Me.btnSearchServer.Name = "btnSearchServer"
        Me.btnSearchServer.Size = New System.Drawing.Size(75, 23)
        Me.btnSearchServer.TabIndex = 1
        Me.btnSearchServer.Text = "Search"
        '
        'lblSlogin
        '
        Me.lblSlogin.AutoSize = True
        Me.lblSlogin.Location = New System.Drawing.Point(12, 46)
        Me.lblSlogin.Name = "lblSlogin"
        Me.lblSlogin.Text = "Login"
        '
        'txt_Slogin
        '
        Me.txt_Slogin.Location = New System.Drawing.Point(100, 42)
        Me.txt_Slogin.Name = "txt_Slogin"
        Me.txt_Slogin.Size = New System.Drawing.Size(220, 20)
        Me.txt_Slogin.TabIndex = 2
        '
        'lblSpwd
        '
        Me.lblSpwd.AutoSize = True
        Me.lblSpwd.Location = New System.Drawing.Point(12, 76)
        Me.lblSpwd.Name = "lblSpwd"
        Me.lblSpwd.Text = "Password"
        '
        'txt_Spwd
        '
        Me.txt_Spwd.Location = New System.Drawing.Point(100, 72)
        Me.txt_Spwd.Name = "txt_Spwd"
        Me.txt_Spwd.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txt_Spwd.Size = New System.Drawing.Size(220, 20)
        Me.txt_Spwd.TabIndex = 3
        '
        'pgrSetup
        '
        Me.pgrSetup.Location = New System.Drawing.Point(12, 106)
        Me.pgrSetup.Maximum = 98
        Me.pgrSetup.Name = "pgrSetup"
        Me.pgrSetup.Size = New System.Drawing.Size(393, 20)
        Me.pgrSetup.Visible = False
        '
        'pnl_Message
        '
        Me.pnl_Message.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnl_Message.Controls.Add(Me.lblMessage)
        Me.pnl_Message.Location = New System.Drawing.Point(12, 102)
        Me.pnl_Message.Name = "pnl_Message"
        Me.pnl_Message.Size = New System.Drawing.Size(393, 28)
        Me.pnl_Message.Visible = False
        '
        'lblMessage
        '
        Me.lblMessage.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.Text = "Searching for SQL servers, please wait..."
        Me.lblMessage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'picMap
        '
        Me.picMap.Location = New System.Drawing.Point(12, 140)
        Me.picMap.Name = "picMap"
        Me.picMap.Size = New System.Drawing.Size(23, 23)
        Me.picMap.Visible = False
        '
        'btn_Connect
        '
        Me.btn_Connect.Location = New System.Drawing.Point(249, 140)
        Me.btn_Connect.Name = "btn_Connect"
        Me.btn_Connect.Size = New System.Drawing.Size(75, 23)
        Me.btn_Connect.TabIndex = 4
        Me.btn_Connect.Text = "Connect"
        '
        'btn_Close
        '
        Me.btn_Close.Location = New System.Drawing.Point(330, 140)
        Me.btn_Close.Name = "btn_Close"
        Me.btn_Close.Size = New System.Drawing.Size(75, 23)
        Me.btn_Close.TabIndex = 5
        Me.btn_Close.Text = "Close"
        '
        'frmSQLSetup
        '
        Me.AcceptButton = Me.btn_Connect
        Me.ClientSize = New System.Drawing.Size(417, 175)
        Me.Controls.Add(Me.lblSvrName)
        Me.Controls.Add(Me.cbo_SvrName)
        Me.Controls.Add(Me.btnSearchServer)
        Me.Controls.Add(Me.lblSlogin)
        Me.Controls.Add(Me.txt_Slogin)
        Me.Controls.Add(Me.lblSpwd)
        Me.Controls.Add(Me.txt_Spwd)
        Me.Controls.Add(Me.pnl_Message)
        Me.Controls.Add(Me.pgrSetup)
        Me.Controls.Add(Me.picMap)
        Me.Controls.Add(Me.btn_Connect)
        Me.Controls.Add(Me.btn_Close)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.Name = "frmSQLSetup"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "SQL Setup"
        Me.pnl_Message.ResumeLayout(False)
        CType(Me.picMap, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
