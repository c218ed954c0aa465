Partial Class frmSettings
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSettings))
        Dim TreeNode1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("General")
        Dim TreeNode12 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Related Files")
        Dim TreeNode13 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Unwanted Files")
        Dim TreeNode14 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Anti-Spam")
        Dim TreeNode10 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Folder Cover")
        Dim TreeNode15 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Folder Normalizer")
        Dim TreeNode11 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("File Joining")
        Dim TreeNode7 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("PAR Processing")
        Dim TreeNode6 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("RAR Files")
        Dim TreeNode2 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Notifications")
        Dim TreeNode16 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Log Files")
        Dim TreeNode3 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("QuickPAR")
        Dim TreeNode4 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("File Manager")
        Dim TreeNode5 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("NFO Viewer")
        Dim TreeNode9 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Advanced")
        Dim TreeNode8 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Misc")
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage_General = New System.Windows.Forms.TabPage()
        Me.chkAskBeforeClose = New System.Windows.Forms.CheckBox()
        Me.chkAutoSelectQueue = New System.Windows.Forms.CheckBox()
        Me.chkUseRecycleBin = New System.Windows.Forms.CheckBox()
        Me.chkAutoMinimize = New System.Windows.Forms.CheckBox()
        Me.chkMinimizeToTray = New System.Windows.Forms.CheckBox()
        Me.TabPage_RelatedFiles = New System.Windows.Forms.TabPage()
        Me.RelatedWildcards = New PARBuddy.ucWildcardEditor()
        Me.chkRelatedLookInSFV = New System.Windows.Forms.CheckBox()
        Me.chkRelatedAggressive = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TabPage_UnwantedFiles = New System.Windows.Forms.TabPage()
        Me.UnwantedFiles = New PARBuddy.ucWildcardEditor()
        Me.chkUnwantedDoFullCleanupInDestination = New System.Windows.Forms.CheckBox()
        Me.chkUnwantedDoFullCleanupInSource = New System.Windows.Forms.CheckBox()
        Me.chkUnwantedCleanupAggressive = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TabPage_SpamDetection = New System.Windows.Forms.TabPage()
        Me.chkAntiSpamRAR = New System.Windows.Forms.CheckBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.SpamWildcards = New PARBuddy.ucWildcardEditor()
        Me.TabPage_FileJoining = New System.Windows.Forms.TabPage()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.NumericUpDown1 = New System.Windows.Forms.NumericUpDown()
        Me.chkKeepJoinedFilesOnFail = New System.Windows.Forms.CheckBox()
        Me.TabPage_FolderCover = New System.Windows.Forms.TabPage()
        Me.CoverWildcards = New PARBuddy.ucWildcardEditor()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.chkCoverUseAny = New System.Windows.Forms.CheckBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.txtCoverFileOut = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.txtCoverFileTypes = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.TabPage_RARFiles = New System.Windows.Forms.TabPage()
        Me.RARPasswordList = New PARBuddy.ucPasswords()
        Me.chkUseRARPasswordList = New System.Windows.Forms.CheckBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.chkCheckRARs = New System.Windows.Forms.CheckBox()
        Me.chkUseR01 = New System.Windows.Forms.CheckBox()
        Me.chkIgnore000 = New System.Windows.Forms.CheckBox()
        Me.TabPage_Notifications = New System.Windows.Forms.TabPage()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.chkColorCodeNotifications = New System.Windows.Forms.CheckBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.numOpacity = New System.Windows.Forms.NumericUpDown()
        Me.chkErrorNotifyPopup = New System.Windows.Forms.CheckBox()
        Me.chkIncompleteNotifyPopup = New System.Windows.Forms.CheckBox()
        Me.chkCompleteNotifyPopup = New System.Windows.Forms.CheckBox()
        Me.chkProgressNotifyPopup = New System.Windows.Forms.CheckBox()
        Me.chkStartNotifyPopup = New System.Windows.Forms.CheckBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.butNotifyStartPlay = New System.Windows.Forms.Button()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.butNotifyErrorPlay = New System.Windows.Forms.Button()
        Me.butNotifyIncompletePlay = New System.Windows.Forms.Button()
        Me.lstStartSound = New System.Windows.Forms.ComboBox()
        Me.lstErrorSound = New System.Windows.Forms.ComboBox()
        Me.lstIncompleteSound = New System.Windows.Forms.ComboBox()
        Me.butNotifyCompletePlay = New System.Windows.Forms.Button()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.lstCompleteSound = New System.Windows.Forms.ComboBox()
        Me.TabPage_LogFiles = New System.Windows.Forms.TabPage()
        Me.butLogPath = New System.Windows.Forms.Button()
        Me.butDeleteLogFiles = New System.Windows.Forms.Button()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.txtLogMaxItems = New System.Windows.Forms.TextBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.lstTheme = New System.Windows.Forms.ComboBox()
        Me.chkLogErrors = New System.Windows.Forms.CheckBox()
        Me.chkLogIncomplete = New System.Windows.Forms.CheckBox()
        Me.txtLogPath = New System.Windows.Forms.TextBox()
        Me.chkLogComplete = New System.Windows.Forms.CheckBox()
        Me.TabPage_QuickPAR = New System.Windows.Forms.TabPage()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.butClear = New System.Windows.Forms.Button()
        Me.butBrowse = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtQuickPAR = New System.Windows.Forms.TextBox()
        Me.TabPage_FileManager = New System.Windows.Forms.TabPage()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.txtFileManagerCmdline = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.butClearFilemanager = New System.Windows.Forms.Button()
        Me.butBrowseFilemanager = New System.Windows.Forms.Button()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtFileManager = New System.Windows.Forms.TextBox()
        Me.TabPage_NFOViewer = New System.Windows.Forms.TabPage()
        Me.rbNFOExternal = New System.Windows.Forms.RadioButton()
        Me.rbNFOInternal = New System.Windows.Forms.RadioButton()
        Me.butClearNFOViewer = New System.Windows.Forms.Button()
        Me.butBrowseNFOViewer = New System.Windows.Forms.Button()
        Me.txtNFOViewer = New System.Windows.Forms.TextBox()
        Me.TabPage_Advanced = New System.Windows.Forms.TabPage()
        Me.chkDisableTestWrite = New System.Windows.Forms.CheckBox()
        Me.TabPage_Misc = New System.Windows.Forms.TabPage()
        Me.chkDebug = New System.Windows.Forms.CheckBox()
        Me.txtProgramPath = New System.Windows.Forms.TextBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.txtSettingsPath = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.butAssosiate = New System.Windows.Forms.Button()
        Me.butClearHist = New System.Windows.Forms.Button()
        Me.TabPage_FolderNormalizer = New System.Windows.Forms.TabPage()
        Me.chkTrimCharsAfterNum = New System.Windows.Forms.CheckBox()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.lstFolderNormalizeSuffixes = New PARBuddy.ucWildcardEditor()
        Me.TabPage_PAR = New System.Windows.Forms.TabPage()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.lstPARApplication = New System.Windows.Forms.ComboBox()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.lstPARProcessPriority = New System.Windows.Forms.ComboBox()
        Me.chkUseOldParProcessing = New System.Windows.Forms.CheckBox()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.butOK = New System.Windows.Forms.Button()
        Me.butCancel = New System.Windows.Forms.Button()
        Me.TreeView1 = New System.Windows.Forms.TreeView()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.FolderDlg = New System.Windows.Forms.FolderBrowserDialog()
        Me.TabControl1.SuspendLayout()
        Me.TabPage_General.SuspendLayout()
        Me.TabPage_RelatedFiles.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabPage_UnwantedFiles.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TabPage_SpamDetection.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.TabPage_FileJoining.SuspendLayout()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage_FolderCover.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.TabPage_RARFiles.SuspendLayout()
        Me.TabPage_Notifications.SuspendLayout()
        CType(Me.numOpacity, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        Me.TabPage_LogFiles.SuspendLayout()
        Me.TabPage_QuickPAR.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.TabPage_FileManager.SuspendLayout()
        Me.TabPage_NFOViewer.SuspendLayout()
        Me.TabPage_Advanced.SuspendLayout()
        Me.TabPage_Misc.SuspendLayout()
        Me.TabPage_FolderNormalizer.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.TabPage_PAR.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage_General)
        Me.TabControl1.Controls.Add(Me.TabPage_RelatedFiles)
        Me.TabControl1.Controls.Add(Me.TabPage_UnwantedFiles)
        Me.TabControl1.Controls.Add(Me.TabPage_SpamDetection)
        Me.TabControl1.Controls.Add(Me.TabPage_FileJoining)
        Me.TabControl1.Controls.Add(Me.TabPage_FolderCover)
        Me.TabControl1.Controls.Add(Me.TabPage_RARFiles)
        Me.TabControl1.Controls.Add(Me.TabPage_Notifications)
        Me.TabControl1.Controls.Add(Me.TabPage_LogFiles)
        Me.TabControl1.Controls.Add(Me.TabPage_QuickPAR)
        Me.TabControl1.Controls.Add(Me.TabPage_FileManager)
        Me.TabControl1.Controls.Add(Me.TabPage_NFOViewer)
        Me.TabControl1.Controls.Add(Me.TabPage_Advanced)
        Me.TabControl1.Controls.Add(Me.TabPage_Misc)
        Me.TabControl1.Controls.Add(Me.TabPage_FolderNormalizer)
        Me.TabControl1.Controls.Add(Me.TabPage_PAR)
        Me.TabControl1.Location = New System.Drawing.Point(144, 8)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(608, 394)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage_General
        '
        Me.TabPage_General.Controls.Add(Me.chkAskBeforeClose)
        Me.TabPage_General.Controls.Add(Me.chkAutoSelectQueue)
        Me.TabPage_General.Controls.Add(Me.chkUseRecycleBin)
        Me.TabPage_General.Controls.Add(Me.chkAutoMinimize)
        Me.TabPage_General.Controls.Add(Me.chkMinimizeToTray)
        Me.TabPage_General.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_General.Name = "TabPage_General"
        Me.TabPage_General.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_General.Size = New System.Drawing.Size(600, 368)
        Me.TabPage_General.TabIndex = 0
        Me.TabPage_General.Text = "General"
        Me.TabPage_General.UseVisualStyleBackColor = True
        '
        'chkAskBeforeClose
        '
        Me.chkAskBeforeClose.AutoSize = True
        Me.chkAskBeforeClose.Location = New System.Drawing.Point(16, 96)
        Me.chkAskBeforeClose.Name = "chkAskBeforeClose"
        Me.chkAskBeforeClose.Size = New System.Drawing.Size(212, 17)
        Me.chkAskBeforeClose.TabIndex = 3
        Me.chkAskBeforeClose.Text = "Always ask user before closing program"
        Me.chkAskBeforeClose.UseVisualStyleBackColor = True
        '
        'chkAutoSelectQueue
        '
        Me.chkAutoSelectQueue.AutoSize = True
        Me.chkAutoSelectQueue.Location = New System.Drawing.Point(16, 48)
        Me.chkAutoSelectQueue.Name = "chkAutoSelectQueue"
        Me.chkAutoSelectQueue.Size = New System.Drawing.Size(227, 17)
        Me.chkAutoSelectQueue.TabIndex = 1
        Me.chkAutoSelectQueue.Text = "Select Queue tab after manualy adding job"
        Me.chkAutoSelectQueue.UseVisualStyleBackColor = True
        '
        'chkUseRecycleBin
        '
        Me.chkUseRecycleBin.AutoSize = True
        Me.chkUseRecycleBin.Location = New System.Drawing.Point(16, 72)
        Me.chkUseRecycleBin.Name = "chkUseRecycleBin"
        Me.chkUseRecycleBin.Size = New System.Drawing.Size(197, 17)
        Me.chkUseRecycleBin.TabIndex = 2
        Me.chkUseRecycleBin.Text = "Delete files to Windows Recycle Bin"
        Me.chkUseRecycleBin.UseVisualStyleBackColor = True
        '
        'chkAutoMinimize
        '
        Me.chkAutoMinimize.AutoSize = True
        Me.chkAutoMinimize.Location = New System.Drawing.Point(16, 136)
        Me.chkAutoMinimize.Name = "chkAutoMinimize"
        Me.chkAutoMinimize.Size = New System.Drawing.Size(189, 17)
        Me.chkAutoMinimize.TabIndex = 3
        Me.chkAutoMinimize.Text = "Auto minimize on add after ""wake"""
        Me.chkAutoMinimize.UseVisualStyleBackColor = True
        Me.chkAutoMinimize.Visible = False
        '
        'chkMinimizeToTray
        '
        Me.chkMinimizeToTray.AutoSize = True
        Me.chkMinimizeToTray.Location = New System.Drawing.Point(16, 24)
        Me.chkMinimizeToTray.Name = "chkMinimizeToTray"
        Me.chkMinimizeToTray.Size = New System.Drawing.Size(98, 17)
        Me.chkMinimizeToTray.TabIndex = 0
        Me.chkMinimizeToTray.Text = "Minimize to tray"
        Me.chkMinimizeToTray.UseVisualStyleBackColor = True
        '
        'TabPage_RelatedFiles
        '
        Me.TabPage_RelatedFiles.Controls.Add(Me.RelatedWildcards)
        Me.TabPage_RelatedFiles.Controls.Add(Me.chkRelatedLookInSFV)
        Me.TabPage_RelatedFiles.Controls.Add(Me.chkRelatedAggressive)
        Me.TabPage_RelatedFiles.Controls.Add(Me.GroupBox1)
        Me.TabPage_RelatedFiles.Controls.Add(Me.Label6)
        Me.TabPage_RelatedFiles.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_RelatedFiles.Name = "TabPage_RelatedFiles"
        Me.TabPage_RelatedFiles.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_RelatedFiles.Size = New System.Drawing.Size(600, 368)
        Me.TabPage_RelatedFiles.TabIndex = 3
        Me.TabPage_RelatedFiles.Text = "Related Files"
        Me.TabPage_RelatedFiles.UseVisualStyleBackColor = True
        '
        'RelatedWildcards
        '
        Me.RelatedWildcards.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.RelatedWildcards.ElementName = "Wildcard"
        Me.RelatedWildcards.Location = New System.Drawing.Point(16, 176)
        Me.RelatedWildcards.Name = "RelatedWildcards"
        Me.RelatedWildcards.ShowExamples = True
        Me.RelatedWildcards.Size = New System.Drawing.Size(232, 184)
        Me.RelatedWildcards.Sorted = True
        Me.RelatedWildcards.TabIndex = 18
        Me.RelatedWildcards.UpDownButtons = False
        '
        'chkRelatedLookInSFV
        '
        Me.chkRelatedLookInSFV.AutoSize = True
        Me.chkRelatedLookInSFV.Location = New System.Drawing.Point(272, 200)
        Me.chkRelatedLookInSFV.Name = "chkRelatedLookInSFV"
        Me.chkRelatedLookInSFV.Size = New System.Drawing.Size(195, 17)
        Me.chkRelatedLookInSFV.TabIndex = 16
        Me.chkRelatedLookInSFV.Text = "Also look in SFV files for related files"
        Me.chkRelatedLookInSFV.UseVisualStyleBackColor = True
        '
        'chkRelatedAggressive
        '
        Me.chkRelatedAggressive.AutoSize = True
        Me.chkRelatedAggressive.Location = New System.Drawing.Point(272, 176)
        Me.chkRelatedAggressive.Name = "chkRelatedAggressive"
        Me.chkRelatedAggressive.Size = New System.Drawing.Size(160, 17)
        Me.chkRelatedAggressive.TabIndex = 15
        Me.chkRelatedAggressive.Text = "Use more aggressive search"
        Me.chkRelatedAggressive.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.Label24)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(576, 144)
        Me.GroupBox1.TabIndex = 7
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "WARNING"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(16, 64)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(482, 13)
        Me.Label24.TabIndex = 4
        Me.Label24.Text = "Related files will only be used if ""Also copy/move related files"" is checked in j" & _
            "ob options and monitors"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(16, 112)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(391, 13)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "Please change the settings with caution and only if you know what you are doing."
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(16, 40)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(247, 13)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "This can be nfo, jpg, txt, doc, etc. files for example."
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(16, 24)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(482, 13)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "PAR Buddy supports ""related files"" which are files not included in the PAR2 set b" & _
            "ut related to the set."
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(16, 88)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(445, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Below you can configure which related files to look for and how flexible the sear" & _
            "ch should be."
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(16, 160)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(57, 13)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "Wildcards:"
        '
        'TabPage_UnwantedFiles
        '
        Me.TabPage_UnwantedFiles.Controls.Add(Me.UnwantedFiles)
        Me.TabPage_UnwantedFiles.Controls.Add(Me.chkUnwantedDoFullCleanupInDestination)
        Me.TabPage_UnwantedFiles.Controls.Add(Me.chkUnwantedDoFullCleanupInSource)
        Me.TabPage_UnwantedFiles.Controls.Add(Me.chkUnwantedCleanupAggressive)
        Me.TabPage_UnwantedFiles.Controls.Add(Me.GroupBox2)
        Me.TabPage_UnwantedFiles.Controls.Add(Me.Label11)
        Me.TabPage_UnwantedFiles.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_UnwantedFiles.Name = "TabPage_UnwantedFiles"
        Me.TabPage_UnwantedFiles.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_UnwantedFiles.Size = New System.Drawing.Size(600, 368)
        Me.TabPage_UnwantedFiles.TabIndex = 6
        Me.TabPage_UnwantedFiles.Text = "Unwanted Files"
        Me.TabPage_UnwantedFiles.UseVisualStyleBackColor = True
        '
        'UnwantedFiles
        '
        Me.UnwantedFiles.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.UnwantedFiles.ElementName = "Wildcard"
        Me.UnwantedFiles.Location = New System.Drawing.Point(16, 176)
        Me.UnwantedFiles.Name = "UnwantedFiles"
        Me.UnwantedFiles.ShowExamples = True
        Me.UnwantedFiles.Size = New System.Drawing.Size(232, 184)
        Me.UnwantedFiles.Sorted = True
        Me.UnwantedFiles.TabIndex = 17
        Me.UnwantedFiles.UpDownButtons = False
        '
        'chkUnwantedDoFullCleanupInDestination
        '
        Me.chkUnwantedDoFullCleanupInDestination.AutoSize = True
        Me.chkUnwantedDoFullCleanupInDestination.Location = New System.Drawing.Point(272, 224)
        Me.chkUnwantedDoFullCleanupInDestination.Name = "chkUnwantedDoFullCleanupInDestination"
        Me.chkUnwantedDoFullCleanupInDestination.Size = New System.Drawing.Size(284, 17)
        Me.chkUnwantedDoFullCleanupInDestination.TabIndex = 16
        Me.chkUnwantedDoFullCleanupInDestination.Text = "Do full cleanup in destination folders (use wilth caution)"
        Me.chkUnwantedDoFullCleanupInDestination.UseVisualStyleBackColor = True
        '
        'chkUnwantedDoFullCleanupInSource
        '
        Me.chkUnwantedDoFullCleanupInSource.AutoSize = True
        Me.chkUnwantedDoFullCleanupInSource.Location = New System.Drawing.Point(272, 200)
        Me.chkUnwantedDoFullCleanupInSource.Name = "chkUnwantedDoFullCleanupInSource"
        Me.chkUnwantedDoFullCleanupInSource.Size = New System.Drawing.Size(265, 17)
        Me.chkUnwantedDoFullCleanupInSource.TabIndex = 15
        Me.chkUnwantedDoFullCleanupInSource.Text = "Do full cleanup in source folders (use wilth caution)"
        Me.chkUnwantedDoFullCleanupInSource.UseVisualStyleBackColor = True
        '
        'chkUnwantedCleanupAggressive
        '
        Me.chkUnwantedCleanupAggressive.AutoSize = True
        Me.chkUnwantedCleanupAggressive.Location = New System.Drawing.Point(272, 176)
        Me.chkUnwantedCleanupAggressive.Name = "chkUnwantedCleanupAggressive"
        Me.chkUnwantedCleanupAggressive.Size = New System.Drawing.Size(160, 17)
        Me.chkUnwantedCleanupAggressive.TabIndex = 14
        Me.chkUnwantedCleanupAggressive.Text = "Use more aggressive search"
        Me.chkUnwantedCleanupAggressive.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.Label25)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(576, 144)
        Me.GroupBox2.TabIndex = 13
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "WARNING"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(16, 64)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(475, 13)
        Me.Label25.TabIndex = 5
        Me.Label25.Text = "Unwanted files will only be deleted if ""Delete unwanted files"" is checked in job o" & _
            "ptions and monitors"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(16, 112)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(391, 13)
        Me.Label7.TabIndex = 3
        Me.Label7.Text = "Please change the settings with caution and only if you know what you are doing."
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(16, 40)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(172, 13)
        Me.Label8.TabIndex = 2
        Me.Label8.Text = "For example this can be temp. files."
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(16, 24)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(432, 13)
        Me.Label9.TabIndex = 1
        Me.Label9.Text = "PAR Buddy is able to delete unwanted files which are not needed after a repair or" & _
            " unpack."
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(16, 88)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(464, 13)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "Below you can configure which files should be deleted and how aggressivly the sea" & _
            "ch should be."
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(16, 160)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(57, 13)
        Me.Label11.TabIndex = 10
        Me.Label11.Text = "Wildcards:"
        '
        'TabPage_SpamDetection
        '
        Me.TabPage_SpamDetection.Controls.Add(Me.chkAntiSpamRAR)
        Me.TabPage_SpamDetection.Controls.Add(Me.Label37)
        Me.TabPage_SpamDetection.Controls.Add(Me.GroupBox6)
        Me.TabPage_SpamDetection.Controls.Add(Me.SpamWildcards)
        Me.TabPage_SpamDetection.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_SpamDetection.Name = "TabPage_SpamDetection"
        Me.TabPage_SpamDetection.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_SpamDetection.Size = New System.Drawing.Size(600, 368)
        Me.TabPage_SpamDetection.TabIndex = 13
        Me.TabPage_SpamDetection.Text = "Anti-Spam"
        Me.TabPage_SpamDetection.UseVisualStyleBackColor = True
        '
        'chkAntiSpamRAR
        '
        Me.chkAntiSpamRAR.AutoSize = True
        Me.chkAntiSpamRAR.Checked = True
        Me.chkAntiSpamRAR.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAntiSpamRAR.Location = New System.Drawing.Point(272, 152)
        Me.chkAntiSpamRAR.Name = "chkAntiSpamRAR"
        Me.chkAntiSpamRAR.Size = New System.Drawing.Size(127, 17)
        Me.chkAntiSpamRAR.TabIndex = 22
        Me.chkAntiSpamRAR.Text = "Also look in RAR files"
        Me.chkAntiSpamRAR.UseVisualStyleBackColor = True
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(16, 136)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(57, 13)
        Me.Label37.TabIndex = 21
        Me.Label37.Text = "Wildcards:"
        '
        'GroupBox6
        '
        Me.GroupBox6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox6.Controls.Add(Me.Label41)
        Me.GroupBox6.Controls.Add(Me.Label40)
        Me.GroupBox6.Controls.Add(Me.Label39)
        Me.GroupBox6.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(576, 112)
        Me.GroupBox6.TabIndex = 20
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "WARNING"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(16, 88)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(259, 13)
        Me.Label41.TabIndex = 25
        Me.Label41.Text = "Anti-Spam can  be enabled for each job or in monitors"
        '
        'Label40
        '
        Me.Label40.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)), System.Windows.Forms.AnchorStyles)
        Me.Label40.Location = New System.Drawing.Point(16, 48)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(544, 32)
        Me.Label40.TabIndex = 24
        Me.Label40.Text = "PAR Buddy can look for specific files and not move/unpack  the file (including fi" & _
            "les in RAR archives) and mark the set as ""spam"""
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(16, 24)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(504, 13)
        Me.Label39.TabIndex = 23
        Me.Label39.Text = "Some file sets may be fake and/or include files attempting to make a user visit a" & _
            " site to get passwords etc."
        '
        'SpamWildcards
        '
        Me.SpamWildcards.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.SpamWildcards.ElementName = "Wildcard"
        Me.SpamWildcards.Location = New System.Drawing.Point(16, 152)
        Me.SpamWildcards.Name = "SpamWildcards"
        Me.SpamWildcards.ShowExamples = True
        Me.SpamWildcards.Size = New System.Drawing.Size(232, 208)
        Me.SpamWildcards.Sorted = True
        Me.SpamWildcards.TabIndex = 19
        Me.SpamWildcards.UpDownButtons = False
        '
        'TabPage_FileJoining
        '
        Me.TabPage_FileJoining.Controls.Add(Me.Label36)
        Me.TabPage_FileJoining.Controls.Add(Me.Label35)
        Me.TabPage_FileJoining.Controls.Add(Me.NumericUpDown1)
        Me.TabPage_FileJoining.Controls.Add(Me.chkKeepJoinedFilesOnFail)
        Me.TabPage_FileJoining.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_FileJoining.Name = "TabPage_FileJoining"
        Me.TabPage_FileJoining.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_FileJoining.Size = New System.Drawing.Size(600, 368)
        Me.TabPage_FileJoining.TabIndex = 12
        Me.TabPage_FileJoining.Text = "File Joining"
        Me.TabPage_FileJoining.UseVisualStyleBackColor = True
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Enabled = False
        Me.Label36.Location = New System.Drawing.Point(208, 75)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(257, 13)
        Me.Label36.TabIndex = 5
        Me.Label36.Text = "percent   (0=ignore total file size and join if files exists)"
        Me.Label36.Visible = False
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Enabled = False
        Me.Label35.Location = New System.Drawing.Point(16, 75)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(124, 13)
        Me.Label35.TabIndex = 4
        Me.Label35.Text = "Joined file size threshold:"
        Me.Label35.Visible = False
        '
        'NumericUpDown1
        '
        Me.NumericUpDown1.Enabled = False
        Me.NumericUpDown1.Location = New System.Drawing.Point(152, 72)
        Me.NumericUpDown1.Name = "NumericUpDown1"
        Me.NumericUpDown1.Size = New System.Drawing.Size(48, 20)
        Me.NumericUpDown1.TabIndex = 3
        Me.NumericUpDown1.Visible = False
        '
        'chkKeepJoinedFilesOnFail
        '
        Me.chkKeepJoinedFilesOnFail.AutoSize = True
        Me.chkKeepJoinedFilesOnFail.Location = New System.Drawing.Point(16, 24)
        Me.chkKeepJoinedFilesOnFail.Name = "chkKeepJoinedFilesOnFail"
        Me.chkKeepJoinedFilesOnFail.Size = New System.Drawing.Size(144, 17)
        Me.chkKeepJoinedFilesOnFail.TabIndex = 1
        Me.chkKeepJoinedFilesOnFail.Text = "Keep joined files if job fail"
        Me.chkKeepJoinedFilesOnFail.UseVisualStyleBackColor = True
        '
        'TabPage_FolderCover
        '
        Me.TabPage_FolderCover.Controls.Add(Me.CoverWildcards)
        Me.TabPage_FolderCover.Controls.Add(Me.GroupBox5)
        Me.TabPage_FolderCover.Controls.Add(Me.chkCoverUseAny)
        Me.TabPage_FolderCover.Controls.Add(Me.Label28)
        Me.TabPage_FolderCover.Controls.Add(Me.txtCoverFileOut)
        Me.TabPage_FolderCover.Controls.Add(Me.Label27)
        Me.TabPage_FolderCover.Controls.Add(Me.txtCoverFileTypes)
        Me.TabPage_FolderCover.Controls.Add(Me.Label26)
        Me.TabPage_FolderCover.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_FolderCover.Name = "TabPage_FolderCover"
        Me.TabPage_FolderCover.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_FolderCover.Size = New System.Drawing.Size(600, 368)
        Me.TabPage_FolderCover.TabIndex = 10
        Me.TabPage_FolderCover.Text = "Folder Cover"
        Me.TabPage_FolderCover.UseVisualStyleBackColor = True
        '
        'CoverWildcards
        '
        Me.CoverWildcards.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CoverWildcards.ElementName = "Wildcard"
        Me.CoverWildcards.Location = New System.Drawing.Point(368, 160)
        Me.CoverWildcards.Name = "CoverWildcards"
        Me.CoverWildcards.ShowExamples = True
        Me.CoverWildcards.Size = New System.Drawing.Size(218, 200)
        Me.CoverWildcards.Sorted = False
        Me.CoverWildcards.TabIndex = 18
        Me.CoverWildcards.UpDownButtons = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox5.Controls.Add(Me.Label30)
        Me.GroupBox5.Controls.Add(Me.Label29)
        Me.GroupBox5.Controls.Add(Me.Label31)
        Me.GroupBox5.Controls.Add(Me.Label32)
        Me.GroupBox5.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(576, 128)
        Me.GroupBox5.TabIndex = 0
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "INFO"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(16, 88)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(391, 13)
        Me.Label30.TabIndex = 3
        Me.Label30.Text = "Please change the settings with caution and only if you know what you are doing."
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(16, 64)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(538, 13)
        Me.Label29.TabIndex = 2
        Me.Label29.Text = "Cover files will only be created if the ""Make folder cover if possible"" option is" & _
            " checked in job options and monitors"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(16, 40)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(517, 13)
        Me.Label31.TabIndex = 1
        Me.Label31.Text = "Folder cover are used by Windows, file managers, media center, etc. to display a c" & _
            "over for CDs, movies, etc."
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(16, 24)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(449, 13)
        Me.Label32.TabIndex = 0
        Me.Label32.Text = "PAR Buddy is able to create a folder cover file is image file(s) are available in" & _
            " destination folder"
        '
        'chkCoverUseAny
        '
        Me.chkCoverUseAny.AutoSize = True
        Me.chkCoverUseAny.Location = New System.Drawing.Point(24, 240)
        Me.chkCoverUseAny.Name = "chkCoverUseAny"
        Me.chkCoverUseAny.Size = New System.Drawing.Size(233, 17)
        Me.chkCoverUseAny.TabIndex = 5
        Me.chkCoverUseAny.Text = "Use any image file of not matches are found"
        Me.chkCoverUseAny.UseVisualStyleBackColor = True
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(16, 196)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(80, 13)
        Me.Label28.TabIndex = 3
        Me.Label28.Text = "Cover filename:"
        '
        'txtCoverFileOut
        '
        Me.txtCoverFileOut.Location = New System.Drawing.Point(104, 192)
        Me.txtCoverFileOut.Name = "txtCoverFileOut"
        Me.txtCoverFileOut.Size = New System.Drawing.Size(120, 20)
        Me.txtCoverFileOut.TabIndex = 4
        Me.txtCoverFileOut.Text = "folder"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(16, 164)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(54, 13)
        Me.Label27.TabIndex = 1
        Me.Label27.Text = "File types:"
        '
        'txtCoverFileTypes
        '
        Me.txtCoverFileTypes.Location = New System.Drawing.Point(104, 160)
        Me.txtCoverFileTypes.Name = "txtCoverFileTypes"
        Me.txtCoverFileTypes.Size = New System.Drawing.Size(216, 20)
        Me.txtCoverFileTypes.TabIndex = 2
        Me.txtCoverFileTypes.Text = "jpg, jpeg, gif"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(368, 144)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(111, 13)
        Me.Label26.TabIndex = 6
        Me.Label26.Text = "Wildcards and priority:"
        '
        'TabPage_RARFiles
        '
        Me.TabPage_RARFiles.Controls.Add(Me.RARPasswordList)
        Me.TabPage_RARFiles.Controls.Add(Me.chkUseRARPasswordList)
        Me.TabPage_RARFiles.Controls.Add(Me.Label38)
        Me.TabPage_RARFiles.Controls.Add(Me.chkCheckRARs)
        Me.TabPage_RARFiles.Controls.Add(Me.chkUseR01)
        Me.TabPage_RARFiles.Controls.Add(Me.chkIgnore000)
        Me.TabPage_RARFiles.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_RARFiles.Name = "TabPage_RARFiles"
        Me.TabPage_RARFiles.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_RARFiles.Size = New System.Drawing.Size(600, 368)
        Me.TabPage_RARFiles.TabIndex = 4
        Me.TabPage_RARFiles.Text = "RAR Files"
        Me.TabPage_RARFiles.UseVisualStyleBackColor = True
        '
        'RARPasswordList
        '
        Me.RARPasswordList.Location = New System.Drawing.Point(40, 152)
        Me.RARPasswordList.Name = "RARPasswordList"
        Me.RARPasswordList.Size = New System.Drawing.Size(232, 200)
        Me.RARPasswordList.TabIndex = 6
        '
        'chkUseRARPasswordList
        '
        Me.chkUseRARPasswordList.AutoSize = True
        Me.chkUseRARPasswordList.Location = New System.Drawing.Point(24, 112)
        Me.chkUseRARPasswordList.Name = "chkUseRARPasswordList"
        Me.chkUseRARPasswordList.Size = New System.Drawing.Size(266, 17)
        Me.chkUseRARPasswordList.TabIndex = 5
        Me.chkUseRARPasswordList.Text = "Attempt to use password(s) for protected RAR files."
        Me.chkUseRARPasswordList.UseVisualStyleBackColor = True
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(40, 136)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(131, 13)
        Me.Label38.TabIndex = 4
        Me.Label38.Text = "Global RAR Password List"
        '
        'chkCheckRARs
        '
        Me.chkCheckRARs.AutoSize = True
        Me.chkCheckRARs.Enabled = False
        Me.chkCheckRARs.Location = New System.Drawing.Point(24, 72)
        Me.chkCheckRARs.Name = "chkCheckRARs"
        Me.chkCheckRARs.Size = New System.Drawing.Size(212, 17)
        Me.chkCheckRARs.TabIndex = 2
        Me.chkCheckRARs.Text = "Check RAR archives before unpacking"
        Me.chkCheckRARs.UseVisualStyleBackColor = True
        Me.chkCheckRARs.Visible = False
        '
        'chkUseR01
        '
        Me.chkUseR01.AutoSize = True
        Me.chkUseR01.Checked = True
        Me.chkUseR01.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkUseR01.Location = New System.Drawing.Point(24, 48)
        Me.chkUseR01.Name = "chkUseR01"
        Me.chkUseR01.Size = New System.Drawing.Size(285, 17)
        Me.chkUseR01.TabIndex = 1
        Me.chkUseR01.Text = "Use R01 as main file if no matching RAR file is present."
        Me.chkUseR01.UseVisualStyleBackColor = True
        '
        'chkIgnore000
        '
        Me.chkIgnore000.AutoSize = True
        Me.chkIgnore000.Location = New System.Drawing.Point(24, 24)
        Me.chkIgnore000.Name = "chkIgnore000"
        Me.chkIgnore000.Size = New System.Drawing.Size(249, 17)
        Me.chkIgnore000.TabIndex = 0
        Me.chkIgnore000.Text = "Never use 001, 002, 003, etc. files as archives."
        Me.chkIgnore000.UseVisualStyleBackColor = True
        '
        'TabPage_Notifications
        '
        Me.TabPage_Notifications.Controls.Add(Me.Label23)
        Me.TabPage_Notifications.Controls.Add(Me.chkColorCodeNotifications)
        Me.TabPage_Notifications.Controls.Add(Me.Label21)
        Me.TabPage_Notifications.Controls.Add(Me.numOpacity)
        Me.TabPage_Notifications.Controls.Add(Me.chkErrorNotifyPopup)
        Me.TabPage_Notifications.Controls.Add(Me.chkIncompleteNotifyPopup)
        Me.TabPage_Notifications.Controls.Add(Me.chkCompleteNotifyPopup)
        Me.TabPage_Notifications.Controls.Add(Me.chkProgressNotifyPopup)
        Me.TabPage_Notifications.Controls.Add(Me.chkStartNotifyPopup)
        Me.TabPage_Notifications.Controls.Add(Me.GroupBox4)
        Me.TabPage_Notifications.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_Notifications.Name = "TabPage_Notifications"
        Me.TabPage_Notifications.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_Notifications.Size = New System.Drawing.Size(600, 368)
        Me.TabPage_Notifications.TabIndex = 8
        Me.TabPage_Notifications.Text = "Notifications"
        Me.TabPage_Notifications.UseVisualStyleBackColor = True
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(168, 176)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(15, 13)
        Me.Label23.TabIndex = 8
        Me.Label23.Text = "%"
        '
        'chkColorCodeNotifications
        '
        Me.chkColorCodeNotifications.Location = New System.Drawing.Point(16, 136)
        Me.chkColorCodeNotifications.Name = "chkColorCodeNotifications"
        Me.chkColorCodeNotifications.Size = New System.Drawing.Size(488, 24)
        Me.chkColorCodeNotifications.TabIndex = 5
        Me.chkColorCodeNotifications.Text = "Color coded notifications"
        Me.chkColorCodeNotifications.UseVisualStyleBackColor = True
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(16, 176)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(86, 13)
        Me.Label21.TabIndex = 6
        Me.Label21.Text = "Window opacity:"
        '
        'numOpacity
        '
        Me.numOpacity.Location = New System.Drawing.Point(112, 172)
        Me.numOpacity.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.numOpacity.Name = "numOpacity"
        Me.numOpacity.Size = New System.Drawing.Size(48, 20)
        Me.numOpacity.TabIndex = 7
        Me.numOpacity.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'chkErrorNotifyPopup
        '
        Me.chkErrorNotifyPopup.Location = New System.Drawing.Point(16, 112)
        Me.chkErrorNotifyPopup.Name = "chkErrorNotifyPopup"
        Me.chkErrorNotifyPopup.Size = New System.Drawing.Size(264, 24)
        Me.chkErrorNotifyPopup.TabIndex = 4
        Me.chkErrorNotifyPopup.Text = "Show notification for failed jobs and errors"
        Me.chkErrorNotifyPopup.UseVisualStyleBackColor = True
        '
        'chkIncompleteNotifyPopup
        '
        Me.chkIncompleteNotifyPopup.Location = New System.Drawing.Point(16, 88)
        Me.chkIncompleteNotifyPopup.Name = "chkIncompleteNotifyPopup"
        Me.chkIncompleteNotifyPopup.Size = New System.Drawing.Size(272, 24)
        Me.chkIncompleteNotifyPopup.TabIndex = 3
        Me.chkIncompleteNotifyPopup.Text = "Show notification for incomplete jobs"
        Me.chkIncompleteNotifyPopup.UseVisualStyleBackColor = True
        '
        'chkCompleteNotifyPopup
        '
        Me.chkCompleteNotifyPopup.Location = New System.Drawing.Point(16, 64)
        Me.chkCompleteNotifyPopup.Name = "chkCompleteNotifyPopup"
        Me.chkCompleteNotifyPopup.Size = New System.Drawing.Size(336, 24)
        Me.chkCompleteNotifyPopup.TabIndex = 2
        Me.chkCompleteNotifyPopup.Text = "Show notification for complete jobs"
        Me.chkCompleteNotifyPopup.UseVisualStyleBackColor = True
        '
        'chkProgressNotifyPopup
        '
        Me.chkProgressNotifyPopup.Location = New System.Drawing.Point(16, 40)
        Me.chkProgressNotifyPopup.Name = "chkProgressNotifyPopup"
        Me.chkProgressNotifyPopup.Size = New System.Drawing.Size(432, 24)
        Me.chkProgressNotifyPopup.TabIndex = 1
        Me.chkProgressNotifyPopup.Text = "Show notification with progress bar while copying/moving/unpacking files"
        Me.chkProgressNotifyPopup.UseVisualStyleBackColor = True
        '
        'chkStartNotifyPopup
        '
        Me.chkStartNotifyPopup.Location = New System.Drawing.Point(16, 16)
        Me.chkStartNotifyPopup.Name = "chkStartNotifyPopup"
        Me.chkStartNotifyPopup.Size = New System.Drawing.Size(448, 24)
        Me.chkStartNotifyPopup.TabIndex = 0
        Me.chkStartNotifyPopup.Text = "Show notification when jobs start"
        Me.chkStartNotifyPopup.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox4.Controls.Add(Me.butNotifyStartPlay)
        Me.GroupBox4.Controls.Add(Me.Label22)
        Me.GroupBox4.Controls.Add(Me.butNotifyErrorPlay)
        Me.GroupBox4.Controls.Add(Me.butNotifyIncompletePlay)
        Me.GroupBox4.Controls.Add(Me.lstStartSound)
        Me.GroupBox4.Controls.Add(Me.lstErrorSound)
        Me.GroupBox4.Controls.Add(Me.lstIncompleteSound)
        Me.GroupBox4.Controls.Add(Me.butNotifyCompletePlay)
        Me.GroupBox4.Controls.Add(Me.Label17)
        Me.GroupBox4.Controls.Add(Me.Label16)
        Me.GroupBox4.Controls.Add(Me.Label12)
        Me.GroupBox4.Controls.Add(Me.lstCompleteSound)
        Me.GroupBox4.Location = New System.Drawing.Point(16, 216)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(568, 136)
        Me.GroupBox4.TabIndex = 9
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Sound-effects"
        '
        'butNotifyStartPlay
        '
        Me.butNotifyStartPlay.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butNotifyStartPlay.FlatAppearance.BorderSize = 0
        Me.butNotifyStartPlay.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.butNotifyStartPlay.Image = CType(resources.GetObject("butNotifyStartPlay.Image"), System.Drawing.Image)
        Me.butNotifyStartPlay.Location = New System.Drawing.Point(536, 24)
        Me.butNotifyStartPlay.Name = "butNotifyStartPlay"
        Me.butNotifyStartPlay.Size = New System.Drawing.Size(21, 21)
        Me.butNotifyStartPlay.TabIndex = 2
        Me.butNotifyStartPlay.UseVisualStyleBackColor = True
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(16, 28)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(32, 13)
        Me.Label22.TabIndex = 0
        Me.Label22.Text = "Start:"
        '
        'butNotifyErrorPlay
        '
        Me.butNotifyErrorPlay.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butNotifyErrorPlay.FlatAppearance.BorderSize = 0
        Me.butNotifyErrorPlay.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.butNotifyErrorPlay.Image = CType(resources.GetObject("butNotifyErrorPlay.Image"), System.Drawing.Image)
        Me.butNotifyErrorPlay.Location = New System.Drawing.Point(537, 96)
        Me.butNotifyErrorPlay.Name = "butNotifyErrorPlay"
        Me.butNotifyErrorPlay.Size = New System.Drawing.Size(21, 21)
        Me.butNotifyErrorPlay.TabIndex = 11
        Me.butNotifyErrorPlay.UseVisualStyleBackColor = True
        '
        'butNotifyIncompletePlay
        '
        Me.butNotifyIncompletePlay.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butNotifyIncompletePlay.FlatAppearance.BorderSize = 0
        Me.butNotifyIncompletePlay.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.butNotifyIncompletePlay.Image = CType(resources.GetObject("butNotifyIncompletePlay.Image"), System.Drawing.Image)
        Me.butNotifyIncompletePlay.Location = New System.Drawing.Point(537, 72)
        Me.butNotifyIncompletePlay.Name = "butNotifyIncompletePlay"
        Me.butNotifyIncompletePlay.Size = New System.Drawing.Size(21, 21)
        Me.butNotifyIncompletePlay.TabIndex = 8
        Me.butNotifyIncompletePlay.UseVisualStyleBackColor = True
        '
        'lstStartSound
        '
        Me.lstStartSound.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstStartSound.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.lstStartSound.FormattingEnabled = True
        Me.lstStartSound.Location = New System.Drawing.Point(96, 24)
        Me.lstStartSound.Name = "lstStartSound"
        Me.lstStartSound.Size = New System.Drawing.Size(433, 21)
        Me.lstStartSound.Sorted = True
        Me.lstStartSound.TabIndex = 1
        '
        'lstErrorSound
        '
        Me.lstErrorSound.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstErrorSound.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.lstErrorSound.FormattingEnabled = True
        Me.lstErrorSound.Location = New System.Drawing.Point(96, 96)
        Me.lstErrorSound.Name = "lstErrorSound"
        Me.lstErrorSound.Size = New System.Drawing.Size(433, 21)
        Me.lstErrorSound.Sorted = True
        Me.lstErrorSound.TabIndex = 10
        '
        'lstIncompleteSound
        '
        Me.lstIncompleteSound.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstIncompleteSound.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.lstIncompleteSound.FormattingEnabled = True
        Me.lstIncompleteSound.Location = New System.Drawing.Point(96, 72)
        Me.lstIncompleteSound.Name = "lstIncompleteSound"
        Me.lstIncompleteSound.Size = New System.Drawing.Size(433, 21)
        Me.lstIncompleteSound.Sorted = True
        Me.lstIncompleteSound.TabIndex = 7
        '
        'butNotifyCompletePlay
        '
        Me.butNotifyCompletePlay.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butNotifyCompletePlay.FlatAppearance.BorderSize = 0
        Me.butNotifyCompletePlay.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.butNotifyCompletePlay.Image = CType(resources.GetObject("butNotifyCompletePlay.Image"), System.Drawing.Image)
        Me.butNotifyCompletePlay.Location = New System.Drawing.Point(536, 48)
        Me.butNotifyCompletePlay.Name = "butNotifyCompletePlay"
        Me.butNotifyCompletePlay.Size = New System.Drawing.Size(21, 21)
        Me.butNotifyCompletePlay.TabIndex = 5
        Me.butNotifyCompletePlay.UseVisualStyleBackColor = True
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(16, 100)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(38, 13)
        Me.Label17.TabIndex = 9
        Me.Label17.Text = "Failed:"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(16, 76)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(65, 13)
        Me.Label16.TabIndex = 6
        Me.Label16.Text = "Incomplete :"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(16, 52)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(54, 13)
        Me.Label12.TabIndex = 3
        Me.Label12.Text = "Complete:"
        '
        'lstCompleteSound
        '
        Me.lstCompleteSound.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstCompleteSound.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.lstCompleteSound.FormattingEnabled = True
        Me.lstCompleteSound.Location = New System.Drawing.Point(96, 48)
        Me.lstCompleteSound.Name = "lstCompleteSound"
        Me.lstCompleteSound.Size = New System.Drawing.Size(433, 21)
        Me.lstCompleteSound.Sorted = True
        Me.lstCompleteSound.TabIndex = 4
        '
        'TabPage_LogFiles
        '
        Me.TabPage_LogFiles.Controls.Add(Me.butLogPath)
        Me.TabPage_LogFiles.Controls.Add(Me.butDeleteLogFiles)
        Me.TabPage_LogFiles.Controls.Add(Me.Label45)
        Me.TabPage_LogFiles.Controls.Add(Me.txtLogMaxItems)
        Me.TabPage_LogFiles.Controls.Add(Me.Label44)
        Me.TabPage_LogFiles.Controls.Add(Me.Label43)
        Me.TabPage_LogFiles.Controls.Add(Me.lstTheme)
        Me.TabPage_LogFiles.Controls.Add(Me.chkLogErrors)
        Me.TabPage_LogFiles.Controls.Add(Me.chkLogIncomplete)
        Me.TabPage_LogFiles.Controls.Add(Me.txtLogPath)
        Me.TabPage_LogFiles.Controls.Add(Me.chkLogComplete)
        Me.TabPage_LogFiles.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_LogFiles.Name = "TabPage_LogFiles"
        Me.TabPage_LogFiles.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_LogFiles.Size = New System.Drawing.Size(600, 368)
        Me.TabPage_LogFiles.TabIndex = 15
        Me.TabPage_LogFiles.Text = "Log Files"
        Me.TabPage_LogFiles.UseVisualStyleBackColor = True
        '
        'butLogPath
        '
        Me.butLogPath.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butLogPath.FlatAppearance.BorderSize = 0
        Me.butLogPath.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.butLogPath.Image = CType(resources.GetObject("butLogPath.Image"), System.Drawing.Image)
        Me.butLogPath.Location = New System.Drawing.Point(568, 144)
        Me.butLogPath.Name = "butLogPath"
        Me.butLogPath.Size = New System.Drawing.Size(21, 21)
        Me.butLogPath.TabIndex = 18
        Me.butLogPath.UseVisualStyleBackColor = True
        '
        'butDeleteLogFiles
        '
        Me.butDeleteLogFiles.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butDeleteLogFiles.Location = New System.Drawing.Point(488, 336)
        Me.butDeleteLogFiles.Name = "butDeleteLogFiles"
        Me.butDeleteLogFiles.Size = New System.Drawing.Size(104, 23)
        Me.butDeleteLogFiles.TabIndex = 17
        Me.butDeleteLogFiles.Text = "Delete log data..."
        Me.butDeleteLogFiles.UseVisualStyleBackColor = True
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(16, 180)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(60, 13)
        Me.Label45.TabIndex = 16
        Me.Label45.Text = "Max. items:"
        '
        'txtLogMaxItems
        '
        Me.txtLogMaxItems.Location = New System.Drawing.Point(104, 176)
        Me.txtLogMaxItems.Name = "txtLogMaxItems"
        Me.txtLogMaxItems.Size = New System.Drawing.Size(56, 20)
        Me.txtLogMaxItems.TabIndex = 15
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(16, 116)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(43, 13)
        Me.Label44.TabIndex = 14
        Me.Label44.Text = "Theme:"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(16, 148)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(39, 13)
        Me.Label43.TabIndex = 13
        Me.Label43.Text = "Folder:"
        '
        'lstTheme
        '
        Me.lstTheme.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.lstTheme.FormattingEnabled = True
        Me.lstTheme.Location = New System.Drawing.Point(104, 112)
        Me.lstTheme.Name = "lstTheme"
        Me.lstTheme.Size = New System.Drawing.Size(208, 21)
        Me.lstTheme.TabIndex = 12
        '
        'chkLogErrors
        '
        Me.chkLogErrors.AutoSize = True
        Me.chkLogErrors.Location = New System.Drawing.Point(24, 72)
        Me.chkLogErrors.Name = "chkLogErrors"
        Me.chkLogErrors.Size = New System.Drawing.Size(73, 17)
        Me.chkLogErrors.TabIndex = 11
        Me.chkLogErrors.Text = "Log errors"
        Me.chkLogErrors.UseVisualStyleBackColor = True
        '
        'chkLogIncomplete
        '
        Me.chkLogIncomplete.AutoSize = True
        Me.chkLogIncomplete.Location = New System.Drawing.Point(24, 48)
        Me.chkLogIncomplete.Name = "chkLogIncomplete"
        Me.chkLogIncomplete.Size = New System.Drawing.Size(98, 17)
        Me.chkLogIncomplete.TabIndex = 10
        Me.chkLogIncomplete.Text = "Log incomplete"
        Me.chkLogIncomplete.UseVisualStyleBackColor = True
        '
        'txtLogPath
        '
        Me.txtLogPath.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtLogPath.Location = New System.Drawing.Point(104, 144)
        Me.txtLogPath.Name = "txtLogPath"
        Me.txtLogPath.ReadOnly = True
        Me.txtLogPath.Size = New System.Drawing.Size(464, 20)
        Me.txtLogPath.TabIndex = 9
        '
        'chkLogComplete
        '
        Me.chkLogComplete.AutoSize = True
        Me.chkLogComplete.Location = New System.Drawing.Point(24, 24)
        Me.chkLogComplete.Name = "chkLogComplete"
        Me.chkLogComplete.Size = New System.Drawing.Size(90, 17)
        Me.chkLogComplete.TabIndex = 8
        Me.chkLogComplete.Text = "Log complete"
        Me.chkLogComplete.UseVisualStyleBackColor = True
        '
        'TabPage_QuickPAR
        '
        Me.TabPage_QuickPAR.Controls.Add(Me.GroupBox3)
        Me.TabPage_QuickPAR.Controls.Add(Me.butClear)
        Me.TabPage_QuickPAR.Controls.Add(Me.butBrowse)
        Me.TabPage_QuickPAR.Controls.Add(Me.Label1)
        Me.TabPage_QuickPAR.Controls.Add(Me.txtQuickPAR)
        Me.TabPage_QuickPAR.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_QuickPAR.Name = "TabPage_QuickPAR"
        Me.TabPage_QuickPAR.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_QuickPAR.Size = New System.Drawing.Size(600, 368)
        Me.TabPage_QuickPAR.TabIndex = 2
        Me.TabPage_QuickPAR.Text = "QuickPAR"
        Me.TabPage_QuickPAR.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.Controls.Add(Me.LinkLabel2)
        Me.GroupBox3.Controls.Add(Me.Label13)
        Me.GroupBox3.Controls.Add(Me.Label14)
        Me.GroupBox3.Controls.Add(Me.Label15)
        Me.GroupBox3.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(576, 128)
        Me.GroupBox3.TabIndex = 14
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Info"
        '
        'LinkLabel2
        '
        Me.LinkLabel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LinkLabel2.Location = New System.Drawing.Point(8, 96)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(560, 16)
        Me.LinkLabel2.TabIndex = 15
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "Click here to visit the QuickPAR web site"
        Me.LinkLabel2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(16, 40)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(327, 13)
        Me.Label13.TabIndex = 2
        Me.Label13.Text = "launch QuickPAR from PAR Buddy's main window if the user wants."
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(16, 24)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(469, 13)
        Me.Label14.TabIndex = 1
        Me.Label14.Text = "PAR Buddy does not require QuickPAR for checking or repairing PAR2 file sets, but " & _
            "it's possible to"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(16, 64)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(481, 13)
        Me.Label15.TabIndex = 0
        Me.Label15.Text = "This can be useful in the cases where the user want to use QuickPAR or when files " & _
            "has to be joined."
        '
        'butClear
        '
        Me.butClear.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butClear.Location = New System.Drawing.Point(560, 159)
        Me.butClear.Name = "butClear"
        Me.butClear.Size = New System.Drawing.Size(25, 22)
        Me.butClear.TabIndex = 4
        Me.butClear.Text = "C"
        Me.butClear.UseVisualStyleBackColor = True
        '
        'butBrowse
        '
        Me.butBrowse.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butBrowse.Location = New System.Drawing.Point(534, 159)
        Me.butBrowse.Name = "butBrowse"
        Me.butBrowse.Size = New System.Drawing.Size(25, 22)
        Me.butBrowse.TabIndex = 3
        Me.butBrowse.Text = ">"
        Me.butBrowse.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(16, 164)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "QuickPAR location:"
        '
        'txtQuickPAR
        '
        Me.txtQuickPAR.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtQuickPAR.Location = New System.Drawing.Point(128, 160)
        Me.txtQuickPAR.Name = "txtQuickPAR"
        Me.txtQuickPAR.ReadOnly = True
        Me.txtQuickPAR.Size = New System.Drawing.Size(400, 20)
        Me.txtQuickPAR.TabIndex = 0
        '
        'TabPage_FileManager
        '
        Me.TabPage_FileManager.Controls.Add(Me.Label34)
        Me.TabPage_FileManager.Controls.Add(Me.Label33)
        Me.TabPage_FileManager.Controls.Add(Me.txtFileManagerCmdline)
        Me.TabPage_FileManager.Controls.Add(Me.Label20)
        Me.TabPage_FileManager.Controls.Add(Me.butClearFilemanager)
        Me.TabPage_FileManager.Controls.Add(Me.butBrowseFilemanager)
        Me.TabPage_FileManager.Controls.Add(Me.Label18)
        Me.TabPage_FileManager.Controls.Add(Me.txtFileManager)
        Me.TabPage_FileManager.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_FileManager.Name = "TabPage_FileManager"
        Me.TabPage_FileManager.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_FileManager.Size = New System.Drawing.Size(600, 368)
        Me.TabPage_FileManager.TabIndex = 7
        Me.TabPage_FileManager.Text = "File Manager"
        Me.TabPage_FileManager.UseVisualStyleBackColor = True
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(144, 96)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(234, 13)
        Me.Label34.TabIndex = 22
        Me.Label34.Text = "Tip: Leave blank or enter <PATH> to insert path"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(16, 72)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(113, 13)
        Me.Label33.TabIndex = 21
        Me.Label33.Text = "Command-line params:"
        '
        'txtFileManagerCmdline
        '
        Me.txtFileManagerCmdline.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFileManagerCmdline.Location = New System.Drawing.Point(144, 72)
        Me.txtFileManagerCmdline.Name = "txtFileManagerCmdline"
        Me.txtFileManagerCmdline.Size = New System.Drawing.Size(440, 20)
        Me.txtFileManagerCmdline.TabIndex = 20
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(144, 48)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(207, 13)
        Me.Label20.TabIndex = 19
        Me.Label20.Text = "Tip: Leave blank to use Windows Explorer"
        '
        'butClearFilemanager
        '
        Me.butClearFilemanager.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butClearFilemanager.Location = New System.Drawing.Point(560, 23)
        Me.butClearFilemanager.Name = "butClearFilemanager"
        Me.butClearFilemanager.Size = New System.Drawing.Size(25, 22)
        Me.butClearFilemanager.TabIndex = 18
        Me.butClearFilemanager.Text = "C"
        Me.butClearFilemanager.UseVisualStyleBackColor = True
        '
        'butBrowseFilemanager
        '
        Me.butBrowseFilemanager.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butBrowseFilemanager.Location = New System.Drawing.Point(534, 23)
        Me.butBrowseFilemanager.Name = "butBrowseFilemanager"
        Me.butBrowseFilemanager.Size = New System.Drawing.Size(25, 22)
        Me.butBrowseFilemanager.TabIndex = 17
        Me.butBrowseFilemanager.Text = ">"
        Me.butBrowseFilemanager.UseVisualStyleBackColor = True
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(16, 28)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(105, 13)
        Me.Label18.TabIndex = 16
        Me.Label18.Text = "Custom file manager:"
        '
        'txtFileManager
        '
        Me.txtFileManager.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFileManager.Location = New System.Drawing.Point(144, 24)
        Me.txtFileManager.Name = "txtFileManager"
        Me.txtFileManager.ReadOnly = True
        Me.txtFileManager.Size = New System.Drawing.Size(384, 20)
        Me.txtFileManager.TabIndex = 15
        '
        'TabPage_NFOViewer
        '
        Me.TabPage_NFOViewer.Controls.Add(Me.rbNFOExternal)
        Me.TabPage_NFOViewer.Controls.Add(Me.rbNFOInternal)
        Me.TabPage_NFOViewer.Controls.Add(Me.butClearNFOViewer)
        Me.TabPage_NFOViewer.Controls.Add(Me.butBrowseNFOViewer)
        Me.TabPage_NFOViewer.Controls.Add(Me.txtNFOViewer)
        Me.TabPage_NFOViewer.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_NFOViewer.Name = "TabPage_NFOViewer"
        Me.TabPage_NFOViewer.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_NFOViewer.Size = New System.Drawing.Size(600, 368)
        Me.TabPage_NFOViewer.TabIndex = 9
        Me.TabPage_NFOViewer.Text = "NFO viewer"
        Me.TabPage_NFOViewer.UseVisualStyleBackColor = True
        '
        'rbNFOExternal
        '
        Me.rbNFOExternal.AutoSize = True
        Me.rbNFOExternal.Location = New System.Drawing.Point(16, 48)
        Me.rbNFOExternal.Name = "rbNFOExternal"
        Me.rbNFOExternal.Size = New System.Drawing.Size(122, 17)
        Me.rbNFOExternal.TabIndex = 24
        Me.rbNFOExternal.Text = "External NFO viewer"
        Me.rbNFOExternal.UseVisualStyleBackColor = True
        '
        'rbNFOInternal
        '
        Me.rbNFOInternal.AutoSize = True
        Me.rbNFOInternal.Checked = True
        Me.rbNFOInternal.Location = New System.Drawing.Point(16, 24)
        Me.rbNFOInternal.Name = "rbNFOInternal"
        Me.rbNFOInternal.Size = New System.Drawing.Size(157, 17)
        Me.rbNFOInternal.TabIndex = 23
        Me.rbNFOInternal.TabStop = True
        Me.rbNFOInternal.Text = "Internal NFO viewer (simple)"
        Me.rbNFOInternal.UseVisualStyleBackColor = True
        '
        'butClearNFOViewer
        '
        Me.butClearNFOViewer.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butClearNFOViewer.Location = New System.Drawing.Point(560, 71)
        Me.butClearNFOViewer.Name = "butClearNFOViewer"
        Me.butClearNFOViewer.Size = New System.Drawing.Size(25, 22)
        Me.butClearNFOViewer.TabIndex = 22
        Me.butClearNFOViewer.Text = "C"
        Me.butClearNFOViewer.UseVisualStyleBackColor = True
        '
        'butBrowseNFOViewer
        '
        Me.butBrowseNFOViewer.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butBrowseNFOViewer.Location = New System.Drawing.Point(534, 71)
        Me.butBrowseNFOViewer.Name = "butBrowseNFOViewer"
        Me.butBrowseNFOViewer.Size = New System.Drawing.Size(25, 22)
        Me.butBrowseNFOViewer.TabIndex = 21
        Me.butBrowseNFOViewer.Text = ">"
        Me.butBrowseNFOViewer.UseVisualStyleBackColor = True
        '
        'txtNFOViewer
        '
        Me.txtNFOViewer.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtNFOViewer.Location = New System.Drawing.Point(32, 72)
        Me.txtNFOViewer.Name = "txtNFOViewer"
        Me.txtNFOViewer.ReadOnly = True
        Me.txtNFOViewer.Size = New System.Drawing.Size(496, 20)
        Me.txtNFOViewer.TabIndex = 19
        '
        'TabPage_Advanced
        '
        Me.TabPage_Advanced.Controls.Add(Me.chkDisableTestWrite)
        Me.TabPage_Advanced.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_Advanced.Name = "TabPage_Advanced"
        Me.TabPage_Advanced.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_Advanced.Size = New System.Drawing.Size(600, 368)
        Me.TabPage_Advanced.TabIndex = 11
        Me.TabPage_Advanced.Text = "Advanced"
        Me.TabPage_Advanced.UseVisualStyleBackColor = True
        '
        'chkDisableTestWrite
        '
        Me.chkDisableTestWrite.AutoSize = True
        Me.chkDisableTestWrite.Location = New System.Drawing.Point(16, 24)
        Me.chkDisableTestWrite.Name = "chkDisableTestWrite"
        Me.chkDisableTestWrite.Size = New System.Drawing.Size(255, 17)
        Me.chkDisableTestWrite.TabIndex = 3
        Me.chkDisableTestWrite.Text = "Disable test-write before unpacking/moving files."
        Me.chkDisableTestWrite.UseVisualStyleBackColor = True
        '
        'TabPage_Misc
        '
        Me.TabPage_Misc.Controls.Add(Me.chkDebug)
        Me.TabPage_Misc.Controls.Add(Me.txtProgramPath)
        Me.TabPage_Misc.Controls.Add(Me.Label42)
        Me.TabPage_Misc.Controls.Add(Me.txtSettingsPath)
        Me.TabPage_Misc.Controls.Add(Me.Label19)
        Me.TabPage_Misc.Controls.Add(Me.butAssosiate)
        Me.TabPage_Misc.Controls.Add(Me.butClearHist)
        Me.TabPage_Misc.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_Misc.Name = "TabPage_Misc"
        Me.TabPage_Misc.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_Misc.Size = New System.Drawing.Size(600, 368)
        Me.TabPage_Misc.TabIndex = 5
        Me.TabPage_Misc.Text = "Misc"
        Me.TabPage_Misc.UseVisualStyleBackColor = True
        '
        'chkDebug
        '
        Me.chkDebug.AutoSize = True
        Me.chkDebug.Location = New System.Drawing.Point(16, 104)
        Me.chkDebug.Name = "chkDebug"
        Me.chkDebug.Size = New System.Drawing.Size(64, 17)
        Me.chkDebug.TabIndex = 4
        Me.chkDebug.Text = "DEBUG"
        Me.chkDebug.UseVisualStyleBackColor = True
        Me.chkDebug.Visible = False
        '
        'txtProgramPath
        '
        Me.txtProgramPath.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtProgramPath.Location = New System.Drawing.Point(16, 336)
        Me.txtProgramPath.Name = "txtProgramPath"
        Me.txtProgramPath.ReadOnly = True
        Me.txtProgramPath.Size = New System.Drawing.Size(568, 20)
        Me.txtProgramPath.TabIndex = 5
        '
        'Label42
        '
        Me.Label42.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(16, 320)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(73, 13)
        Me.Label42.TabIndex = 4
        Me.Label42.Text = "Program path:"
        '
        'txtSettingsPath
        '
        Me.txtSettingsPath.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSettingsPath.Location = New System.Drawing.Point(16, 288)
        Me.txtSettingsPath.Name = "txtSettingsPath"
        Me.txtSettingsPath.ReadOnly = True
        Me.txtSettingsPath.Size = New System.Drawing.Size(568, 20)
        Me.txtSettingsPath.TabIndex = 3
        '
        'Label19
        '
        Me.Label19.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(16, 272)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(72, 13)
        Me.Label19.TabIndex = 2
        Me.Label19.Text = "Settings path:"
        '
        'butAssosiate
        '
        Me.butAssosiate.Location = New System.Drawing.Point(16, 48)
        Me.butAssosiate.Name = "butAssosiate"
        Me.butAssosiate.Size = New System.Drawing.Size(256, 24)
        Me.butAssosiate.TabIndex = 1
        Me.butAssosiate.Text = "Associate PAR Buddy with PAR2 files..."
        Me.butAssosiate.UseVisualStyleBackColor = True
        '
        'butClearHist
        '
        Me.butClearHist.Location = New System.Drawing.Point(16, 16)
        Me.butClearHist.Name = "butClearHist"
        Me.butClearHist.Size = New System.Drawing.Size(256, 24)
        Me.butClearHist.TabIndex = 0
        Me.butClearHist.Text = "Clear destination folder history..."
        Me.butClearHist.UseVisualStyleBackColor = True
        '
        'TabPage_FolderNormalizer
        '
        Me.TabPage_FolderNormalizer.Controls.Add(Me.chkTrimCharsAfterNum)
        Me.TabPage_FolderNormalizer.Controls.Add(Me.GroupBox7)
        Me.TabPage_FolderNormalizer.Controls.Add(Me.Label46)
        Me.TabPage_FolderNormalizer.Controls.Add(Me.lstFolderNormalizeSuffixes)
        Me.TabPage_FolderNormalizer.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_FolderNormalizer.Name = "TabPage_FolderNormalizer"
        Me.TabPage_FolderNormalizer.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_FolderNormalizer.Size = New System.Drawing.Size(600, 368)
        Me.TabPage_FolderNormalizer.TabIndex = 16
        Me.TabPage_FolderNormalizer.Text = "Folder Normalizer"
        Me.TabPage_FolderNormalizer.UseVisualStyleBackColor = True
        '
        'chkTrimCharsAfterNum
        '
        Me.chkTrimCharsAfterNum.AutoSize = True
        Me.chkTrimCharsAfterNum.Location = New System.Drawing.Point(304, 128)
        Me.chkTrimCharsAfterNum.Name = "chkTrimCharsAfterNum"
        Me.chkTrimCharsAfterNum.Size = New System.Drawing.Size(192, 17)
        Me.chkTrimCharsAfterNum.TabIndex = 22
        Me.chkTrimCharsAfterNum.Text = "Trim 'abcd' characters after number"
        Me.chkTrimCharsAfterNum.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        Me.GroupBox7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox7.Controls.Add(Me.Label47)
        Me.GroupBox7.Controls.Add(Me.Label48)
        Me.GroupBox7.Controls.Add(Me.Label49)
        Me.GroupBox7.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(576, 96)
        Me.GroupBox7.TabIndex = 21
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "WARNING"
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(16, 66)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(286, 13)
        Me.Label47.TabIndex = 25
        Me.Label47.Text = "Folder Normalization can currently only be used in Monitors."
        '
        'Label48
        '
        Me.Label48.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label48.Location = New System.Drawing.Point(16, 45)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(544, 16)
        Me.Label48.TabIndex = 24
        Me.Label48.Text = "Configure the suffixes below which should be deleted from folder names based on s" & _
            "et names."
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(16, 24)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(513, 13)
        Me.Label49.TabIndex = 23
        Me.Label49.Text = "Some file set names may contain unwanted suffixes (cd1, cd2, etc) - PAR Buddy can" & _
            " automaticly trim these."
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(16, 112)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(123, 13)
        Me.Label46.TabIndex = 8
        Me.Label46.Text = "Folder name suffix to trim"
        '
        'lstFolderNormalizeSuffixes
        '
        Me.lstFolderNormalizeSuffixes.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lstFolderNormalizeSuffixes.ElementName = "Suffix"
        Me.lstFolderNormalizeSuffixes.Location = New System.Drawing.Point(16, 128)
        Me.lstFolderNormalizeSuffixes.Name = "lstFolderNormalizeSuffixes"
        Me.lstFolderNormalizeSuffixes.ShowExamples = False
        Me.lstFolderNormalizeSuffixes.Size = New System.Drawing.Size(256, 224)
        Me.lstFolderNormalizeSuffixes.Sorted = False
        Me.lstFolderNormalizeSuffixes.TabIndex = 9
        Me.lstFolderNormalizeSuffixes.UpDownButtons = True
        '
        'TabPage_PAR
        '
        Me.TabPage_PAR.Controls.Add(Me.GroupBox8)
        Me.TabPage_PAR.Controls.Add(Me.Label53)
        Me.TabPage_PAR.Controls.Add(Me.Label52)
        Me.TabPage_PAR.Controls.Add(Me.lstPARApplication)
        Me.TabPage_PAR.Controls.Add(Me.Label51)
        Me.TabPage_PAR.Controls.Add(Me.lstPARProcessPriority)
        Me.TabPage_PAR.Controls.Add(Me.chkUseOldParProcessing)
        Me.TabPage_PAR.Controls.Add(Me.Label50)
        Me.TabPage_PAR.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_PAR.Name = "TabPage_PAR"
        Me.TabPage_PAR.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_PAR.Size = New System.Drawing.Size(600, 368)
        Me.TabPage_PAR.TabIndex = 17
        Me.TabPage_PAR.Text = "PAR Processing"
        Me.TabPage_PAR.UseVisualStyleBackColor = True
        '
        'GroupBox8
        '
        Me.GroupBox8.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox8.Controls.Add(Me.Label55)
        Me.GroupBox8.Controls.Add(Me.Label57)
        Me.GroupBox8.Location = New System.Drawing.Point(8, 16)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(576, 80)
        Me.GroupBox8.TabIndex = 14
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "WARNING"
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(16, 48)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(391, 13)
        Me.Label55.TabIndex = 3
        Me.Label55.Text = "Please change the settings with caution and only if you know what you are doing."
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Location = New System.Drawing.Point(16, 24)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(527, 13)
        Me.Label57.TabIndex = 1
        Me.Label57.Text = "The settings below controls how PAR file processing is performed - changes can aff" & _
            "ect Windows performance."
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(192, 136)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(288, 13)
        Me.Label53.TabIndex = 2
        Me.Label53.Text = "Note: Only use 64 bit version on 64 bit versions of Windows"
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(16, 116)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(86, 13)
        Me.Label52.TabIndex = 0
        Me.Label52.Text = "PAR application:"
        '
        'lstPARApplication
        '
        Me.lstPARApplication.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.lstPARApplication.FormattingEnabled = True
        Me.lstPARApplication.Items.AddRange(New Object() {"par2.exe", "par2_tbb_32bit.exe", "par2_tbb_64bit.exe"})
        Me.lstPARApplication.Location = New System.Drawing.Point(192, 112)
        Me.lstPARApplication.Name = "lstPARApplication"
        Me.lstPARApplication.Size = New System.Drawing.Size(200, 21)
        Me.lstPARApplication.TabIndex = 1
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(192, 192)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(289, 13)
        Me.Label51.TabIndex = 4
        Me.Label51.Text = "Note: Not used when ""Use old PAR processing"" is selected"
        '
        'lstPARProcessPriority
        '
        Me.lstPARProcessPriority.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.lstPARProcessPriority.FormattingEnabled = True
        Me.lstPARProcessPriority.Location = New System.Drawing.Point(192, 168)
        Me.lstPARProcessPriority.Name = "lstPARProcessPriority"
        Me.lstPARProcessPriority.Size = New System.Drawing.Size(200, 21)
        Me.lstPARProcessPriority.TabIndex = 3
        '
        'chkUseOldParProcessing
        '
        Me.chkUseOldParProcessing.AutoSize = True
        Me.chkUseOldParProcessing.Location = New System.Drawing.Point(16, 232)
        Me.chkUseOldParProcessing.Name = "chkUseOldParProcessing"
        Me.chkUseOldParProcessing.Size = New System.Drawing.Size(456, 17)
        Me.chkUseOldParProcessing.TabIndex = 5
        Me.chkUseOldParProcessing.Text = "Use old PAR processing - only use this if PAR Buddy has problems running PAR appli" & _
            "cation"
        Me.chkUseOldParProcessing.UseVisualStyleBackColor = True
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(16, 172)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(159, 13)
        Me.Label50.TabIndex = 2
        Me.Label50.Text = "CPU priority for PAR application:"
        '
        'butOK
        '
        Me.butOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.butOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.butOK.Location = New System.Drawing.Point(8, 413)
        Me.butOK.Name = "butOK"
        Me.butOK.Size = New System.Drawing.Size(72, 24)
        Me.butOK.TabIndex = 1
        Me.butOK.Text = "OK"
        Me.butOK.UseVisualStyleBackColor = True
        '
        'butCancel
        '
        Me.butCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.butCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.butCancel.Location = New System.Drawing.Point(88, 413)
        Me.butCancel.Name = "butCancel"
        Me.butCancel.Size = New System.Drawing.Size(72, 24)
        Me.butCancel.TabIndex = 2
        Me.butCancel.Text = "Cancel"
        Me.butCancel.UseVisualStyleBackColor = True
        '
        'TreeView1
        '
        Me.TreeView1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TreeView1.FullRowSelect = True
        Me.TreeView1.HideSelection = False
        Me.TreeView1.Location = New System.Drawing.Point(8, 8)
        Me.TreeView1.Name = "TreeView1"
        TreeNode1.Name = "GENERAL"
        TreeNode1.Text = "General"
        TreeNode12.Name = "RELATEDFILES"
        TreeNode12.Text = "Related Files"
        TreeNode13.Name = "UNWANTEDFILES"
        TreeNode13.Text = "Unwanted Files"
        TreeNode14.Name = "SPAMDETECTION"
        TreeNode14.Text = "Anti-Spam"
        TreeNode10.Name = "FOLDERCOVER"
        TreeNode10.Text = "Folder Cover"
        TreeNode15.Name = "FOLDERNORMALIZER"
        TreeNode15.Text = "Folder Normalizer"
        TreeNode11.Name = "FILEJOINING"
        TreeNode11.Text = "File Joining"
        TreeNode7.Name = "PAR"
        TreeNode7.Text = "PAR Processing"
        TreeNode6.Name = "RARFILES"
        TreeNode6.Text = "RAR Files"
        TreeNode2.Name = "NOTIFICATIONS"
        TreeNode2.Text = "Notifications"
        TreeNode16.Name = "LOGFILES"
        TreeNode16.Text = "Log Files"
        TreeNode3.Name = "QUICKPAR"
        TreeNode3.Text = "QuickPAR"
        TreeNode4.Name = "FILEMANAGER"
        TreeNode4.Text = "File Manager"
        TreeNode5.Name = "NFOVIEWER"
        TreeNode5.Text = "NFO Viewer"
        TreeNode9.Name = "ADVANCED"
        TreeNode9.Text = "Advanced"
        TreeNode8.Name = "MISC"
        TreeNode8.Text = "Misc"
        Me.TreeView1.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode1, TreeNode12, TreeNode13, TreeNode14, TreeNode10, TreeNode15, TreeNode11, TreeNode7, TreeNode6, TreeNode2, TreeNode16, TreeNode3, TreeNode4, TreeNode5, TreeNode9, TreeNode8})
        Me.TreeView1.ShowRootLines = False
        Me.TreeView1.Size = New System.Drawing.Size(128, 392)
        Me.TreeView1.TabIndex = 3
        '
        'ImageList1
        '
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'frmSettings
        '
        Me.AcceptButton = Me.butOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.butCancel
        Me.ClientSize = New System.Drawing.Size(761, 445)
        Me.Controls.Add(Me.TreeView1)
        Me.Controls.Add(Me.butCancel)
        Me.Controls.Add(Me.butOK)
        Me.Controls.Add(Me.TabControl1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(777, 483)
        Me.Name = "frmSettings"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "PAR Buddy - Settings"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage_General.ResumeLayout(False)
        Me.TabPage_General.PerformLayout()
        Me.TabPage_RelatedFiles.ResumeLayout(False)
        Me.TabPage_RelatedFiles.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabPage_UnwantedFiles.ResumeLayout(False)
        Me.TabPage_UnwantedFiles.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.TabPage_SpamDetection.ResumeLayout(False)
        Me.TabPage_SpamDetection.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.TabPage_FileJoining.ResumeLayout(False)
        Me.TabPage_FileJoining.PerformLayout()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage_FolderCover.ResumeLayout(False)
        Me.TabPage_FolderCover.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.TabPage_RARFiles.ResumeLayout(False)
        Me.TabPage_RARFiles.PerformLayout()
        Me.TabPage_Notifications.ResumeLayout(False)
        Me.TabPage_Notifications.PerformLayout()
        CType(Me.numOpacity, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.TabPage_LogFiles.ResumeLayout(False)
        Me.TabPage_LogFiles.PerformLayout()
        Me.TabPage_QuickPAR.ResumeLayout(False)
        Me.TabPage_QuickPAR.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.TabPage_FileManager.ResumeLayout(False)
        Me.TabPage_FileManager.PerformLayout()
        Me.TabPage_NFOViewer.ResumeLayout(False)
        Me.TabPage_NFOViewer.PerformLayout()
        Me.TabPage_Advanced.ResumeLayout(False)
        Me.TabPage_Advanced.PerformLayout()
        Me.TabPage_Misc.ResumeLayout(False)
        Me.TabPage_Misc.PerformLayout()
        Me.TabPage_FolderNormalizer.ResumeLayout(False)
        Me.TabPage_FolderNormalizer.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.TabPage_PAR.ResumeLayout(False)
        Me.TabPage_PAR.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
