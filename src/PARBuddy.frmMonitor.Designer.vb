<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMonitor
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMonitor))
        Me.butCancel = New System.Windows.Forms.Button
        Me.butOK = New System.Windows.Forms.Button
        Me.FolderDlg = New System.Windows.Forms.FolderBrowserDialog
        Me.TabPage5 = New System.Windows.Forms.TabPage
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.txtAutoClearAgeValue = New System.Windows.Forms.NumericUpDown
        Me.lstAutoClearAgeType = New System.Windows.Forms.ComboBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.txtMinDisplayFilesPrSet = New System.Windows.Forms.TextBox
        Me.chkDelEmptyDirs = New System.Windows.Forms.CheckBox
        Me.txtMaxAgeValue = New System.Windows.Forms.NumericUpDown
        Me.lstMaxAgeType = New System.Windows.Forms.ComboBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.butNotifyCompletePlay = New System.Windows.Forms.Button
        Me.Label13 = New System.Windows.Forms.Label
        Me.lstCompleteSound = New System.Windows.Forms.ComboBox
        Me.txtMinSetNameLength = New System.Windows.Forms.TextBox
        Me.txtMinFilesPrSet = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.chkFlattenAfterUnpack = New System.Windows.Forms.CheckBox
        Me.chkNormalizeFolderName = New System.Windows.Forms.CheckBox
        Me.chkAntiSpam = New System.Windows.Forms.CheckBox
        Me.chkJoinFiles = New System.Windows.Forms.CheckBox
        Me.chkMakeFolderCover = New System.Windows.Forms.CheckBox
        Me.chkNotify = New System.Windows.Forms.CheckBox
        Me.chkPrefixSubfolder = New System.Windows.Forms.CheckBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.butBrowseFolder = New System.Windows.Forms.Button
        Me.lstDestination = New System.Windows.Forms.ComboBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.chkUseDestination = New System.Windows.Forms.CheckBox
        Me.chkCleanupFiles = New System.Windows.Forms.CheckBox
        Me.chkMovesIfUnpackNotPossible = New System.Windows.Forms.CheckBox
        Me.chkDeleteSourceFiles = New System.Windows.Forms.CheckBox
        Me.chkSecFiles = New System.Windows.Forms.CheckBox
        Me.rbCheckRepairUnpack = New System.Windows.Forms.RadioButton
        Me.rbCheckRepairMove = New System.Windows.Forms.RadioButton
        Me.rbCheck = New System.Windows.Forms.RadioButton
        Me.rbCheckRepair = New System.Windows.Forms.RadioButton
        Me.chkCreateSubFolder = New System.Windows.Forms.CheckBox
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.lstFileExclude = New PARBuddy.ucWildcardEditor
        Me.lstFileInclude = New PARBuddy.ucWildcardEditor
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.Label15 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.chkSubFolders = New System.Windows.Forms.CheckBox
        Me.butFolderFilters = New System.Windows.Forms.Button
        Me.lstSubFolderLevels = New System.Windows.Forms.ComboBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.butRemoveFolder = New System.Windows.Forms.Button
        Me.butAddFolder = New System.Windows.Forms.Button
        Me.lstFolders = New System.Windows.Forms.ListBox
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.chkAllowHide = New System.Windows.Forms.CheckBox
        Me.chkAllowInWizard = New System.Windows.Forms.CheckBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.lstPriority = New System.Windows.Forms.ComboBox
        Me.chkAutoCheck = New System.Windows.Forms.CheckBox
        Me.txtDescription = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtMaxRetries = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.lstStartJobAfterMin = New System.Windows.Forms.ComboBox
        Me.lstCheckEveryMin = New System.Windows.Forms.ComboBox
        Me.lstRetryDelayMin = New System.Windows.Forms.ComboBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage6 = New System.Windows.Forms.TabPage
        Me.TabPage7 = New System.Windows.Forms.TabPage
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.ExtraRARPasswordList = New PARBuddy.ucPasswords
        Me.TabPage8 = New System.Windows.Forms.TabPage
        Me.butRelatedImport = New System.Windows.Forms.Button
        Me.chkOverrideRelated = New System.Windows.Forms.CheckBox
        Me.chkRelatedLookInSFV = New System.Windows.Forms.CheckBox
        Me.chkRelatedAggressive = New System.Windows.Forms.CheckBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.RelatedWildcards = New PARBuddy.ucWildcardEditor
        Me.TabPage9 = New System.Windows.Forms.TabPage
        Me.butUnwantedImport = New System.Windows.Forms.Button
        Me.chkOverrideUnwanted = New System.Windows.Forms.CheckBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.chkUnwantedDoFullCleanupInDestination = New System.Windows.Forms.CheckBox
        Me.chkUnwantedDoFullCleanupInSource = New System.Windows.Forms.CheckBox
        Me.chkUnwantedCleanupAggressive = New System.Windows.Forms.CheckBox
        Me.UnwantedWildcards = New PARBuddy.ucWildcardEditor
        Me.TabPage5.SuspendLayout()
        CType(Me.txtAutoClearAgeValue, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMaxAgeValue, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage4.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        Me.TabPage8.SuspendLayout()
        Me.TabPage9.SuspendLayout()
        Me.SuspendLayout()
        '
        'butCancel
        '
        Me.butCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.butCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.butCancel.Location = New System.Drawing.Point(88, 336)
        Me.butCancel.Name = "butCancel"
        Me.butCancel.Size = New System.Drawing.Size(72, 24)
        Me.butCancel.TabIndex = 1
        Me.butCancel.Text = "Cancel"
        Me.butCancel.UseVisualStyleBackColor = True
        '
        'butOK
        '
        Me.butOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.butOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.butOK.Location = New System.Drawing.Point(8, 336)
        Me.butOK.Name = "butOK"
        Me.butOK.Size = New System.Drawing.Size(72, 24)
        Me.butOK.TabIndex = 0
        Me.butOK.Text = "OK"
        Me.butOK.UseVisualStyleBackColor = True
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.Label26)
        Me.TabPage5.Controls.Add(Me.Label25)
        Me.TabPage5.Controls.Add(Me.txtAutoClearAgeValue)
        Me.TabPage5.Controls.Add(Me.lstAutoClearAgeType)
        Me.TabPage5.Controls.Add(Me.Label19)
        Me.TabPage5.Controls.Add(Me.Label18)
        Me.TabPage5.Controls.Add(Me.Label17)
        Me.TabPage5.Controls.Add(Me.txtMinDisplayFilesPrSet)
        Me.TabPage5.Controls.Add(Me.chkDelEmptyDirs)
        Me.TabPage5.Controls.Add(Me.txtMaxAgeValue)
        Me.TabPage5.Controls.Add(Me.lstMaxAgeType)
        Me.TabPage5.Controls.Add(Me.Label14)
        Me.TabPage5.Controls.Add(Me.butNotifyCompletePlay)
        Me.TabPage5.Controls.Add(Me.Label13)
        Me.TabPage5.Controls.Add(Me.lstCompleteSound)
        Me.TabPage5.Controls.Add(Me.txtMinSetNameLength)
        Me.TabPage5.Controls.Add(Me.txtMinFilesPrSet)
        Me.TabPage5.Controls.Add(Me.Label4)
        Me.TabPage5.Controls.Add(Me.Label5)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(603, 292)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "Advanced"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(352, 124)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(184, 13)
        Me.Label26.TabIndex = 18
        Me.Label26.Text = "(Only done if sets are deleted/moved)"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(16, 124)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(165, 13)
        Me.Label25.TabIndex = 11
        Me.Label25.Text = "Auto-clear finished complete sets:"
        '
        'txtAutoClearAgeValue
        '
        Me.txtAutoClearAgeValue.Location = New System.Drawing.Point(192, 120)
        Me.txtAutoClearAgeValue.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.txtAutoClearAgeValue.Name = "txtAutoClearAgeValue"
        Me.txtAutoClearAgeValue.Size = New System.Drawing.Size(56, 20)
        Me.txtAutoClearAgeValue.TabIndex = 12
        '
        'lstAutoClearAgeType
        '
        Me.lstAutoClearAgeType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.lstAutoClearAgeType.FormattingEnabled = True
        Me.lstAutoClearAgeType.Location = New System.Drawing.Point(256, 120)
        Me.lstAutoClearAgeType.Name = "lstAutoClearAgeType"
        Me.lstAutoClearAgeType.Size = New System.Drawing.Size(88, 21)
        Me.lstAutoClearAgeType.TabIndex = 13
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(232, 44)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(267, 13)
        Me.Label19.TabIndex = 4
        Me.Label19.Text = "(Only display sets with a minimum number of PAR2 files)"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(16, 44)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(159, 13)
        Me.Label18.TabIndex = 2
        Me.Label18.Text = "Display sets with min. PAR2 files"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(232, 68)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(300, 13)
        Me.Label17.TabIndex = 7
        Me.Label17.Text = "(Number of PAR2 files before a set will be added to job queue)"
        '
        'txtMinDisplayFilesPrSet
        '
        Me.txtMinDisplayFilesPrSet.Location = New System.Drawing.Point(192, 40)
        Me.txtMinDisplayFilesPrSet.MaxLength = 2
        Me.txtMinDisplayFilesPrSet.Name = "txtMinDisplayFilesPrSet"
        Me.txtMinDisplayFilesPrSet.Size = New System.Drawing.Size(32, 20)
        Me.txtMinDisplayFilesPrSet.TabIndex = 3
        Me.txtMinDisplayFilesPrSet.Text = "1"
        '
        'chkDelEmptyDirs
        '
        Me.chkDelEmptyDirs.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkDelEmptyDirs.Location = New System.Drawing.Point(16, 160)
        Me.chkDelEmptyDirs.Name = "chkDelEmptyDirs"
        Me.chkDelEmptyDirs.Size = New System.Drawing.Size(192, 24)
        Me.chkDelEmptyDirs.TabIndex = 14
        Me.chkDelEmptyDirs.Text = "Delete empty source folders:"
        Me.chkDelEmptyDirs.UseVisualStyleBackColor = True
        '
        'txtMaxAgeValue
        '
        Me.txtMaxAgeValue.Location = New System.Drawing.Point(192, 96)
        Me.txtMaxAgeValue.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.txtMaxAgeValue.Name = "txtMaxAgeValue"
        Me.txtMaxAgeValue.Size = New System.Drawing.Size(56, 20)
        Me.txtMaxAgeValue.TabIndex = 9
        '
        'lstMaxAgeType
        '
        Me.lstMaxAgeType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.lstMaxAgeType.FormattingEnabled = True
        Me.lstMaxAgeType.Location = New System.Drawing.Point(256, 96)
        Me.lstMaxAgeType.Name = "lstMaxAgeType"
        Me.lstMaxAgeType.Size = New System.Drawing.Size(88, 21)
        Me.lstMaxAgeType.TabIndex = 10
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(16, 100)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(105, 13)
        Me.Label14.TabIndex = 8
        Me.Label14.Text = "Max. PAR2 set age :"
        '
        'butNotifyCompletePlay
        '
        Me.butNotifyCompletePlay.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butNotifyCompletePlay.FlatAppearance.BorderSize = 0
        Me.butNotifyCompletePlay.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.butNotifyCompletePlay.Image = CType(resources.GetObject("butNotifyCompletePlay.Image"), System.Drawing.Image)
        Me.butNotifyCompletePlay.Location = New System.Drawing.Point(566, 192)
        Me.butNotifyCompletePlay.Name = "butNotifyCompletePlay"
        Me.butNotifyCompletePlay.Size = New System.Drawing.Size(21, 21)
        Me.butNotifyCompletePlay.TabIndex = 17
        Me.butNotifyCompletePlay.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(16, 196)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(134, 13)
        Me.Label13.TabIndex = 15
        Me.Label13.Text = "Custom ""Complete"" sound:"
        '
        'lstCompleteSound
        '
        Me.lstCompleteSound.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstCompleteSound.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.lstCompleteSound.FormattingEnabled = True
        Me.lstCompleteSound.Location = New System.Drawing.Point(192, 192)
        Me.lstCompleteSound.Name = "lstCompleteSound"
        Me.lstCompleteSound.Size = New System.Drawing.Size(372, 21)
        Me.lstCompleteSound.Sorted = True
        Me.lstCompleteSound.TabIndex = 16
        '
        'txtMinSetNameLength
        '
        Me.txtMinSetNameLength.Location = New System.Drawing.Point(192, 16)
        Me.txtMinSetNameLength.MaxLength = 2
        Me.txtMinSetNameLength.Name = "txtMinSetNameLength"
        Me.txtMinSetNameLength.Size = New System.Drawing.Size(32, 20)
        Me.txtMinSetNameLength.TabIndex = 1
        Me.txtMinSetNameLength.Text = "2"
        '
        'txtMinFilesPrSet
        '
        Me.txtMinFilesPrSet.Location = New System.Drawing.Point(192, 64)
        Me.txtMinFilesPrSet.MaxLength = 2
        Me.txtMinFilesPrSet.Name = "txtMinFilesPrSet"
        Me.txtMinFilesPrSet.Size = New System.Drawing.Size(32, 20)
        Me.txtMinFilesPrSet.TabIndex = 6
        Me.txtMinFilesPrSet.Text = "3"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(16, 68)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(131, 13)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "Minimum PAR2 files in set:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(16, 20)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(129, 13)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Minimum set name length:"
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.chkFlattenAfterUnpack)
        Me.TabPage4.Controls.Add(Me.chkNormalizeFolderName)
        Me.TabPage4.Controls.Add(Me.chkAntiSpam)
        Me.TabPage4.Controls.Add(Me.chkJoinFiles)
        Me.TabPage4.Controls.Add(Me.chkMakeFolderCover)
        Me.TabPage4.Controls.Add(Me.chkNotify)
        Me.TabPage4.Controls.Add(Me.chkPrefixSubfolder)
        Me.TabPage4.Controls.Add(Me.Label12)
        Me.TabPage4.Controls.Add(Me.butBrowseFolder)
        Me.TabPage4.Controls.Add(Me.lstDestination)
        Me.TabPage4.Controls.Add(Me.Label11)
        Me.TabPage4.Controls.Add(Me.chkUseDestination)
        Me.TabPage4.Controls.Add(Me.chkCleanupFiles)
        Me.TabPage4.Controls.Add(Me.chkMovesIfUnpackNotPossible)
        Me.TabPage4.Controls.Add(Me.chkDeleteSourceFiles)
        Me.TabPage4.Controls.Add(Me.chkSecFiles)
        Me.TabPage4.Controls.Add(Me.rbCheckRepairUnpack)
        Me.TabPage4.Controls.Add(Me.rbCheckRepairMove)
        Me.TabPage4.Controls.Add(Me.rbCheck)
        Me.TabPage4.Controls.Add(Me.rbCheckRepair)
        Me.TabPage4.Controls.Add(Me.chkCreateSubFolder)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(603, 292)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Job Options"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'chkFlattenAfterUnpack
        '
        Me.chkFlattenAfterUnpack.AutoSize = True
        Me.chkFlattenAfterUnpack.Location = New System.Drawing.Point(328, 102)
        Me.chkFlattenAfterUnpack.Name = "chkFlattenAfterUnpack"
        Me.chkFlattenAfterUnpack.Size = New System.Drawing.Size(218, 17)
        Me.chkFlattenAfterUnpack.TabIndex = 10
        Me.chkFlattenAfterUnpack.Text = "Flatten destination folder after unpacking"
        Me.chkFlattenAfterUnpack.UseVisualStyleBackColor = True
        '
        'chkNormalizeFolderName
        '
        Me.chkNormalizeFolderName.AutoSize = True
        Me.chkNormalizeFolderName.Location = New System.Drawing.Point(104, 256)
        Me.chkNormalizeFolderName.Name = "chkNormalizeFolderName"
        Me.chkNormalizeFolderName.Size = New System.Drawing.Size(232, 17)
        Me.chkNormalizeFolderName.TabIndex = 20
        Me.chkNormalizeFolderName.Text = "Normalize folder name (trim unwanted suffix)"
        Me.chkNormalizeFolderName.UseVisualStyleBackColor = True
        '
        'chkAntiSpam
        '
        Me.chkAntiSpam.AutoSize = True
        Me.chkAntiSpam.Location = New System.Drawing.Point(328, 153)
        Me.chkAntiSpam.Name = "chkAntiSpam"
        Me.chkAntiSpam.Size = New System.Drawing.Size(96, 17)
        Me.chkAntiSpam.TabIndex = 13
        Me.chkAntiSpam.Text = "Use Anti-Spam"
        Me.chkAntiSpam.UseVisualStyleBackColor = True
        '
        'chkJoinFiles
        '
        Me.chkJoinFiles.AutoSize = True
        Me.chkJoinFiles.Location = New System.Drawing.Point(328, 21)
        Me.chkJoinFiles.Name = "chkJoinFiles"
        Me.chkJoinFiles.Size = New System.Drawing.Size(182, 17)
        Me.chkJoinFiles.TabIndex = 5
        Me.chkJoinFiles.Text = "Join missing target files if possible"
        Me.chkJoinFiles.UseVisualStyleBackColor = True
        '
        'chkMakeFolderCover
        '
        Me.chkMakeFolderCover.AutoSize = True
        Me.chkMakeFolderCover.Checked = True
        Me.chkMakeFolderCover.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkMakeFolderCover.Location = New System.Drawing.Point(328, 119)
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
        Me.chkNotify.Location = New System.Drawing.Point(328, 136)
        Me.chkNotify.Name = "chkNotify"
        Me.chkNotify.Size = New System.Drawing.Size(148, 17)
        Me.chkNotify.TabIndex = 12
        Me.chkNotify.Text = "Notify when job is finished"
        Me.chkNotify.UseVisualStyleBackColor = True
        '
        'chkPrefixSubfolder
        '
        Me.chkPrefixSubfolder.AutoSize = True
        Me.chkPrefixSubfolder.Location = New System.Drawing.Point(104, 240)
        Me.chkPrefixSubfolder.Name = "chkPrefixSubfolder"
        Me.chkPrefixSubfolder.Size = New System.Drawing.Size(309, 17)
        Me.chkPrefixSubfolder.TabIndex = 19
        Me.chkPrefixSubfolder.Text = "&Prefix folder name with date and time (yyyy-mm-dd hh.mm.ss)"
        Me.chkPrefixSubfolder.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(16, 21)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(51, 13)
        Me.Label12.TabIndex = 0
        Me.Label12.Text = "Action(s):"
        '
        'butBrowseFolder
        '
        Me.butBrowseFolder.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butBrowseFolder.FlatAppearance.BorderSize = 0
        Me.butBrowseFolder.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.butBrowseFolder.Image = CType(resources.GetObject("butBrowseFolder.Image"), System.Drawing.Image)
        Me.butBrowseFolder.Location = New System.Drawing.Point(566, 197)
        Me.butBrowseFolder.Name = "butBrowseFolder"
        Me.butBrowseFolder.Size = New System.Drawing.Size(21, 21)
        Me.butBrowseFolder.TabIndex = 17
        Me.butBrowseFolder.UseVisualStyleBackColor = True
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
        Me.lstDestination.Location = New System.Drawing.Point(104, 197)
        Me.lstDestination.Name = "lstDestination"
        Me.lstDestination.Size = New System.Drawing.Size(459, 21)
        Me.lstDestination.TabIndex = 16
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(16, 201)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(63, 13)
        Me.Label11.TabIndex = 15
        Me.Label11.Text = "&Destination:"
        '
        'chkUseDestination
        '
        Me.chkUseDestination.AutoSize = True
        Me.chkUseDestination.Checked = True
        Me.chkUseDestination.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkUseDestination.Location = New System.Drawing.Point(104, 180)
        Me.chkUseDestination.Name = "chkUseDestination"
        Me.chkUseDestination.Size = New System.Drawing.Size(194, 17)
        Me.chkUseDestination.TabIndex = 14
        Me.chkUseDestination.Text = "Move/unpack files to &other location"
        Me.chkUseDestination.UseVisualStyleBackColor = True
        '
        'chkCleanupFiles
        '
        Me.chkCleanupFiles.AutoSize = True
        Me.chkCleanupFiles.Checked = True
        Me.chkCleanupFiles.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCleanupFiles.Location = New System.Drawing.Point(328, 53)
        Me.chkCleanupFiles.Name = "chkCleanupFiles"
        Me.chkCleanupFiles.Size = New System.Drawing.Size(128, 17)
        Me.chkCleanupFiles.TabIndex = 7
        Me.chkCleanupFiles.Text = "Delete unwanted files"
        Me.chkCleanupFiles.UseVisualStyleBackColor = True
        '
        'chkMovesIfUnpackNotPossible
        '
        Me.chkMovesIfUnpackNotPossible.AutoSize = True
        Me.chkMovesIfUnpackNotPossible.Checked = True
        Me.chkMovesIfUnpackNotPossible.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkMovesIfUnpackNotPossible.Location = New System.Drawing.Point(328, 85)
        Me.chkMovesIfUnpackNotPossible.Name = "chkMovesIfUnpackNotPossible"
        Me.chkMovesIfUnpackNotPossible.Size = New System.Drawing.Size(201, 17)
        Me.chkMovesIfUnpackNotPossible.TabIndex = 9
        Me.chkMovesIfUnpackNotPossible.Text = "Move files if no valid RARs are found"
        Me.chkMovesIfUnpackNotPossible.UseVisualStyleBackColor = True
        '
        'chkDeleteSourceFiles
        '
        Me.chkDeleteSourceFiles.AutoSize = True
        Me.chkDeleteSourceFiles.Location = New System.Drawing.Point(328, 69)
        Me.chkDeleteSourceFiles.Name = "chkDeleteSourceFiles"
        Me.chkDeleteSourceFiles.Size = New System.Drawing.Size(225, 17)
        Me.chkDeleteSourceFiles.TabIndex = 8
        Me.chkDeleteSourceFiles.Text = "Delete source files after unpacking/joining"
        Me.chkDeleteSourceFiles.UseVisualStyleBackColor = True
        '
        'chkSecFiles
        '
        Me.chkSecFiles.AutoSize = True
        Me.chkSecFiles.Checked = True
        Me.chkSecFiles.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSecFiles.Location = New System.Drawing.Point(328, 37)
        Me.chkSecFiles.Name = "chkSecFiles"
        Me.chkSecFiles.Size = New System.Drawing.Size(159, 17)
        Me.chkSecFiles.TabIndex = 6
        Me.chkSecFiles.Text = "Also copy/move related files"
        Me.chkSecFiles.UseVisualStyleBackColor = True
        '
        'rbCheckRepairUnpack
        '
        Me.rbCheckRepairUnpack.AutoSize = True
        Me.rbCheckRepairUnpack.Location = New System.Drawing.Point(104, 82)
        Me.rbCheckRepairUnpack.Name = "rbCheckRepairUnpack"
        Me.rbCheckRepairUnpack.Size = New System.Drawing.Size(148, 17)
        Me.rbCheckRepairUnpack.TabIndex = 4
        Me.rbCheckRepairUnpack.Text = "Check, repair and &unpack"
        Me.rbCheckRepairUnpack.UseVisualStyleBackColor = True
        '
        'rbCheckRepairMove
        '
        Me.rbCheckRepairMove.AutoSize = True
        Me.rbCheckRepairMove.Checked = True
        Me.rbCheckRepairMove.Location = New System.Drawing.Point(104, 61)
        Me.rbCheckRepairMove.Name = "rbCheckRepairMove"
        Me.rbCheckRepairMove.Size = New System.Drawing.Size(138, 17)
        Me.rbCheckRepairMove.TabIndex = 3
        Me.rbCheckRepairMove.TabStop = True
        Me.rbCheckRepairMove.Text = "Check, repair and &move"
        Me.rbCheckRepairMove.UseVisualStyleBackColor = True
        '
        'rbCheck
        '
        Me.rbCheck.AutoSize = True
        Me.rbCheck.Location = New System.Drawing.Point(104, 19)
        Me.rbCheck.Name = "rbCheck"
        Me.rbCheck.Size = New System.Drawing.Size(78, 17)
        Me.rbCheck.TabIndex = 1
        Me.rbCheck.Text = "&Check only"
        Me.rbCheck.UseVisualStyleBackColor = True
        '
        'rbCheckRepair
        '
        Me.rbCheckRepair.AutoSize = True
        Me.rbCheckRepair.Location = New System.Drawing.Point(104, 40)
        Me.rbCheckRepair.Name = "rbCheckRepair"
        Me.rbCheckRepair.Size = New System.Drawing.Size(106, 17)
        Me.rbCheckRepair.TabIndex = 2
        Me.rbCheckRepair.Text = "Check and &repair"
        Me.rbCheckRepair.UseVisualStyleBackColor = True
        '
        'chkCreateSubFolder
        '
        Me.chkCreateSubFolder.AutoSize = True
        Me.chkCreateSubFolder.Location = New System.Drawing.Point(104, 224)
        Me.chkCreateSubFolder.Name = "chkCreateSubFolder"
        Me.chkCreateSubFolder.Size = New System.Drawing.Size(252, 17)
        Me.chkCreateSubFolder.TabIndex = 18
        Me.chkCreateSubFolder.Text = "Move/unpack files to &sub-folder named after set"
        Me.chkCreateSubFolder.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.lstFileExclude)
        Me.TabPage3.Controls.Add(Me.lstFileInclude)
        Me.TabPage3.Controls.Add(Me.Label7)
        Me.TabPage3.Controls.Add(Me.Label3)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(603, 292)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "File Filters"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'lstFileExclude
        '
        Me.lstFileExclude.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lstFileExclude.ElementName = "Wildcard"
        Me.lstFileExclude.Location = New System.Drawing.Point(296, 24)
        Me.lstFileExclude.Name = "lstFileExclude"
        Me.lstFileExclude.ShowExamples = True
        Me.lstFileExclude.Size = New System.Drawing.Size(264, 256)
        Me.lstFileExclude.Sorted = True
        Me.lstFileExclude.TabIndex = 11
        Me.lstFileExclude.UpDownButtons = False
        '
        'lstFileInclude
        '
        Me.lstFileInclude.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lstFileInclude.ElementName = "Wildcard"
        Me.lstFileInclude.Location = New System.Drawing.Point(8, 24)
        Me.lstFileInclude.Name = "lstFileInclude"
        Me.lstFileInclude.ShowExamples = True
        Me.lstFileInclude.Size = New System.Drawing.Size(264, 256)
        Me.lstFileInclude.Sorted = True
        Me.lstFileInclude.TabIndex = 10
        Me.lstFileInclude.UpDownButtons = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(296, 8)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(69, 13)
        Me.Label7.TabIndex = 5
        Me.Label7.Text = "Exclude files:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(8, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(66, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Include files:"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Label15)
        Me.TabPage2.Controls.Add(Me.GroupBox1)
        Me.TabPage2.Controls.Add(Me.butRemoveFolder)
        Me.TabPage2.Controls.Add(Me.butAddFolder)
        Me.TabPage2.Controls.Add(Me.lstFolders)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(603, 292)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Folder"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(8, 8)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(163, 13)
        Me.Label15.TabIndex = 4
        Me.Label15.Text = "Folder(s) to monitor for PAR files::"
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.chkSubFolders)
        Me.GroupBox1.Controls.Add(Me.butFolderFilters)
        Me.GroupBox1.Controls.Add(Me.lstSubFolderLevels)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 192)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(516, 80)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Sub-folders"
        '
        'chkSubFolders
        '
        Me.chkSubFolders.AutoSize = True
        Me.chkSubFolders.Location = New System.Drawing.Point(8, 24)
        Me.chkSubFolders.Name = "chkSubFolders"
        Me.chkSubFolders.Size = New System.Drawing.Size(161, 17)
        Me.chkSubFolders.TabIndex = 0
        Me.chkSubFolders.Text = "Search for files in sub-folders"
        Me.chkSubFolders.UseVisualStyleBackColor = True
        '
        'butFolderFilters
        '
        Me.butFolderFilters.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butFolderFilters.Location = New System.Drawing.Point(404, 48)
        Me.butFolderFilters.Name = "butFolderFilters"
        Me.butFolderFilters.Size = New System.Drawing.Size(104, 25)
        Me.butFolderFilters.TabIndex = 3
        Me.butFolderFilters.Text = "Sub-folder filters..."
        Me.butFolderFilters.UseVisualStyleBackColor = True
        '
        'lstSubFolderLevels
        '
        Me.lstSubFolderLevels.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.lstSubFolderLevels.FormattingEnabled = True
        Me.lstSubFolderLevels.Items.AddRange(New Object() {"(unlimited)", "1", "2", "3", "4", "5", "6", "7", "8", "9", "10"})
        Me.lstSubFolderLevels.Location = New System.Drawing.Point(128, 52)
        Me.lstSubFolderLevels.Name = "lstSubFolderLevels"
        Me.lstSubFolderLevels.Size = New System.Drawing.Size(64, 21)
        Me.lstSubFolderLevels.TabIndex = 2
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(8, 56)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(112, 13)
        Me.Label16.TabIndex = 1
        Me.Label16.Text = "Max. sub-folder levels:"
        '
        'butRemoveFolder
        '
        Me.butRemoveFolder.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butRemoveFolder.Location = New System.Drawing.Point(525, 48)
        Me.butRemoveFolder.Name = "butRemoveFolder"
        Me.butRemoveFolder.Size = New System.Drawing.Size(64, 24)
        Me.butRemoveFolder.TabIndex = 2
        Me.butRemoveFolder.Text = "Remove"
        Me.butRemoveFolder.UseVisualStyleBackColor = True
        '
        'butAddFolder
        '
        Me.butAddFolder.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butAddFolder.Location = New System.Drawing.Point(525, 24)
        Me.butAddFolder.Name = "butAddFolder"
        Me.butAddFolder.Size = New System.Drawing.Size(64, 24)
        Me.butAddFolder.TabIndex = 1
        Me.butAddFolder.Text = "Add"
        Me.butAddFolder.UseVisualStyleBackColor = True
        '
        'lstFolders
        '
        Me.lstFolders.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstFolders.FormattingEnabled = True
        Me.lstFolders.Location = New System.Drawing.Point(8, 24)
        Me.lstFolders.Name = "lstFolders"
        Me.lstFolders.Size = New System.Drawing.Size(515, 160)
        Me.lstFolders.Sorted = True
        Me.lstFolders.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.chkAllowHide)
        Me.TabPage1.Controls.Add(Me.chkAllowInWizard)
        Me.TabPage1.Controls.Add(Me.Label20)
        Me.TabPage1.Controls.Add(Me.lstPriority)
        Me.TabPage1.Controls.Add(Me.chkAutoCheck)
        Me.TabPage1.Controls.Add(Me.txtDescription)
        Me.TabPage1.Controls.Add(Me.Label8)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(603, 292)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "General"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'chkAllowHide
        '
        Me.chkAllowHide.AutoSize = True
        Me.chkAllowHide.Location = New System.Drawing.Point(120, 144)
        Me.chkAllowHide.Name = "chkAllowHide"
        Me.chkAllowHide.Size = New System.Drawing.Size(185, 17)
        Me.chkAllowHide.TabIndex = 6
        Me.chkAllowHide.Text = "Hide in monitors list when inactive"
        Me.chkAllowHide.UseVisualStyleBackColor = True
        '
        'chkAllowInWizard
        '
        Me.chkAllowInWizard.AutoSize = True
        Me.chkAllowInWizard.Location = New System.Drawing.Point(120, 120)
        Me.chkAllowInWizard.Name = "chkAllowInWizard"
        Me.chkAllowInWizard.Size = New System.Drawing.Size(300, 17)
        Me.chkAllowInWizard.TabIndex = 5
        Me.chkAllowInWizard.Text = "Allow in PAR Wizard and QuickAdd menu in PAR Browser"
        Me.chkAllowInWizard.UseVisualStyleBackColor = True
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(16, 60)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(76, 13)
        Me.Label20.TabIndex = 2
        Me.Label20.Text = "Queue Priority:"
        '
        'lstPriority
        '
        Me.lstPriority.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.lstPriority.FormattingEnabled = True
        Me.lstPriority.Location = New System.Drawing.Point(120, 56)
        Me.lstPriority.MaxDropDownItems = 12
        Me.lstPriority.Name = "lstPriority"
        Me.lstPriority.Size = New System.Drawing.Size(161, 21)
        Me.lstPriority.TabIndex = 3
        '
        'chkAutoCheck
        '
        Me.chkAutoCheck.AutoSize = True
        Me.chkAutoCheck.Location = New System.Drawing.Point(120, 96)
        Me.chkAutoCheck.Name = "chkAutoCheck"
        Me.chkAutoCheck.Size = New System.Drawing.Size(208, 17)
        Me.chkAutoCheck.TabIndex = 4
        Me.chkAutoCheck.Text = "Automatic check for new/changed set"
        Me.chkAutoCheck.UseVisualStyleBackColor = True
        '
        'txtDescription
        '
        Me.txtDescription.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDescription.Location = New System.Drawing.Point(120, 24)
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.Size = New System.Drawing.Size(459, 20)
        Me.txtDescription.TabIndex = 1
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(16, 28)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(63, 13)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "Description:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(216, 100)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(60, 13)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "0 = no retry"
        '
        'txtMaxRetries
        '
        Me.txtMaxRetries.Location = New System.Drawing.Point(160, 96)
        Me.txtMaxRetries.MaxLength = 2
        Me.txtMaxRetries.Name = "txtMaxRetries"
        Me.txtMaxRetries.Size = New System.Drawing.Size(40, 20)
        Me.txtMaxRetries.TabIndex = 11
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(20, 100)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(64, 13)
        Me.Label10.TabIndex = 10
        Me.Label10.Text = "Max. retries:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(20, 52)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(81, 13)
        Me.Label9.TabIndex = 6
        Me.Label9.Text = "Job start delay :"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(20, 28)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(133, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Check for new sets every :"
        '
        'lstStartJobAfterMin
        '
        Me.lstStartJobAfterMin.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.lstStartJobAfterMin.FormattingEnabled = True
        Me.lstStartJobAfterMin.Location = New System.Drawing.Point(160, 48)
        Me.lstStartJobAfterMin.MaxDropDownItems = 12
        Me.lstStartJobAfterMin.Name = "lstStartJobAfterMin"
        Me.lstStartJobAfterMin.Size = New System.Drawing.Size(121, 21)
        Me.lstStartJobAfterMin.TabIndex = 7
        '
        'lstCheckEveryMin
        '
        Me.lstCheckEveryMin.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.lstCheckEveryMin.FormattingEnabled = True
        Me.lstCheckEveryMin.Location = New System.Drawing.Point(160, 24)
        Me.lstCheckEveryMin.MaxDropDownItems = 12
        Me.lstCheckEveryMin.Name = "lstCheckEveryMin"
        Me.lstCheckEveryMin.Size = New System.Drawing.Size(121, 21)
        Me.lstCheckEveryMin.TabIndex = 5
        '
        'lstRetryDelayMin
        '
        Me.lstRetryDelayMin.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.lstRetryDelayMin.FormattingEnabled = True
        Me.lstRetryDelayMin.Location = New System.Drawing.Point(160, 72)
        Me.lstRetryDelayMin.MaxDropDownItems = 12
        Me.lstRetryDelayMin.Name = "lstRetryDelayMin"
        Me.lstRetryDelayMin.Size = New System.Drawing.Size(121, 21)
        Me.lstRetryDelayMin.TabIndex = 9
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(20, 76)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(78, 13)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "Job retry delay:"
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage7)
        Me.TabControl1.Controls.Add(Me.TabPage8)
        Me.TabControl1.Controls.Add(Me.TabPage9)
        Me.TabControl1.Location = New System.Drawing.Point(8, 8)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(611, 318)
        Me.TabControl1.TabIndex = 20
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.lstCheckEveryMin)
        Me.TabPage6.Controls.Add(Me.Label9)
        Me.TabPage6.Controls.Add(Me.Label2)
        Me.TabPage6.Controls.Add(Me.lstStartJobAfterMin)
        Me.TabPage6.Controls.Add(Me.Label1)
        Me.TabPage6.Controls.Add(Me.Label10)
        Me.TabPage6.Controls.Add(Me.Label6)
        Me.TabPage6.Controls.Add(Me.lstRetryDelayMin)
        Me.TabPage6.Controls.Add(Me.txtMaxRetries)
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage6.Size = New System.Drawing.Size(603, 292)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Text = "Schedule"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'TabPage7
        '
        Me.TabPage7.Controls.Add(Me.Label22)
        Me.TabPage7.Controls.Add(Me.Label21)
        Me.TabPage7.Controls.Add(Me.ExtraRARPasswordList)
        Me.TabPage7.Location = New System.Drawing.Point(4, 22)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage7.Size = New System.Drawing.Size(603, 292)
        Me.TabPage7.TabIndex = 6
        Me.TabPage7.Text = "RAR Password List"
        Me.TabPage7.UseVisualStyleBackColor = True
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(16, 24)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(414, 13)
        Me.Label22.TabIndex = 2
        Me.Label22.Text = "The passwords below are used in addition to the Global RAR Password List in Setti" & _
            "ngs"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(16, 56)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(101, 13)
        Me.Label21.TabIndex = 1
        Me.Label21.Text = "RAR Password List:"
        '
        'ExtraRARPasswordList
        '
        Me.ExtraRARPasswordList.Location = New System.Drawing.Point(16, 72)
        Me.ExtraRARPasswordList.Name = "ExtraRARPasswordList"
        Me.ExtraRARPasswordList.Size = New System.Drawing.Size(256, 216)
        Me.ExtraRARPasswordList.TabIndex = 0
        '
        'TabPage8
        '
        Me.TabPage8.Controls.Add(Me.butRelatedImport)
        Me.TabPage8.Controls.Add(Me.chkOverrideRelated)
        Me.TabPage8.Controls.Add(Me.chkRelatedLookInSFV)
        Me.TabPage8.Controls.Add(Me.chkRelatedAggressive)
        Me.TabPage8.Controls.Add(Me.Label23)
        Me.TabPage8.Controls.Add(Me.RelatedWildcards)
        Me.TabPage8.Location = New System.Drawing.Point(4, 22)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage8.Size = New System.Drawing.Size(603, 292)
        Me.TabPage8.TabIndex = 7
        Me.TabPage8.Text = "Related Files"
        Me.TabPage8.UseVisualStyleBackColor = True
        '
        'butRelatedImport
        '
        Me.butRelatedImport.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butRelatedImport.Location = New System.Drawing.Point(440, 256)
        Me.butRelatedImport.Name = "butRelatedImport"
        Me.butRelatedImport.Size = New System.Drawing.Size(152, 23)
        Me.butRelatedImport.TabIndex = 24
        Me.butRelatedImport.Text = "Import Global Wildcards..."
        Me.butRelatedImport.UseVisualStyleBackColor = True
        '
        'chkOverrideRelated
        '
        Me.chkOverrideRelated.AutoSize = True
        Me.chkOverrideRelated.Location = New System.Drawing.Point(16, 16)
        Me.chkOverrideRelated.Name = "chkOverrideRelated"
        Me.chkOverrideRelated.Size = New System.Drawing.Size(210, 17)
        Me.chkOverrideRelated.TabIndex = 23
        Me.chkOverrideRelated.Text = "Override global ""Related Files"" settings"
        Me.chkOverrideRelated.UseVisualStyleBackColor = True
        '
        'chkRelatedLookInSFV
        '
        Me.chkRelatedLookInSFV.AutoSize = True
        Me.chkRelatedLookInSFV.Location = New System.Drawing.Point(272, 88)
        Me.chkRelatedLookInSFV.Name = "chkRelatedLookInSFV"
        Me.chkRelatedLookInSFV.Size = New System.Drawing.Size(195, 17)
        Me.chkRelatedLookInSFV.TabIndex = 21
        Me.chkRelatedLookInSFV.Text = "Also look in SFV files for related files"
        Me.chkRelatedLookInSFV.UseVisualStyleBackColor = True
        '
        'chkRelatedAggressive
        '
        Me.chkRelatedAggressive.AutoSize = True
        Me.chkRelatedAggressive.Location = New System.Drawing.Point(272, 64)
        Me.chkRelatedAggressive.Name = "chkRelatedAggressive"
        Me.chkRelatedAggressive.Size = New System.Drawing.Size(160, 17)
        Me.chkRelatedAggressive.TabIndex = 20
        Me.chkRelatedAggressive.Text = "Use more aggressive search"
        Me.chkRelatedAggressive.UseVisualStyleBackColor = True
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(16, 48)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(57, 13)
        Me.Label23.TabIndex = 19
        Me.Label23.Text = "Wildcards:"
        '
        'RelatedWildcards
        '
        Me.RelatedWildcards.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.RelatedWildcards.ElementName = "Wildcard"
        Me.RelatedWildcards.Location = New System.Drawing.Point(16, 64)
        Me.RelatedWildcards.Name = "RelatedWildcards"
        Me.RelatedWildcards.ShowExamples = True
        Me.RelatedWildcards.Size = New System.Drawing.Size(232, 216)
        Me.RelatedWildcards.Sorted = True
        Me.RelatedWildcards.TabIndex = 22
        Me.RelatedWildcards.UpDownButtons = False
        '
        'TabPage9
        '
        Me.TabPage9.Controls.Add(Me.butUnwantedImport)
        Me.TabPage9.Controls.Add(Me.chkOverrideUnwanted)
        Me.TabPage9.Controls.Add(Me.Label24)
        Me.TabPage9.Controls.Add(Me.chkUnwantedDoFullCleanupInDestination)
        Me.TabPage9.Controls.Add(Me.chkUnwantedDoFullCleanupInSource)
        Me.TabPage9.Controls.Add(Me.chkUnwantedCleanupAggressive)
        Me.TabPage9.Controls.Add(Me.UnwantedWildcards)
        Me.TabPage9.Location = New System.Drawing.Point(4, 22)
        Me.TabPage9.Name = "TabPage9"
        Me.TabPage9.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage9.Size = New System.Drawing.Size(603, 292)
        Me.TabPage9.TabIndex = 8
        Me.TabPage9.Text = "Unwanted Files"
        Me.TabPage9.UseVisualStyleBackColor = True
        '
        'butUnwantedImport
        '
        Me.butUnwantedImport.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butUnwantedImport.Location = New System.Drawing.Point(440, 256)
        Me.butUnwantedImport.Name = "butUnwantedImport"
        Me.butUnwantedImport.Size = New System.Drawing.Size(152, 23)
        Me.butUnwantedImport.TabIndex = 25
        Me.butUnwantedImport.Text = "Import Global Wildcards..."
        Me.butUnwantedImport.UseVisualStyleBackColor = True
        '
        'chkOverrideUnwanted
        '
        Me.chkOverrideUnwanted.AutoSize = True
        Me.chkOverrideUnwanted.Location = New System.Drawing.Point(16, 16)
        Me.chkOverrideUnwanted.Name = "chkOverrideUnwanted"
        Me.chkOverrideUnwanted.Size = New System.Drawing.Size(222, 17)
        Me.chkOverrideUnwanted.TabIndex = 24
        Me.chkOverrideUnwanted.Text = "Override global ""Unwanted Files"" settings"
        Me.chkOverrideUnwanted.UseVisualStyleBackColor = True
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(16, 48)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(57, 13)
        Me.Label24.TabIndex = 22
        Me.Label24.Text = "Wildcards:"
        '
        'chkUnwantedDoFullCleanupInDestination
        '
        Me.chkUnwantedDoFullCleanupInDestination.AutoSize = True
        Me.chkUnwantedDoFullCleanupInDestination.Location = New System.Drawing.Point(272, 112)
        Me.chkUnwantedDoFullCleanupInDestination.Name = "chkUnwantedDoFullCleanupInDestination"
        Me.chkUnwantedDoFullCleanupInDestination.Size = New System.Drawing.Size(284, 17)
        Me.chkUnwantedDoFullCleanupInDestination.TabIndex = 20
        Me.chkUnwantedDoFullCleanupInDestination.Text = "Do full cleanup in destination folders (use wilth caution)"
        Me.chkUnwantedDoFullCleanupInDestination.UseVisualStyleBackColor = True
        '
        'chkUnwantedDoFullCleanupInSource
        '
        Me.chkUnwantedDoFullCleanupInSource.AutoSize = True
        Me.chkUnwantedDoFullCleanupInSource.Location = New System.Drawing.Point(272, 88)
        Me.chkUnwantedDoFullCleanupInSource.Name = "chkUnwantedDoFullCleanupInSource"
        Me.chkUnwantedDoFullCleanupInSource.Size = New System.Drawing.Size(265, 17)
        Me.chkUnwantedDoFullCleanupInSource.TabIndex = 19
        Me.chkUnwantedDoFullCleanupInSource.Text = "Do full cleanup in source folders (use wilth caution)"
        Me.chkUnwantedDoFullCleanupInSource.UseVisualStyleBackColor = True
        '
        'chkUnwantedCleanupAggressive
        '
        Me.chkUnwantedCleanupAggressive.AutoSize = True
        Me.chkUnwantedCleanupAggressive.Location = New System.Drawing.Point(272, 64)
        Me.chkUnwantedCleanupAggressive.Name = "chkUnwantedCleanupAggressive"
        Me.chkUnwantedCleanupAggressive.Size = New System.Drawing.Size(160, 17)
        Me.chkUnwantedCleanupAggressive.TabIndex = 18
        Me.chkUnwantedCleanupAggressive.Text = "Use more aggressive search"
        Me.chkUnwantedCleanupAggressive.UseVisualStyleBackColor = True
        '
        'UnwantedWildcards
        '
        Me.UnwantedWildcards.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.UnwantedWildcards.ElementName = "Wildcard"
        Me.UnwantedWildcards.Location = New System.Drawing.Point(16, 64)
        Me.UnwantedWildcards.Name = "UnwantedWildcards"
        Me.UnwantedWildcards.ShowExamples = True
        Me.UnwantedWildcards.Size = New System.Drawing.Size(232, 216)
        Me.UnwantedWildcards.Sorted = True
        Me.UnwantedWildcards.TabIndex = 21
        Me.UnwantedWildcards.UpDownButtons = False
        '
        'frmMonitor
        '
        Me.AcceptButton = Me.butOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.butCancel
        Me.ClientSize = New System.Drawing.Size(629, 366)
        Me.Controls.Add(Me.butCancel)
        Me.Controls.Add(Me.butOK)
        Me.Controls.Add(Me.TabControl1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMonitor"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Monitor"
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        CType(Me.txtAutoClearAgeValue, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMaxAgeValue, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage6.ResumeLayout(False)
        Me.TabPage6.PerformLayout()
        Me.TabPage7.ResumeLayout(False)
        Me.TabPage7.PerformLayout()
        Me.TabPage8.ResumeLayout(False)
        Me.TabPage8.PerformLayout()
        Me.TabPage9.ResumeLayout(False)
        Me.TabPage9.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents butCancel As System.Windows.Forms.Button
    Friend WithEvents butOK As System.Windows.Forms.Button
    Friend WithEvents FolderDlg As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents butNotifyCompletePlay As System.Windows.Forms.Button
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents lstCompleteSound As System.Windows.Forms.ComboBox
    Friend WithEvents txtMinSetNameLength As System.Windows.Forms.TextBox
    Friend WithEvents txtMinFilesPrSet As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents chkNotify As System.Windows.Forms.CheckBox
    Friend WithEvents chkPrefixSubfolder As System.Windows.Forms.CheckBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents butBrowseFolder As System.Windows.Forms.Button
    Friend WithEvents lstDestination As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents chkUseDestination As System.Windows.Forms.CheckBox
    Friend WithEvents chkCleanupFiles As System.Windows.Forms.CheckBox
    Friend WithEvents chkMovesIfUnpackNotPossible As System.Windows.Forms.CheckBox
    Friend WithEvents chkDeleteSourceFiles As System.Windows.Forms.CheckBox
    Friend WithEvents chkSecFiles As System.Windows.Forms.CheckBox
    Friend WithEvents rbCheckRepairUnpack As System.Windows.Forms.RadioButton
    Friend WithEvents rbCheckRepairMove As System.Windows.Forms.RadioButton
    Friend WithEvents rbCheck As System.Windows.Forms.RadioButton
    Friend WithEvents rbCheckRepair As System.Windows.Forms.RadioButton
    Friend WithEvents chkCreateSubFolder As System.Windows.Forms.CheckBox
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents butFolderFilters As System.Windows.Forms.Button
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents lstSubFolderLevels As System.Windows.Forms.ComboBox
    Friend WithEvents chkSubFolders As System.Windows.Forms.CheckBox
    Friend WithEvents butRemoveFolder As System.Windows.Forms.Button
    Friend WithEvents butAddFolder As System.Windows.Forms.Button
    Friend WithEvents lstFolders As System.Windows.Forms.ListBox
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtMaxRetries As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtDescription As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lstStartJobAfterMin As System.Windows.Forms.ComboBox
    Friend WithEvents lstCheckEveryMin As System.Windows.Forms.ComboBox
    Friend WithEvents lstRetryDelayMin As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents lstMaxAgeType As System.Windows.Forms.ComboBox
    Friend WithEvents txtMaxAgeValue As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkDelEmptyDirs As System.Windows.Forms.CheckBox
    Friend WithEvents chkMakeFolderCover As System.Windows.Forms.CheckBox
    Friend WithEvents chkAutoCheck As System.Windows.Forms.CheckBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtMinDisplayFilesPrSet As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents chkJoinFiles As System.Windows.Forms.CheckBox
    Friend WithEvents lstFileExclude As PARBuddy.ucWildcardEditor
    Friend WithEvents lstFileInclude As PARBuddy.ucWildcardEditor
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents lstPriority As System.Windows.Forms.ComboBox
    Friend WithEvents chkAllowInWizard As System.Windows.Forms.CheckBox
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents chkAntiSpam As System.Windows.Forms.CheckBox
    Friend WithEvents TabPage7 As System.Windows.Forms.TabPage
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents ExtraRARPasswordList As PARBuddy.ucPasswords
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents TabPage8 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage9 As System.Windows.Forms.TabPage
    Friend WithEvents chkOverrideRelated As System.Windows.Forms.CheckBox
    Friend WithEvents RelatedWildcards As PARBuddy.ucWildcardEditor
    Friend WithEvents chkRelatedLookInSFV As System.Windows.Forms.CheckBox
    Friend WithEvents chkRelatedAggressive As System.Windows.Forms.CheckBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents UnwantedWildcards As PARBuddy.ucWildcardEditor
    Friend WithEvents chkUnwantedDoFullCleanupInDestination As System.Windows.Forms.CheckBox
    Friend WithEvents chkUnwantedDoFullCleanupInSource As System.Windows.Forms.CheckBox
    Friend WithEvents chkUnwantedCleanupAggressive As System.Windows.Forms.CheckBox
    Friend WithEvents chkOverrideUnwanted As System.Windows.Forms.CheckBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents butRelatedImport As System.Windows.Forms.Button
    Friend WithEvents butUnwantedImport As System.Windows.Forms.Button
    Friend WithEvents chkNormalizeFolderName As System.Windows.Forms.CheckBox
    Friend WithEvents chkFlattenAfterUnpack As System.Windows.Forms.CheckBox
    Friend WithEvents chkAllowHide As System.Windows.Forms.CheckBox
    Friend WithEvents lstAutoClearAgeType As System.Windows.Forms.ComboBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents txtAutoClearAgeValue As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label26 As System.Windows.Forms.Label
End Class
