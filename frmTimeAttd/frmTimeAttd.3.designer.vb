Partial Class frmTimeAttd
    Inherits System.Windows.Forms.Form

    Friend WithEvents cboTA_Rpt_Monthly_Dept_From As System.Windows.Forms.ComboBox
    Friend WithEvents pnlTA_Rpt_MonthlySumm As System.Windows.Forms.Panel
    Friend WithEvents nudTA_Rpt_MonthSumm_Year As System.Windows.Forms.NumericUpDown
    Friend WithEvents cboTA_Rpt_MonthSumm_SortBy As System.Windows.Forms.ComboBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents cboTA_Rpt_MonthSumm_Month As System.Windows.Forms.ComboBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents cboTA_Rpt_MonthSumm_Department_From As System.Windows.Forms.ComboBox
    Friend WithEvents lblTA_MonthlySumm_Dept As System.Windows.Forms.Label
    Friend WithEvents cboTA_WS_WSSet As System.Windows.Forms.ComboBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents pnlTA_WS As System.Windows.Forms.Panel
    Friend WithEvents txtTA_WS_Sat_OTEnd As System.Windows.Forms.TextBox
    Friend WithEvents txtTA_WS_Fri_OTEnd As System.Windows.Forms.TextBox
    Friend WithEvents txtTA_WS_Thu_OTEnd As System.Windows.Forms.TextBox
    Friend WithEvents txtTA_WS_Wed_OTEnd As System.Windows.Forms.TextBox
    Friend WithEvents txtTA_WS_Tue_OTEnd As System.Windows.Forms.TextBox
    Friend WithEvents txtTA_WS_Mon_OTEnd As System.Windows.Forms.TextBox
    Friend WithEvents txtTA_WS_Sun_OTEnd As System.Windows.Forms.TextBox
    Friend WithEvents txtTA_WS_Sat_OTStart As System.Windows.Forms.TextBox
    Friend WithEvents txtTA_WS_Fri_OTStart As System.Windows.Forms.TextBox
    Friend WithEvents txtTA_WS_Thu_OTStart As System.Windows.Forms.TextBox
    Friend WithEvents txtTA_WS_Wed_OTStart As System.Windows.Forms.TextBox
    Friend WithEvents txtTA_WS_Tue_OTStart As System.Windows.Forms.TextBox
    Friend WithEvents txtTA_WS_Mon_OTStart As System.Windows.Forms.TextBox
    Friend WithEvents txtTA_WS_Sun_OTStart As System.Windows.Forms.TextBox
    Friend WithEvents txtTA_WS_Sat_WorkOut As System.Windows.Forms.TextBox
    Friend WithEvents txtTA_WS_Fri_WorkOut As System.Windows.Forms.TextBox
    Friend WithEvents txtTA_WS_Thu_WorkOut As System.Windows.Forms.TextBox
    Friend WithEvents txtTA_WS_Wed_WorkOut As System.Windows.Forms.TextBox
    Friend WithEvents txtTA_WS_Tue_WorkOut As System.Windows.Forms.TextBox
    Friend WithEvents txtTA_WS_Mon_WorkOut As System.Windows.Forms.TextBox
    Friend WithEvents txtTA_WS_Sun_WorkOut As System.Windows.Forms.TextBox
End Class
