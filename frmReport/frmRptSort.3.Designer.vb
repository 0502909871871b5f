Partial Class frmRptSort
    Inherits System.Windows.Forms.Form

    Friend WithEvents cboRptSort_CardsNameEnd As System.Windows.Forms.ComboBox
    Friend WithEvents cboRptSort_CardsStfNoEnd As System.Windows.Forms.ComboBox
    Friend WithEvents cboRptSort_CardsCardEnd As System.Windows.Forms.ComboBox
    Friend WithEvents cboRptSort_CardsDeptStart As System.Windows.Forms.ComboBox
    Friend WithEvents cboRptSort_CardsNameStart As System.Windows.Forms.ComboBox
    Friend WithEvents cboRptSort_CardsStfNoStart As System.Windows.Forms.ComboBox
    Friend WithEvents cboRptSort_CardsCardStart As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents chkRptSort_CardsAcc As System.Windows.Forms.CheckBox
    Friend WithEvents chkRptSort_CardsPost As System.Windows.Forms.CheckBox
    Friend WithEvents chkRptSort_CardsDept As System.Windows.Forms.CheckBox
    Friend WithEvents chkRptSort_CardsName As System.Windows.Forms.CheckBox
    Friend WithEvents chkRptSort_CardsStaff As System.Windows.Forms.CheckBox
    Friend WithEvents chkRptSort_CardsCard As System.Windows.Forms.CheckBox
    Friend WithEvents cboRptSort_CardsAccEnd As System.Windows.Forms.ComboBox
    Friend WithEvents cboRptSort_CardsAccStart As System.Windows.Forms.ComboBox
    Friend WithEvents cboRptSort_CardsPostEnd As System.Windows.Forms.ComboBox
    Friend WithEvents cboRptSort_CardsPostStart As System.Windows.Forms.ComboBox
    Friend WithEvents pnlRptSort_TempCards As System.Windows.Forms.Panel
    Friend WithEvents cboRptSort_TmpCardNoEnd As System.Windows.Forms.ComboBox
    Friend WithEvents cboRptSort_TmpCardStaffNoEnd As System.Windows.Forms.ComboBox
    Friend WithEvents cboRptSort_TmpCardNoStart As System.Windows.Forms.ComboBox
    Friend WithEvents cboRptSort_TmpCardStaffNoStart As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents chkRptSort_TmpCardExpDate As System.Windows.Forms.CheckBox
    Friend WithEvents chkRptSort_TmpCardStartDate As System.Windows.Forms.CheckBox
    Friend WithEvents chkRptSort_TmpCardNo As System.Windows.Forms.CheckBox
    Friend WithEvents chkRptSort_TmpCardStaffNo As System.Windows.Forms.CheckBox
    Friend WithEvents dtpRptSort_TmpCardEDateEnd As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpRptSort_TmpCardEDateStart As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpRptSort_TmpCardSDateEnd As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpRptSort_TmpCardSDateStart As System.Windows.Forms.DateTimePicker
    Friend WithEvents pnlRptSort_CardLoc As System.Windows.Forms.Panel
    Friend WithEvents cboRptSort_CardLocCardNoEnd As System.Windows.Forms.ComboBox
    Friend WithEvents cboRptSort_CardLocCardNoStart As System.Windows.Forms.ComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents chkRptSort_CardLocArea As System.Windows.Forms.CheckBox
    Friend WithEvents chkRptSort_CardLocTime As System.Windows.Forms.CheckBox
End Class
