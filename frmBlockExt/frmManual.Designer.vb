<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmManual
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmManual))
        Me.expiredDGV = New System.Windows.Forms.DataGridView()
        Me.extBtn = New System.Windows.Forms.Button()
        Me.aplyChngeBtn = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.notifyLbl = New System.Windows.Forms.Label()
        Me.pgrBar = New System.Windows.Forms.ProgressBar()
        Me.noticeButton = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.noExp = New System.Windows.Forms.Panel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        CType(Me.expiredDGV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.noExp.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'expiredDGV
        '
        Me.expiredDGV.AllowUserToAddRows = False
        Me.expiredDGV.AllowUserToDeleteRows = False
        Me.expiredDGV.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.expiredDGV.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.expiredDGV.Location = New System.Drawing.Point(3, 3)
        Me.expiredDGV.Name = "expiredDGV"
        Me.expiredDGV.ReadOnly = True
        Me.expiredDGV.RowHeadersVisible = False
        Me.expiredDGV.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.expiredDGV.Size = New System.Drawing.Size(566, 335)
        Me.expiredDGV.TabIndex = 0
        '
        'extBtn
        '
        Me.extBtn.Location = New System.Drawing.Point(290, 3)
        Me.extBtn.Name = "extBtn"
        Me.extBtn.Size = New System.Drawing.Size(116, 37)
        Me.extBtn.TabIndex = 1
        Me.extBtn.Text = "Close"
        Me.extBtn.UseVisualStyleBackColor = True
        '
        'aplyChngeBtn
        '
        Me.aplyChngeBtn.Location = New System.Drawing.Point(151, 3)
        Me.aplyChngeBtn.Name = "aplyChngeBtn"
        Me.aplyChngeBtn.Size = New System.Drawing.Size(137, 37)
        Me.aplyChngeBtn.TabIndex = 2
        Me.aplyChngeBtn.Text = "Remove Expired Cards From Controllers"
        Me.aplyChngeBtn.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Beige
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.notifyLbl)
        Me.Panel1.Controls.Add(Me.pgrBar)
        Me.Panel1.Controls.Add(Me.noticeButton)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Location = New System.Drawing.Point(174, 115)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(234, 95)
        Me.Panel1.TabIndex = 3
        Me.Panel1.Visible = False
        '
        'notifyLbl
        '
        Me.notifyLbl.AutoSize = True
        Me.notifyLbl.Location = New System.Drawing.Point(77, 37)
        Me.notifyLbl.Name = "notifyLbl"
        Me.notifyLbl.Size = New System.Drawing.Size(73, 13)
        Me.notifyLbl.TabIndex = 3
        Me.notifyLbl.Text = "Please Wait..."
        '
        'pgrBar
        '
        Me.pgrBar.Location = New System.Drawing.Point(45, 7)
        Me.pgrBar.Name = "pgrBar"
        Me.pgrBar.Size = New System.Drawing.Size(144, 23)
        Me.pgrBar.TabIndex = 2
        '
        'noticeButton
        '
        Me.noticeButton.Location = New System.Drawing.Point(80, 58)
        Me.noticeButton.Name = "noticeButton"
        Me.noticeButton.Size = New System.Drawing.Size(75, 23)
        Me.noticeButton.TabIndex = 1
        Me.noticeButton.Text = "OK"
        Me.noticeButton.UseVisualStyleBackColor = True
        Me.noticeButton.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.7!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.Location = New System.Drawing.Point(18, 37)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(198, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "All Expired Card Has Been Blocked"
        Me.Label1.Visible = False
        '
        'noExp
        '
        Me.noExp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.noExp.Controls.Add(Me.Button1)
        Me.noExp.Controls.Add(Me.Label2)
        Me.noExp.Location = New System.Drawing.Point(191, 110)
        Me.noExp.Name = "noExp"
        Me.noExp.Size = New System.Drawing.Size(200, 100)
        Me.noExp.TabIndex = 4
        Me.noExp.Visible = False
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(63, 52)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "OK"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label2.Location = New System.Drawing.Point(23, 23)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(156, 25)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "No Expired Card"
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.aplyChngeBtn)
        Me.Panel2.Controls.Add(Me.extBtn)
        Me.Panel2.Location = New System.Drawing.Point(3, 342)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(566, 48)
        Me.Panel2.TabIndex = 5
        '
        'frmManual
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(570, 393)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.noExp)
        Me.Controls.Add(Me.expiredDGV)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmManual"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Process Expired Card Manually"
        CType(Me.expiredDGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.noExp.ResumeLayout(False)
        Me.noExp.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents expiredDGV As System.Windows.Forms.DataGridView
    Friend WithEvents extBtn As System.Windows.Forms.Button
    Friend WithEvents aplyChngeBtn As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents noticeButton As System.Windows.Forms.Button
    Friend WithEvents pgrBar As System.Windows.Forms.ProgressBar
    Friend WithEvents notifyLbl As System.Windows.Forms.Label
    Friend WithEvents noExp As System.Windows.Forms.Panel
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
End Class
