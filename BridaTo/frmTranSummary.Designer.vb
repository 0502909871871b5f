<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTranSummary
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTranSummary))
        Me.pnlTransSum = New System.Windows.Forms.Panel
        Me.PicSummary_Photo = New System.Windows.Forms.PictureBox
        Me.txtSumary_StfName = New System.Windows.Forms.TextBox
        Me.txtSumary_StfNo = New System.Windows.Forms.TextBox
        Me.txtSumary_CardType = New System.Windows.Forms.TextBox
        Me.txtSumary_CardNo = New System.Windows.Forms.TextBox
        Me.lblSumary_StfName = New System.Windows.Forms.Label
        Me.lblSumary_StfNo = New System.Windows.Forms.Label
        Me.lblSumary_CardType = New System.Windows.Forms.Label
        Me.lblSumary_CardNo = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.lblSumary_Car1 = New System.Windows.Forms.Label
        Me.txtSumary_3rdCar = New System.Windows.Forms.TextBox
        Me.txtSumary_1stCar = New System.Windows.Forms.TextBox
        Me.txtSumary_2ndCar = New System.Windows.Forms.TextBox
        Me.lblSumary_Car2 = New System.Windows.Forms.Label
        Me.lblSumary_Car3 = New System.Windows.Forms.Label
        Me.btnClose = New System.Windows.Forms.Button
        Me.pnlTransSum.SuspendLayout()
        CType(Me.PicSummary_Photo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlTransSum
        '
        Me.pnlTransSum.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlTransSum.Controls.Add(Me.PicSummary_Photo)
        Me.pnlTransSum.Controls.Add(Me.txtSumary_StfName)
        Me.pnlTransSum.Controls.Add(Me.txtSumary_StfNo)
        Me.pnlTransSum.Controls.Add(Me.txtSumary_CardType)
        Me.pnlTransSum.Controls.Add(Me.txtSumary_CardNo)
        Me.pnlTransSum.Controls.Add(Me.lblSumary_StfName)
        Me.pnlTransSum.Controls.Add(Me.lblSumary_StfNo)
        Me.pnlTransSum.Controls.Add(Me.lblSumary_CardType)
        Me.pnlTransSum.Controls.Add(Me.lblSumary_CardNo)
        Me.pnlTransSum.Controls.Add(Me.Label1)
        Me.pnlTransSum.Controls.Add(Me.SplitContainer1)
        Me.pnlTransSum.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlTransSum.Location = New System.Drawing.Point(0, 0)
        Me.pnlTransSum.Name = "pnlTransSum"
        Me.pnlTransSum.Size = New System.Drawing.Size(412, 217)
        Me.pnlTransSum.TabIndex = 46
        '
        'PicSummary_Photo
        '
        Me.PicSummary_Photo.BackgroundImage = CType(resources.GetObject("PicSummary_Photo.BackgroundImage"), System.Drawing.Image)
        Me.PicSummary_Photo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PicSummary_Photo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PicSummary_Photo.Location = New System.Drawing.Point(297, 34)
        Me.PicSummary_Photo.Name = "PicSummary_Photo"
        Me.PicSummary_Photo.Size = New System.Drawing.Size(100, 90)
        Me.PicSummary_Photo.TabIndex = 45
        Me.PicSummary_Photo.TabStop = False
        '
        'txtSumary_StfName
        '
        Me.txtSumary_StfName.Enabled = False
        Me.txtSumary_StfName.Location = New System.Drawing.Point(117, 144)
        Me.txtSumary_StfName.Name = "txtSumary_StfName"
        Me.txtSumary_StfName.Size = New System.Drawing.Size(280, 20)
        Me.txtSumary_StfName.TabIndex = 54
        '
        'txtSumary_StfNo
        '
        Me.txtSumary_StfNo.Enabled = False
        Me.txtSumary_StfNo.Location = New System.Drawing.Point(117, 79)
        Me.txtSumary_StfNo.Name = "txtSumary_StfNo"
        Me.txtSumary_StfNo.Size = New System.Drawing.Size(143, 20)
        Me.txtSumary_StfNo.TabIndex = 53
        '
        'txtSumary_CardType
        '
        Me.txtSumary_CardType.Enabled = False
        Me.txtSumary_CardType.Location = New System.Drawing.Point(117, 112)
        Me.txtSumary_CardType.Name = "txtSumary_CardType"
        Me.txtSumary_CardType.Size = New System.Drawing.Size(143, 20)
        Me.txtSumary_CardType.TabIndex = 52
        '
        'txtSumary_CardNo
        '
        Me.txtSumary_CardNo.Enabled = False
        Me.txtSumary_CardNo.Location = New System.Drawing.Point(117, 44)
        Me.txtSumary_CardNo.Name = "txtSumary_CardNo"
        Me.txtSumary_CardNo.Size = New System.Drawing.Size(143, 20)
        Me.txtSumary_CardNo.TabIndex = 51
        '
        'lblSumary_StfName
        '
        Me.lblSumary_StfName.AutoSize = True
        Me.lblSumary_StfName.Location = New System.Drawing.Point(27, 147)
        Me.lblSumary_StfName.Name = "lblSumary_StfName"
        Me.lblSumary_StfName.Size = New System.Drawing.Size(60, 13)
        Me.lblSumary_StfName.TabIndex = 50
        Me.lblSumary_StfName.Text = "Staff Name"
        '
        'lblSumary_StfNo
        '
        Me.lblSumary_StfNo.AutoSize = True
        Me.lblSumary_StfNo.Location = New System.Drawing.Point(27, 82)
        Me.lblSumary_StfNo.Name = "lblSumary_StfNo"
        Me.lblSumary_StfNo.Size = New System.Drawing.Size(46, 13)
        Me.lblSumary_StfNo.TabIndex = 49
        Me.lblSumary_StfNo.Text = "Staff No"
        '
        'lblSumary_CardType
        '
        Me.lblSumary_CardType.AutoSize = True
        Me.lblSumary_CardType.Location = New System.Drawing.Point(27, 115)
        Me.lblSumary_CardType.Name = "lblSumary_CardType"
        Me.lblSumary_CardType.Size = New System.Drawing.Size(56, 13)
        Me.lblSumary_CardType.TabIndex = 48
        Me.lblSumary_CardType.Text = "Card Type"
        '
        'lblSumary_CardNo
        '
        Me.lblSumary_CardNo.AutoSize = True
        Me.lblSumary_CardNo.Location = New System.Drawing.Point(27, 47)
        Me.lblSumary_CardNo.Name = "lblSumary_CardNo"
        Me.lblSumary_CardNo.Size = New System.Drawing.Size(46, 13)
        Me.lblSumary_CardNo.TabIndex = 47
        Me.lblSumary_CardNo.Text = "Card No"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label1.Location = New System.Drawing.Point(92, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(214, 20)
        Me.Label1.TabIndex = 46
        Me.Label1.Text = "Summary of Transaction"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.IsSplitterFixed = True
        Me.SplitContainer1.Location = New System.Drawing.Point(5, 172)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.lblSumary_Car1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.txtSumary_3rdCar)
        Me.SplitContainer1.Panel1.Controls.Add(Me.txtSumary_1stCar)
        Me.SplitContainer1.Panel1.Controls.Add(Me.txtSumary_2ndCar)
        Me.SplitContainer1.Panel1.Controls.Add(Me.lblSumary_Car2)
        Me.SplitContainer1.Panel1.Controls.Add(Me.lblSumary_Car3)
        Me.SplitContainer1.Panel1Collapsed = True
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.btnClose)
        Me.SplitContainer1.Size = New System.Drawing.Size(392, 150)
        Me.SplitContainer1.SplitterDistance = 115
        Me.SplitContainer1.TabIndex = 44
        '
        'lblSumary_Car1
        '
        Me.lblSumary_Car1.AutoSize = True
        Me.lblSumary_Car1.Location = New System.Drawing.Point(22, 15)
        Me.lblSumary_Car1.Name = "lblSumary_Car1"
        Me.lblSumary_Car1.Size = New System.Drawing.Size(40, 13)
        Me.lblSumary_Car1.TabIndex = 23
        Me.lblSumary_Car1.Text = "1st Car"
        '
        'txtSumary_3rdCar
        '
        Me.txtSumary_3rdCar.Enabled = False
        Me.txtSumary_3rdCar.Location = New System.Drawing.Point(112, 83)
        Me.txtSumary_3rdCar.Name = "txtSumary_3rdCar"
        Me.txtSumary_3rdCar.Size = New System.Drawing.Size(143, 20)
        Me.txtSumary_3rdCar.TabIndex = 33
        '
        'txtSumary_1stCar
        '
        Me.txtSumary_1stCar.Enabled = False
        Me.txtSumary_1stCar.Location = New System.Drawing.Point(112, 12)
        Me.txtSumary_1stCar.Name = "txtSumary_1stCar"
        Me.txtSumary_1stCar.Size = New System.Drawing.Size(143, 20)
        Me.txtSumary_1stCar.TabIndex = 31
        '
        'txtSumary_2ndCar
        '
        Me.txtSumary_2ndCar.Enabled = False
        Me.txtSumary_2ndCar.Location = New System.Drawing.Point(112, 48)
        Me.txtSumary_2ndCar.Name = "txtSumary_2ndCar"
        Me.txtSumary_2ndCar.Size = New System.Drawing.Size(143, 20)
        Me.txtSumary_2ndCar.TabIndex = 32
        '
        'lblSumary_Car2
        '
        Me.lblSumary_Car2.AutoSize = True
        Me.lblSumary_Car2.Location = New System.Drawing.Point(22, 51)
        Me.lblSumary_Car2.Name = "lblSumary_Car2"
        Me.lblSumary_Car2.Size = New System.Drawing.Size(44, 13)
        Me.lblSumary_Car2.TabIndex = 24
        Me.lblSumary_Car2.Text = "2nd Car"
        '
        'lblSumary_Car3
        '
        Me.lblSumary_Car3.AutoSize = True
        Me.lblSumary_Car3.Location = New System.Drawing.Point(22, 83)
        Me.lblSumary_Car3.Name = "lblSumary_Car3"
        Me.lblSumary_Car3.Size = New System.Drawing.Size(41, 13)
        Me.lblSumary_Car3.TabIndex = 25
        Me.lblSumary_Car3.Text = "3rd Car"
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(160, 3)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 25)
        Me.btnClose.TabIndex = 16
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'frmTranSummary
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(412, 217)
        Me.Controls.Add(Me.pnlTransSum)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmTranSummary"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmTranSummary"
        Me.pnlTransSum.ResumeLayout(False)
        Me.pnlTransSum.PerformLayout()
        CType(Me.PicSummary_Photo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlTransSum As System.Windows.Forms.Panel
    Friend WithEvents PicSummary_Photo As System.Windows.Forms.PictureBox
    Friend WithEvents txtSumary_StfName As System.Windows.Forms.TextBox
    Friend WithEvents txtSumary_StfNo As System.Windows.Forms.TextBox
    Friend WithEvents txtSumary_CardType As System.Windows.Forms.TextBox
    Friend WithEvents txtSumary_CardNo As System.Windows.Forms.TextBox
    Friend WithEvents lblSumary_StfName As System.Windows.Forms.Label
    Friend WithEvents lblSumary_StfNo As System.Windows.Forms.Label
    Friend WithEvents lblSumary_CardType As System.Windows.Forms.Label
    Friend WithEvents lblSumary_CardNo As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents lblSumary_Car1 As System.Windows.Forms.Label
    Friend WithEvents txtSumary_3rdCar As System.Windows.Forms.TextBox
    Friend WithEvents txtSumary_1stCar As System.Windows.Forms.TextBox
    Friend WithEvents txtSumary_2ndCar As System.Windows.Forms.TextBox
    Friend WithEvents lblSumary_Car2 As System.Windows.Forms.Label
    Friend WithEvents lblSumary_Car3 As System.Windows.Forms.Label
    Friend WithEvents btnClose As System.Windows.Forms.Button
End Class
