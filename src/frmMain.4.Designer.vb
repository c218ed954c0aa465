Partial Class frmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents miMonitorDetailOpenDestination As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents miMonitorDetailClearFinished As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miMonitorDetailClearAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miFinished_ViewNFO As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miMonitorDetailViewNFO As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miQueue_ViewNFO As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tbDonate As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblDonate As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents miMonitorDetailClearComplete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miMonitorDetailRetry As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents miMonitorDetailRemove As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TrayMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents miTrayMenu_AddJob As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miTrayMenu_Pause As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miTrayMenu_Close As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator15 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents miTrayMenu_Settings As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator14 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MonitorDetailPanel As System.Windows.Forms.Panel
    Friend WithEvents MonitorDetailsToolbar As System.Windows.Forms.ToolStrip
    Friend WithEvents tbMonitorDetails_CheckNow As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbMonitorDetails_Retry As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator16 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tbMonitorDetails_ClearAll As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbMonitorDetails_ClearFinished As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbMonitorDetails_ClearComplete As System.Windows.Forms.ToolStripButton
    Friend WithEvents JobProgress As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents ToolStripSeparator17 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tbMonitorDetails_OpenSource As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbMonitorDetails_OpenDestination As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbMonitorDetails_ViewNFO As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbMonitorDetails_Files As System.Windows.Forms.ToolStripButton
    Friend WithEvents miMonitorDetailFiles As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miMonitorDetailResultDetails As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tbMonitorDetails_ResultDetails As System.Windows.Forms.ToolStripButton
    Friend WithEvents ColumnHeader45 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader47 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader46 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader48 As System.Windows.Forms.ColumnHeader
    Friend WithEvents miMonitorDetailSetDestination As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miMonitorDetailSetPause As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tbMonitorDetails_SetDestination As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbMonitorDetails_SetPause As System.Windows.Forms.ToolStripButton
    Friend WithEvents miMonitorDetailCheckNow As System.Windows.Forms.ToolStripMenuItem

End Class
