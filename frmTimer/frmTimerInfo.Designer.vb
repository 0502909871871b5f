<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTimerInfo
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
        Me.btnTmrDetail_OK = New System.Windows.Forms.Button()
        Me.btnTmrDetail_Cancel = New System.Windows.Forms.Button()
        Me.lblTmrDetail_Tag = New System.Windows.Forms.Label()
        Me.txtTmrDetail_Tag = New System.Windows.Forms.TextBox()
        Me.lblTmrDetail_Set1 = New System.Windows.Forms.Label()
        Me.lblTmrDetail_Set2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtTmrDetail_Int1St = New System.Windows.Forms.TextBox()
        Me.txtTmrDetail_Int1Ed = New System.Windows.Forms.TextBox()
        Me.txtTmrDetail_Int2St = New System.Windows.Forms.TextBox()
        Me.txtTmrDetail_Int2Ed = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'btnTmrDetail_OK
        '
        Me.btnTmrDetail_OK.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnTmrDetail_OK.Location = New System.Drawing.Point(76, 173)
        Me.btnTmrDetail_OK.Name = "btnTmrDetail_OK"
        Me.btnTmrDetail_OK.Size = New System.Drawing.Size(91, 32)
        Me.btnTmrDetail_OK.TabIndex = 0
        Me.btnTmrDetail_OK.Text = "OK"
        Me.btnTmrDetail_OK.UseVisualStyleBackColor = True
        '
        'btnTmrDetail_Cancel
        '
        Me.btnTmrDetail_Cancel.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnTmrDetail_Cancel.Location = New System.Drawing.Point(321, 173)
        Me.btnTmrDetail_Cancel.Name = "btnTmrDetail_Cancel"
        Me.btnTmrDetail_Cancel.Size = New System.Drawing.Size(91, 32)
        Me.btnTmrDetail_Cancel.TabIndex = 1
        Me.btnTmrDetail_Cancel.Text = "Cancel"
        Me.btnTmrDetail_Cancel.UseVisualStyleBackColor = True
        '
        'lblTmrDetail_Tag
        '
        Me.lblTmrDetail_Tag.AutoSize = True
        Me.lblTmrDetail_Tag.Location = New System.Drawing.Point(28, 27)
        Me.lblTmrDetail_Tag.Name = "lblTmrDetail_Tag"
        Me.lblTmrDetail_Tag.Size = New System.Drawing.Size(55, 13)
        Me.lblTmrDetail_Tag.TabIndex = 2
        Me.lblTmrDetail_Tag.Text = "Timer Tag"
        '
        'txtTmrDetail_Tag
        '
        Me.txtTmrDetail_Tag.Location = New System.Drawing.Point(89, 23)
        Me.txtTmrDetail_Tag.MaxLength = 25
        Me.txtTmrDetail_Tag.Name = "txtTmrDetail_Tag"
        Me.txtTmrDetail_Tag.Size = New System.Drawing.Size(353, 20)
        Me.txtTmrDetail_Tag.TabIndex = 3
        '
        'lblTmrDetail_Set1
        '
        Me.lblTmrDetail_Set1.AutoSize = True
        Me.lblTmrDetail_Set1.Location = New System.Drawing.Point(48, 89)
        Me.lblTmrDetail_Set1.Name = "lblTmrDetail_Set1"
        Me.lblTmrDetail_Set1.Size = New System.Drawing.Size(51, 13)
        Me.lblTmrDetail_Set1.TabIndex = 4
        Me.lblTmrDetail_Set1.Text = "Interval 1"
        '
        'lblTmrDetail_Set2
        '
        Me.lblTmrDetail_Set2.AutoSize = True
        Me.lblTmrDetail_Set2.Location = New System.Drawing.Point(48, 125)
        Me.lblTmrDetail_Set2.Name = "lblTmrDetail_Set2"
        Me.lblTmrDetail_Set2.Size = New System.Drawing.Size(51, 13)
        Me.lblTmrDetail_Set2.TabIndex = 5
        Me.lblTmrDetail_Set2.Text = "Interval 2"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(175, 59)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(55, 13)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Start Time"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(333, 59)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(52, 13)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "End Time"
        '
        'txtTmrDetail_Int1St
        '
        Me.txtTmrDetail_Int1St.Location = New System.Drawing.Point(152, 85)
        Me.txtTmrDetail_Int1St.MaxLength = 4
        Me.txtTmrDetail_Int1St.Name = "txtTmrDetail_Int1St"
        Me.txtTmrDetail_Int1St.Size = New System.Drawing.Size(100, 20)
        Me.txtTmrDetail_Int1St.TabIndex = 8
        '
        'txtTmrDetail_Int1Ed
        '
        Me.txtTmrDetail_Int1Ed.Location = New System.Drawing.Point(309, 85)
        Me.txtTmrDetail_Int1Ed.MaxLength = 4
        Me.txtTmrDetail_Int1Ed.Name = "txtTmrDetail_Int1Ed"
        Me.txtTmrDetail_Int1Ed.Size = New System.Drawing.Size(100, 20)
        Me.txtTmrDetail_Int1Ed.TabIndex = 9
        '
        'txtTmrDetail_Int2St
        '
        Me.txtTmrDetail_Int2St.Location = New System.Drawing.Point(152, 121)
        Me.txtTmrDetail_Int2St.MaxLength = 4
        Me.txtTmrDetail_Int2St.Name = "txtTmrDetail_Int2St"
        Me.txtTmrDetail_Int2St.Size = New System.Drawing.Size(100, 20)
        Me.txtTmrDetail_Int2St.TabIndex = 10
        '
        'txtTmrDetail_Int2Ed
        '
        Me.txtTmrDetail_Int2Ed.Location = New System.Drawing.Point(309, 121)
        Me.txtTmrDetail_Int2Ed.MaxLength = 4
        Me.txtTmrDetail_Int2Ed.Name = "txtTmrDetail_Int2Ed"
        Me.txtTmrDetail_Int2Ed.Size = New System.Drawing.Size(100, 20)
        Me.txtTmrDetail_Int2Ed.TabIndex = 11
        '
        'frmTimerInfo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(488, 221)
        Me.Controls.Add(Me.txtTmrDetail_Int2Ed)
        Me.Controls.Add(Me.txtTmrDetail_Int2St)
        Me.Controls.Add(Me.txtTmrDetail_Int1Ed)
        Me.Controls.Add(Me.txtTmrDetail_Int1St)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblTmrDetail_Set2)
        Me.Controls.Add(Me.lblTmrDetail_Set1)
        Me.Controls.Add(Me.txtTmrDetail_Tag)
        Me.Controls.Add(Me.lblTmrDetail_Tag)
        Me.Controls.Add(Me.btnTmrDetail_Cancel)
        Me.Controls.Add(Me.btnTmrDetail_OK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTimerInfo"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Timer Details"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnTmrDetail_OK As System.Windows.Forms.Button
    Friend WithEvents btnTmrDetail_Cancel As System.Windows.Forms.Button
    Friend WithEvents lblTmrDetail_Tag As System.Windows.Forms.Label
    Friend WithEvents txtTmrDetail_Tag As System.Windows.Forms.TextBox
    Friend WithEvents lblTmrDetail_Set1 As System.Windows.Forms.Label
    Friend WithEvents lblTmrDetail_Set2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtTmrDetail_Int1St As System.Windows.Forms.TextBox
    Friend WithEvents txtTmrDetail_Int1Ed As System.Windows.Forms.TextBox
    Friend WithEvents txtTmrDetail_Int2St As System.Windows.Forms.TextBox
    Friend WithEvents txtTmrDetail_Int2Ed As System.Windows.Forms.TextBox
End Class
