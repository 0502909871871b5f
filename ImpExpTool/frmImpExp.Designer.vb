<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImpExp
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmImpExp))
        Me.splconMain = New System.Windows.Forms.SplitContainer()
        Me.pnlSql = New System.Windows.Forms.Panel()
        Me.btnSetupDBConn = New System.Windows.Forms.Button()
        Me.txtSQLSvrName = New System.Windows.Forms.TextBox()
        Me.lblSql = New System.Windows.Forms.Label()
        Me.tabctrlImpExp = New System.Windows.Forms.TabControl()
        Me.tpgImport = New System.Windows.Forms.TabPage()
        Me.linklblDataFormat = New System.Windows.Forms.LinkLabel()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.btnImpCards = New System.Windows.Forms.Button()
        Me.txtImpMsg = New System.Windows.Forms.TextBox()
        Me.btnImpCard = New System.Windows.Forms.Button()
        Me.txtImpCard = New System.Windows.Forms.TextBox()
        Me.lblLoadFile = New System.Windows.Forms.Label()
        Me.btnImpExit = New System.Windows.Forms.Button()
        Me.tpgExport = New System.Windows.Forms.TabPage()
        Me.lblExpFld = New System.Windows.Forms.Label()
        Me.btnExpCard = New System.Windows.Forms.Button()
        Me.btnExp2File = New System.Windows.Forms.Button()
        Me.lblExpFld8 = New System.Windows.Forms.Label()
        Me.lblExpFld7 = New System.Windows.Forms.Label()
        Me.lblExpFld6 = New System.Windows.Forms.Label()
        Me.lblExpFld5 = New System.Windows.Forms.Label()
        Me.lblExpFld4 = New System.Windows.Forms.Label()
        Me.lblExpFld3 = New System.Windows.Forms.Label()
        Me.lblExpFld2 = New System.Windows.Forms.Label()
        Me.lblExpFld1 = New System.Windows.Forms.Label()
        Me.cboExpField8 = New System.Windows.Forms.ComboBox()
        Me.cboExpField7 = New System.Windows.Forms.ComboBox()
        Me.cboExpField6 = New System.Windows.Forms.ComboBox()
        Me.cboExpField5 = New System.Windows.Forms.ComboBox()
        Me.cboExpField4 = New System.Windows.Forms.ComboBox()
        Me.cboExpField3 = New System.Windows.Forms.ComboBox()
        Me.cboExpField2 = New System.Windows.Forms.ComboBox()
        Me.cboExpField1 = New System.Windows.Forms.ComboBox()
        Me.txtExpMsg = New System.Windows.Forms.TextBox()
        Me.btnExpExit = New System.Windows.Forms.Button()
        Me.tpgExpTrans = New System.Windows.Forms.TabPage()
        Me.btnSelTrans = New System.Windows.Forms.Button()
        Me.lstTransType = New System.Windows.Forms.ListBox()
        Me.lblTransExp = New System.Windows.Forms.Label()
        Me.lblSelTransDate = New System.Windows.Forms.Label()
        Me.btnExpTrans = New System.Windows.Forms.Button()
        Me.btnExpTransExit = New System.Windows.Forms.Button()
        Me.txtTransExpMsg = New System.Windows.Forms.TextBox()
        Me.dtpEnDate = New System.Windows.Forms.DateTimePicker()
        Me.dtpStDate = New System.Windows.Forms.DateTimePicker()
        Me.lblEnDate = New System.Windows.Forms.Label()
        Me.lblStDate = New System.Windows.Forms.Label()
        Me.ofdImpCard = New System.Windows.Forms.OpenFileDialog()
        Me.sfdExpCard = New System.Windows.Forms.SaveFileDialog()
        Me.sfdExpTrans = New System.Windows.Forms.SaveFileDialog()
        CType(Me.splconMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.splconMain.Panel1.SuspendLayout()
        Me.splconMain.Panel2.SuspendLayout()
        Me.splconMain.SuspendLayout()
        Me.pnlSql.SuspendLayout()
        Me.tabctrlImpExp.SuspendLayout()
        Me.tpgImport.SuspendLayout()
        Me.tpgExport.SuspendLayout()
        Me.tpgExpTrans.SuspendLayout()
        Me.SuspendLayout()
        '
        'splconMain
        '
        resources.ApplyResources(Me.splconMain, "splconMain")
        Me.splconMain.Name = "splconMain"
        '
        'splconMain.Panel1
        '
        Me.splconMain.Panel1.Controls.Add(Me.pnlSql)
        Me.splconMain.Panel1Collapsed = True
        '
        'splconMain.Panel2
        '
        Me.splconMain.Panel2.Controls.Add(Me.tabctrlImpExp)
        '
        'pnlSql
        '
        Me.pnlSql.Controls.Add(Me.btnSetupDBConn)
        Me.pnlSql.Controls.Add(Me.txtSQLSvrName)
        Me.pnlSql.Controls.Add(Me.lblSql)
        resources.ApplyResources(Me.pnlSql, "pnlSql")
        Me.pnlSql.Name = "pnlSql"
        '
        'btnSetupDBConn
        '
        resources.ApplyResources(Me.btnSetupDBConn, "btnSetupDBConn")
        Me.btnSetupDBConn.Name = "btnSetupDBConn"
        Me.btnSetupDBConn.UseVisualStyleBackColor = True
        '
        'txtSQLSvrName
        '
        resources.ApplyResources(Me.txtSQLSvrName, "txtSQLSvrName")
        Me.txtSQLSvrName.Name = "txtSQLSvrName"
        '
        'lblSql
        '
        resources.ApplyResources(Me.lblSql, "lblSql")
        Me.lblSql.Name = "lblSql"
        '
        'tabctrlImpExp
        '
        Me.tabctrlImpExp.Controls.Add(Me.tpgImport)
        Me.tabctrlImpExp.Controls.Add(Me.tpgExport)
        Me.tabctrlImpExp.Controls.Add(Me.tpgExpTrans)
        resources.ApplyResources(Me.tabctrlImpExp, "tabctrlImpExp")
        Me.tabctrlImpExp.Name = "tabctrlImpExp"
        Me.tabctrlImpExp.SelectedIndex = 0
        '
        'tpgImport
        '
        Me.tpgImport.Controls.Add(Me.linklblDataFormat)
        Me.tpgImport.Controls.Add(Me.Button2)
        Me.tpgImport.Controls.Add(Me.Button1)
        Me.tpgImport.Controls.Add(Me.btnImpCards)
        Me.tpgImport.Controls.Add(Me.txtImpMsg)
        Me.tpgImport.Controls.Add(Me.btnImpCard)
        Me.tpgImport.Controls.Add(Me.txtImpCard)
        Me.tpgImport.Controls.Add(Me.lblLoadFile)
        Me.tpgImport.Controls.Add(Me.btnImpExit)
        resources.ApplyResources(Me.tpgImport, "tpgImport")
        Me.tpgImport.Name = "tpgImport"
        Me.tpgImport.UseVisualStyleBackColor = True
        '
        'linklblDataFormat
        '
        resources.ApplyResources(Me.linklblDataFormat, "linklblDataFormat")
        Me.linklblDataFormat.Name = "linklblDataFormat"
        Me.linklblDataFormat.TabStop = True
        '
        'Button2
        '
        resources.ApplyResources(Me.Button2, "Button2")
        Me.Button2.Name = "Button2"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        resources.ApplyResources(Me.Button1, "Button1")
        Me.Button1.Name = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'btnImpCards
        '
        resources.ApplyResources(Me.btnImpCards, "btnImpCards")
        Me.btnImpCards.Name = "btnImpCards"
        Me.btnImpCards.UseVisualStyleBackColor = True
        '
        'txtImpMsg
        '
        Me.txtImpMsg.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtImpMsg.ForeColor = System.Drawing.SystemColors.WindowText
        resources.ApplyResources(Me.txtImpMsg, "txtImpMsg")
        Me.txtImpMsg.Name = "txtImpMsg"
        Me.txtImpMsg.ReadOnly = True
        '
        'btnImpCard
        '
        resources.ApplyResources(Me.btnImpCard, "btnImpCard")
        Me.btnImpCard.Name = "btnImpCard"
        Me.btnImpCard.UseVisualStyleBackColor = True
        '
        'txtImpCard
        '
        resources.ApplyResources(Me.txtImpCard, "txtImpCard")
        Me.txtImpCard.Name = "txtImpCard"
        '
        'lblLoadFile
        '
        resources.ApplyResources(Me.lblLoadFile, "lblLoadFile")
        Me.lblLoadFile.Name = "lblLoadFile"
        '
        'btnImpExit
        '
        resources.ApplyResources(Me.btnImpExit, "btnImpExit")
        Me.btnImpExit.Name = "btnImpExit"
        Me.btnImpExit.UseVisualStyleBackColor = True
        '
        'tpgExport
        '
        Me.tpgExport.Controls.Add(Me.lblExpFld)
        Me.tpgExport.Controls.Add(Me.btnExpCard)
        Me.tpgExport.Controls.Add(Me.btnExp2File)
        Me.tpgExport.Controls.Add(Me.lblExpFld8)
        Me.tpgExport.Controls.Add(Me.lblExpFld7)
        Me.tpgExport.Controls.Add(Me.lblExpFld6)
        Me.tpgExport.Controls.Add(Me.lblExpFld5)
        Me.tpgExport.Controls.Add(Me.lblExpFld4)
        Me.tpgExport.Controls.Add(Me.lblExpFld3)
        Me.tpgExport.Controls.Add(Me.lblExpFld2)
        Me.tpgExport.Controls.Add(Me.lblExpFld1)
        Me.tpgExport.Controls.Add(Me.cboExpField8)
        Me.tpgExport.Controls.Add(Me.cboExpField7)
        Me.tpgExport.Controls.Add(Me.cboExpField6)
        Me.tpgExport.Controls.Add(Me.cboExpField5)
        Me.tpgExport.Controls.Add(Me.cboExpField4)
        Me.tpgExport.Controls.Add(Me.cboExpField3)
        Me.tpgExport.Controls.Add(Me.cboExpField2)
        Me.tpgExport.Controls.Add(Me.cboExpField1)
        Me.tpgExport.Controls.Add(Me.txtExpMsg)
        Me.tpgExport.Controls.Add(Me.btnExpExit)
        resources.ApplyResources(Me.tpgExport, "tpgExport")
        Me.tpgExport.Name = "tpgExport"
        Me.tpgExport.UseVisualStyleBackColor = True
        '
        'lblExpFld
        '
        resources.ApplyResources(Me.lblExpFld, "lblExpFld")
        Me.lblExpFld.Name = "lblExpFld"
        '
        'btnExpCard
        '
        resources.ApplyResources(Me.btnExpCard, "btnExpCard")
        Me.btnExpCard.Name = "btnExpCard"
        Me.btnExpCard.UseVisualStyleBackColor = True
        '
        'btnExp2File
        '
        resources.ApplyResources(Me.btnExp2File, "btnExp2File")
        Me.btnExp2File.Name = "btnExp2File"
        Me.btnExp2File.UseVisualStyleBackColor = True
        '
        'lblExpFld8
        '
        resources.ApplyResources(Me.lblExpFld8, "lblExpFld8")
        Me.lblExpFld8.Name = "lblExpFld8"
        '
        'lblExpFld7
        '
        resources.ApplyResources(Me.lblExpFld7, "lblExpFld7")
        Me.lblExpFld7.Name = "lblExpFld7"
        '
        'lblExpFld6
        '
        resources.ApplyResources(Me.lblExpFld6, "lblExpFld6")
        Me.lblExpFld6.Name = "lblExpFld6"
        '
        'lblExpFld5
        '
        resources.ApplyResources(Me.lblExpFld5, "lblExpFld5")
        Me.lblExpFld5.Name = "lblExpFld5"
        '
        'lblExpFld4
        '
        resources.ApplyResources(Me.lblExpFld4, "lblExpFld4")
        Me.lblExpFld4.Name = "lblExpFld4"
        '
        'lblExpFld3
        '
        resources.ApplyResources(Me.lblExpFld3, "lblExpFld3")
        Me.lblExpFld3.Name = "lblExpFld3"
        '
        'lblExpFld2
        '
        resources.ApplyResources(Me.lblExpFld2, "lblExpFld2")
        Me.lblExpFld2.Name = "lblExpFld2"
        '
        'lblExpFld1
        '
        resources.ApplyResources(Me.lblExpFld1, "lblExpFld1")
        Me.lblExpFld1.Name = "lblExpFld1"
        '
        'cboExpField8
        '
        Me.cboExpField8.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboExpField8.FormattingEnabled = True
        resources.ApplyResources(Me.cboExpField8, "cboExpField8")
        Me.cboExpField8.Name = "cboExpField8"
        '
        'cboExpField7
        '
        Me.cboExpField7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboExpField7.FormattingEnabled = True
        resources.ApplyResources(Me.cboExpField7, "cboExpField7")
        Me.cboExpField7.Name = "cboExpField7"
        '
        'cboExpField6
        '
        Me.cboExpField6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboExpField6.FormattingEnabled = True
        resources.ApplyResources(Me.cboExpField6, "cboExpField6")
        Me.cboExpField6.Name = "cboExpField6"
        '
        'cboExpField5
        '
        Me.cboExpField5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboExpField5.FormattingEnabled = True
        resources.ApplyResources(Me.cboExpField5, "cboExpField5")
        Me.cboExpField5.Name = "cboExpField5"
        '
        'cboExpField4
        '
        Me.cboExpField4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboExpField4.FormattingEnabled = True
        resources.ApplyResources(Me.cboExpField4, "cboExpField4")
        Me.cboExpField4.Name = "cboExpField4"
        '
        'cboExpField3
        '
        Me.cboExpField3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboExpField3.FormattingEnabled = True
        resources.ApplyResources(Me.cboExpField3, "cboExpField3")
        Me.cboExpField3.Name = "cboExpField3"
        '
        'cboExpField2
        '
        Me.cboExpField2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboExpField2.FormattingEnabled = True
        resources.ApplyResources(Me.cboExpField2, "cboExpField2")
        Me.cboExpField2.Name = "cboExpField2"
        '
        'cboExpField1
        '
        Me.cboExpField1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboExpField1.FormattingEnabled = True
        resources.ApplyResources(Me.cboExpField1, "cboExpField1")
        Me.cboExpField1.Name = "cboExpField1"
        '
        'txtExpMsg
        '
        Me.txtExpMsg.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtExpMsg.ForeColor = System.Drawing.SystemColors.WindowText
        resources.ApplyResources(Me.txtExpMsg, "txtExpMsg")
        Me.txtExpMsg.Name = "txtExpMsg"
        '
        'btnExpExit
        '
        resources.ApplyResources(Me.btnExpExit, "btnExpExit")
        Me.btnExpExit.Name = "btnExpExit"
        Me.btnExpExit.UseVisualStyleBackColor = True
        '
        'tpgExpTrans
        '
        Me.tpgExpTrans.Controls.Add(Me.btnSelTrans)
        Me.tpgExpTrans.Controls.Add(Me.lstTransType)
        Me.tpgExpTrans.Controls.Add(Me.lblTransExp)
        Me.tpgExpTrans.Controls.Add(Me.lblSelTransDate)
        Me.tpgExpTrans.Controls.Add(Me.btnExpTrans)
        Me.tpgExpTrans.Controls.Add(Me.btnExpTransExit)
        Me.tpgExpTrans.Controls.Add(Me.txtTransExpMsg)
        Me.tpgExpTrans.Controls.Add(Me.dtpEnDate)
        Me.tpgExpTrans.Controls.Add(Me.dtpStDate)
        Me.tpgExpTrans.Controls.Add(Me.lblEnDate)
        Me.tpgExpTrans.Controls.Add(Me.lblStDate)
        resources.ApplyResources(Me.tpgExpTrans, "tpgExpTrans")
        Me.tpgExpTrans.Name = "tpgExpTrans"
        Me.tpgExpTrans.UseVisualStyleBackColor = True
        '
        'btnSelTrans
        '
        resources.ApplyResources(Me.btnSelTrans, "btnSelTrans")
        Me.btnSelTrans.Name = "btnSelTrans"
        Me.btnSelTrans.UseVisualStyleBackColor = True
        '
        'lstTransType
        '
        Me.lstTransType.FormattingEnabled = True
        resources.ApplyResources(Me.lstTransType, "lstTransType")
        Me.lstTransType.Name = "lstTransType"
        Me.lstTransType.SelectionMode = System.Windows.Forms.SelectionMode.None
        '
        'lblTransExp
        '
        resources.ApplyResources(Me.lblTransExp, "lblTransExp")
        Me.lblTransExp.Name = "lblTransExp"
        '
        'lblSelTransDate
        '
        resources.ApplyResources(Me.lblSelTransDate, "lblSelTransDate")
        Me.lblSelTransDate.Name = "lblSelTransDate"
        '
        'btnExpTrans
        '
        resources.ApplyResources(Me.btnExpTrans, "btnExpTrans")
        Me.btnExpTrans.Name = "btnExpTrans"
        Me.btnExpTrans.UseVisualStyleBackColor = True
        '
        'btnExpTransExit
        '
        resources.ApplyResources(Me.btnExpTransExit, "btnExpTransExit")
        Me.btnExpTransExit.Name = "btnExpTransExit"
        Me.btnExpTransExit.UseVisualStyleBackColor = True
        '
        'txtTransExpMsg
        '
        Me.txtTransExpMsg.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTransExpMsg.ForeColor = System.Drawing.SystemColors.WindowText
        resources.ApplyResources(Me.txtTransExpMsg, "txtTransExpMsg")
        Me.txtTransExpMsg.Name = "txtTransExpMsg"
        '
        'dtpEnDate
        '
        resources.ApplyResources(Me.dtpEnDate, "dtpEnDate")
        Me.dtpEnDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpEnDate.Name = "dtpEnDate"
        '
        'dtpStDate
        '
        resources.ApplyResources(Me.dtpStDate, "dtpStDate")
        Me.dtpStDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpStDate.Name = "dtpStDate"
        '
        'lblEnDate
        '
        resources.ApplyResources(Me.lblEnDate, "lblEnDate")
        Me.lblEnDate.Name = "lblEnDate"
        '
        'lblStDate
        '
        resources.ApplyResources(Me.lblStDate, "lblStDate")
        Me.lblStDate.Name = "lblStDate"
        '
        'ofdImpCard
        '
        resources.ApplyResources(Me.ofdImpCard, "ofdImpCard")
        Me.ofdImpCard.RestoreDirectory = True
        '
        'sfdExpCard
        '
        Me.sfdExpCard.DefaultExt = "csv"
        resources.ApplyResources(Me.sfdExpCard, "sfdExpCard")
        '
        'sfdExpTrans
        '
        Me.sfdExpTrans.DefaultExt = "csv"
        resources.ApplyResources(Me.sfdExpTrans, "sfdExpTrans")
        '
        'frmImpExp
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.splconMain)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmImpExp"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.splconMain.Panel1.ResumeLayout(False)
        Me.splconMain.Panel2.ResumeLayout(False)
        CType(Me.splconMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.splconMain.ResumeLayout(False)
        Me.pnlSql.ResumeLayout(False)
        Me.pnlSql.PerformLayout()
        Me.tabctrlImpExp.ResumeLayout(False)
        Me.tpgImport.ResumeLayout(False)
        Me.tpgImport.PerformLayout()
        Me.tpgExport.ResumeLayout(False)
        Me.tpgExport.PerformLayout()
        Me.tpgExpTrans.ResumeLayout(False)
        Me.tpgExpTrans.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents splconMain As System.Windows.Forms.SplitContainer
    Friend WithEvents pnlSql As System.Windows.Forms.Panel
    Friend WithEvents tabctrlImpExp As System.Windows.Forms.TabControl
    Friend WithEvents tpgImport As System.Windows.Forms.TabPage
    Friend WithEvents tpgExport As System.Windows.Forms.TabPage
    Friend WithEvents txtSQLSvrName As System.Windows.Forms.TextBox
    Friend WithEvents lblSql As System.Windows.Forms.Label
    Friend WithEvents btnImpExit As System.Windows.Forms.Button
    Friend WithEvents btnExpExit As System.Windows.Forms.Button
    Friend WithEvents lblLoadFile As System.Windows.Forms.Label
    Friend WithEvents btnImpCard As System.Windows.Forms.Button
    Friend WithEvents txtImpCard As System.Windows.Forms.TextBox
    Friend WithEvents ofdImpCard As System.Windows.Forms.OpenFileDialog
    Friend WithEvents txtImpMsg As System.Windows.Forms.TextBox
    Friend WithEvents btnImpCards As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents btnSetupDBConn As System.Windows.Forms.Button
    Friend WithEvents txtExpMsg As System.Windows.Forms.TextBox
    Friend WithEvents cboExpField1 As System.Windows.Forms.ComboBox
    Friend WithEvents cboExpField3 As System.Windows.Forms.ComboBox
    Friend WithEvents cboExpField2 As System.Windows.Forms.ComboBox
    Friend WithEvents cboExpField8 As System.Windows.Forms.ComboBox
    Friend WithEvents cboExpField7 As System.Windows.Forms.ComboBox
    Friend WithEvents cboExpField6 As System.Windows.Forms.ComboBox
    Friend WithEvents cboExpField5 As System.Windows.Forms.ComboBox
    Friend WithEvents cboExpField4 As System.Windows.Forms.ComboBox
    Friend WithEvents lblExpFld8 As System.Windows.Forms.Label
    Friend WithEvents lblExpFld7 As System.Windows.Forms.Label
    Friend WithEvents lblExpFld6 As System.Windows.Forms.Label
    Friend WithEvents lblExpFld5 As System.Windows.Forms.Label
    Friend WithEvents lblExpFld4 As System.Windows.Forms.Label
    Friend WithEvents lblExpFld3 As System.Windows.Forms.Label
    Friend WithEvents lblExpFld2 As System.Windows.Forms.Label
    Friend WithEvents lblExpFld1 As System.Windows.Forms.Label
    Friend WithEvents btnExp2File As System.Windows.Forms.Button
    Friend WithEvents btnExpCard As System.Windows.Forms.Button
    Friend WithEvents lblExpFld As System.Windows.Forms.Label
    Friend WithEvents sfdExpCard As System.Windows.Forms.SaveFileDialog
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents tpgExpTrans As System.Windows.Forms.TabPage
    Friend WithEvents lblEnDate As System.Windows.Forms.Label
    Friend WithEvents lblStDate As System.Windows.Forms.Label
    Friend WithEvents dtpEnDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpStDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents btnExpTransExit As System.Windows.Forms.Button
    Friend WithEvents txtTransExpMsg As System.Windows.Forms.TextBox
    Friend WithEvents btnExpTrans As System.Windows.Forms.Button
    Friend WithEvents lblTransExp As System.Windows.Forms.Label
    Friend WithEvents lblSelTransDate As System.Windows.Forms.Label
    Friend WithEvents btnSelTrans As System.Windows.Forms.Button
    Friend WithEvents lstTransType As System.Windows.Forms.ListBox
    Friend WithEvents sfdExpTrans As System.Windows.Forms.SaveFileDialog
    Friend WithEvents linklblDataFormat As System.Windows.Forms.LinkLabel

End Class
