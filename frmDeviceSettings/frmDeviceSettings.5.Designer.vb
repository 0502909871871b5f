Partial Class frmDeviceSettings
    Inherits System.Windows.Forms.Form

    Friend WithEvents btnDevSet_DoorTZ_Close As System.Windows.Forms.Button
    Friend WithEvents btnDevSet_DoorTZ_Details As System.Windows.Forms.Button
    Friend WithEvents btnDevSet_DoorTZ_Edit As System.Windows.Forms.Button
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents dgvDevSet_DoorTZ As System.Windows.Forms.DataGridView
    Friend WithEvents DoorTag As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DoorTZ As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnDevSet_DoorTZ_Report As System.Windows.Forms.Button
    Friend WithEvents tsbtn_RdrClearTransaction As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsDevSet_ClearTrans_Sep As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbtn_ColdStart As System.Windows.Forms.ToolStripButton
    Friend WithEvents chkDevSet_Dev_CardPIN As System.Windows.Forms.CheckBox
    Friend WithEvents chkDevSet_Dev_DoorTZ As System.Windows.Forms.CheckBox
    Friend WithEvents chkDevSet_Dev_DoorTmr As System.Windows.Forms.CheckBox
    Friend WithEvents chkDevSet_Dev_Event As System.Windows.Forms.CheckBox
    Friend WithEvents chkDevSet_Dev_LAP As System.Windows.Forms.CheckBox
    Friend WithEvents chkDevSet_Dev_DBCheck As System.Windows.Forms.CheckBox
    Friend WithEvents btnDevSet_DoorAcc_TimerExpandAll As System.Windows.Forms.Button
    Friend WithEvents btnDevSet_DoorAcc_TimerCollapseAll As System.Windows.Forms.Button
    Friend WithEvents chkDevSet_Dev_DoorOT As System.Windows.Forms.CheckBox
    Friend WithEvents tsbtn_RdrResetCardsAPB As System.Windows.Forms.ToolStripButton
    Friend WithEvents chkDevSet_Dev_ResetAPB As System.Windows.Forms.CheckBox
    Friend WithEvents chkDevSet_Param_LAP As System.Windows.Forms.CheckBox
    Friend WithEvents chkDevSet_Param_DBCheck As System.Windows.Forms.CheckBox
    Friend WithEvents chkDevSet_Param_PDTZ As System.Windows.Forms.CheckBox
    Friend WithEvents chkDevSet_Param_LRT As System.Windows.Forms.CheckBox
    Friend WithEvents chkDevSet_Param_KeyPType As System.Windows.Forms.CheckBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents chkDevSet_Param_EventDuration As System.Windows.Forms.CheckBox
    Friend WithEvents chkDevSet_Param_DoorSensor As System.Windows.Forms.CheckBox
    Friend WithEvents chkDevSet_Param_CardPIN As System.Windows.Forms.CheckBox
    Friend WithEvents chkDevSet_Param_LRTZ As System.Windows.Forms.CheckBox
    Friend WithEvents chkDevSet_Param_AutoLRTZ As System.Windows.Forms.CheckBox
    Friend WithEvents chkDevSet_Param_DOT As System.Windows.Forms.CheckBox
    Friend WithEvents chkDevSet_Param_EventType As System.Windows.Forms.CheckBox
    Friend WithEvents cboDevSet_Param_DoorSensor As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtDevSet_Param_CommType As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtDevSet_Param_TermSvr As System.Windows.Forms.TextBox
    Friend WithEvents lblDevSet_Param_TermSvr As System.Windows.Forms.Label
    Friend WithEvents scDevSet As System.Windows.Forms.SplitContainer
    Friend WithEvents pnlDevSet As System.Windows.Forms.Panel
End Class
