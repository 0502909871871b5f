Partial Class frmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents txtMain_TV_MapDesc As System.Windows.Forms.TextBox
    Friend WithEvents btnMain_TV_SelImg As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtMain_TV_MapID As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnMain_TV_Cancel As System.Windows.Forms.Button
    Friend WithEvents btnMain_TV_Save As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents tsmMain_Trans As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmMain_TransMap As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmMain_TransList As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ttMain As System.Windows.Forms.ToolTip
    Friend WithEvents cmsMain_ConfigDev As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tsmiMain_EditRdr As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiMain_DelRdr As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsMain_Trans As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tsmiMain_PLRelease As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiMain_DisableOrEnable As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents imglstMain_Door As System.Windows.Forms.ImageList
    Friend WithEvents cmsMain_AddDevice As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tsmiMain_AddDoor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ofdMain_Map As System.Windows.Forms.OpenFileDialog
    Friend WithEvents tsmMain_Card As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmMain_UploadRemove As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmMain_CardType As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmMain_LocateCard As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmMain_TempCard As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsMain_TransColor As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tsmiMain_TransColor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents wsckClient As AxMSWinsockLib.AxWinsock
    Friend WithEvents ImgLstMain_Network As System.Windows.Forms.ImageList
    Friend WithEvents tsslMain_NetworkStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tmrMain_Reconnect As System.Windows.Forms.Timer
    Friend WithEvents picboxMain_Here As System.Windows.Forms.PictureBox
    Friend WithEvents dgvMain_Trans_Door As System.Windows.Forms.DataGridView
    Friend WithEvents dgvMain_Trans_System As System.Windows.Forms.DataGridView
    Friend WithEvents dgvMain_Trans_Alert As System.Windows.Forms.DataGridView
    Friend WithEvents tsmMain_ReportGen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tmrRKey As System.Windows.Forms.Timer
    Friend WithEvents tsmCardUpload_Rem As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsslMain_Key As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsmMain_ModuleCarPark As System.Windows.Forms.ToolStripMenuItem

End Class
