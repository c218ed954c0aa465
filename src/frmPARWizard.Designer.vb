<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPARWizard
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPARWizard))
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage_Main = New System.Windows.Forms.TabPage
        Me.lblQuickPAR = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.chkQuickPAR = New System.Windows.Forms.RadioButton
        Me.chkAddToMonitor = New System.Windows.Forms.RadioButton
        Me.chkAddToQueue = New System.Windows.Forms.RadioButton
        Me.TabPage_Queue = New System.Windows.Forms.TabPage
        Me.chkFlattenAfterUnpack = New System.Windows.Forms.CheckBox
        Me.chkAntiSpam = New System.Windows.Forms.CheckBox
        Me.chkJoinFiles = New System.Windows.Forms.CheckBox
        Me.chkRememberSettings = New System.Windows.Forms.CheckBox
        Me.chkMakeFolderCover = New System.Windows.Forms.CheckBox
        Me.chkNotify = New System.Windows.Forms.CheckBox
        Me.chkCleanupFiles = New System.Windows.Forms.CheckBox
        Me.lstDelayMinutes = New System.Windows.Forms.ComboBox
        Me.butBrowseFolder = New System.Windows.Forms.Button
        Me.chkMovesIfUnpackNotPossible = New System.Windows.Forms.CheckBox
        Me.chkDeleteSourceFiles = New System.Windows.Forms.CheckBox
        Me.rbCheckRepairUnpack = New System.Windows.Forms.RadioButton
        Me.rbCheckRepairMove = New System.Windows.Forms.RadioButton
        Me.chkSecFiles = New System.Windows.Forms.CheckBox
        Me.txtSubFolder = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.lstDestination = New System.Windows.Forms.ComboBox
        Me.chkSubfolder = New System.Windows.Forms.CheckBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.rbCheck = New System.Windows.Forms.RadioButton
        Me.Label3 = New System.Windows.Forms.Label
        Me.rbCheckRepair = New System.Windows.Forms.RadioButton
        Me.chkUseDestination = New System.Windows.Forms.CheckBox
        Me.chkDelay = New System.Windows.Forms.CheckBox
        Me.TabPage_Monitor = New System.Windows.Forms.TabPage
        Me.chkRunNow = New System.Windows.Forms.CheckBox
        Me.txtAltSubFolder = New System.Windows.Forms.TextBox
        Me.chkAltSubFolder = New System.Windows.Forms.CheckBox
        Me.lstMonitors = New System.Windows.Forms.ListView
        Me.ColumnHeader28 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader32 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader34 = New System.Windows.Forms.ColumnHeader
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.butNFO = New System.Windows.Forms.Button
        Me.butNext = New System.Windows.Forms.Button
        Me.butPrev = New System.Windows.Forms.Button
        Me.butCancel = New System.Windows.Forms.Button
        Me.txtFilename = New System.Windows.Forms.TextBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.TabControl1.SuspendLayout()
        Me.TabPage_Main.SuspendLayout()
        Me.TabPage_Queue.SuspendLayout()
        Me.TabPage_Monitor.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage_Main)
        Me.TabControl1.Controls.Add(Me.TabPage_Queue)
        Me.TabControl1.Controls.Add(Me.TabPage_Monitor)
        Me.TabControl1.Location = New System.Drawing.Point(8, 52)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(576, 347)
        Me.TabControl1.TabIndex = 0
        Me.TabControl1.TabStop = False
        '
        'TabPage_Main
        '
        Me.TabPage_Main.Controls.Add(Me.lblQuickPAR)
        Me.TabPage_Main.Controls.Add(Me.Label10)
        Me.TabPage_Main.Controls.Add(Me.Label9)
        Me.TabPage_Main.Controls.Add(Me.Label8)
        Me.TabPage_Main.Controls.Add(Me.Label7)
        Me.TabPage_Main.Controls.Add(Me.Label6)
        Me.TabPage_Main.Controls.Add(Me.Label5)
        Me.TabPage_Main.Controls.Add(Me.chkQuickPAR)
        Me.TabPage_Main.Controls.Add(Me.chkAddToMonitor)
        Me.TabPage_Main.Controls.Add(Me.chkAddToQueue)
        Me.TabPage_Main.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_Main.Name = "TabPage_Main"
        Me.TabPage_Main.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_Main.Size = New System.Drawing.Size(568, 321)
        Me.TabPage_Main.TabIndex = 1
        Me.TabPage_Main.Text = "Choose Action"
        Me.TabPage_Main.UseVisualStyleBackColor = True
        '
        'lblQuickPAR
        '
        Me.lblQuickPAR.Location = New System.Drawing.Point(40, 248)
        Me.lblQuickPAR.Name = "lblQuickPAR"
        Me.lblQuickPAR.Size = New System.Drawing.Size(496, 16)
        Me.lblQuickPAR.TabIndex = 9
        Me.lblQuickPAR.Text = "To use this option, the QuickPAR application must be installed and selected in Se" & _
            "ttings first."
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(40, 232)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(496, 16)
        Me.Label10.TabIndex = 8
        Me.Label10.Text = "Use this for PAR sets which causes problems in PAR Buddy or needs joining."
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(40, 216)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(496, 16)
        Me.Label9.TabIndex = 7
        Me.Label9.Text = "The PAR set will be opened and processed with QuickPAR."
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(40, 144)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(520, 16)
        Me.Label8.TabIndex = 5
        Me.Label8.Text = "The job will use the monitor's rules and settings for processing but ignore filen" & _
            "ame filters and source folders."
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(40, 128)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(512, 16)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "This will add the PAR set to a existing monitor for monitoring and processing."
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(40, 64)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(488, 16)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "You will be able to set actions and options before the job is added to the job qu" & _
            "eue."
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(40, 48)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(520, 16)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "This will add the PAR file to job queue for instant processing (check, repair, mo" & _
            "ve, unpack, etc.)."
        '
        'chkQuickPAR
        '
        Me.chkQuickPAR.AutoSize = True
        Me.chkQuickPAR.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkQuickPAR.Location = New System.Drawing.Point(16, 192)
        Me.chkQuickPAR.Name = "chkQuickPAR"
        Me.chkQuickPAR.Size = New System.Drawing.Size(109, 17)
        Me.chkQuickPAR.TabIndex = 2
        Me.chkQuickPAR.Text = "Use &QuickPAR"
        Me.chkQuickPAR.UseVisualStyleBackColor = True
        '
        'chkAddToMonitor
        '
        Me.chkAddToMonitor.AutoSize = True
        Me.chkAddToMonitor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAddToMonitor.Location = New System.Drawing.Point(16, 104)
        Me.chkAddToMonitor.Name = "chkAddToMonitor"
        Me.chkAddToMonitor.Size = New System.Drawing.Size(205, 17)
        Me.chkAddToMonitor.TabIndex = 1
        Me.chkAddToMonitor.Text = "&Watch/process file with monitor"
        Me.chkAddToMonitor.UseVisualStyleBackColor = True
        '
        'chkAddToQueue
        '
        Me.chkAddToQueue.AutoSize = True
        Me.chkAddToQueue.Checked = True
        Me.chkAddToQueue.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAddToQueue.Location = New System.Drawing.Point(16, 24)
        Me.chkAddToQueue.Name = "chkAddToQueue"
        Me.chkAddToQueue.Size = New System.Drawing.Size(143, 17)
        Me.chkAddToQueue.TabIndex = 0
        Me.chkAddToQueue.TabStop = True
        Me.chkAddToQueue.Text = "&Add file to job queue"
        Me.chkAddToQueue.UseVisualStyleBackColor = True
        '
        'TabPage_Queue
        '
        Me.TabPage_Queue.Controls.Add(Me.chkFlattenAfterUnpack)
        Me.TabPage_Queue.Controls.Add(Me.chkAntiSpam)
        Me.TabPage_Queue.Controls.Add(Me.chkJoinFiles)
        Me.TabPage_Queue.Controls.Add(Me.chkRememberSettings)
        Me.TabPage_Queue.Controls.Add(Me.chkMakeFolderCover)
        Me.TabPage_Queue.Controls.Add(Me.chkNotify)
        Me.TabPage_Queue.Controls.Add(Me.chkCleanupFiles)
        Me.TabPage_Queue.Controls.Add(Me.lstDelayMinutes)
        Me.TabPage_Queue.Controls.Add(Me.butBrowseFolder)
        Me.TabPage_Queue.Controls.Add(Me.chkMovesIfUnpackNotPossible)
        Me.TabPage_Queue.Controls.Add(Me.chkDeleteSourceFiles)
        Me.TabPage_Queue.Controls.Add(Me.rbCheckRepairUnpack)
        Me.TabPage_Queue.Controls.Add(Me.rbCheckRepairMove)
        Me.TabPage_Queue.Controls.Add(Me.chkSecFiles)
        Me.TabPage_Queue.Controls.Add(Me.txtSubFolder)
        Me.TabPage_Queue.Controls.Add(Me.Label4)
        Me.TabPage_Queue.Controls.Add(Me.lstDestination)
        Me.TabPage_Queue.Controls.Add(Me.chkSubfolder)
        Me.TabPage_Queue.Controls.Add(Me.Label2)
        Me.TabPage_Queue.Controls.Add(Me.rbCheck)
        Me.TabPage_Queue.Controls.Add(Me.Label3)
        Me.TabPage_Queue.Controls.Add(Me.rbCheckRepair)
        Me.TabPage_Queue.Controls.Add(Me.chkUseDestination)
        Me.TabPage_Queue.Controls.Add(Me.chkDelay)
        Me.TabPage_Queue.ImageIndex = 15
        Me.TabPage_Queue.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_Queue.Name = "TabPage_Queue"
        Me.TabPage_Queue.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_Queue.Size = New System.Drawing.Size(568, 321)
        Me.TabPage_Queue.TabIndex = 0
        Me.TabPage_Queue.Text = "Job Options"
        Me.TabPage_Queue.UseVisualStyleBackColor = True
        '
        'chkFlattenAfterUnpack
        '
        Me.chkFlattenAfterUnpack.AutoSize = True
        Me.chkFlattenAfterUnpack.Location = New System.Drawing.Point(320, 104)
        Me.chkFlattenAfterUnpack.Name = "chkFlattenAfterUnpack"
        Me.chkFlattenAfterUnpack.Size = New System.Drawing.Size(218, 17)
        Me.chkFlattenAfterUnpack.TabIndex = 10
        Me.chkFlattenAfterUnpack.Text = "Flatten destination folder after unpacking"
        Me.chkFlattenAfterUnpack.UseVisualStyleBackColor = True
        '
        'chkAntiSpam
        '
        Me.chkAntiSpam.AutoSize = True
        Me.chkAntiSpam.Location = New System.Drawing.Point(320, 152)
        Me.chkAntiSpam.Name = "chkAntiSpam"
        Me.chkAntiSpam.Size = New System.Drawing.Size(96, 17)
        Me.chkAntiSpam.TabIndex = 13
        Me.chkAntiSpam.Text = "Use Anti-Spam"
        Me.chkAntiSpam.UseVisualStyleBackColor = True
        '
        'chkJoinFiles
        '
        Me.chkJoinFiles.AutoSize = True
        Me.chkJoinFiles.Location = New System.Drawing.Point(320, 24)
        Me.chkJoinFiles.Name = "chkJoinFiles"
        Me.chkJoinFiles.Size = New System.Drawing.Size(182, 17)
        Me.chkJoinFiles.TabIndex = 5
        Me.chkJoinFiles.Text = "Join missing target files if possible"
        Me.chkJoinFiles.UseVisualStyleBackColor = True
        '
        'chkRememberSettings
        '
        Me.chkRememberSettings.AutoSize = True
        Me.chkRememberSettings.Checked = True
        Me.chkRememberSettings.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkRememberSettings.Location = New System.Drawing.Point(96, 288)
        Me.chkRememberSettings.Name = "chkRememberSettings"
        Me.chkRememberSettings.Size = New System.Drawing.Size(133, 17)
        Me.chkRememberSettings.TabIndex = 23
        Me.chkRememberSettings.Text = "Remember job settings"
        Me.chkRememberSettings.UseVisualStyleBackColor = True
        '
        'chkMakeFolderCover
        '
        Me.chkMakeFolderCover.AutoSize = True
        Me.chkMakeFolderCover.Checked = True
        Me.chkMakeFolderCover.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkMakeFolderCover.Location = New System.Drawing.Point(320, 120)
        Me.chkMakeFolderCover.Name = "chkMakeFolderCover"
        Me.chkMakeFolderCover.Size = New System.Drawing.Size(161, 17)
        Me.chkMakeFolderCover.TabIndex = 11
        Me.chkMakeFolderCover.Text = "Make folder cover if possible"
        Me.chkMakeFolderCover.UseVisualStyleBackColor = True
        '
        'chkNotify
        '
        Me.chkNotify.AutoSize = True
        Me.chkNotify.Checked = True
        Me.chkNotify.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkNotify.Location = New System.Drawing.Point(320, 136)
        Me.chkNotify.Name = "chkNotify"
        Me.chkNotify.Size = New System.Drawing.Size(148, 17)
        Me.chkNotify.TabIndex = 12
        Me.chkNotify.Text = "Notify when job is finished"
        Me.chkNotify.UseVisualStyleBackColor = True
        '
        'chkCleanupFiles
        '
        Me.chkCleanupFiles.AutoSize = True
        Me.chkCleanupFiles.Checked = True
        Me.chkCleanupFiles.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCleanupFiles.Location = New System.Drawing.Point(320, 56)
        Me.chkCleanupFiles.Name = "chkCleanupFiles"
        Me.chkCleanupFiles.Size = New System.Drawing.Size(128, 17)
        Me.chkCleanupFiles.TabIndex = 7
        Me.chkCleanupFiles.Text = "Delete unwanted files"
        Me.chkCleanupFiles.UseVisualStyleBackColor = True
        '
        'lstDelayMinutes
        '
        Me.lstDelayMinutes.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstDelayMinutes.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.lstDelayMinutes.FormattingEnabled = True
        Me.lstDelayMinutes.Items.AddRange(New Object() {"5", "10", "15", "30", "45", "60", "90", "120", "150", "180", "240", "300", "360", "420", "480"})
        Me.lstDelayMinutes.Location = New System.Drawing.Point(424, 248)
        Me.lstDelayMinutes.MaxDropDownItems = 15
        Me.lstDelayMinutes.Name = "lstDelayMinutes"
        Me.lstDelayMinutes.Size = New System.Drawing.Size(121, 21)
        Me.lstDelayMinutes.TabIndex = 22
        '
        'butBrowseFolder
        '
        Me.butBrowseFolder.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butBrowseFolder.FlatAppearance.BorderSize = 0
        Me.butBrowseFolder.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.butBrowseFolder.Image = CType(resources.GetObject("butBrowseFolder.Image"), System.Drawing.Image)
        Me.butBrowseFolder.Location = New System.Drawing.Point(523, 201)
        Me.butBrowseFolder.Name = "butBrowseFolder"
        Me.butBrowseFolder.Size = New System.Drawing.Size(21, 21)
        Me.butBrowseFolder.TabIndex = 17
        Me.butBrowseFolder.UseVisualStyleBackColor = True
        '
        'chkMovesIfUnpackNotPossible
        '
        Me.chkMovesIfUnpackNotPossible.AutoSize = True
        Me.chkMovesIfUnpackNotPossible.Checked = True
        Me.chkMovesIfUnpackNotPossible.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkMovesIfUnpackNotPossible.Location = New System.Drawing.Point(320, 88)
        Me.chkMovesIfUnpackNotPossible.Name = "chkMovesIfUnpackNotPossible"
        Me.chkMovesIfUnpackNotPossible.Size = New System.Drawing.Size(201, 17)
        Me.chkMovesIfUnpackNotPossible.TabIndex = 9
        Me.chkMovesIfUnpackNotPossible.Text = "Move files if no valid RARs are found"
        Me.chkMovesIfUnpackNotPossible.UseVisualStyleBackColor = True
        '
        'chkDeleteSourceFiles
        '
        Me.chkDeleteSourceFiles.AutoSize = True
        Me.chkDeleteSourceFiles.Location = New System.Drawing.Point(320, 72)
        Me.chkDeleteSourceFiles.Name = "chkDeleteSourceFiles"
        Me.chkDeleteSourceFiles.Size = New System.Drawing.Size(225, 17)
        Me.chkDeleteSourceFiles.TabIndex = 8
        Me.chkDeleteSourceFiles.Text = "Delete source files after unpacking/joining"
        Me.chkDeleteSourceFiles.UseVisualStyleBackColor = True
        '
        'rbCheckRepairUnpack
        '
        Me.rbCheckRepairUnpack.AutoSize = True
        Me.rbCheckRepairUnpack.Location = New System.Drawing.Point(96, 102)
        Me.rbCheckRepairUnpack.Name = "rbCheckRepairUnpack"
        Me.rbCheckRepairUnpack.Size = New System.Drawing.Size(148, 17)
        Me.rbCheckRepairUnpack.TabIndex = 4
        Me.rbCheckRepairUnpack.Text = "Check, repair and &unpack"
        Me.rbCheckRepairUnpack.UseVisualStyleBackColor = True
        '
        'rbCheckRepairMove
        '
        Me.rbCheckRepairMove.AutoSize = True
        Me.rbCheckRepairMove.Location = New System.Drawing.Point(96, 76)
        Me.rbCheckRepairMove.Name = "rbCheckRepairMove"
        Me.rbCheckRepairMove.Size = New System.Drawing.Size(138, 17)
        Me.rbCheckRepairMove.TabIndex = 3
        Me.rbCheckRepairMove.Text = "Check, repair and &move"
        Me.rbCheckRepairMove.UseVisualStyleBackColor = True
        '
        'chkSecFiles
        '
        Me.chkSecFiles.AutoSize = True
        Me.chkSecFiles.Checked = True
        Me.chkSecFiles.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSecFiles.Location = New System.Drawing.Point(320, 40)
        Me.chkSecFiles.Name = "chkSecFiles"
        Me.chkSecFiles.Size = New System.Drawing.Size(159, 17)
        Me.chkSecFiles.TabIndex = 6
        Me.chkSecFiles.Text = "Also copy/move related files"
        Me.chkSecFiles.UseVisualStyleBackColor = True
        '
        'txtSubFolder
        '
        Me.txtSubFolder.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSubFolder.Location = New System.Drawing.Point(96, 248)
        Me.txtSubFolder.Name = "txtSubFolder"
        Me.txtSubFolder.Size = New System.Drawing.Size(318, 20)
        Me.txtSubFolder.TabIndex = 20
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(16, 252)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(58, 13)
        Me.Label4.TabIndex = 19
        Me.Label4.Text = "S&ub-folder:"
        '
        'lstDestination
        '
        Me.lstDestination.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstDestination.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.lstDestination.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.lstDestination.DropDownHeight = 200
        Me.lstDestination.FormattingEnabled = True
        Me.lstDestination.IntegralHeight = False
        Me.lstDestination.Location = New System.Drawing.Point(96, 201)
        Me.lstDestination.Name = "lstDestination"
        Me.lstDestination.Size = New System.Drawing.Size(422, 21)
        Me.lstDestination.TabIndex = 16
        '
        'chkSubfolder
        '
        Me.chkSubfolder.AutoSize = True
        Me.chkSubfolder.Checked = True
        Me.chkSubfolder.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSubfolder.Location = New System.Drawing.Point(96, 232)
        Me.chkSubfolder.Name = "chkSubfolder"
        Me.chkSubfolder.Size = New System.Drawing.Size(134, 17)
        Me.chkSubfolder.TabIndex = 18
        Me.chkSubfolder.Text = "Place files in &sub-&folder"
        Me.chkSubfolder.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(16, 26)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(51, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Action(s):"
        '
        'rbCheck
        '
        Me.rbCheck.AutoSize = True
        Me.rbCheck.Location = New System.Drawing.Point(96, 24)
        Me.rbCheck.Name = "rbCheck"
        Me.rbCheck.Size = New System.Drawing.Size(78, 17)
        Me.rbCheck.TabIndex = 1
        Me.rbCheck.Text = "&Check only"
        Me.rbCheck.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(16, 205)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(63, 13)
        Me.Label3.TabIndex = 15
        Me.Label3.Text = "&Destination:"
        '
        'rbCheckRepair
        '
        Me.rbCheckRepair.AutoSize = True
        Me.rbCheckRepair.Checked = True
        Me.rbCheckRepair.Location = New System.Drawing.Point(96, 50)
        Me.rbCheckRepair.Name = "rbCheckRepair"
        Me.rbCheckRepair.Size = New System.Drawing.Size(106, 17)
        Me.rbCheckRepair.TabIndex = 2
        Me.rbCheckRepair.TabStop = True
        Me.rbCheckRepair.Text = "Check and &repair"
        Me.rbCheckRepair.UseVisualStyleBackColor = True
        '
        'chkUseDestination
        '
        Me.chkUseDestination.AutoSize = True
        Me.chkUseDestination.Checked = True
        Me.chkUseDestination.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkUseDestination.Location = New System.Drawing.Point(96, 184)
        Me.chkUseDestination.Name = "chkUseDestination"
        Me.chkUseDestination.Size = New System.Drawing.Size(194, 17)
        Me.chkUseDestination.TabIndex = 14
        Me.chkUseDestination.Text = "Move/unpack files to &other location"
        Me.chkUseDestination.UseVisualStyleBackColor = True
        '
        'chkDelay
        '
        Me.chkDelay.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkDelay.AutoSize = True
        Me.chkDelay.Location = New System.Drawing.Point(424, 232)
        Me.chkDelay.Name = "chkDelay"
        Me.chkDelay.Size = New System.Drawing.Size(78, 17)
        Me.chkDelay.TabIndex = 21
        Me.chkDelay.Text = "&Timed start"
        Me.chkDelay.UseVisualStyleBackColor = True
        '
        'TabPage_Monitor
        '
        Me.TabPage_Monitor.Controls.Add(Me.chkRunNow)
        Me.TabPage_Monitor.Controls.Add(Me.txtAltSubFolder)
        Me.TabPage_Monitor.Controls.Add(Me.chkAltSubFolder)
        Me.TabPage_Monitor.Controls.Add(Me.lstMonitors)
        Me.TabPage_Monitor.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_Monitor.Name = "TabPage_Monitor"
        Me.TabPage_Monitor.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_Monitor.Size = New System.Drawing.Size(568, 321)
        Me.TabPage_Monitor.TabIndex = 2
        Me.TabPage_Monitor.Text = "Select Monitor"
        Me.TabPage_Monitor.UseVisualStyleBackColor = True
        '
        'chkRunNow
        '
        Me.chkRunNow.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkRunNow.AutoSize = True
        Me.chkRunNow.Location = New System.Drawing.Point(8, 298)
        Me.chkRunNow.Name = "chkRunNow"
        Me.chkRunNow.Size = New System.Drawing.Size(69, 17)
        Me.chkRunNow.TabIndex = 14
        Me.chkRunNow.Text = "Run now"
        Me.chkRunNow.UseVisualStyleBackColor = True
        '
        'txtAltSubFolder
        '
        Me.txtAltSubFolder.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtAltSubFolder.Location = New System.Drawing.Point(136, 278)
        Me.txtAltSubFolder.Name = "txtAltSubFolder"
        Me.txtAltSubFolder.Size = New System.Drawing.Size(248, 20)
        Me.txtAltSubFolder.TabIndex = 13
        '
        'chkAltSubFolder
        '
        Me.chkAltSubFolder.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkAltSubFolder.AutoSize = True
        Me.chkAltSubFolder.Location = New System.Drawing.Point(8, 280)
        Me.chkAltSubFolder.Name = "chkAltSubFolder"
        Me.chkAltSubFolder.Size = New System.Drawing.Size(124, 17)
        Me.chkAltSubFolder.TabIndex = 12
        Me.chkAltSubFolder.Text = "Use other sub-folder:"
        Me.chkAltSubFolder.UseVisualStyleBackColor = True
        '
        'lstMonitors
        '
        Me.lstMonitors.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstMonitors.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader28, Me.ColumnHeader32, Me.ColumnHeader34})
        Me.lstMonitors.FullRowSelect = True
        Me.lstMonitors.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lstMonitors.HideSelection = False
        Me.lstMonitors.Location = New System.Drawing.Point(3, 3)
        Me.lstMonitors.MinimumSize = New System.Drawing.Size(4, 100)
        Me.lstMonitors.MultiSelect = False
        Me.lstMonitors.Name = "lstMonitors"
        Me.lstMonitors.Size = New System.Drawing.Size(562, 269)
        Me.lstMonitors.SmallImageList = Me.ImageList1
        Me.lstMonitors.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.lstMonitors.TabIndex = 11
        Me.lstMonitors.UseCompatibleStateImageBehavior = False
        Me.lstMonitors.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader28
        '
        Me.ColumnHeader28.Text = "Description"
        Me.ColumnHeader28.Width = 180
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
        Me.ImageList1.Images.SetKeyName(11, "")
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
        '
        'butNFO
        '
        Me.butNFO.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butNFO.Enabled = False
        Me.butNFO.Location = New System.Drawing.Point(498, 5)
        Me.butNFO.Name = "butNFO"
        Me.butNFO.Size = New System.Drawing.Size(72, 24)
        Me.butNFO.TabIndex = 3
        Me.butNFO.Text = "&View NFO"
        Me.butNFO.UseVisualStyleBackColor = True
        '
        'butNext
        '
        Me.butNext.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butNext.Location = New System.Drawing.Point(512, 406)
        Me.butNext.Name = "butNext"
        Me.butNext.Size = New System.Drawing.Size(72, 24)
        Me.butNext.TabIndex = 2
        Me.butNext.Text = "&Next >"
        Me.butNext.UseVisualStyleBackColor = True
        '
        'butPrev
        '
        Me.butPrev.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butPrev.Location = New System.Drawing.Point(432, 406)
        Me.butPrev.Name = "butPrev"
        Me.butPrev.Size = New System.Drawing.Size(72, 24)
        Me.butPrev.TabIndex = 1
        Me.butPrev.Text = "< &Previous"
        Me.butPrev.UseVisualStyleBackColor = True
        '
        'butCancel
        '
        Me.butCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.butCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.butCancel.Location = New System.Drawing.Point(8, 406)
        Me.butCancel.Name = "butCancel"
        Me.butCancel.Size = New System.Drawing.Size(72, 24)
        Me.butCancel.TabIndex = 0
        Me.butCancel.Text = "Cancel"
        Me.butCancel.UseVisualStyleBackColor = True
        '
        'txtFilename
        '
        Me.txtFilename.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFilename.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtFilename.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtFilename.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFilename.Location = New System.Drawing.Point(8, 11)
        Me.txtFilename.Name = "txtFilename"
        Me.txtFilename.ReadOnly = True
        Me.txtFilename.Size = New System.Drawing.Size(488, 13)
        Me.txtFilename.TabIndex = 4
        Me.txtFilename.TabStop = False
        Me.txtFilename.Text = "(..)"
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.txtFilename)
        Me.Panel1.Controls.Add(Me.butNFO)
        Me.Panel1.Location = New System.Drawing.Point(8, 8)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(576, 36)
        Me.Panel1.TabIndex = 5
        '
        'frmPARWizard
        '
        Me.AcceptButton = Me.butNext
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.butCancel
        Me.ClientSize = New System.Drawing.Size(591, 436)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.butCancel)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.butPrev)
        Me.Controls.Add(Me.butNext)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPARWizard"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "PAR File Wizard"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage_Main.ResumeLayout(False)
        Me.TabPage_Main.PerformLayout()
        Me.TabPage_Queue.ResumeLayout(False)
        Me.TabPage_Queue.PerformLayout()
        Me.TabPage_Monitor.ResumeLayout(False)
        Me.TabPage_Monitor.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage_Queue As System.Windows.Forms.TabPage
    Friend WithEvents butNFO As System.Windows.Forms.Button
    Friend WithEvents chkNotify As System.Windows.Forms.CheckBox
    Friend WithEvents chkCleanupFiles As System.Windows.Forms.CheckBox
    Friend WithEvents lstDelayMinutes As System.Windows.Forms.ComboBox
    Friend WithEvents butBrowseFolder As System.Windows.Forms.Button
    Friend WithEvents chkMovesIfUnpackNotPossible As System.Windows.Forms.CheckBox
    Friend WithEvents chkDeleteSourceFiles As System.Windows.Forms.CheckBox
    Friend WithEvents rbCheckRepairUnpack As System.Windows.Forms.RadioButton
    Friend WithEvents rbCheckRepairMove As System.Windows.Forms.RadioButton
    Friend WithEvents chkSecFiles As System.Windows.Forms.CheckBox
    Friend WithEvents butNext As System.Windows.Forms.Button
    Friend WithEvents butPrev As System.Windows.Forms.Button
    Friend WithEvents txtSubFolder As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lstDestination As System.Windows.Forms.ComboBox
    Friend WithEvents chkSubfolder As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents rbCheck As System.Windows.Forms.RadioButton
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents rbCheckRepair As System.Windows.Forms.RadioButton
    Friend WithEvents chkUseDestination As System.Windows.Forms.CheckBox
    Friend WithEvents chkDelay As System.Windows.Forms.CheckBox
    Friend WithEvents chkMakeFolderCover As System.Windows.Forms.CheckBox
    Friend WithEvents TabPage_Main As System.Windows.Forms.TabPage
    Friend WithEvents chkQuickPAR As System.Windows.Forms.RadioButton
    Friend WithEvents chkAddToMonitor As System.Windows.Forms.RadioButton
    Friend WithEvents chkAddToQueue As System.Windows.Forms.RadioButton
    Friend WithEvents TabPage_Monitor As System.Windows.Forms.TabPage
    Friend WithEvents butCancel As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblQuickPAR As System.Windows.Forms.Label
    Friend WithEvents lstMonitors As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader28 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader32 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader34 As System.Windows.Forms.ColumnHeader
    Friend WithEvents chkRememberSettings As System.Windows.Forms.CheckBox
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents chkJoinFiles As System.Windows.Forms.CheckBox
    Friend WithEvents txtAltSubFolder As System.Windows.Forms.TextBox
    Friend WithEvents chkAltSubFolder As System.Windows.Forms.CheckBox
    Friend WithEvents chkAntiSpam As System.Windows.Forms.CheckBox
    Friend WithEvents txtFilename As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents chkRunNow As System.Windows.Forms.CheckBox
    Friend WithEvents chkFlattenAfterUnpack As System.Windows.Forms.CheckBox

End Class
