<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSplash
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSplash))
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.picSplashImg = New System.Windows.Forms.PictureBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblLicense = New System.Windows.Forms.Label()
        Me.lblVersion = New System.Windows.Forms.Label()
        Me.PicModule = New System.Windows.Forms.PictureBox()
        Me.PicLicense = New System.Windows.Forms.PictureBox()
        CType(Me.picSplashImg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.PicModule, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicLicense, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.Text = "NotifyIcon1"
        Me.NotifyIcon1.Visible = True
        '
        'picSplashImg
        '
        Me.picSplashImg.BackColor = System.Drawing.SystemColors.Control
        Me.picSplashImg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picSplashImg.Location = New System.Drawing.Point(0, 0)
        Me.picSplashImg.Name = "picSplashImg"
        Me.picSplashImg.Size = New System.Drawing.Size(609, 373)
        Me.picSplashImg.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picSplashImg.TabIndex = 0
        Me.picSplashImg.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.BackgroundImage = CType(resources.GetObject("Panel1.BackgroundImage"), System.Drawing.Image)
        Me.Panel1.Controls.Add(Me.lblLicense)
        Me.Panel1.Controls.Add(Me.lblVersion)
        Me.Panel1.Controls.Add(Me.PicModule)
        Me.Panel1.Controls.Add(Me.PicLicense)
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(609, 373)
        Me.Panel1.TabIndex = 4
        '
        'lblLicense
        '
        Me.lblLicense.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblLicense.BackColor = System.Drawing.Color.Transparent
        Me.lblLicense.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLicense.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblLicense.Location = New System.Drawing.Point(173, 126)
        Me.lblLicense.Name = "lblLicense"
        Me.lblLicense.Size = New System.Drawing.Size(277, 72)
        Me.lblLicense.TabIndex = 9
        Me.lblLicense.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblVersion
        '
        Me.lblVersion.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblVersion.AutoSize = True
        Me.lblVersion.BackColor = System.Drawing.Color.Transparent
        Me.lblVersion.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVersion.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblVersion.Location = New System.Drawing.Point(214, 94)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(159, 32)
        Me.lblVersion.TabIndex = 8
        Me.lblVersion.Text = "version 2.0"
        Me.lblVersion.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PicModule
        '
        Me.PicModule.BackColor = System.Drawing.Color.Transparent
        Me.PicModule.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PicModule.Location = New System.Drawing.Point(196, 308)
        Me.PicModule.Name = "PicModule"
        Me.PicModule.Size = New System.Drawing.Size(232, 33)
        Me.PicModule.TabIndex = 7
        Me.PicModule.TabStop = False
        Me.PicModule.Visible = False
        '
        'PicLicense
        '
        Me.PicLicense.BackColor = System.Drawing.Color.Transparent
        Me.PicLicense.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.PicLicense.Location = New System.Drawing.Point(173, 223)
        Me.PicLicense.Name = "PicLicense"
        Me.PicLicense.Size = New System.Drawing.Size(277, 60)
        Me.PicLicense.TabIndex = 6
        Me.PicLicense.TabStop = False
        Me.PicLicense.Visible = False
        '
        'frmSplash
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(609, 373)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.picSplashImg)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSplash"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Splash"
        CType(Me.picSplashImg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PicModule, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicLicense, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents picSplashImg As System.Windows.Forms.PictureBox
    Friend WithEvents NotifyIcon1 As System.Windows.Forms.NotifyIcon
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents PicModule As System.Windows.Forms.PictureBox
    Friend WithEvents PicLicense As System.Windows.Forms.PictureBox
    Friend WithEvents lblVersion As System.Windows.Forms.Label
    Friend WithEvents lblLicense As System.Windows.Forms.Label
End Class
