Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage_Monitors = New System.Windows.Forms.TabPage()
        Me.MonitorDetailPanel = New System.Windows.Forms.Panel()
        Me.lstMonitorDetails = New System.Windows.Forms.ListView()
        Me.ColumnHeader38 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader44 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader39 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader48 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader45 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader40 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader41 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader43 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader47 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader46 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader42 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.MonitorDetailMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.miMonitorDetailCheckNow = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator18 = New System.Windows.Forms.ToolStripSeparator()
        Me.miMonitorDetailRetry = New System.Windows.Forms.ToolStripMenuItem()
        Me.miMonitorDetailRetryNotSpam = New System.Windows.Forms.ToolStripMenuItem()
        Me.miMonitorDetailRetryPassword = New System.Windows.Forms.ToolStripMenuItem()
        Me.miMonitorDetailSetPause = New System.Windows.Forms.ToolStripMenuItem()
        Me.miMonitorDetailSetUnpause = New System.Windows.Forms.ToolStripMenuItem()
        Me.miMonitorDetailRemove = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.miMonitorDetailSetDestination = New System.Windows.Forms.ToolStripMenuItem()
        Me.miMonitorDetailOpenSource = New System.Windows.Forms.ToolStripMenuItem()
        Me.miMonitorDetailOpenDestination = New System.Windows.Forms.ToolStripMenuItem()
        Me.miMonitorDetailResultDetails = New System.Windows.Forms.ToolStripMenuItem()
        Me.miMonitorDetailFiles = New System.Windows.Forms.ToolStripMenuItem()
        Me.miMonitorDetailDeleteFiles = New System.Windows.Forms.ToolStripMenuItem()
        Me.miMonitorDetailViewNFO = New System.Windows.Forms.ToolStripMenuItem()
        Me.miMonitorDetailCopyToClipboard = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.miMonitorDetailClearAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.miMonitorDetailClearComplete = New System.Windows.Forms.ToolStripMenuItem()
        Me.miMonitorDetailClearFinished = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.MonSetParts = New PARBuddy.ucPARSetDetails()
        Me.Splitter2 = New System.Windows.Forms.Splitter()
        Me.panMonitorSidepanel = New System.Windows.Forms.Panel()
        Me.picFolderCover = New System.Windows.Forms.PictureBox()
        Me.MonitorDetailsToolbar = New System.Windows.Forms.ToolStrip()
        Me.tbMonitorDetails_CheckNow = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.tbMonitorDetails_Retry = New System.Windows.Forms.ToolStripButton()
        Me.tbMonitorDetails_SetPause = New System.Windows.Forms.ToolStripButton()
        Me.tbMonitorDetails_SetUnpause = New System.Windows.Forms.ToolStripButton()
        Me.tbMonitorDetails_Remove = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator17 = New System.Windows.Forms.ToolStripSeparator()
        Me.tbMonitorDetails_SetDestination = New System.Windows.Forms.ToolStripButton()
        Me.tbMonitorDetails_OpenSource = New System.Windows.Forms.ToolStripButton()
        Me.tbMonitorDetails_OpenDestination = New System.Windows.Forms.ToolStripButton()
        Me.tbMonitorDetails_ResultDetails = New System.Windows.Forms.ToolStripButton()
        Me.tbMonitorDetails_Files = New System.Windows.Forms.ToolStripButton()
        Me.tbMonitorDetails_DeleteFiles = New System.Windows.Forms.ToolStripButton()
        Me.tbMonitorDetails_ViewNFO = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator()
        Me.tbMonitorDetails_ClearAll = New System.Windows.Forms.ToolStripButton()
        Me.tbMonitorDetails_ClearComplete = New System.Windows.Forms.ToolStripButton()
        Me.tbMonitorDetails_ClearFinished = New System.Windows.Forms.ToolStripButton()
        Me.tbMonitorDetails_ViewFolderCover = New System.Windows.Forms.ToolStripButton()
        Me.tbMonitorDetails_ViewParts = New System.Windows.Forms.ToolStripButton()
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.lstMonitors = New System.Windows.Forms.ListView()
        Me.ColumnHeader28 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader50 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader29 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader30 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader33 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader31 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader32 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader34 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.MonitorMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.miAddMonitor = New System.Windows.Forms.ToolStripMenuItem()
        Me.miCopyMonitor = New System.Windows.Forms.ToolStripMenuItem()
        Me.miEditMonitor = New System.Windows.Forms.ToolStripMenuItem()
        Me.miRemoveMonitor = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.miMonitorAutoCheck = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.miResetMonitorAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.miResetMonitorComplete = New System.Windows.Forms.ToolStripMenuItem()
        Me.miResetMonitorFinished = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.miCheckMonitor = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip4 = New System.Windows.Forms.ToolStrip()
        Me.tbMonitorAdd = New System.Windows.Forms.ToolStripButton()
        Me.tbMonitorEdit = New System.Windows.Forms.ToolStripButton()
        Me.tbMonitorDelete = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator28 = New System.Windows.Forms.ToolStripSeparator()
        Me.tbMonitorShowAll = New System.Windows.Forms.ToolStripButton()
        Me.TabPage_Queue = New System.Windows.Forms.TabPage()
        Me.lstQueue = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader21 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColStartAfter = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.QueueMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.miQueue_Top = New System.Windows.Forms.ToolStripMenuItem()
        Me.miQueue_Up = New System.Windows.Forms.ToolStripMenuItem()
        Me.miQueue_Down = New System.Windows.Forms.ToolStripMenuItem()
        Me.miQueue_Bottom = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.miQueue_SetDelay = New System.Windows.Forms.ToolStripMenuItem()
        Me.miQueue_CancelDelay = New System.Windows.Forms.ToolStripMenuItem()
        Me.miQueue_Destination = New System.Windows.Forms.ToolStripMenuItem()
        Me.miQueue_ViewNFO = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.miQueue_Remove = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip()
        Me.tbAddQueueFile = New System.Windows.Forms.ToolStripButton()
        Me.tbRemoveFromQueue = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tbTop = New System.Windows.Forms.ToolStripButton()
        Me.tbUp = New System.Windows.Forms.ToolStripButton()
        Me.tbDown = New System.Windows.Forms.ToolStripButton()
        Me.tbBottom = New System.Windows.Forms.ToolStripButton()
        Me.TabPage_Complete = New System.Windows.Forms.TabPage()
        Me.lstComplete = New System.Windows.Forms.ListView()
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader13 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader35 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader8 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader22 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader23 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.FinishedMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.miFinished_Retry = New System.Windows.Forms.ToolStripMenuItem()
        Me.miFinished_RetryQuick = New System.Windows.Forms.ToolStripMenuItem()
        Me.miFinished_RetryNotSpam = New System.Windows.Forms.ToolStripMenuItem()
        Me.miFinished_RetryWithPassword = New System.Windows.Forms.ToolStripMenuItem()
        Me.miFinished_RetryWithQuickPAR = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.miFinished_OpenSource = New System.Windows.Forms.ToolStripMenuItem()
        Me.miFinished_OpenDestination = New System.Windows.Forms.ToolStripMenuItem()
        Me.miFinished_ViewNFO = New System.Windows.Forms.ToolStripMenuItem()
        Me.miFinished_Details = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.miFinished_Remove = New System.Windows.Forms.ToolStripMenuItem()
        Me.miFinished_ClearList = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip5 = New System.Windows.Forms.ToolStrip()
        Me.tbCompleteRetry = New System.Windows.Forms.ToolStripButton()
        Me.tbCompleteRetry2 = New System.Windows.Forms.ToolStripButton()
        Me.tbCompleteRetryQuickPAR = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator22 = New System.Windows.Forms.ToolStripSeparator()
        Me.tbCompleteClearList = New System.Windows.Forms.ToolStripButton()
        Me.lstCompleteParts = New PARBuddy.ucPARSetDetails()
        Me.TabPage_Incomplete = New System.Windows.Forms.TabPage()
        Me.lstIncomplete = New System.Windows.Forms.ListView()
        Me.ColumnHeader7 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader14 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader36 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader12 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader9 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader11 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader24 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader25 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ToolStrip6 = New System.Windows.Forms.ToolStrip()
        Me.tbIncompleteRetry = New System.Windows.Forms.ToolStripButton()
        Me.tbIncompleteRetry2 = New System.Windows.Forms.ToolStripButton()
        Me.tbIncompleteRetryQuickPAR = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator27 = New System.Windows.Forms.ToolStripSeparator()
        Me.tbIncompleteClearList = New System.Windows.Forms.ToolStripButton()
        Me.lstIncompleteParts = New PARBuddy.ucPARSetDetails()
        Me.TabPage_Error = New System.Windows.Forms.TabPage()
        Me.lstError = New System.Windows.Forms.ListView()
        Me.ColumnHeader10 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader15 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader37 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader18 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader16 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader17 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader26 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader27 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ToolStrip7 = New System.Windows.Forms.ToolStrip()
        Me.tbErrorRetry = New System.Windows.Forms.ToolStripButton()
        Me.tbErrorRetry2 = New System.Windows.Forms.ToolStripButton()
        Me.tbErrorRetryWithPassword = New System.Windows.Forms.ToolStripButton()
        Me.tbErrorRetryQuickPAR = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator25 = New System.Windows.Forms.ToolStripSeparator()
        Me.tbErrorClearList = New System.Windows.Forms.ToolStripButton()
        Me.lstErrorParts = New PARBuddy.ucPARSetDetails()
        Me.TabPage_Activity = New System.Windows.Forms.TabPage()
        Me.lstActivity = New System.Windows.Forms.ListView()
        Me.ColumnHeader19 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader49 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader20 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ToolStrip8 = New System.Windows.Forms.ToolStrip()
        Me.tbActivityLogClear = New System.Windows.Forms.ToolStripButton()
        Me.TabPage_Browser = New System.Windows.Forms.TabPage()
        Me.lstBrowser = New System.Windows.Forms.ListView()
        Me.ColumnHeader51 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader53 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader54 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader52 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader55 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.BrowserMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.miBrowser_PARWizard = New System.Windows.Forms.ToolStripMenuItem()
        Me.miBrowser_AddToQueue = New System.Windows.Forms.ToolStripMenuItem()
        Me.miBrowser_AddToMonitor = New System.Windows.Forms.ToolStripMenuItem()
        Me.miBrowser_AddToMonitorQuick = New System.Windows.Forms.ToolStripMenuItem()
        Me.miBrowser_QuickPAR = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator24 = New System.Windows.Forms.ToolStripSeparator()
        Me.miBrowser_Retry = New System.Windows.Forms.ToolStripMenuItem()
        Me.miBrowser_RetryNotSpam = New System.Windows.Forms.ToolStripMenuItem()
        Me.miBrowser_RetryWithPassword = New System.Windows.Forms.ToolStripMenuItem()
        Me.miBrowser_DeleteFiles = New System.Windows.Forms.ToolStripMenuItem()
        Me.miBrowser_OpenSourceFolder = New System.Windows.Forms.ToolStripMenuItem()
        Me.miBrowser_SelectSetInMonitors = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator26 = New System.Windows.Forms.ToolStripSeparator()
        Me.miBrowser_Refresh = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.tbBrowserRefresh = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator19 = New System.Windows.Forms.ToolStripSeparator()
        Me.tbBrowserFolder = New System.Windows.Forms.ToolStripButton()
        Me.txtBrowserFolder = New System.Windows.Forms.ToolStripTextBox()
        Me.tbBrowserAddToWizard = New System.Windows.Forms.ToolStripButton()
        Me.tbBrowserAddToQueue = New System.Windows.Forms.ToolStripButton()
        Me.tbBrowserAddToMonitor = New System.Windows.Forms.ToolStripButton()
        Me.tbBrowserAddToQuickPAR = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator20 = New System.Windows.Forms.ToolStripSeparator()
        Me.tbBrowserFindInMonitors = New System.Windows.Forms.ToolStripButton()
        Me.tbBrowserOpenSourceFolder = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator21 = New System.Windows.Forms.ToolStripSeparator()
        Me.tbBrowserAutoScan = New System.Windows.Forms.ToolStripButton()
        Me.tbBrowserSettings = New System.Windows.Forms.ToolStripButton()
        Me.tbBrowserScanSubFolders = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tbCheckAllMonitors = New System.Windows.Forms.ToolStripButton()
        Me.tbPause = New System.Windows.Forms.ToolStripButton()
        Me.tbRetryDestNotFoundSets = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tbWizard = New System.Windows.Forms.ToolStripButton()
        Me.tbAddFile = New System.Windows.Forms.ToolStripButton()
        Me.tbAddMonitor = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tbClear = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator23 = New System.Windows.Forms.ToolStripSeparator()
        Me.tbGlobalPasswordList = New System.Windows.Forms.ToolStripButton()
        Me.tbSettings = New System.Windows.Forms.ToolStripButton()
        Me.tbAbout = New System.Windows.Forms.ToolStripButton()
        Me.tbHelp = New System.Windows.Forms.ToolStripButton()
        Me.tbDonate = New System.Windows.Forms.ToolStripButton()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.JobProgress = New System.Windows.Forms.ToolStripProgressBar()
        Me.lblStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblDonate = New System.Windows.Forms.ToolStripStatusLabel()
        Me.QueueWorker = New System.ComponentModel.BackgroundWorker()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.TrayMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.miTrayMenu_CheckAllMonitors = New System.Windows.Forms.ToolStripMenuItem()
        Me.miTrayMenu_Pause = New System.Windows.Forms.ToolStripMenuItem()
        Me.miTrayMenu_RetryDestNotFound = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator()
        Me.miTrayMenu_AddJob = New System.Windows.Forms.ToolStripMenuItem()
        Me.miTrayMenu_Settings = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator()
        Me.miTrayMenu_Close = New System.Windows.Forms.ToolStripMenuItem()
        Me.MonitorWorker = New System.ComponentModel.BackgroundWorker()
        Me.ToolStripSeparator29 = New System.Windows.Forms.ToolStripSeparator()
        Me.TabControl1.SuspendLayout()
        Me.TabPage_Monitors.SuspendLayout()
        Me.MonitorDetailPanel.SuspendLayout()
        Me.MonitorDetailMenu.SuspendLayout()
        Me.panMonitorSidepanel.SuspendLayout()
        CType(Me.picFolderCover, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MonitorDetailsToolbar.SuspendLayout()
        Me.MonitorMenu.SuspendLayout()
        Me.ToolStrip4.SuspendLayout()
        Me.TabPage_Queue.SuspendLayout()
        Me.QueueMenu.SuspendLayout()
        Me.ToolStrip3.SuspendLayout()
        Me.TabPage_Complete.SuspendLayout()
        Me.FinishedMenu.SuspendLayout()
        Me.ToolStrip5.SuspendLayout()
        Me.TabPage_Incomplete.SuspendLayout()
        Me.ToolStrip6.SuspendLayout()
        Me.TabPage_Error.SuspendLayout()
        Me.ToolStrip7.SuspendLayout()
        Me.TabPage_Activity.SuspendLayout()
        Me.ToolStrip8.SuspendLayout()
        Me.TabPage_Browser.SuspendLayout()
        Me.BrowserMenu.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.TrayMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage_Monitors)
        Me.TabControl1.Controls.Add(Me.TabPage_Queue)
        Me.TabControl1.Controls.Add(Me.TabPage_Complete)
        Me.TabControl1.Controls.Add(Me.TabPage_Incomplete)
        Me.TabControl1.Controls.Add(Me.TabPage_Error)
        Me.TabControl1.Controls.Add(Me.TabPage_Activity)
        Me.TabControl1.Controls.Add(Me.TabPage_Browser)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.ImageList = Me.ImageList1
        Me.TabControl1.Location = New System.Drawing.Point(0, 25)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(682, 536)
        Me.TabControl1.TabIndex = 1
        '
        'TabPage_Monitors
        '
        Me.TabPage_Monitors.Controls.Add(Me.MonitorDetailPanel)
        Me.TabPage_Monitors.Controls.Add(Me.Splitter1)
        Me.TabPage_Monitors.Controls.Add(Me.lstMonitors)
        Me.TabPage_Monitors.Controls.Add(Me.ToolStrip4)
        Me.TabPage_Monitors.ImageIndex = 11
        Me.TabPage_Monitors.Location = New System.Drawing.Point(4, 23)
        Me.TabPage_Monitors.Name = "TabPage_Monitors"
        Me.TabPage_Monitors.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_Monitors.Size = New System.Drawing.Size(674, 509)
        Me.TabPage_Monitors.TabIndex = 5
        Me.TabPage_Monitors.Text = "Monitors"
        Me.TabPage_Monitors.UseVisualStyleBackColor = True
        '
        'MonitorDetailPanel
        '
        Me.MonitorDetailPanel.Controls.Add(Me.lstMonitorDetails)
        Me.MonitorDetailPanel.Controls.Add(Me.MonSetParts)
        Me.MonitorDetailPanel.Controls.Add(Me.Splitter2)
        Me.MonitorDetailPanel.Controls.Add(Me.panMonitorSidepanel)
        Me.MonitorDetailPanel.Controls.Add(Me.MonitorDetailsToolbar)
        Me.MonitorDetailPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MonitorDetailPanel.Location = New System.Drawing.Point(3, 268)
        Me.MonitorDetailPanel.Name = "MonitorDetailPanel"
        Me.MonitorDetailPanel.Size = New System.Drawing.Size(668, 238)
        Me.MonitorDetailPanel.TabIndex = 13
        '
        'lstMonitorDetails
        '
        Me.lstMonitorDetails.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader38, Me.ColumnHeader44, Me.ColumnHeader39, Me.ColumnHeader48, Me.ColumnHeader45, Me.ColumnHeader40, Me.ColumnHeader41, Me.ColumnHeader43, Me.ColumnHeader47, Me.ColumnHeader46, Me.ColumnHeader42})
        Me.lstMonitorDetails.ContextMenuStrip = Me.MonitorDetailMenu
        Me.lstMonitorDetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstMonitorDetails.FullRowSelect = True
        Me.lstMonitorDetails.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lstMonitorDetails.HideSelection = False
        Me.lstMonitorDetails.Location = New System.Drawing.Point(0, 25)
        Me.lstMonitorDetails.Name = "lstMonitorDetails"
        Me.lstMonitorDetails.ShowItemToolTips = True
        Me.lstMonitorDetails.Size = New System.Drawing.Size(445, 171)
        Me.lstMonitorDetails.SmallImageList = Me.ImageList1
        Me.lstMonitorDetails.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.lstMonitorDetails.TabIndex = 11
        Me.lstMonitorDetails.UseCompatibleStateImageBehavior = False
        Me.lstMonitorDetails.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader38
        '
        Me.ColumnHeader38.Text = "Set Name"
        Me.ColumnHeader38.Width = 250
        '
        'ColumnHeader44
        '
        Me.ColumnHeader44.Text = "Status"
        Me.ColumnHeader44.Width = 170
        '
        'ColumnHeader39
        '
        Me.ColumnHeader39.Text = "PAR2 files"
        Me.ColumnHeader39.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader39.Width = 80
        '
        'ColumnHeader48
        '
        Me.ColumnHeader48.Text = "Date/time"
        Me.ColumnHeader48.Width = 120
        '
        'ColumnHeader45
        '
        Me.ColumnHeader45.Text = "Blocks"
        Me.ColumnHeader45.Width = 90
        '
        'ColumnHeader40
        '
        Me.ColumnHeader40.Text = "Last file activity"
        Me.ColumnHeader40.Width = 110
        '
        'ColumnHeader41
        '
        Me.ColumnHeader41.Text = "Retries"
        '
        'ColumnHeader43
        '
        Me.ColumnHeader43.Text = "Last attempt"
        Me.ColumnHeader43.Width = 110
        '
        'ColumnHeader47
        '
        Me.ColumnHeader47.Text = "Result"
        Me.ColumnHeader47.Width = 300
        '
        'ColumnHeader46
        '
        Me.ColumnHeader46.Text = "Destination Folder"
        Me.ColumnHeader46.Width = 350
        '
        'ColumnHeader42
        '
        Me.ColumnHeader42.Text = "Source folder"
        Me.ColumnHeader42.Width = 350
        '
        'MonitorDetailMenu
        '
        Me.MonitorDetailMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.miMonitorDetailCheckNow, Me.ToolStripSeparator18, Me.miMonitorDetailRetry, Me.miMonitorDetailRetryNotSpam, Me.miMonitorDetailRetryPassword, Me.miMonitorDetailSetPause, Me.miMonitorDetailSetUnpause, Me.miMonitorDetailRemove, Me.ToolStripSeparator12, Me.miMonitorDetailSetDestination, Me.miMonitorDetailOpenSource, Me.miMonitorDetailOpenDestination, Me.miMonitorDetailResultDetails, Me.miMonitorDetailFiles, Me.miMonitorDetailDeleteFiles, Me.miMonitorDetailViewNFO, Me.miMonitorDetailCopyToClipboard, Me.ToolStripSeparator11, Me.miMonitorDetailClearAll, Me.miMonitorDetailClearComplete, Me.miMonitorDetailClearFinished})
        Me.MonitorDetailMenu.Name = "QueueMenu"
        Me.MonitorDetailMenu.Size = New System.Drawing.Size(205, 418)
        '
        'miMonitorDetailCheckNow
        '
        Me.miMonitorDetailCheckNow.Image = CType(resources.GetObject("miMonitorDetailCheckNow.Image"), System.Drawing.Image)
        Me.miMonitorDetailCheckNow.Name = "miMonitorDetailCheckNow"
        Me.miMonitorDetailCheckNow.Size = New System.Drawing.Size(204, 22)
        Me.miMonitorDetailCheckNow.Text = "Check now"
        '
        'ToolStripSeparator18
        '
        Me.ToolStripSeparator18.Name = "ToolStripSeparator18"
        Me.ToolStripSeparator18.Size = New System.Drawing.Size(201, 6)
        '
        'miMonitorDetailRetry
        '
        Me.miMonitorDetailRetry.Image = CType(resources.GetObject("miMonitorDetailRetry.Image"), System.Drawing.Image)
        Me.miMonitorDetailRetry.Name = "miMonitorDetailRetry"
        Me.miMonitorDetailRetry.Size = New System.Drawing.Size(204, 22)
        Me.miMonitorDetailRetry.Text = "Retry/Start now"
        '
        'miMonitorDetailRetryNotSpam
        '
        Me.miMonitorDetailRetryNotSpam.Image = CType(resources.GetObject("miMonitorDetailRetryNotSpam.Image"), System.Drawing.Image)
        Me.miMonitorDetailRetryNotSpam.Name = "miMonitorDetailRetryNotSpam"
        Me.miMonitorDetailRetryNotSpam.Size = New System.Drawing.Size(204, 22)
        Me.miMonitorDetailRetryNotSpam.Text = "Retry now (ignore spam)"
        '
        'miMonitorDetailRetryPassword
        '
        Me.miMonitorDetailRetryPassword.Image = CType(resources.GetObject("miMonitorDetailRetryPassword.Image"), System.Drawing.Image)
        Me.miMonitorDetailRetryPassword.Name = "miMonitorDetailRetryPassword"
        Me.miMonitorDetailRetryPassword.Size = New System.Drawing.Size(204, 22)
        Me.miMonitorDetailRetryPassword.Text = "Retry with password..."
        '
        'miMonitorDetailSetPause
        '
        Me.miMonitorDetailSetPause.Image = CType(resources.GetObject("miMonitorDetailSetPause.Image"), System.Drawing.Image)
        Me.miMonitorDetailSetPause.Name = "miMonitorDetailSetPause"
        Me.miMonitorDetailSetPause.Size = New System.Drawing.Size(204, 22)
        Me.miMonitorDetailSetPause.Text = "Pause selected"
        '
        'miMonitorDetailSetUnpause
        '
        Me.miMonitorDetailSetUnpause.Image = CType(resources.GetObject("miMonitorDetailSetUnpause.Image"), System.Drawing.Image)
        Me.miMonitorDetailSetUnpause.Name = "miMonitorDetailSetUnpause"
        Me.miMonitorDetailSetUnpause.Size = New System.Drawing.Size(204, 22)
        Me.miMonitorDetailSetUnpause.Text = "Unpause selected"
        '
        'miMonitorDetailRemove
        '
        Me.miMonitorDetailRemove.Image = CType(resources.GetObject("miMonitorDetailRemove.Image"), System.Drawing.Image)
        Me.miMonitorDetailRemove.Name = "miMonitorDetailRemove"
        Me.miMonitorDetailRemove.Size = New System.Drawing.Size(204, 22)
        Me.miMonitorDetailRemove.Text = "Remove selected"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(201, 6)
        '
        'miMonitorDetailSetDestination
        '
        Me.miMonitorDetailSetDestination.Image = CType(resources.GetObject("miMonitorDetailSetDestination.Image"), System.Drawing.Image)
        Me.miMonitorDetailSetDestination.Name = "miMonitorDetailSetDestination"
        Me.miMonitorDetailSetDestination.Size = New System.Drawing.Size(204, 22)
        Me.miMonitorDetailSetDestination.Text = "Set destination folder..."
        '
        'miMonitorDetailOpenSource
        '
        Me.miMonitorDetailOpenSource.Image = CType(resources.GetObject("miMonitorDetailOpenSource.Image"), System.Drawing.Image)
        Me.miMonitorDetailOpenSource.Name = "miMonitorDetailOpenSource"
        Me.miMonitorDetailOpenSource.Size = New System.Drawing.Size(204, 22)
        Me.miMonitorDetailOpenSource.Text = "Open source folder"
        '
        'miMonitorDetailOpenDestination
        '
        Me.miMonitorDetailOpenDestination.Image = CType(resources.GetObject("miMonitorDetailOpenDestination.Image"), System.Drawing.Image)
        Me.miMonitorDetailOpenDestination.Name = "miMonitorDetailOpenDestination"
        Me.miMonitorDetailOpenDestination.Size = New System.Drawing.Size(204, 22)
        Me.miMonitorDetailOpenDestination.Text = "Open destination folder"
        '
        'miMonitorDetailResultDetails
        '
        Me.miMonitorDetailResultDetails.Image = CType(resources.GetObject("miMonitorDetailResultDetails.Image"), System.Drawing.Image)
        Me.miMonitorDetailResultDetails.Name = "miMonitorDetailResultDetails"
        Me.miMonitorDetailResultDetails.Size = New System.Drawing.Size(204, 22)
        Me.miMonitorDetailResultDetails.Text = "Result details..."
        '
        'miMonitorDetailFiles
        '
        Me.miMonitorDetailFiles.Image = CType(resources.GetObject("miMonitorDetailFiles.Image"), System.Drawing.Image)
        Me.miMonitorDetailFiles.Name = "miMonitorDetailFiles"
        Me.miMonitorDetailFiles.Size = New System.Drawing.Size(204, 22)
        Me.miMonitorDetailFiles.Text = "Target files..."
        '
        'miMonitorDetailDeleteFiles
        '
        Me.miMonitorDetailDeleteFiles.Image = CType(resources.GetObject("miMonitorDetailDeleteFiles.Image"), System.Drawing.Image)
        Me.miMonitorDetailDeleteFiles.Name = "miMonitorDetailDeleteFiles"
        Me.miMonitorDetailDeleteFiles.Size = New System.Drawing.Size(204, 22)
        Me.miMonitorDetailDeleteFiles.Text = "Delete files..."
        '
        'miMonitorDetailViewNFO
        '
        Me.miMonitorDetailViewNFO.Image = CType(resources.GetObject("miMonitorDetailViewNFO.Image"), System.Drawing.Image)
        Me.miMonitorDetailViewNFO.Name = "miMonitorDetailViewNFO"
        Me.miMonitorDetailViewNFO.Size = New System.Drawing.Size(204, 22)
        Me.miMonitorDetailViewNFO.Text = "View NFO"
        '
        'miMonitorDetailCopyToClipboard
        '
        Me.miMonitorDetailCopyToClipboard.Image = CType(resources.GetObject("miMonitorDetailCopyToClipboard.Image"), System.Drawing.Image)
        Me.miMonitorDetailCopyToClipboard.Name = "miMonitorDetailCopyToClipboard"
        Me.miMonitorDetailCopyToClipboard.Size = New System.Drawing.Size(204, 22)
        Me.miMonitorDetailCopyToClipboard.Text = "Copy name to clipboard"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(201, 6)
        '
        'miMonitorDetailClearAll
        '
        Me.miMonitorDetailClearAll.Image = CType(resources.GetObject("miMonitorDetailClearAll.Image"), System.Drawing.Image)
        Me.miMonitorDetailClearAll.Name = "miMonitorDetailClearAll"
        Me.miMonitorDetailClearAll.Size = New System.Drawing.Size(204, 22)
        Me.miMonitorDetailClearAll.Text = "Clear all and reset"
        '
        'miMonitorDetailClearComplete
        '
        Me.miMonitorDetailClearComplete.Image = CType(resources.GetObject("miMonitorDetailClearComplete.Image"), System.Drawing.Image)
        Me.miMonitorDetailClearComplete.Name = "miMonitorDetailClearComplete"
        Me.miMonitorDetailClearComplete.Size = New System.Drawing.Size(204, 22)
        Me.miMonitorDetailClearComplete.Text = "Clear complete"
        '
        'miMonitorDetailClearFinished
        '
        Me.miMonitorDetailClearFinished.Image = CType(resources.GetObject("miMonitorDetailClearFinished.Image"), System.Drawing.Image)
        Me.miMonitorDetailClearFinished.Name = "miMonitorDetailClearFinished"
        Me.miMonitorDetailClearFinished.Size = New System.Drawing.Size(204, 22)
        Me.miMonitorDetailClearFinished.Text = "Clear finished"
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "")
        Me.ImageList1.Images.SetKeyName(1, "")
        Me.ImageList1.Images.SetKeyName(2, "")
        Me.ImageList1.Images.SetKeyName(3, "")
        Me.ImageList1.Images.SetKeyName(4, "")
        Me.ImageList1.Images.SetKeyName(5, "")
        Me.ImageList1.Images.SetKeyName(6, "")
        Me.ImageList1.Images.SetKeyName(7, "")
        Me.ImageList1.Images.SetKeyName(8, "")
        Me.ImageList1.Images.SetKeyName(9, "")
        Me.ImageList1.Images.SetKeyName(10, "")
        Me.ImageList1.Images.SetKeyName(11, "folder_magnify.png")
        Me.ImageList1.Images.SetKeyName(12, "")
        Me.ImageList1.Images.SetKeyName(13, "folder_disabled.gif")
        Me.ImageList1.Images.SetKeyName(14, "")
        Me.ImageList1.Images.SetKeyName(15, "")
        Me.ImageList1.Images.SetKeyName(16, "")
        Me.ImageList1.Images.SetKeyName(17, "")
        Me.ImageList1.Images.SetKeyName(18, "bullet_ball_glass_grey_pause.gif")
        Me.ImageList1.Images.SetKeyName(19, "bullet_ball_glass_lightgrey_paused.gif")
        Me.ImageList1.Images.SetKeyName(20, "folder_error.gif")
        Me.ImageList1.Images.SetKeyName(21, "folder_page_complete.gif")
        Me.ImageList1.Images.SetKeyName(22, "information.gif")
        Me.ImageList1.Images.SetKeyName(23, "exclamation.gif")
        Me.ImageList1.Images.SetKeyName(24, "magnifier_zoom_in.png")
        Me.ImageList1.Images.SetKeyName(25, "magnifier.png")
        Me.ImageList1.Images.SetKeyName(26, "SPAM")
        Me.ImageList1.Images.SetKeyName(27, "folder_find.png")
        Me.ImageList1.Images.SetKeyName(28, "drive_error.png")
        Me.ImageList1.Images.SetKeyName(29, "key_delete.png")
        Me.ImageList1.Images.SetKeyName(30, "page_white_delete.png")
        Me.ImageList1.Images.SetKeyName(31, "page_copy.png")
        Me.ImageList1.Images.SetKeyName(32, "page_go.png")
        Me.ImageList1.Images.SetKeyName(33, "page_white_compressed.png")
        Me.ImageList1.Images.SetKeyName(34, "folder_add.png")
        Me.ImageList1.Images.SetKeyName(35, "folder_delete.png")
        Me.ImageList1.Images.SetKeyName(36, "page_white_gear.png")
        '
        'MonSetParts
        '
        Me.MonSetParts.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.MonSetParts.Location = New System.Drawing.Point(0, 196)
        Me.MonSetParts.Name = "MonSetParts"
        Me.MonSetParts.Size = New System.Drawing.Size(445, 42)
        Me.MonSetParts.TabIndex = 16
        Me.MonSetParts.Visible = False
        '
        'Splitter2
        '
        Me.Splitter2.Dock = System.Windows.Forms.DockStyle.Right
        Me.Splitter2.Location = New System.Drawing.Point(445, 25)
        Me.Splitter2.Name = "Splitter2"
        Me.Splitter2.Size = New System.Drawing.Size(3, 213)
        Me.Splitter2.TabIndex = 15
        Me.Splitter2.TabStop = False
        Me.Splitter2.Visible = False
        '
        'panMonitorSidepanel
        '
        Me.panMonitorSidepanel.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.panMonitorSidepanel.Controls.Add(Me.picFolderCover)
        Me.panMonitorSidepanel.Dock = System.Windows.Forms.DockStyle.Right
        Me.panMonitorSidepanel.Location = New System.Drawing.Point(448, 25)
        Me.panMonitorSidepanel.Name = "panMonitorSidepanel"
        Me.panMonitorSidepanel.Size = New System.Drawing.Size(220, 213)
        Me.panMonitorSidepanel.TabIndex = 14
        Me.panMonitorSidepanel.Visible = False
        '
        'picFolderCover
        '
        Me.picFolderCover.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picFolderCover.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.picFolderCover.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picFolderCover.Location = New System.Drawing.Point(5, 5)
        Me.picFolderCover.Name = "picFolderCover"
        Me.picFolderCover.Size = New System.Drawing.Size(210, 210)
        Me.picFolderCover.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picFolderCover.TabIndex = 13
        Me.picFolderCover.TabStop = False
        '
        'MonitorDetailsToolbar
        '
        Me.MonitorDetailsToolbar.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.MonitorDetailsToolbar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tbMonitorDetails_CheckNow, Me.ToolStripSeparator13, Me.tbMonitorDetails_Retry, Me.tbMonitorDetails_SetPause, Me.tbMonitorDetails_SetUnpause, Me.tbMonitorDetails_Remove, Me.ToolStripSeparator17, Me.tbMonitorDetails_SetDestination, Me.tbMonitorDetails_OpenSource, Me.tbMonitorDetails_OpenDestination, Me.tbMonitorDetails_ResultDetails, Me.tbMonitorDetails_Files, Me.tbMonitorDetails_DeleteFiles, Me.tbMonitorDetails_ViewNFO, Me.ToolStripSeparator16, Me.tbMonitorDetails_ClearAll, Me.tbMonitorDetails_ClearComplete, Me.tbMonitorDetails_ClearFinished, Me.tbMonitorDetails_ViewFolderCover, Me.tbMonitorDetails_ViewParts})
        Me.MonitorDetailsToolbar.Location = New System.Drawing.Point(0, 0)
        Me.MonitorDetailsToolbar.Name = "MonitorDetailsToolbar"
        Me.MonitorDetailsToolbar.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.MonitorDetailsToolbar.Size = New System.Drawing.Size(668, 25)
        Me.MonitorDetailsToolbar.TabIndex = 12
        Me.MonitorDetailsToolbar.Text = "ToolStrip2"
        '
        'tbMonitorDetails_CheckNow
        '
        Me.tbMonitorDetails_CheckNow.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbMonitorDetails_CheckNow.Image = CType(resources.GetObject("tbMonitorDetails_CheckNow.Image"), System.Drawing.Image)
        Me.tbMonitorDetails_CheckNow.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbMonitorDetails_CheckNow.Name = "tbMonitorDetails_CheckNow"
        Me.tbMonitorDetails_CheckNow.Size = New System.Drawing.Size(23, 22)
        Me.tbMonitorDetails_CheckNow.ToolTipText = "Check monitor now"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(6, 25)
        '
        'tbMonitorDetails_Retry
        '
        Me.tbMonitorDetails_Retry.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbMonitorDetails_Retry.Image = CType(resources.GetObject("tbMonitorDetails_Retry.Image"), System.Drawing.Image)
        Me.tbMonitorDetails_Retry.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbMonitorDetails_Retry.Name = "tbMonitorDetails_Retry"
        Me.tbMonitorDetails_Retry.Size = New System.Drawing.Size(23, 22)
        Me.tbMonitorDetails_Retry.ToolTipText = "Retry/Start now"
        '
        'tbMonitorDetails_SetPause
        '
        Me.tbMonitorDetails_SetPause.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbMonitorDetails_SetPause.Image = CType(resources.GetObject("tbMonitorDetails_SetPause.Image"), System.Drawing.Image)
        Me.tbMonitorDetails_SetPause.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbMonitorDetails_SetPause.Name = "tbMonitorDetails_SetPause"
        Me.tbMonitorDetails_SetPause.Size = New System.Drawing.Size(23, 22)
        Me.tbMonitorDetails_SetPause.ToolTipText = "Pause selected"
        '
        'tbMonitorDetails_SetUnpause
        '
        Me.tbMonitorDetails_SetUnpause.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbMonitorDetails_SetUnpause.Image = CType(resources.GetObject("tbMonitorDetails_SetUnpause.Image"), System.Drawing.Image)
        Me.tbMonitorDetails_SetUnpause.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbMonitorDetails_SetUnpause.Name = "tbMonitorDetails_SetUnpause"
        Me.tbMonitorDetails_SetUnpause.Size = New System.Drawing.Size(23, 22)
        Me.tbMonitorDetails_SetUnpause.ToolTipText = "Unpause selected"
        '
        'tbMonitorDetails_Remove
        '
        Me.tbMonitorDetails_Remove.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbMonitorDetails_Remove.Image = CType(resources.GetObject("tbMonitorDetails_Remove.Image"), System.Drawing.Image)
        Me.tbMonitorDetails_Remove.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbMonitorDetails_Remove.Name = "tbMonitorDetails_Remove"
        Me.tbMonitorDetails_Remove.Size = New System.Drawing.Size(23, 22)
        Me.tbMonitorDetails_Remove.ToolTipText = "Remove selected"
        '
        'ToolStripSeparator17
        '
        Me.ToolStripSeparator17.Name = "ToolStripSeparator17"
        Me.ToolStripSeparator17.Size = New System.Drawing.Size(6, 25)
        '
        'tbMonitorDetails_SetDestination
        '
        Me.tbMonitorDetails_SetDestination.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbMonitorDetails_SetDestination.Image = CType(resources.GetObject("tbMonitorDetails_SetDestination.Image"), System.Drawing.Image)
        Me.tbMonitorDetails_SetDestination.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbMonitorDetails_SetDestination.Name = "tbMonitorDetails_SetDestination"
        Me.tbMonitorDetails_SetDestination.Size = New System.Drawing.Size(23, 22)
        Me.tbMonitorDetails_SetDestination.ToolTipText = "Set destination folder..."
        '
        'tbMonitorDetails_OpenSource
        '
        Me.tbMonitorDetails_OpenSource.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbMonitorDetails_OpenSource.Image = CType(resources.GetObject("tbMonitorDetails_OpenSource.Image"), System.Drawing.Image)
        Me.tbMonitorDetails_OpenSource.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbMonitorDetails_OpenSource.Name = "tbMonitorDetails_OpenSource"
        Me.tbMonitorDetails_OpenSource.Size = New System.Drawing.Size(23, 22)
        Me.tbMonitorDetails_OpenSource.ToolTipText = "Open source folder"
        '
        'tbMonitorDetails_OpenDestination
        '
        Me.tbMonitorDetails_OpenDestination.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbMonitorDetails_OpenDestination.Image = CType(resources.GetObject("tbMonitorDetails_OpenDestination.Image"), System.Drawing.Image)
        Me.tbMonitorDetails_OpenDestination.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbMonitorDetails_OpenDestination.Name = "tbMonitorDetails_OpenDestination"
        Me.tbMonitorDetails_OpenDestination.Size = New System.Drawing.Size(23, 22)
        Me.tbMonitorDetails_OpenDestination.ToolTipText = "Open destination folder"
        '
        'tbMonitorDetails_ResultDetails
        '
        Me.tbMonitorDetails_ResultDetails.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbMonitorDetails_ResultDetails.Image = CType(resources.GetObject("tbMonitorDetails_ResultDetails.Image"), System.Drawing.Image)
        Me.tbMonitorDetails_ResultDetails.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbMonitorDetails_ResultDetails.Name = "tbMonitorDetails_ResultDetails"
        Me.tbMonitorDetails_ResultDetails.Size = New System.Drawing.Size(23, 22)
        Me.tbMonitorDetails_ResultDetails.ToolTipText = "Result Details..."
        '
        'tbMonitorDetails_Files
        '
        Me.tbMonitorDetails_Files.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbMonitorDetails_Files.Image = CType(resources.GetObject("tbMonitorDetails_Files.Image"), System.Drawing.Image)
        Me.tbMonitorDetails_Files.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbMonitorDetails_Files.Name = "tbMonitorDetails_Files"
        Me.tbMonitorDetails_Files.Size = New System.Drawing.Size(23, 22)
        Me.tbMonitorDetails_Files.ToolTipText = "Target files..."
        '
        'tbMonitorDetails_DeleteFiles
        '
        Me.tbMonitorDetails_DeleteFiles.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbMonitorDetails_DeleteFiles.Image = CType(resources.GetObject("tbMonitorDetails_DeleteFiles.Image"), System.Drawing.Image)
        Me.tbMonitorDetails_DeleteFiles.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbMonitorDetails_DeleteFiles.Name = "tbMonitorDetails_DeleteFiles"
        Me.tbMonitorDetails_DeleteFiles.Size = New System.Drawing.Size(23, 22)
        Me.tbMonitorDetails_DeleteFiles.ToolTipText = "Delete files..."
        '
        'tbMonitorDetails_ViewNFO
        '
        Me.tbMonitorDetails_ViewNFO.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbMonitorDetails_ViewNFO.Image = CType(resources.GetObject("tbMonitorDetails_ViewNFO.Image"), System.Drawing.Image)
        Me.tbMonitorDetails_ViewNFO.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbMonitorDetails_ViewNFO.Name = "tbMonitorDetails_ViewNFO"
        Me.tbMonitorDetails_ViewNFO.Size = New System.Drawing.Size(23, 22)
        Me.tbMonitorDetails_ViewNFO.ToolTipText = "View NFO"
        '
        'ToolStripSeparator16
        '
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        Me.ToolStripSeparator16.Size = New System.Drawing.Size(6, 25)
        '
        'tbMonitorDetails_ClearAll
        '
        Me.tbMonitorDetails_ClearAll.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbMonitorDetails_ClearAll.Image = CType(resources.GetObject("tbMonitorDetails_ClearAll.Image"), System.Drawing.Image)
        Me.tbMonitorDetails_ClearAll.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbMonitorDetails_ClearAll.Name = "tbMonitorDetails_ClearAll"
        Me.tbMonitorDetails_ClearAll.Size = New System.Drawing.Size(23, 22)
        Me.tbMonitorDetails_ClearAll.ToolTipText = "Clear all and reset"
        '
        'tbMonitorDetails_ClearComplete
        '
        Me.tbMonitorDetails_ClearComplete.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbMonitorDetails_ClearComplete.Image = CType(resources.GetObject("tbMonitorDetails_ClearComplete.Image"), System.Drawing.Image)
        Me.tbMonitorDetails_ClearComplete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbMonitorDetails_ClearComplete.Name = "tbMonitorDetails_ClearComplete"
        Me.tbMonitorDetails_ClearComplete.Size = New System.Drawing.Size(23, 22)
        Me.tbMonitorDetails_ClearComplete.Text = "ToolStripButton5"
        Me.tbMonitorDetails_ClearComplete.ToolTipText = "Clear complete"
        '
        'tbMonitorDetails_ClearFinished
        '
        Me.tbMonitorDetails_ClearFinished.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbMonitorDetails_ClearFinished.Image = CType(resources.GetObject("tbMonitorDetails_ClearFinished.Image"), System.Drawing.Image)
        Me.tbMonitorDetails_ClearFinished.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbMonitorDetails_ClearFinished.Name = "tbMonitorDetails_ClearFinished"
        Me.tbMonitorDetails_ClearFinished.Size = New System.Drawing.Size(23, 22)
        Me.tbMonitorDetails_ClearFinished.ToolTipText = "Clear finished"
        '
        'tbMonitorDetails_ViewFolderCover
        '
        Me.tbMonitorDetails_ViewFolderCover.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tbMonitorDetails_ViewFolderCover.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbMonitorDetails_ViewFolderCover.Image = CType(resources.GetObject("tbMonitorDetails_ViewFolderCover.Image"), System.Drawing.Image)
        Me.tbMonitorDetails_ViewFolderCover.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbMonitorDetails_ViewFolderCover.Name = "tbMonitorDetails_ViewFolderCover"
        Me.tbMonitorDetails_ViewFolderCover.Size = New System.Drawing.Size(23, 22)
        Me.tbMonitorDetails_ViewFolderCover.ToolTipText = "Show cover panel"
        '
        'tbMonitorDetails_ViewParts
        '
        Me.tbMonitorDetails_ViewParts.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tbMonitorDetails_ViewParts.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbMonitorDetails_ViewParts.Image = CType(resources.GetObject("tbMonitorDetails_ViewParts.Image"), System.Drawing.Image)
        Me.tbMonitorDetails_ViewParts.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbMonitorDetails_ViewParts.Name = "tbMonitorDetails_ViewParts"
        Me.tbMonitorDetails_ViewParts.Size = New System.Drawing.Size(23, 22)
        Me.tbMonitorDetails_ViewParts.ToolTipText = "Show parts panel"
        '
        'Splitter1
        '
        Me.Splitter1.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.Splitter1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Splitter1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter1.Location = New System.Drawing.Point(3, 265)
        Me.Splitter1.MinSize = 70
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(668, 3)
        Me.Splitter1.TabIndex = 12
        Me.Splitter1.TabStop = False
        '
        'lstMonitors
        '
        Me.lstMonitors.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader28, Me.ColumnHeader50, Me.ColumnHeader29, Me.ColumnHeader30, Me.ColumnHeader33, Me.ColumnHeader31, Me.ColumnHeader32, Me.ColumnHeader34})
        Me.lstMonitors.ContextMenuStrip = Me.MonitorMenu
        Me.lstMonitors.Dock = System.Windows.Forms.DockStyle.Top
        Me.lstMonitors.FullRowSelect = True
        Me.lstMonitors.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lstMonitors.HideSelection = False
        Me.lstMonitors.Location = New System.Drawing.Point(3, 28)
        Me.lstMonitors.MinimumSize = New System.Drawing.Size(4, 100)
        Me.lstMonitors.MultiSelect = False
        Me.lstMonitors.Name = "lstMonitors"
        Me.lstMonitors.Size = New System.Drawing.Size(668, 237)
        Me.lstMonitors.SmallImageList = Me.ImageList1
        Me.lstMonitors.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.lstMonitors.TabIndex = 10
        Me.lstMonitors.UseCompatibleStateImageBehavior = False
        Me.lstMonitors.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader28
        '
        Me.ColumnHeader28.Text = "Description"
        Me.ColumnHeader28.Width = 180
        '
        'ColumnHeader50
        '
        Me.ColumnHeader50.Text = "Priority"
        Me.ColumnHeader50.Width = 100
        '
        'ColumnHeader29
        '
        Me.ColumnHeader29.Text = "Monitoring"
        Me.ColumnHeader29.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader29.Width = 80
        '
        'ColumnHeader30
        '
        Me.ColumnHeader30.Text = "Finished"
        Me.ColumnHeader30.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader30.Width = 80
        '
        'ColumnHeader33
        '
        Me.ColumnHeader33.Text = "Last check"
        Me.ColumnHeader33.Width = 80
        '
        'ColumnHeader31
        '
        Me.ColumnHeader31.Text = "Next check"
        Me.ColumnHeader31.Width = 80
        '
        'ColumnHeader32
        '
        Me.ColumnHeader32.Tag = "ColStartAfter"
        Me.ColumnHeader32.Text = "Destination"
        Me.ColumnHeader32.Width = 300
        '
        'ColumnHeader34
        '
        Me.ColumnHeader34.Text = "Source(s)"
        Me.ColumnHeader34.Width = 300
        '
        'MonitorMenu
        '
        Me.MonitorMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.miAddMonitor, Me.miCopyMonitor, Me.miEditMonitor, Me.miRemoveMonitor, Me.ToolStripSeparator9, Me.miMonitorAutoCheck, Me.ToolStripSeparator10, Me.miResetMonitorAll, Me.miResetMonitorComplete, Me.miResetMonitorFinished, Me.ToolStripSeparator8, Me.miCheckMonitor})
        Me.MonitorMenu.Name = "QueueMenu"
        Me.MonitorMenu.Size = New System.Drawing.Size(275, 220)
        '
        'miAddMonitor
        '
        Me.miAddMonitor.Image = CType(resources.GetObject("miAddMonitor.Image"), System.Drawing.Image)
        Me.miAddMonitor.Name = "miAddMonitor"
        Me.miAddMonitor.Size = New System.Drawing.Size(274, 22)
        Me.miAddMonitor.Text = "Add Monitor..."
        '
        'miCopyMonitor
        '
        Me.miCopyMonitor.Image = CType(resources.GetObject("miCopyMonitor.Image"), System.Drawing.Image)
        Me.miCopyMonitor.Name = "miCopyMonitor"
        Me.miCopyMonitor.Size = New System.Drawing.Size(274, 22)
        Me.miCopyMonitor.Text = "Copy Monitor..."
        '
        'miEditMonitor
        '
        Me.miEditMonitor.Image = CType(resources.GetObject("miEditMonitor.Image"), System.Drawing.Image)
        Me.miEditMonitor.Name = "miEditMonitor"
        Me.miEditMonitor.Size = New System.Drawing.Size(274, 22)
        Me.miEditMonitor.Text = "Edit Monitor..."
        '
        'miRemoveMonitor
        '
        Me.miRemoveMonitor.Image = CType(resources.GetObject("miRemoveMonitor.Image"), System.Drawing.Image)
        Me.miRemoveMonitor.Name = "miRemoveMonitor"
        Me.miRemoveMonitor.Size = New System.Drawing.Size(274, 22)
        Me.miRemoveMonitor.Text = "Delete Monitor..."
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(271, 6)
        '
        'miMonitorAutoCheck
        '
        Me.miMonitorAutoCheck.Checked = True
        Me.miMonitorAutoCheck.CheckState = System.Windows.Forms.CheckState.Checked
        Me.miMonitorAutoCheck.Name = "miMonitorAutoCheck"
        Me.miMonitorAutoCheck.Size = New System.Drawing.Size(274, 22)
        Me.miMonitorAutoCheck.Text = "Automatic check for new/updated set"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(271, 6)
        '
        'miResetMonitorAll
        '
        Me.miResetMonitorAll.Image = CType(resources.GetObject("miResetMonitorAll.Image"), System.Drawing.Image)
        Me.miResetMonitorAll.Name = "miResetMonitorAll"
        Me.miResetMonitorAll.Size = New System.Drawing.Size(274, 22)
        Me.miResetMonitorAll.Text = "Clear all and reset"
        '
        'miResetMonitorComplete
        '
        Me.miResetMonitorComplete.Image = CType(resources.GetObject("miResetMonitorComplete.Image"), System.Drawing.Image)
        Me.miResetMonitorComplete.Name = "miResetMonitorComplete"
        Me.miResetMonitorComplete.Size = New System.Drawing.Size(274, 22)
        Me.miResetMonitorComplete.Text = "Clear complete"
        '
        'miResetMonitorFinished
        '
        Me.miResetMonitorFinished.Image = CType(resources.GetObject("miResetMonitorFinished.Image"), System.Drawing.Image)
        Me.miResetMonitorFinished.Name = "miResetMonitorFinished"
        Me.miResetMonitorFinished.Size = New System.Drawing.Size(274, 22)
        Me.miResetMonitorFinished.Text = "Clear finished"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(271, 6)
        '
        'miCheckMonitor
        '
        Me.miCheckMonitor.Image = CType(resources.GetObject("miCheckMonitor.Image"), System.Drawing.Image)
        Me.miCheckMonitor.Name = "miCheckMonitor"
        Me.miCheckMonitor.Size = New System.Drawing.Size(274, 22)
        Me.miCheckMonitor.Text = "Check now"
        '
        'ToolStrip4
        '
        Me.ToolStrip4.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip4.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tbMonitorAdd, Me.tbMonitorEdit, Me.tbMonitorDelete, Me.ToolStripSeparator28, Me.tbMonitorShowAll})
        Me.ToolStrip4.Location = New System.Drawing.Point(3, 3)
        Me.ToolStrip4.Name = "ToolStrip4"
        Me.ToolStrip4.Size = New System.Drawing.Size(668, 25)
        Me.ToolStrip4.TabIndex = 14
        Me.ToolStrip4.Text = "ToolStrip4"
        '
        'tbMonitorAdd
        '
        Me.tbMonitorAdd.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbMonitorAdd.Image = CType(resources.GetObject("tbMonitorAdd.Image"), System.Drawing.Image)
        Me.tbMonitorAdd.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbMonitorAdd.Name = "tbMonitorAdd"
        Me.tbMonitorAdd.Size = New System.Drawing.Size(23, 22)
        Me.tbMonitorAdd.ToolTipText = "Add Monitor..."
        '
        'tbMonitorEdit
        '
        Me.tbMonitorEdit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbMonitorEdit.Image = CType(resources.GetObject("tbMonitorEdit.Image"), System.Drawing.Image)
        Me.tbMonitorEdit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbMonitorEdit.Name = "tbMonitorEdit"
        Me.tbMonitorEdit.Size = New System.Drawing.Size(23, 22)
        Me.tbMonitorEdit.Text = "Edit Monitor..."
        '
        'tbMonitorDelete
        '
        Me.tbMonitorDelete.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbMonitorDelete.Image = CType(resources.GetObject("tbMonitorDelete.Image"), System.Drawing.Image)
        Me.tbMonitorDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbMonitorDelete.Name = "tbMonitorDelete"
        Me.tbMonitorDelete.Size = New System.Drawing.Size(23, 22)
        Me.tbMonitorDelete.Text = "Delete Monitor..."
        '
        'ToolStripSeparator28
        '
        Me.ToolStripSeparator28.Name = "ToolStripSeparator28"
        Me.ToolStripSeparator28.Size = New System.Drawing.Size(6, 25)
        '
        'tbMonitorShowAll
        '
        Me.tbMonitorShowAll.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbMonitorShowAll.Image = CType(resources.GetObject("tbMonitorShowAll.Image"), System.Drawing.Image)
        Me.tbMonitorShowAll.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbMonitorShowAll.Name = "tbMonitorShowAll"
        Me.tbMonitorShowAll.Size = New System.Drawing.Size(23, 22)
        Me.tbMonitorShowAll.Text = "Show all monitors (currently on)"
        '
        'TabPage_Queue
        '
        Me.TabPage_Queue.Controls.Add(Me.lstQueue)
        Me.TabPage_Queue.Controls.Add(Me.ToolStrip3)
        Me.TabPage_Queue.ImageIndex = 1
        Me.TabPage_Queue.Location = New System.Drawing.Point(4, 23)
        Me.TabPage_Queue.Name = "TabPage_Queue"
        Me.TabPage_Queue.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_Queue.Size = New System.Drawing.Size(674, 509)
        Me.TabPage_Queue.TabIndex = 0
        Me.TabPage_Queue.Text = "Job Queue"
        Me.TabPage_Queue.UseVisualStyleBackColor = True
        '
        'lstQueue
        '
        Me.lstQueue.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader21, Me.ColumnHeader3, Me.ColStartAfter})
        Me.lstQueue.ContextMenuStrip = Me.QueueMenu
        Me.lstQueue.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstQueue.FullRowSelect = True
        Me.lstQueue.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lstQueue.HideSelection = False
        Me.lstQueue.Location = New System.Drawing.Point(3, 28)
        Me.lstQueue.MultiSelect = False
        Me.lstQueue.Name = "lstQueue"
        Me.lstQueue.Size = New System.Drawing.Size(668, 478)
        Me.lstQueue.SmallImageList = Me.ImageList1
        Me.lstQueue.TabIndex = 9
        Me.lstQueue.UseCompatibleStateImageBehavior = False
        Me.lstQueue.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Set/File Name"
        Me.ColumnHeader1.Width = 220
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Actions"
        Me.ColumnHeader2.Width = 150
        '
        'ColumnHeader21
        '
        Me.ColumnHeader21.Text = "Source Folder"
        Me.ColumnHeader21.Width = 350
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Destination Folder"
        Me.ColumnHeader3.Width = 350
        '
        'ColStartAfter
        '
        Me.ColStartAfter.Tag = "ColStartAfter"
        Me.ColStartAfter.Text = "Start after"
        Me.ColStartAfter.Width = 200
        '
        'QueueMenu
        '
        Me.QueueMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.miQueue_Top, Me.miQueue_Up, Me.miQueue_Down, Me.miQueue_Bottom, Me.ToolStripSeparator7, Me.miQueue_SetDelay, Me.miQueue_CancelDelay, Me.miQueue_Destination, Me.miQueue_ViewNFO, Me.ToolStripSeparator4, Me.miQueue_Remove})
        Me.QueueMenu.Name = "QueueMenu"
        Me.QueueMenu.Size = New System.Drawing.Size(187, 214)
        '
        'miQueue_Top
        '
        Me.miQueue_Top.Image = CType(resources.GetObject("miQueue_Top.Image"), System.Drawing.Image)
        Me.miQueue_Top.Name = "miQueue_Top"
        Me.miQueue_Top.Size = New System.Drawing.Size(186, 22)
        Me.miQueue_Top.Text = "Move to top"
        '
        'miQueue_Up
        '
        Me.miQueue_Up.Image = CType(resources.GetObject("miQueue_Up.Image"), System.Drawing.Image)
        Me.miQueue_Up.Name = "miQueue_Up"
        Me.miQueue_Up.Size = New System.Drawing.Size(186, 22)
        Me.miQueue_Up.Text = "Move up"
        '
        'miQueue_Down
        '
        Me.miQueue_Down.Image = CType(resources.GetObject("miQueue_Down.Image"), System.Drawing.Image)
        Me.miQueue_Down.Name = "miQueue_Down"
        Me.miQueue_Down.Size = New System.Drawing.Size(186, 22)
        Me.miQueue_Down.Text = "Move down"
        '
        'miQueue_Bottom
        '
        Me.miQueue_Bottom.Image = CType(resources.GetObject("miQueue_Bottom.Image"), System.Drawing.Image)
        Me.miQueue_Bottom.Name = "miQueue_Bottom"
        Me.miQueue_Bottom.Size = New System.Drawing.Size(186, 22)
        Me.miQueue_Bottom.Text = "Move to bottom"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(183, 6)
        '
        'miQueue_SetDelay
        '
        Me.miQueue_SetDelay.Image = CType(resources.GetObject("miQueue_SetDelay.Image"), System.Drawing.Image)
        Me.miQueue_SetDelay.Name = "miQueue_SetDelay"
        Me.miQueue_SetDelay.Size = New System.Drawing.Size(186, 22)
        Me.miQueue_SetDelay.Text = "Set timer..."
        '
        'miQueue_CancelDelay
        '
        Me.miQueue_CancelDelay.Image = CType(resources.GetObject("miQueue_CancelDelay.Image"), System.Drawing.Image)
        Me.miQueue_CancelDelay.Name = "miQueue_CancelDelay"
        Me.miQueue_CancelDelay.Size = New System.Drawing.Size(186, 22)
        Me.miQueue_CancelDelay.Text = "Cancel timer"
        '
        'miQueue_Destination
        '
        Me.miQueue_Destination.Image = CType(resources.GetObject("miQueue_Destination.Image"), System.Drawing.Image)
        Me.miQueue_Destination.Name = "miQueue_Destination"
        Me.miQueue_Destination.Size = New System.Drawing.Size(186, 22)
        Me.miQueue_Destination.Text = "Change destination..."
        '
        'miQueue_ViewNFO
        '
        Me.miQueue_ViewNFO.Image = CType(resources.GetObject("miQueue_ViewNFO.Image"), System.Drawing.Image)
        Me.miQueue_ViewNFO.Name = "miQueue_ViewNFO"
        Me.miQueue_ViewNFO.Size = New System.Drawing.Size(186, 22)
        Me.miQueue_ViewNFO.Text = "View NFO"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(183, 6)
        '
        'miQueue_Remove
        '
        Me.miQueue_Remove.Image = CType(resources.GetObject("miQueue_Remove.Image"), System.Drawing.Image)
        Me.miQueue_Remove.Name = "miQueue_Remove"
        Me.miQueue_Remove.Size = New System.Drawing.Size(186, 22)
        Me.miQueue_Remove.Text = "Remove..."
        '
        'ToolStrip3
        '
        Me.ToolStrip3.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tbAddQueueFile, Me.tbRemoveFromQueue, Me.ToolStripSeparator3, Me.tbTop, Me.tbUp, Me.tbDown, Me.tbBottom})
        Me.ToolStrip3.Location = New System.Drawing.Point(3, 3)
        Me.ToolStrip3.Name = "ToolStrip3"
        Me.ToolStrip3.Size = New System.Drawing.Size(668, 25)
        Me.ToolStrip3.TabIndex = 10
        Me.ToolStrip3.Text = "ToolStrip3"
        '
        'tbAddQueueFile
        '
        Me.tbAddQueueFile.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbAddQueueFile.Image = CType(resources.GetObject("tbAddQueueFile.Image"), System.Drawing.Image)
        Me.tbAddQueueFile.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbAddQueueFile.Name = "tbAddQueueFile"
        Me.tbAddQueueFile.Size = New System.Drawing.Size(23, 22)
        Me.tbAddQueueFile.ToolTipText = "Add job to queue..."
        '
        'tbRemoveFromQueue
        '
        Me.tbRemoveFromQueue.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbRemoveFromQueue.Image = CType(resources.GetObject("tbRemoveFromQueue.Image"), System.Drawing.Image)
        Me.tbRemoveFromQueue.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbRemoveFromQueue.Name = "tbRemoveFromQueue"
        Me.tbRemoveFromQueue.Size = New System.Drawing.Size(23, 22)
        Me.tbRemoveFromQueue.ToolTipText = "Remove job from queue"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'tbTop
        '
        Me.tbTop.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbTop.Image = CType(resources.GetObject("tbTop.Image"), System.Drawing.Image)
        Me.tbTop.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbTop.Name = "tbTop"
        Me.tbTop.Size = New System.Drawing.Size(23, 22)
        Me.tbTop.ToolTipText = "Move queue job to top"
        '
        'tbUp
        '
        Me.tbUp.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbUp.Image = CType(resources.GetObject("tbUp.Image"), System.Drawing.Image)
        Me.tbUp.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbUp.Name = "tbUp"
        Me.tbUp.Size = New System.Drawing.Size(23, 22)
        Me.tbUp.ToolTipText = "Move queue job up"
        '
        'tbDown
        '
        Me.tbDown.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbDown.Image = CType(resources.GetObject("tbDown.Image"), System.Drawing.Image)
        Me.tbDown.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbDown.Name = "tbDown"
        Me.tbDown.Size = New System.Drawing.Size(23, 22)
        Me.tbDown.ToolTipText = "Move queue job down"
        '
        'tbBottom
        '
        Me.tbBottom.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbBottom.Image = CType(resources.GetObject("tbBottom.Image"), System.Drawing.Image)
        Me.tbBottom.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbBottom.Name = "tbBottom"
        Me.tbBottom.Size = New System.Drawing.Size(23, 22)
        Me.tbBottom.ToolTipText = "Move queue job to bottom"
        '
        'TabPage_Complete
        '
        Me.TabPage_Complete.Controls.Add(Me.lstComplete)
        Me.TabPage_Complete.Controls.Add(Me.ToolStrip5)
        Me.TabPage_Complete.Controls.Add(Me.lstCompleteParts)
        Me.TabPage_Complete.ImageIndex = 2
        Me.TabPage_Complete.Location = New System.Drawing.Point(4, 23)
        Me.TabPage_Complete.Name = "TabPage_Complete"
        Me.TabPage_Complete.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_Complete.Size = New System.Drawing.Size(674, 509)
        Me.TabPage_Complete.TabIndex = 1
        Me.TabPage_Complete.Text = "Complete"
        Me.TabPage_Complete.UseVisualStyleBackColor = True
        '
        'lstComplete
        '
        Me.lstComplete.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader4, Me.ColumnHeader13, Me.ColumnHeader35, Me.ColumnHeader8, Me.ColumnHeader5, Me.ColumnHeader6, Me.ColumnHeader22, Me.ColumnHeader23})
        Me.lstComplete.ContextMenuStrip = Me.FinishedMenu
        Me.lstComplete.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstComplete.FullRowSelect = True
        Me.lstComplete.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lstComplete.HideSelection = False
        Me.lstComplete.Location = New System.Drawing.Point(3, 3)
        Me.lstComplete.MultiSelect = False
        Me.lstComplete.Name = "lstComplete"
        Me.lstComplete.Size = New System.Drawing.Size(668, 461)
        Me.lstComplete.SmallImageList = Me.ImageList1
        Me.lstComplete.TabIndex = 10
        Me.lstComplete.UseCompatibleStateImageBehavior = False
        Me.lstComplete.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Set/File Name"
        Me.ColumnHeader4.Width = 220
        '
        'ColumnHeader13
        '
        Me.ColumnHeader13.Text = "Result"
        Me.ColumnHeader13.Width = 300
        '
        'ColumnHeader35
        '
        Me.ColumnHeader35.Text = "Blocks"
        Me.ColumnHeader35.Width = 90
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "Time"
        Me.ColumnHeader8.Width = 110
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Started"
        Me.ColumnHeader5.Width = 120
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "Finished"
        Me.ColumnHeader6.Width = 120
        '
        'ColumnHeader22
        '
        Me.ColumnHeader22.Text = "Source Folder"
        Me.ColumnHeader22.Width = 300
        '
        'ColumnHeader23
        '
        Me.ColumnHeader23.Text = "Destination Folder"
        Me.ColumnHeader23.Width = 300
        '
        'FinishedMenu
        '
        Me.FinishedMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.miFinished_Retry, Me.miFinished_RetryQuick, Me.miFinished_RetryNotSpam, Me.miFinished_RetryWithPassword, Me.miFinished_RetryWithQuickPAR, Me.ToolStripSeparator6, Me.miFinished_OpenSource, Me.miFinished_OpenDestination, Me.miFinished_ViewNFO, Me.miFinished_Details, Me.ToolStripSeparator5, Me.miFinished_Remove, Me.miFinished_ClearList})
        Me.FinishedMenu.Name = "FinishedMenu"
        Me.FinishedMenu.Size = New System.Drawing.Size(205, 258)
        '
        'miFinished_Retry
        '
        Me.miFinished_Retry.Image = CType(resources.GetObject("miFinished_Retry.Image"), System.Drawing.Image)
        Me.miFinished_Retry.Name = "miFinished_Retry"
        Me.miFinished_Retry.Size = New System.Drawing.Size(204, 22)
        Me.miFinished_Retry.Text = "Retry (edit settings)..."
        '
        'miFinished_RetryQuick
        '
        Me.miFinished_RetryQuick.Image = CType(resources.GetObject("miFinished_RetryQuick.Image"), System.Drawing.Image)
        Me.miFinished_RetryQuick.Name = "miFinished_RetryQuick"
        Me.miFinished_RetryQuick.Size = New System.Drawing.Size(204, 22)
        Me.miFinished_RetryQuick.Text = "Retry now"
        '
        'miFinished_RetryNotSpam
        '
        Me.miFinished_RetryNotSpam.Image = CType(resources.GetObject("miFinished_RetryNotSpam.Image"), System.Drawing.Image)
        Me.miFinished_RetryNotSpam.Name = "miFinished_RetryNotSpam"
        Me.miFinished_RetryNotSpam.Size = New System.Drawing.Size(204, 22)
        Me.miFinished_RetryNotSpam.Text = "Retry now (ignore spam)"
        '
        'miFinished_RetryWithPassword
        '
        Me.miFinished_RetryWithPassword.Image = CType(resources.GetObject("miFinished_RetryWithPassword.Image"), System.Drawing.Image)
        Me.miFinished_RetryWithPassword.Name = "miFinished_RetryWithPassword"
        Me.miFinished_RetryWithPassword.Size = New System.Drawing.Size(204, 22)
        Me.miFinished_RetryWithPassword.Text = "Retry with password..."
        '
        'miFinished_RetryWithQuickPAR
        '
        Me.miFinished_RetryWithQuickPAR.Image = CType(resources.GetObject("miFinished_RetryWithQuickPAR.Image"), System.Drawing.Image)
        Me.miFinished_RetryWithQuickPAR.Name = "miFinished_RetryWithQuickPAR"
        Me.miFinished_RetryWithQuickPAR.Size = New System.Drawing.Size(204, 22)
        Me.miFinished_RetryWithQuickPAR.Text = "Retry with QuickPAR"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(201, 6)
        '
        'miFinished_OpenSource
        '
        Me.miFinished_OpenSource.Image = CType(resources.GetObject("miFinished_OpenSource.Image"), System.Drawing.Image)
        Me.miFinished_OpenSource.Name = "miFinished_OpenSource"
        Me.miFinished_OpenSource.Size = New System.Drawing.Size(204, 22)
        Me.miFinished_OpenSource.Text = "Open source folder"
        '
        'miFinished_OpenDestination
        '
        Me.miFinished_OpenDestination.Image = CType(resources.GetObject("miFinished_OpenDestination.Image"), System.Drawing.Image)
        Me.miFinished_OpenDestination.Name = "miFinished_OpenDestination"
        Me.miFinished_OpenDestination.Size = New System.Drawing.Size(204, 22)
        Me.miFinished_OpenDestination.Text = "Open destination folder"
        '
        'miFinished_ViewNFO
        '
        Me.miFinished_ViewNFO.Image = CType(resources.GetObject("miFinished_ViewNFO.Image"), System.Drawing.Image)
        Me.miFinished_ViewNFO.Name = "miFinished_ViewNFO"
        Me.miFinished_ViewNFO.Size = New System.Drawing.Size(204, 22)
        Me.miFinished_ViewNFO.Text = "View NFO"
        '
        'miFinished_Details
        '
        Me.miFinished_Details.Image = CType(resources.GetObject("miFinished_Details.Image"), System.Drawing.Image)
        Me.miFinished_Details.Name = "miFinished_Details"
        Me.miFinished_Details.Size = New System.Drawing.Size(204, 22)
        Me.miFinished_Details.Text = "Result details..."
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(201, 6)
        '
        'miFinished_Remove
        '
        Me.miFinished_Remove.Image = CType(resources.GetObject("miFinished_Remove.Image"), System.Drawing.Image)
        Me.miFinished_Remove.Name = "miFinished_Remove"
        Me.miFinished_Remove.Size = New System.Drawing.Size(204, 22)
        Me.miFinished_Remove.Text = "Remove"
        '
        'miFinished_ClearList
        '
        Me.miFinished_ClearList.Image = CType(resources.GetObject("miFinished_ClearList.Image"), System.Drawing.Image)
        Me.miFinished_ClearList.Name = "miFinished_ClearList"
        Me.miFinished_ClearList.Size = New System.Drawing.Size(204, 22)
        Me.miFinished_ClearList.Text = "Clear list"
        '
        'ToolStrip5
        '
        Me.ToolStrip5.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip5.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tbCompleteRetry, Me.tbCompleteRetry2, Me.tbCompleteRetryQuickPAR, Me.ToolStripSeparator22, Me.tbCompleteClearList})
        Me.ToolStrip5.Location = New System.Drawing.Point(3, 3)
        Me.ToolStrip5.Name = "ToolStrip5"
        Me.ToolStrip5.Size = New System.Drawing.Size(668, 25)
        Me.ToolStrip5.TabIndex = 14
        Me.ToolStrip5.Text = "Retry (edit settings)..."
        Me.ToolStrip5.Visible = False
        '
        'tbCompleteRetry
        '
        Me.tbCompleteRetry.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbCompleteRetry.Image = CType(resources.GetObject("tbCompleteRetry.Image"), System.Drawing.Image)
        Me.tbCompleteRetry.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbCompleteRetry.Name = "tbCompleteRetry"
        Me.tbCompleteRetry.Size = New System.Drawing.Size(23, 22)
        Me.tbCompleteRetry.ToolTipText = "Retry (same settings)"
        '
        'tbCompleteRetry2
        '
        Me.tbCompleteRetry2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbCompleteRetry2.Image = CType(resources.GetObject("tbCompleteRetry2.Image"), System.Drawing.Image)
        Me.tbCompleteRetry2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbCompleteRetry2.Name = "tbCompleteRetry2"
        Me.tbCompleteRetry2.Size = New System.Drawing.Size(23, 22)
        Me.tbCompleteRetry2.Text = "Retry (edit settings)..."
        '
        'tbCompleteRetryQuickPAR
        '
        Me.tbCompleteRetryQuickPAR.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbCompleteRetryQuickPAR.Image = CType(resources.GetObject("tbCompleteRetryQuickPAR.Image"), System.Drawing.Image)
        Me.tbCompleteRetryQuickPAR.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbCompleteRetryQuickPAR.Name = "tbCompleteRetryQuickPAR"
        Me.tbCompleteRetryQuickPAR.Size = New System.Drawing.Size(23, 22)
        Me.tbCompleteRetryQuickPAR.Text = "Retry with QuickPAR"
        '
        'ToolStripSeparator22
        '
        Me.ToolStripSeparator22.Name = "ToolStripSeparator22"
        Me.ToolStripSeparator22.Size = New System.Drawing.Size(6, 25)
        '
        'tbCompleteClearList
        '
        Me.tbCompleteClearList.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbCompleteClearList.Image = CType(resources.GetObject("tbCompleteClearList.Image"), System.Drawing.Image)
        Me.tbCompleteClearList.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbCompleteClearList.Name = "tbCompleteClearList"
        Me.tbCompleteClearList.Size = New System.Drawing.Size(23, 22)
        Me.tbCompleteClearList.Text = "Clear list"
        '
        'lstCompleteParts
        '
        Me.lstCompleteParts.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lstCompleteParts.Location = New System.Drawing.Point(3, 464)
        Me.lstCompleteParts.Name = "lstCompleteParts"
        Me.lstCompleteParts.Size = New System.Drawing.Size(668, 42)
        Me.lstCompleteParts.TabIndex = 13
        Me.lstCompleteParts.Visible = False
        '
        'TabPage_Incomplete
        '
        Me.TabPage_Incomplete.Controls.Add(Me.lstIncomplete)
        Me.TabPage_Incomplete.Controls.Add(Me.ToolStrip6)
        Me.TabPage_Incomplete.Controls.Add(Me.lstIncompleteParts)
        Me.TabPage_Incomplete.ImageIndex = 3
        Me.TabPage_Incomplete.Location = New System.Drawing.Point(4, 23)
        Me.TabPage_Incomplete.Name = "TabPage_Incomplete"
        Me.TabPage_Incomplete.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_Incomplete.Size = New System.Drawing.Size(674, 509)
        Me.TabPage_Incomplete.TabIndex = 2
        Me.TabPage_Incomplete.Text = "Incomplete"
        Me.TabPage_Incomplete.UseVisualStyleBackColor = True
        '
        'lstIncomplete
        '
        Me.lstIncomplete.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader7, Me.ColumnHeader14, Me.ColumnHeader36, Me.ColumnHeader12, Me.ColumnHeader9, Me.ColumnHeader11, Me.ColumnHeader24, Me.ColumnHeader25})
        Me.lstIncomplete.ContextMenuStrip = Me.FinishedMenu
        Me.lstIncomplete.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstIncomplete.FullRowSelect = True
        Me.lstIncomplete.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lstIncomplete.HideSelection = False
        Me.lstIncomplete.Location = New System.Drawing.Point(3, 28)
        Me.lstIncomplete.MultiSelect = False
        Me.lstIncomplete.Name = "lstIncomplete"
        Me.lstIncomplete.Size = New System.Drawing.Size(668, 436)
        Me.lstIncomplete.SmallImageList = Me.ImageList1
        Me.lstIncomplete.TabIndex = 11
        Me.lstIncomplete.UseCompatibleStateImageBehavior = False
        Me.lstIncomplete.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "Set/File Name"
        Me.ColumnHeader7.Width = 220
        '
        'ColumnHeader14
        '
        Me.ColumnHeader14.Text = "Result"
        Me.ColumnHeader14.Width = 300
        '
        'ColumnHeader36
        '
        Me.ColumnHeader36.Text = "Blocks"
        Me.ColumnHeader36.Width = 90
        '
        'ColumnHeader12
        '
        Me.ColumnHeader12.Text = "Time"
        Me.ColumnHeader12.Width = 110
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "Started"
        Me.ColumnHeader9.Width = 120
        '
        'ColumnHeader11
        '
        Me.ColumnHeader11.Text = "Finished"
        Me.ColumnHeader11.Width = 120
        '
        'ColumnHeader24
        '
        Me.ColumnHeader24.Text = "Source Folder"
        Me.ColumnHeader24.Width = 300
        '
        'ColumnHeader25
        '
        Me.ColumnHeader25.Text = "Destination Folder"
        Me.ColumnHeader25.Width = 300
        '
        'ToolStrip6
        '
        Me.ToolStrip6.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip6.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tbIncompleteRetry, Me.tbIncompleteRetry2, Me.tbIncompleteRetryQuickPAR, Me.ToolStripSeparator27, Me.tbIncompleteClearList})
        Me.ToolStrip6.Location = New System.Drawing.Point(3, 3)
        Me.ToolStrip6.Name = "ToolStrip6"
        Me.ToolStrip6.Size = New System.Drawing.Size(668, 25)
        Me.ToolStrip6.TabIndex = 13
        Me.ToolStrip6.Text = "ToolStrip6"
        '
        'tbIncompleteRetry
        '
        Me.tbIncompleteRetry.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbIncompleteRetry.Image = CType(resources.GetObject("tbIncompleteRetry.Image"), System.Drawing.Image)
        Me.tbIncompleteRetry.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbIncompleteRetry.Name = "tbIncompleteRetry"
        Me.tbIncompleteRetry.Size = New System.Drawing.Size(23, 22)
        Me.tbIncompleteRetry.Text = "Retry (same settings)"
        Me.tbIncompleteRetry.ToolTipText = "Retry (same settings)"
        '
        'tbIncompleteRetry2
        '
        Me.tbIncompleteRetry2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbIncompleteRetry2.Image = CType(resources.GetObject("tbIncompleteRetry2.Image"), System.Drawing.Image)
        Me.tbIncompleteRetry2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbIncompleteRetry2.Name = "tbIncompleteRetry2"
        Me.tbIncompleteRetry2.Size = New System.Drawing.Size(23, 22)
        Me.tbIncompleteRetry2.Text = "Retry (edit settings)..."
        '
        'tbIncompleteRetryQuickPAR
        '
        Me.tbIncompleteRetryQuickPAR.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbIncompleteRetryQuickPAR.Image = CType(resources.GetObject("tbIncompleteRetryQuickPAR.Image"), System.Drawing.Image)
        Me.tbIncompleteRetryQuickPAR.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbIncompleteRetryQuickPAR.Name = "tbIncompleteRetryQuickPAR"
        Me.tbIncompleteRetryQuickPAR.Size = New System.Drawing.Size(23, 22)
        Me.tbIncompleteRetryQuickPAR.Text = "Retry with QuickPAR"
        '
        'ToolStripSeparator27
        '
        Me.ToolStripSeparator27.Name = "ToolStripSeparator27"
        Me.ToolStripSeparator27.Size = New System.Drawing.Size(6, 25)
        '
        'tbIncompleteClearList
        '
        Me.tbIncompleteClearList.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbIncompleteClearList.Image = CType(resources.GetObject("tbIncompleteClearList.Image"), System.Drawing.Image)
        Me.tbIncompleteClearList.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbIncompleteClearList.Name = "tbIncompleteClearList"
        Me.tbIncompleteClearList.Size = New System.Drawing.Size(23, 22)
        Me.tbIncompleteClearList.Text = "Clear list"
        '
        'lstIncompleteParts
        '
        Me.lstIncompleteParts.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lstIncompleteParts.Location = New System.Drawing.Point(3, 464)
        Me.lstIncompleteParts.Name = "lstIncompleteParts"
        Me.lstIncompleteParts.Size = New System.Drawing.Size(668, 42)
        Me.lstIncompleteParts.TabIndex = 12
        Me.lstIncompleteParts.Visible = False
        '
        'TabPage_Error
        '
        Me.TabPage_Error.Controls.Add(Me.lstError)
        Me.TabPage_Error.Controls.Add(Me.ToolStrip7)
        Me.TabPage_Error.Controls.Add(Me.lstErrorParts)
        Me.TabPage_Error.ImageIndex = 5
        Me.TabPage_Error.Location = New System.Drawing.Point(4, 23)
        Me.TabPage_Error.Name = "TabPage_Error"
        Me.TabPage_Error.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_Error.Size = New System.Drawing.Size(674, 509)
        Me.TabPage_Error.TabIndex = 3
        Me.TabPage_Error.Text = "Errors"
        Me.TabPage_Error.UseVisualStyleBackColor = True
        '
        'lstError
        '
        Me.lstError.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader10, Me.ColumnHeader15, Me.ColumnHeader37, Me.ColumnHeader18, Me.ColumnHeader16, Me.ColumnHeader17, Me.ColumnHeader26, Me.ColumnHeader27})
        Me.lstError.ContextMenuStrip = Me.FinishedMenu
        Me.lstError.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstError.FullRowSelect = True
        Me.lstError.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lstError.HideSelection = False
        Me.lstError.Location = New System.Drawing.Point(3, 28)
        Me.lstError.MultiSelect = False
        Me.lstError.Name = "lstError"
        Me.lstError.Size = New System.Drawing.Size(668, 436)
        Me.lstError.SmallImageList = Me.ImageList1
        Me.lstError.TabIndex = 11
        Me.lstError.UseCompatibleStateImageBehavior = False
        Me.lstError.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.Text = "Set/File Name"
        Me.ColumnHeader10.Width = 220
        '
        'ColumnHeader15
        '
        Me.ColumnHeader15.Text = "Result"
        Me.ColumnHeader15.Width = 300
        '
        'ColumnHeader37
        '
        Me.ColumnHeader37.Text = "Blocks"
        Me.ColumnHeader37.Width = 90
        '
        'ColumnHeader18
        '
        Me.ColumnHeader18.Text = "Time"
        Me.ColumnHeader18.Width = 110
        '
        'ColumnHeader16
        '
        Me.ColumnHeader16.Text = "Started"
        Me.ColumnHeader16.Width = 120
        '
        'ColumnHeader17
        '
        Me.ColumnHeader17.Text = "Finished"
        Me.ColumnHeader17.Width = 120
        '
        'ColumnHeader26
        '
        Me.ColumnHeader26.Text = "Source Folder"
        Me.ColumnHeader26.Width = 300
        '
        'ColumnHeader27
        '
        Me.ColumnHeader27.Text = "Destination Folder"
        Me.ColumnHeader27.Width = 300
        '
        'ToolStrip7
        '
        Me.ToolStrip7.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip7.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tbErrorRetry, Me.tbErrorRetry2, Me.tbErrorRetryWithPassword, Me.tbErrorRetryQuickPAR, Me.ToolStripSeparator25, Me.tbErrorClearList})
        Me.ToolStrip7.Location = New System.Drawing.Point(3, 3)
        Me.ToolStrip7.Name = "ToolStrip7"
        Me.ToolStrip7.Size = New System.Drawing.Size(668, 25)
        Me.ToolStrip7.TabIndex = 15
        Me.ToolStrip7.Text = "ToolStrip7"
        '
        'tbErrorRetry
        '
        Me.tbErrorRetry.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbErrorRetry.Image = CType(resources.GetObject("tbErrorRetry.Image"), System.Drawing.Image)
        Me.tbErrorRetry.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbErrorRetry.Name = "tbErrorRetry"
        Me.tbErrorRetry.Size = New System.Drawing.Size(23, 22)
        Me.tbErrorRetry.Text = "Retry (same settings)"
        Me.tbErrorRetry.ToolTipText = "Retry job"
        '
        'tbErrorRetry2
        '
        Me.tbErrorRetry2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbErrorRetry2.Image = CType(resources.GetObject("tbErrorRetry2.Image"), System.Drawing.Image)
        Me.tbErrorRetry2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbErrorRetry2.Name = "tbErrorRetry2"
        Me.tbErrorRetry2.Size = New System.Drawing.Size(23, 22)
        Me.tbErrorRetry2.Text = "Retry (edit settings)..."
        '
        'tbErrorRetryWithPassword
        '
        Me.tbErrorRetryWithPassword.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbErrorRetryWithPassword.Image = CType(resources.GetObject("tbErrorRetryWithPassword.Image"), System.Drawing.Image)
        Me.tbErrorRetryWithPassword.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbErrorRetryWithPassword.Name = "tbErrorRetryWithPassword"
        Me.tbErrorRetryWithPassword.Size = New System.Drawing.Size(23, 22)
        Me.tbErrorRetryWithPassword.Text = "Retry with password..."
        '
        'tbErrorRetryQuickPAR
        '
        Me.tbErrorRetryQuickPAR.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbErrorRetryQuickPAR.Image = CType(resources.GetObject("tbErrorRetryQuickPAR.Image"), System.Drawing.Image)
        Me.tbErrorRetryQuickPAR.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbErrorRetryQuickPAR.Name = "tbErrorRetryQuickPAR"
        Me.tbErrorRetryQuickPAR.Size = New System.Drawing.Size(23, 22)
        Me.tbErrorRetryQuickPAR.Text = "Retry with QuickPAR"
        '
        'ToolStripSeparator25
        '
        Me.ToolStripSeparator25.Name = "ToolStripSeparator25"
        Me.ToolStripSeparator25.Size = New System.Drawing.Size(6, 25)
        '
        'tbErrorClearList
        '
        Me.tbErrorClearList.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbErrorClearList.Image = CType(resources.GetObject("tbErrorClearList.Image"), System.Drawing.Image)
        Me.tbErrorClearList.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbErrorClearList.Name = "tbErrorClearList"
        Me.tbErrorClearList.Size = New System.Drawing.Size(23, 22)
        Me.tbErrorClearList.Text = "Clear list"
        '
        'lstErrorParts
        '
        Me.lstErrorParts.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lstErrorParts.Location = New System.Drawing.Point(3, 464)
        Me.lstErrorParts.Name = "lstErrorParts"
        Me.lstErrorParts.Size = New System.Drawing.Size(668, 42)
        Me.lstErrorParts.TabIndex = 14
        Me.lstErrorParts.Visible = False
        '
        'TabPage_Activity
        '
        Me.TabPage_Activity.Controls.Add(Me.lstActivity)
        Me.TabPage_Activity.Controls.Add(Me.ToolStrip8)
        Me.TabPage_Activity.ImageIndex = 6
        Me.TabPage_Activity.Location = New System.Drawing.Point(4, 23)
        Me.TabPage_Activity.Name = "TabPage_Activity"
        Me.TabPage_Activity.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_Activity.Size = New System.Drawing.Size(674, 509)
        Me.TabPage_Activity.TabIndex = 4
        Me.TabPage_Activity.Text = "Activity Log"
        Me.TabPage_Activity.UseVisualStyleBackColor = True
        '
        'lstActivity
        '
        Me.lstActivity.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader19, Me.ColumnHeader49, Me.ColumnHeader20})
        Me.lstActivity.ContextMenuStrip = Me.FinishedMenu
        Me.lstActivity.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstActivity.FullRowSelect = True
        Me.lstActivity.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lstActivity.HideSelection = False
        Me.lstActivity.Location = New System.Drawing.Point(3, 28)
        Me.lstActivity.MultiSelect = False
        Me.lstActivity.Name = "lstActivity"
        Me.lstActivity.Size = New System.Drawing.Size(668, 478)
        Me.lstActivity.SmallImageList = Me.ImageList1
        Me.lstActivity.TabIndex = 12
        Me.lstActivity.UseCompatibleStateImageBehavior = False
        Me.lstActivity.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader19
        '
        Me.ColumnHeader19.Text = "Date/Time"
        Me.ColumnHeader19.Width = 130
        '
        'ColumnHeader49
        '
        Me.ColumnHeader49.Text = "Set Name"
        Me.ColumnHeader49.Width = 200
        '
        'ColumnHeader20
        '
        Me.ColumnHeader20.Text = "Description"
        Me.ColumnHeader20.Width = 800
        '
        'ToolStrip8
        '
        Me.ToolStrip8.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip8.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tbActivityLogClear})
        Me.ToolStrip8.Location = New System.Drawing.Point(3, 3)
        Me.ToolStrip8.Name = "ToolStrip8"
        Me.ToolStrip8.Size = New System.Drawing.Size(668, 25)
        Me.ToolStrip8.TabIndex = 13
        Me.ToolStrip8.Text = "ToolStrip8"
        '
        'tbActivityLogClear
        '
        Me.tbActivityLogClear.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbActivityLogClear.Image = CType(resources.GetObject("tbActivityLogClear.Image"), System.Drawing.Image)
        Me.tbActivityLogClear.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbActivityLogClear.Name = "tbActivityLogClear"
        Me.tbActivityLogClear.Size = New System.Drawing.Size(23, 22)
        Me.tbActivityLogClear.Text = "Clear list"
        '
        'TabPage_Browser
        '
        Me.TabPage_Browser.Controls.Add(Me.lstBrowser)
        Me.TabPage_Browser.Controls.Add(Me.ToolStrip2)
        Me.TabPage_Browser.ImageIndex = 27
        Me.TabPage_Browser.Location = New System.Drawing.Point(4, 23)
        Me.TabPage_Browser.Name = "TabPage_Browser"
        Me.TabPage_Browser.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_Browser.Size = New System.Drawing.Size(674, 509)
        Me.TabPage_Browser.TabIndex = 6
        Me.TabPage_Browser.Text = "PAR Browser"
        Me.TabPage_Browser.UseVisualStyleBackColor = True
        '
        'lstBrowser
        '
        Me.lstBrowser.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstBrowser.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader51, Me.ColumnHeader53, Me.ColumnHeader54, Me.ColumnHeader52, Me.ColumnHeader55})
        Me.lstBrowser.ContextMenuStrip = Me.BrowserMenu
        Me.lstBrowser.FullRowSelect = True
        Me.lstBrowser.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lstBrowser.Location = New System.Drawing.Point(0, 27)
        Me.lstBrowser.Name = "lstBrowser"
        Me.lstBrowser.Size = New System.Drawing.Size(675, 484)
        Me.lstBrowser.SmallImageList = Me.ImageList1
        Me.lstBrowser.TabIndex = 27
        Me.lstBrowser.UseCompatibleStateImageBehavior = False
        Me.lstBrowser.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader51
        '
        Me.ColumnHeader51.Text = "Set name"
        Me.ColumnHeader51.Width = 200
        '
        'ColumnHeader53
        '
        Me.ColumnHeader53.Text = "PAR2 Files"
        Me.ColumnHeader53.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader53.Width = 80
        '
        'ColumnHeader54
        '
        Me.ColumnHeader54.Text = "Last File Activity"
        Me.ColumnHeader54.Width = 130
        '
        'ColumnHeader52
        '
        Me.ColumnHeader52.Text = "Status"
        Me.ColumnHeader52.Width = 170
        '
        'ColumnHeader55
        '
        Me.ColumnHeader55.Text = "Folder"
        Me.ColumnHeader55.Width = 500
        '
        'BrowserMenu
        '
        Me.BrowserMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.miBrowser_PARWizard, Me.miBrowser_AddToQueue, Me.miBrowser_AddToMonitor, Me.miBrowser_AddToMonitorQuick, Me.miBrowser_QuickPAR, Me.ToolStripSeparator24, Me.miBrowser_Retry, Me.miBrowser_RetryNotSpam, Me.miBrowser_RetryWithPassword, Me.miBrowser_DeleteFiles, Me.miBrowser_OpenSourceFolder, Me.miBrowser_SelectSetInMonitors, Me.ToolStripSeparator26, Me.miBrowser_Refresh})
        Me.BrowserMenu.Name = "QueueMenu"
        Me.BrowserMenu.Size = New System.Drawing.Size(215, 280)
        '
        'miBrowser_PARWizard
        '
        Me.miBrowser_PARWizard.Image = CType(resources.GetObject("miBrowser_PARWizard.Image"), System.Drawing.Image)
        Me.miBrowser_PARWizard.Name = "miBrowser_PARWizard"
        Me.miBrowser_PARWizard.Size = New System.Drawing.Size(214, 22)
        Me.miBrowser_PARWizard.Text = "PAR File Wizard..."
        '
        'miBrowser_AddToQueue
        '
        Me.miBrowser_AddToQueue.Image = CType(resources.GetObject("miBrowser_AddToQueue.Image"), System.Drawing.Image)
        Me.miBrowser_AddToQueue.Name = "miBrowser_AddToQueue"
        Me.miBrowser_AddToQueue.Size = New System.Drawing.Size(214, 22)
        Me.miBrowser_AddToQueue.Text = "Add set to job queue..."
        '
        'miBrowser_AddToMonitor
        '
        Me.miBrowser_AddToMonitor.Image = CType(resources.GetObject("miBrowser_AddToMonitor.Image"), System.Drawing.Image)
        Me.miBrowser_AddToMonitor.Name = "miBrowser_AddToMonitor"
        Me.miBrowser_AddToMonitor.Size = New System.Drawing.Size(214, 22)
        Me.miBrowser_AddToMonitor.Text = "Add set to monitor..."
        '
        'miBrowser_AddToMonitorQuick
        '
        Me.miBrowser_AddToMonitorQuick.Image = CType(resources.GetObject("miBrowser_AddToMonitorQuick.Image"), System.Drawing.Image)
        Me.miBrowser_AddToMonitorQuick.Name = "miBrowser_AddToMonitorQuick"
        Me.miBrowser_AddToMonitorQuick.Size = New System.Drawing.Size(214, 22)
        Me.miBrowser_AddToMonitorQuick.Text = "QuickAdd to monitor"
        '
        'miBrowser_QuickPAR
        '
        Me.miBrowser_QuickPAR.Image = CType(resources.GetObject("miBrowser_QuickPAR.Image"), System.Drawing.Image)
        Me.miBrowser_QuickPAR.Name = "miBrowser_QuickPAR"
        Me.miBrowser_QuickPAR.Size = New System.Drawing.Size(214, 22)
        Me.miBrowser_QuickPAR.Text = "Process set with QuickPAR"
        '
        'ToolStripSeparator24
        '
        Me.ToolStripSeparator24.Name = "ToolStripSeparator24"
        Me.ToolStripSeparator24.Size = New System.Drawing.Size(211, 6)
        '
        'miBrowser_Retry
        '
        Me.miBrowser_Retry.Image = CType(resources.GetObject("miBrowser_Retry.Image"), System.Drawing.Image)
        Me.miBrowser_Retry.Name = "miBrowser_Retry"
        Me.miBrowser_Retry.Size = New System.Drawing.Size(214, 22)
        Me.miBrowser_Retry.Text = "Retry now"
        '
        'miBrowser_RetryNotSpam
        '
        Me.miBrowser_RetryNotSpam.Image = CType(resources.GetObject("miBrowser_RetryNotSpam.Image"), System.Drawing.Image)
        Me.miBrowser_RetryNotSpam.Name = "miBrowser_RetryNotSpam"
        Me.miBrowser_RetryNotSpam.Size = New System.Drawing.Size(214, 22)
        Me.miBrowser_RetryNotSpam.Text = "Retry now (ignore spam)"
        '
        'miBrowser_RetryWithPassword
        '
        Me.miBrowser_RetryWithPassword.Image = CType(resources.GetObject("miBrowser_RetryWithPassword.Image"), System.Drawing.Image)
        Me.miBrowser_RetryWithPassword.Name = "miBrowser_RetryWithPassword"
        Me.miBrowser_RetryWithPassword.Size = New System.Drawing.Size(214, 22)
        Me.miBrowser_RetryWithPassword.Text = "Retry with password..."
        '
        'miBrowser_DeleteFiles
        '
        Me.miBrowser_DeleteFiles.Image = CType(resources.GetObject("miBrowser_DeleteFiles.Image"), System.Drawing.Image)
        Me.miBrowser_DeleteFiles.Name = "miBrowser_DeleteFiles"
        Me.miBrowser_DeleteFiles.Size = New System.Drawing.Size(214, 22)
        Me.miBrowser_DeleteFiles.Text = "Delete files..."
        '
        'miBrowser_OpenSourceFolder
        '
        Me.miBrowser_OpenSourceFolder.Image = CType(resources.GetObject("miBrowser_OpenSourceFolder.Image"), System.Drawing.Image)
        Me.miBrowser_OpenSourceFolder.Name = "miBrowser_OpenSourceFolder"
        Me.miBrowser_OpenSourceFolder.Size = New System.Drawing.Size(214, 22)
        Me.miBrowser_OpenSourceFolder.Text = "Open source folder"
        '
        'miBrowser_SelectSetInMonitors
        '
        Me.miBrowser_SelectSetInMonitors.Image = CType(resources.GetObject("miBrowser_SelectSetInMonitors.Image"), System.Drawing.Image)
        Me.miBrowser_SelectSetInMonitors.Name = "miBrowser_SelectSetInMonitors"
        Me.miBrowser_SelectSetInMonitors.Size = New System.Drawing.Size(214, 22)
        Me.miBrowser_SelectSetInMonitors.Text = "Select set in Monitors"
        '
        'ToolStripSeparator26
        '
        Me.ToolStripSeparator26.Name = "ToolStripSeparator26"
        Me.ToolStripSeparator26.Size = New System.Drawing.Size(211, 6)
        '
        'miBrowser_Refresh
        '
        Me.miBrowser_Refresh.Image = CType(resources.GetObject("miBrowser_Refresh.Image"), System.Drawing.Image)
        Me.miBrowser_Refresh.Name = "miBrowser_Refresh"
        Me.miBrowser_Refresh.Size = New System.Drawing.Size(214, 22)
        Me.miBrowser_Refresh.Text = "Check now"
        '
        'ToolStrip2
        '
        Me.ToolStrip2.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStrip2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tbBrowserRefresh, Me.ToolStripSeparator19, Me.tbBrowserFolder, Me.txtBrowserFolder, Me.tbBrowserAddToWizard, Me.tbBrowserAddToQueue, Me.tbBrowserAddToMonitor, Me.tbBrowserAddToQuickPAR, Me.ToolStripSeparator20, Me.tbBrowserFindInMonitors, Me.tbBrowserOpenSourceFolder, Me.ToolStripSeparator21, Me.tbBrowserAutoScan, Me.tbBrowserSettings, Me.tbBrowserScanSubFolders, Me.ToolStripLabel1})
        Me.ToolStrip2.Location = New System.Drawing.Point(3, 3)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip2.Size = New System.Drawing.Size(668, 25)
        Me.ToolStrip2.TabIndex = 26
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'tbBrowserRefresh
        '
        Me.tbBrowserRefresh.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbBrowserRefresh.Image = CType(resources.GetObject("tbBrowserRefresh.Image"), System.Drawing.Image)
        Me.tbBrowserRefresh.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbBrowserRefresh.Name = "tbBrowserRefresh"
        Me.tbBrowserRefresh.Size = New System.Drawing.Size(23, 22)
        Me.tbBrowserRefresh.ToolTipText = "Refresh PAR Browser"
        '
        'ToolStripSeparator19
        '
        Me.ToolStripSeparator19.Name = "ToolStripSeparator19"
        Me.ToolStripSeparator19.Size = New System.Drawing.Size(6, 25)
        '
        'tbBrowserFolder
        '
        Me.tbBrowserFolder.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tbBrowserFolder.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbBrowserFolder.Image = CType(resources.GetObject("tbBrowserFolder.Image"), System.Drawing.Image)
        Me.tbBrowserFolder.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbBrowserFolder.Name = "tbBrowserFolder"
        Me.tbBrowserFolder.Size = New System.Drawing.Size(23, 22)
        Me.tbBrowserFolder.ToolTipText = "Select folder"
        '
        'txtBrowserFolder
        '
        Me.txtBrowserFolder.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.txtBrowserFolder.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtBrowserFolder.Margin = New System.Windows.Forms.Padding(1, 0, 1, 2)
        Me.txtBrowserFolder.Name = "txtBrowserFolder"
        Me.txtBrowserFolder.Size = New System.Drawing.Size(300, 23)
        Me.txtBrowserFolder.Text = "c:\"
        '
        'tbBrowserAddToWizard
        '
        Me.tbBrowserAddToWizard.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbBrowserAddToWizard.Image = CType(resources.GetObject("tbBrowserAddToWizard.Image"), System.Drawing.Image)
        Me.tbBrowserAddToWizard.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbBrowserAddToWizard.Name = "tbBrowserAddToWizard"
        Me.tbBrowserAddToWizard.Size = New System.Drawing.Size(23, 22)
        Me.tbBrowserAddToWizard.Text = "PAR File Wizard"
        '
        'tbBrowserAddToQueue
        '
        Me.tbBrowserAddToQueue.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbBrowserAddToQueue.Image = CType(resources.GetObject("tbBrowserAddToQueue.Image"), System.Drawing.Image)
        Me.tbBrowserAddToQueue.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbBrowserAddToQueue.Name = "tbBrowserAddToQueue"
        Me.tbBrowserAddToQueue.Size = New System.Drawing.Size(23, 22)
        Me.tbBrowserAddToQueue.ToolTipText = "Add set to job queue"
        '
        'tbBrowserAddToMonitor
        '
        Me.tbBrowserAddToMonitor.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbBrowserAddToMonitor.Image = CType(resources.GetObject("tbBrowserAddToMonitor.Image"), System.Drawing.Image)
        Me.tbBrowserAddToMonitor.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbBrowserAddToMonitor.Name = "tbBrowserAddToMonitor"
        Me.tbBrowserAddToMonitor.Size = New System.Drawing.Size(23, 22)
        Me.tbBrowserAddToMonitor.ToolTipText = "Add set to monitor"
        '
        'tbBrowserAddToQuickPAR
        '
        Me.tbBrowserAddToQuickPAR.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbBrowserAddToQuickPAR.Image = CType(resources.GetObject("tbBrowserAddToQuickPAR.Image"), System.Drawing.Image)
        Me.tbBrowserAddToQuickPAR.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbBrowserAddToQuickPAR.Name = "tbBrowserAddToQuickPAR"
        Me.tbBrowserAddToQuickPAR.Size = New System.Drawing.Size(23, 22)
        Me.tbBrowserAddToQuickPAR.ToolTipText = "Process set with QuickPAR"
        '
        'ToolStripSeparator20
        '
        Me.ToolStripSeparator20.Name = "ToolStripSeparator20"
        Me.ToolStripSeparator20.Size = New System.Drawing.Size(6, 25)
        '
        'tbBrowserFindInMonitors
        '
        Me.tbBrowserFindInMonitors.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbBrowserFindInMonitors.Image = CType(resources.GetObject("tbBrowserFindInMonitors.Image"), System.Drawing.Image)
        Me.tbBrowserFindInMonitors.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbBrowserFindInMonitors.Name = "tbBrowserFindInMonitors"
        Me.tbBrowserFindInMonitors.Size = New System.Drawing.Size(23, 22)
        Me.tbBrowserFindInMonitors.Text = "Select set in Monitors"
        '
        'tbBrowserOpenSourceFolder
        '
        Me.tbBrowserOpenSourceFolder.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbBrowserOpenSourceFolder.Image = CType(resources.GetObject("tbBrowserOpenSourceFolder.Image"), System.Drawing.Image)
        Me.tbBrowserOpenSourceFolder.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbBrowserOpenSourceFolder.Name = "tbBrowserOpenSourceFolder"
        Me.tbBrowserOpenSourceFolder.Size = New System.Drawing.Size(23, 22)
        Me.tbBrowserOpenSourceFolder.Text = "Open source folder"
        '
        'ToolStripSeparator21
        '
        Me.ToolStripSeparator21.Name = "ToolStripSeparator21"
        Me.ToolStripSeparator21.Size = New System.Drawing.Size(6, 25)
        '
        'tbBrowserAutoScan
        '
        Me.tbBrowserAutoScan.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbBrowserAutoScan.Image = CType(resources.GetObject("tbBrowserAutoScan.Image"), System.Drawing.Image)
        Me.tbBrowserAutoScan.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbBrowserAutoScan.Name = "tbBrowserAutoScan"
        Me.tbBrowserAutoScan.Size = New System.Drawing.Size(23, 22)
        Me.tbBrowserAutoScan.Text = "Check automaticly"
        '
        'tbBrowserSettings
        '
        Me.tbBrowserSettings.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbBrowserSettings.Image = CType(resources.GetObject("tbBrowserSettings.Image"), System.Drawing.Image)
        Me.tbBrowserSettings.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbBrowserSettings.Name = "tbBrowserSettings"
        Me.tbBrowserSettings.Size = New System.Drawing.Size(23, 22)
        Me.tbBrowserSettings.Text = "Auto-Check Settings"
        '
        'tbBrowserScanSubFolders
        '
        Me.tbBrowserScanSubFolders.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbBrowserScanSubFolders.Image = CType(resources.GetObject("tbBrowserScanSubFolders.Image"), System.Drawing.Image)
        Me.tbBrowserScanSubFolders.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbBrowserScanSubFolders.Name = "tbBrowserScanSubFolders"
        Me.tbBrowserScanSubFolders.Size = New System.Drawing.Size(23, 22)
        Me.tbBrowserScanSubFolders.Text = "Scan sub-folders"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(46, 22)
        Me.ToolStripLabel1.Text = "Folder: "
        '
        'ToolStrip1
        '
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tbCheckAllMonitors, Me.tbPause, Me.tbRetryDestNotFoundSets, Me.ToolStripSeparator1, Me.tbWizard, Me.tbAddFile, Me.tbAddMonitor, Me.ToolStripSeparator2, Me.tbClear, Me.ToolStripSeparator23, Me.tbGlobalPasswordList, Me.tbSettings, Me.ToolStripSeparator29, Me.tbAbout, Me.tbHelp, Me.tbDonate})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(682, 25)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tbCheckAllMonitors
        '
        Me.tbCheckAllMonitors.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbCheckAllMonitors.Image = CType(resources.GetObject("tbCheckAllMonitors.Image"), System.Drawing.Image)
        Me.tbCheckAllMonitors.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbCheckAllMonitors.Name = "tbCheckAllMonitors"
        Me.tbCheckAllMonitors.Size = New System.Drawing.Size(23, 22)
        Me.tbCheckAllMonitors.ToolTipText = "Check all monitors now"
        '
        'tbPause
        '
        Me.tbPause.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbPause.Image = CType(resources.GetObject("tbPause.Image"), System.Drawing.Image)
        Me.tbPause.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbPause.Name = "tbPause"
        Me.tbPause.Size = New System.Drawing.Size(23, 22)
        Me.tbPause.ToolTipText = "Pause job queue and monitors"
        '
        'tbRetryDestNotFoundSets
        '
        Me.tbRetryDestNotFoundSets.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbRetryDestNotFoundSets.Image = CType(resources.GetObject("tbRetryDestNotFoundSets.Image"), System.Drawing.Image)
        Me.tbRetryDestNotFoundSets.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbRetryDestNotFoundSets.Name = "tbRetryDestNotFoundSets"
        Me.tbRetryDestNotFoundSets.Size = New System.Drawing.Size(23, 22)
        Me.tbRetryDestNotFoundSets.Text = "Retry monitor sets with ""destination not found"""
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'tbWizard
        '
        Me.tbWizard.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbWizard.Image = CType(resources.GetObject("tbWizard.Image"), System.Drawing.Image)
        Me.tbWizard.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbWizard.Name = "tbWizard"
        Me.tbWizard.Size = New System.Drawing.Size(23, 22)
        Me.tbWizard.Text = "PAR File Wizard"
        '
        'tbAddFile
        '
        Me.tbAddFile.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbAddFile.Image = CType(resources.GetObject("tbAddFile.Image"), System.Drawing.Image)
        Me.tbAddFile.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbAddFile.Name = "tbAddFile"
        Me.tbAddFile.Size = New System.Drawing.Size(23, 22)
        Me.tbAddFile.ToolTipText = "Add job to queue"
        '
        'tbAddMonitor
        '
        Me.tbAddMonitor.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbAddMonitor.Image = CType(resources.GetObject("tbAddMonitor.Image"), System.Drawing.Image)
        Me.tbAddMonitor.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbAddMonitor.Name = "tbAddMonitor"
        Me.tbAddMonitor.Size = New System.Drawing.Size(23, 22)
        Me.tbAddMonitor.ToolTipText = "Add Monitor"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'tbClear
        '
        Me.tbClear.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbClear.Image = CType(resources.GetObject("tbClear.Image"), System.Drawing.Image)
        Me.tbClear.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbClear.Name = "tbClear"
        Me.tbClear.Size = New System.Drawing.Size(23, 22)
        Me.tbClear.Text = "Clear Lists..."
        '
        'ToolStripSeparator23
        '
        Me.ToolStripSeparator23.Name = "ToolStripSeparator23"
        Me.ToolStripSeparator23.Size = New System.Drawing.Size(6, 25)
        '
        'tbGlobalPasswordList
        '
        Me.tbGlobalPasswordList.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbGlobalPasswordList.Image = CType(resources.GetObject("tbGlobalPasswordList.Image"), System.Drawing.Image)
        Me.tbGlobalPasswordList.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbGlobalPasswordList.Name = "tbGlobalPasswordList"
        Me.tbGlobalPasswordList.Size = New System.Drawing.Size(23, 22)
        Me.tbGlobalPasswordList.Text = "Edit global RAR password list"
        '
        'tbSettings
        '
        Me.tbSettings.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbSettings.Image = CType(resources.GetObject("tbSettings.Image"), System.Drawing.Image)
        Me.tbSettings.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbSettings.Name = "tbSettings"
        Me.tbSettings.Size = New System.Drawing.Size(23, 22)
        Me.tbSettings.ToolTipText = "Settings"
        '
        'tbAbout
        '
        Me.tbAbout.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbAbout.Image = CType(resources.GetObject("tbAbout.Image"), System.Drawing.Image)
        Me.tbAbout.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbAbout.Name = "tbAbout"
        Me.tbAbout.Size = New System.Drawing.Size(23, 22)
        Me.tbAbout.ToolTipText = "About PAR Buddy"
        '
        'tbHelp
        '
        Me.tbHelp.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbHelp.Image = CType(resources.GetObject("tbHelp.Image"), System.Drawing.Image)
        Me.tbHelp.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbHelp.Name = "tbHelp"
        Me.tbHelp.Size = New System.Drawing.Size(23, 22)
        Me.tbHelp.ToolTipText = "Online Help"
        '
        'tbDonate
        '
        Me.tbDonate.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbDonate.Image = CType(resources.GetObject("tbDonate.Image"), System.Drawing.Image)
        Me.tbDonate.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbDonate.Name = "tbDonate"
        Me.tbDonate.Size = New System.Drawing.Size(23, 22)
        Me.tbDonate.ToolTipText = "Please support PAR Buddy by donating via PayPal !"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.JobProgress, Me.lblStatus, Me.lblDonate})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 561)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(682, 22)
        Me.StatusStrip1.TabIndex = 11
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'JobProgress
        '
        Me.JobProgress.MarqueeAnimationSpeed = 1
        Me.JobProgress.Name = "JobProgress"
        Me.JobProgress.Size = New System.Drawing.Size(70, 16)
        Me.JobProgress.Visible = False
        '
        'lblStatus
        '
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(398, 17)
        Me.lblStatus.Spring = True
        Me.lblStatus.Text = "Idle"
        Me.lblStatus.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDonate
        '
        Me.lblDonate.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.lblDonate.IsLink = True
        Me.lblDonate.Name = "lblDonate"
        Me.lblDonate.Size = New System.Drawing.Size(269, 17)
        Me.lblDonate.Text = "Please support PAR Buddy by donating via PayPal"
        Me.lblDonate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'QueueWorker
        '
        Me.QueueWorker.WorkerReportsProgress = True
        '
        'Timer1
        '
        Me.Timer1.Interval = 200
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.ContextMenuStrip = Me.TrayMenu
        Me.NotifyIcon1.Icon = CType(resources.GetObject("NotifyIcon1.Icon"), System.Drawing.Icon)
        Me.NotifyIcon1.Text = "PAR Buddy"
        Me.NotifyIcon1.Visible = True
        '
        'TrayMenu
        '
        Me.TrayMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.miTrayMenu_CheckAllMonitors, Me.miTrayMenu_Pause, Me.miTrayMenu_RetryDestNotFound, Me.ToolStripSeparator15, Me.miTrayMenu_AddJob, Me.miTrayMenu_Settings, Me.ToolStripSeparator14, Me.miTrayMenu_Close})
        Me.TrayMenu.Name = "TrayMenu"
        Me.TrayMenu.Size = New System.Drawing.Size(265, 148)
        '
        'miTrayMenu_CheckAllMonitors
        '
        Me.miTrayMenu_CheckAllMonitors.Image = CType(resources.GetObject("miTrayMenu_CheckAllMonitors.Image"), System.Drawing.Image)
        Me.miTrayMenu_CheckAllMonitors.Name = "miTrayMenu_CheckAllMonitors"
        Me.miTrayMenu_CheckAllMonitors.Size = New System.Drawing.Size(264, 22)
        Me.miTrayMenu_CheckAllMonitors.Text = "Check all monitors now"
        '
        'miTrayMenu_Pause
        '
        Me.miTrayMenu_Pause.Image = CType(resources.GetObject("miTrayMenu_Pause.Image"), System.Drawing.Image)
        Me.miTrayMenu_Pause.Name = "miTrayMenu_Pause"
        Me.miTrayMenu_Pause.Size = New System.Drawing.Size(264, 22)
        Me.miTrayMenu_Pause.Text = "Pause"
        '
        'miTrayMenu_RetryDestNotFound
        '
        Me.miTrayMenu_RetryDestNotFound.Image = CType(resources.GetObject("miTrayMenu_RetryDestNotFound.Image"), System.Drawing.Image)
        Me.miTrayMenu_RetryDestNotFound.Name = "miTrayMenu_RetryDestNotFound"
        Me.miTrayMenu_RetryDestNotFound.Size = New System.Drawing.Size(264, 22)
        Me.miTrayMenu_RetryDestNotFound.Text = "Retry ""dest. not found"" monitor sets"
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        Me.ToolStripSeparator15.Size = New System.Drawing.Size(261, 6)
        '
        'miTrayMenu_AddJob
        '
        Me.miTrayMenu_AddJob.Image = CType(resources.GetObject("miTrayMenu_AddJob.Image"), System.Drawing.Image)
        Me.miTrayMenu_AddJob.Name = "miTrayMenu_AddJob"
        Me.miTrayMenu_AddJob.Size = New System.Drawing.Size(264, 22)
        Me.miTrayMenu_AddJob.Text = "Add job to queue..."
        '
        'miTrayMenu_Settings
        '
        Me.miTrayMenu_Settings.Image = CType(resources.GetObject("miTrayMenu_Settings.Image"), System.Drawing.Image)
        Me.miTrayMenu_Settings.Name = "miTrayMenu_Settings"
        Me.miTrayMenu_Settings.Size = New System.Drawing.Size(264, 22)
        Me.miTrayMenu_Settings.Text = "Settings..."
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(261, 6)
        '
        'miTrayMenu_Close
        '
        Me.miTrayMenu_Close.Name = "miTrayMenu_Close"
        Me.miTrayMenu_Close.Size = New System.Drawing.Size(264, 22)
        Me.miTrayMenu_Close.Text = "Close PAR Buddy"
        '
        'MonitorWorker
        '
        Me.MonitorWorker.WorkerReportsProgress = True
        '
        'ToolStripSeparator29
        '
        Me.ToolStripSeparator29.Name = "ToolStripSeparator29"
        Me.ToolStripSeparator29.Size = New System.Drawing.Size(6, 25)
        '
        'frmMain
        '
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(682, 583)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(684, 557)
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "PAR Buddy"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage_Monitors.ResumeLayout(False)
        Me.TabPage_Monitors.PerformLayout()
        Me.MonitorDetailPanel.ResumeLayout(False)
        Me.MonitorDetailPanel.PerformLayout()
        Me.MonitorDetailMenu.ResumeLayout(False)
        Me.panMonitorSidepanel.ResumeLayout(False)
        CType(Me.picFolderCover, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MonitorDetailsToolbar.ResumeLayout(False)
        Me.MonitorDetailsToolbar.PerformLayout()
        Me.MonitorMenu.ResumeLayout(False)
        Me.ToolStrip4.ResumeLayout(False)
        Me.ToolStrip4.PerformLayout()
        Me.TabPage_Queue.ResumeLayout(False)
        Me.TabPage_Queue.PerformLayout()
        Me.QueueMenu.ResumeLayout(False)
        Me.ToolStrip3.ResumeLayout(False)
        Me.ToolStrip3.PerformLayout()
        Me.TabPage_Complete.ResumeLayout(False)
        Me.TabPage_Complete.PerformLayout()
        Me.FinishedMenu.ResumeLayout(False)
        Me.ToolStrip5.ResumeLayout(False)
        Me.ToolStrip5.PerformLayout()
        Me.TabPage_Incomplete.ResumeLayout(False)
        Me.TabPage_Incomplete.PerformLayout()
        Me.ToolStrip6.ResumeLayout(False)
        Me.ToolStrip6.PerformLayout()
        Me.TabPage_Error.ResumeLayout(False)
        Me.TabPage_Error.PerformLayout()
        Me.ToolStrip7.ResumeLayout(False)
        Me.ToolStrip7.PerformLayout()
        Me.TabPage_Activity.ResumeLayout(False)
        Me.TabPage_Activity.PerformLayout()
        Me.ToolStrip8.ResumeLayout(False)
        Me.ToolStrip8.PerformLayout()
        Me.TabPage_Browser.ResumeLayout(False)
        Me.TabPage_Browser.PerformLayout()
        Me.BrowserMenu.ResumeLayout(False)
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.TrayMenu.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
