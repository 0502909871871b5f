Partial Class frmTimeAttd
    Inherits System.Windows.Forms.Form

    Friend WithEvents txtTA_WS_Sat_LunchIn As System.Windows.Forms.TextBox
    Friend WithEvents txtTA_WS_Fri_LunchIn As System.Windows.Forms.TextBox
    Friend WithEvents txtTA_WS_Thu_LunchIn As System.Windows.Forms.TextBox
    Friend WithEvents txtTA_WS_Wed_LunchIn As System.Windows.Forms.TextBox
    Friend WithEvents txtTA_WS_Tue_LunchIn As System.Windows.Forms.TextBox
    Friend WithEvents txtTA_WS_Mon_LunchIn As System.Windows.Forms.TextBox
    Friend WithEvents txtTA_WS_Sun_LunchIn As System.Windows.Forms.TextBox
    Friend WithEvents txtTA_WS_Sat_LunchOut As System.Windows.Forms.TextBox
    Friend WithEvents txtTA_WS_Fri_LunchOut As System.Windows.Forms.TextBox
    Friend WithEvents txtTA_WS_Thu_LunchOut As System.Windows.Forms.TextBox
    Friend WithEvents txtTA_WS_Wed_LunchOut As System.Windows.Forms.TextBox
    Friend WithEvents txtTA_WS_Tue_LunchOut As System.Windows.Forms.TextBox
    Friend WithEvents txtTA_WS_Mon_LunchOut As System.Windows.Forms.TextBox
    Friend WithEvents txtTA_WS_Sun_LunchOut As System.Windows.Forms.TextBox
    Friend WithEvents txtTA_WS_Sat_WorkIn As System.Windows.Forms.TextBox
    Friend WithEvents txtTA_WS_Fri_WorkIn As System.Windows.Forms.TextBox
    Friend WithEvents txtTA_WS_Thu_WorkIn As System.Windows.Forms.TextBox
    Friend WithEvents txtTA_WS_Wed_WorkIn As System.Windows.Forms.TextBox
    Friend WithEvents txtTA_WS_Tue_WorkIn As System.Windows.Forms.TextBox
    Friend WithEvents txtTA_WS_Mon_WorkIn As System.Windows.Forms.TextBox
    Friend WithEvents txtTA_WS_Sun_WorkIn As System.Windows.Forms.TextBox
    Friend WithEvents cboTA_WS_Sat_DayType As System.Windows.Forms.ComboBox
    Friend WithEvents cboTA_WS_Fri_DayType As System.Windows.Forms.ComboBox
    Friend WithEvents cboTA_WS_Thu_DayType As System.Windows.Forms.ComboBox
    Friend WithEvents cboTA_WS_Wed_DayType As System.Windows.Forms.ComboBox
    Friend WithEvents cboTA_WS_Tue_DayType As System.Windows.Forms.ComboBox
    Friend WithEvents cboTA_WS_Mon_DayType As System.Windows.Forms.ComboBox
    Friend WithEvents cboTA_WS_Sun_DayType As System.Windows.Forms.ComboBox
    Friend WithEvents cboTA_Rpt_TS_SortBy As System.Windows.Forms.ComboBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents pnlTA_PAD_Weekly As System.Windows.Forms.Panel
End Class
