''' <summary>
''' Lets the user edit one folder-monitor settings object in a tabbed dialog. The constructor keeps
''' a reference to the settings and loads the folder include and exclude wildcard lists into the
''' form's own lists. The Load handler fills every combo and control from the settings. When a
''' stored value matches no combo entry, it selects a fixed default instead. Enabler recomputes
''' which controls are enabled whenever an action radio button or a governing checkbox changes.
''' butOK_Click stops at the first invalid field and switches to that field's tab; only when every
''' check passes does it write all control values back into the settings and set DialogResult to OK.
''' </summary>
Public Class frmMonitor

    ''' <summary>
    ''' Set only by the constructor. Load reads it so that a new monitor starts with "use
    ''' destination" checked even though its stored destination is empty.
    ''' </summary>
    Private m_bNew As Boolean = False
    ''' <summary>
    ''' The settings being edited. butOK_Click writes to it only after all validation has passed, so
    ''' a rejected OK leaves it unchanged.
    ''' </summary>
    Private m_MonitorSettings As PARBuddyMonitorSettings

    ''' <summary>
    ''' Working lists of folder wildcards. butFolderFilters_Click hands them to the folder filters
    ''' form, and butOK_Click writes them back into m_MonitorSettings; nothing else here reads them.
    ''' </summary>
    Public m_FolderInclude As New ArrayList
    Public m_FolderExclude As New ArrayList

    ''' <summary>
    ''' bNew marks a monitor being created rather than edited. Load uses it only to decide the
    ''' initial state of chkUseDestination.
    ''' </summary>
    Public Sub New(ByVal bNew As Boolean, ByRef oMonitorSettings As PARBuddyMonitorSettings)
        MyBase.New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        m_bNew = bNew
        m_MonitorSettings = oMonitorSettings

        ' work on copies
        CopyArrayListValues(m_MonitorSettings.m_FolderIncludeWildcards, m_FolderInclude)
        CopyArrayListValues(m_MonitorSettings.m_FolderExcludeWildcards, m_FolderExclude)
    End Sub

    ''' <summary>
    ''' Combos are filled before any value is selected in them. ListSounds runs first so that the
    ''' saved sound name at the end can match an item. Enabler runs last so enabled states reflect
    ''' the loaded values rather than the designer defaults.
    ''' </summary>
    Private Sub frmMonitor_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim strFolder As String
        Dim strFile As String
        Dim bFound As Boolean

        ListSounds()

        InitPriorityCombo(lstPriority)
        ' The code treats a False result as "value not in the list". For example, a stored
        ' priority of 0, or a check interval of 12 minutes (InitMinCombo has no 12), falls back to
        ' the default selected on the next line.
        bFound = SelectComboValue(lstPriority, m_MonitorSettings.m_nPriority)
        If Not bFound Then
            SelectComboValue(lstPriority, 3)
        End If

        InitMinCombo(lstCheckEveryMin)
        bFound = SelectComboValue(lstCheckEveryMin, m_MonitorSettings.m_nCheckEveryMin)
        If Not bFound Then
            SelectComboValue(lstCheckEveryMin, 15)
        End If

        InitMinCombo(lstStartJobAfterMin)
        bFound = SelectComboValue(lstStartJobAfterMin, m_MonitorSettings.m_nStartJobAfterMin)
        If Not bFound Then
            SelectComboValue(lstStartJobAfterMin, 5)
        End If

        InitMinCombo(lstRetryDelayMin)
        bFound = SelectComboValue(lstRetryDelayMin, m_MonitorSettings.m_nRetryDelayMin)
        If Not bFound Then
            SelectComboValue(lstRetryDelayMin, 15)
        End If

        lstSubFolderLevels.Items.Clear()
        ' Value 0 stands for "(all)" levels. butOK_Click therefore rejects only values below 0 for
        ' this combo, not 0 itself.
        AddComboValue(lstSubFolderLevels, "(all)", 0)
        AddComboValue(lstSubFolderLevels, "1", 1)
        AddComboValue(lstSubFolderLevels, "2", 2)
        AddComboValue(lstSubFolderLevels, "3", 3)
        AddComboValue(lstSubFolderLevels, "4", 4)
        AddComboValue(lstSubFolderLevels, "5", 5)
        AddComboValue(lstSubFolderLevels, "6", 6)
        AddComboValue(lstSubFolderLevels, "7", 7)
        AddComboValue(lstSubFolderLevels, "8", 8)
        AddComboValue(lstSubFolderLevels, "9", 9)
        AddComboValue(lstSubFolderLevels, "10", 10)
        bFound = SelectComboValue(lstSubFolderLevels, m_MonitorSettings.m_nSubFolderLevels)
        If Not bFound Then
            SelectComboValue(lstSubFolderLevels, 0)
        End If


        ' The spinner is loaded before its unit combo. The combo values 0-3 are cast straight to
        ' PARBuddyMonitorSettings.AgeType in butOK_Click, so these numbers must stay in step with
        ' that enum.
        txtMaxAgeValue.Value = m_MonitorSettings.m_nMaxAgeValue
        lstMaxAgeType.Items.Clear()
        AddComboValue(lstMaxAgeType, "None", 0)
        AddComboValue(lstMaxAgeType, "Minute(s)", 1)
        AddComboValue(lstMaxAgeType, "Hour(s)", 2)
        AddComboValue(lstMaxAgeType, "Day(s)", 3)
        bFound = SelectComboValue(lstMaxAgeType, m_MonitorSettings.m_MaxAgeType)
        If Not bFound Then
            SelectComboValue(lstMaxAgeType, 0)
        End If

        txtAutoClearAgeValue.Value = m_MonitorSettings.m_nAutoClearValue
        lstAutoClearAgeType.Items.Clear()
        AddComboValue(lstAutoClearAgeType, "None", 0)
        AddComboValue(lstAutoClearAgeType, "Minute(s)", 1)
        AddComboValue(lstAutoClearAgeType, "Hour(s)", 2)
        AddComboValue(lstAutoClearAgeType, "Day(s)", 3)
        bFound = SelectComboValue(lstAutoClearAgeType, m_MonitorSettings.m_AutoClearAgeType)
        If Not bFound Then
            SelectComboValue(lstAutoClearAgeType, 0)
        End If


        lstDestination.Items.Clear()
        ' Global destinations get a trailing backslash so they have the same form as the monitor's
        ' own destination, which is also passed through AddBackslash below.
        For Each strFolder In g_Settings.m_Destinations
            lstDestination.Items.Add(AddBackslash(strFolder))
        Next

        txtMaxRetries.Text = m_MonitorSettings.m_nMaxRetries.ToString

        txtDescription.Text = m_MonitorSettings.m_strDescription
        chkAutoCheck.Checked = m_MonitorSettings.m_bAutoCheck
        chkAllowInWizard.Checked = m_MonitorSettings.m_bAllowInWizard
        chkAllowHide.Checked = m_MonitorSettings.m_bAllowHide

        ' Stored folders are trimmed and normalised to a trailing backslash; entries that end up
        ' empty are not shown, so they are dropped on the next OK.
        For Each strFile In m_MonitorSettings.m_Folders
            strFile = AddBackslash(strFile.Trim)
            If strFile <> "" Then
                lstFolders.Items.Add(strFile)
            End If
        Next

        chkSubFolders.Checked = m_MonitorSettings.m_bSubFolders
        ' At most one of these comparisons is true. If m_Job_Actions holds none of the four
        ' values, no radio button is checked and butOK_Click falls back to CheckOnly.
        rbCheck.Checked = m_MonitorSettings.m_Job_Actions = clsQueueItem.QueueItemAction.CheckOnly
        rbCheckRepair.Checked = m_MonitorSettings.m_Job_Actions = clsQueueItem.QueueItemAction.CheckRepair
        rbCheckRepairMove.Checked = m_MonitorSettings.m_Job_Actions = clsQueueItem.QueueItemAction.CheckRepairMove
        rbCheckRepairUnpack.Checked = m_MonitorSettings.m_Job_Actions = clsQueueItem.QueueItemAction.CheckRepairUnpack
        chkJoinFiles.Checked = m_MonitorSettings.m_Job_bJoinFiles
        chkSecFiles.Checked = m_MonitorSettings.m_Job_bRelatedFiles
        chkCleanupFiles.Checked = m_MonitorSettings.m_Job_bCleanupFiles
        chkDeleteSourceFiles.Checked = m_MonitorSettings.m_Job_bDeleteSourceFiles
        chkMovesIfUnpackNotPossible.Checked = m_MonitorSettings.m_Job_bMoveIfUnpackNotPossible
        chkFlattenAfterUnpack.Checked = m_MonitorSettings.m_Job_bFlattenDestAfterUnpack
        chkMakeFolderCover.Checked = m_MonitorSettings.m_Job_bMakeFolderCover

        ' A new monitor always starts with a destination enabled; an existing one only if it
        ' already has a non-empty destination.
        chkUseDestination.Checked = m_bNew Or (m_MonitorSettings.m_strDestination.Length > 0)
        lstDestination.Text = AddBackslash(m_MonitorSettings.m_strDestination)
        chkCreateSubFolder.Checked = m_MonitorSettings.m_bCreateSubFolder
        chkPrefixSubfolder.Checked = m_MonitorSettings.m_bPrefixSubFolder
        chkNormalizeFolderName.Checked = m_MonitorSettings.m_bNormalizeFolderName

        chkNotify.Checked = m_MonitorSettings.m_bNotify
        chkAntiSpam.Checked = m_MonitorSettings.m_bAntiSpam

        lstFileInclude.SetElements(m_MonitorSettings.m_FileIncludeWildcards)
        lstFileExclude.SetElements(m_MonitorSettings.m_FileExcludeWildcards)

        txtMinSetNameLength.Text = m_MonitorSettings.m_nMinSetNameLength.ToString
        txtMinDisplayFilesPrSet.Text = m_MonitorSettings.m_nMinDisplayPARsInSet.ToString
        txtMinFilesPrSet.Text = m_MonitorSettings.m_nMinPARsInSet.ToString
        ' If the saved sound file matches no listed item (for example, it was removed from the
        ' Sounds folder), SelectedIndex stays negative and the display falls back to "(none)".
        lstCompleteSound.Text = m_MonitorSettings.m_strCompleteSound
        If lstCompleteSound.SelectedIndex < 0 Then
            lstCompleteSound.Text = "(none)"
        End If

        chkDelEmptyDirs.Checked = m_MonitorSettings.m_bDeleteEmptySourceFolder

        ExtraRARPasswordList.SetPasswords(m_MonitorSettings.m_ExtraRARPasswordList)

        chkOverrideRelated.Checked = m_MonitorSettings.m_bOverrideRelatedFilesSettings
        RelatedWildcards.SetElements(m_MonitorSettings.m_RelatedFilesSettings.m_Wildcards)
        chkRelatedAggressive.Checked = m_MonitorSettings.m_RelatedFilesSettings.m_bAggressive
        chkRelatedLookInSFV.Checked = m_MonitorSettings.m_RelatedFilesSettings.m_bLookInSFV

        chkOverrideUnwanted.Checked = m_MonitorSettings.m_bOverrideUnwantedFilesSettings
        UnwantedWildcards.SetElements(m_MonitorSettings.m_UnwantedFilesSettings.m_Wildcards)
        chkUnwantedCleanupAggressive.Checked = m_MonitorSettings.m_UnwantedFilesSettings.m_bAggressive
        chkUnwantedDoFullCleanupInSource.Checked = m_MonitorSettings.m_UnwantedFilesSettings.m_bDoFullDeleteInSource
        chkUnwantedDoFullCleanupInDestination.Checked = m_MonitorSettings.m_UnwantedFilesSettings.m_bDoFullDeleteInDestination


        ' Must come after every checkbox and radio button above has been set, since Enabler
        ' derives enabled states from their Checked values.
        Enabler()
    End Sub

    ''' <summary>
    ''' Priorities are listed from highest (5) to lowest (1), with display text from
    ''' Priority2String. Load selects 3 when the stored priority is not one of these.
    ''' </summary>
    Private Sub InitPriorityCombo(ByRef lst As ComboBox)
        lst.Items.Clear()
        AddComboValue(lst, Priority2String(5), 5)
        AddComboValue(lst, Priority2String(4), 4)
        AddComboValue(lst, Priority2String(3), 3)
        AddComboValue(lst, Priority2String(2), 2)
        AddComboValue(lst, Priority2String(1), 1)
    End Sub

    ''' <summary>
    ''' Shared by the check interval, start delay and retry delay combos. Each item's value is in
    ''' minutes, so "1½ hour" stores 90 and "24 hours" stores 1440. All values are positive, so
    ''' butOK_Click's "&lt;= 0" test can only catch a combo with no usable selection.
    ''' </summary>
    Private Sub InitMinCombo(ByRef lst As ComboBox)
        lst.Items.Clear()

        AddComboValue(lst, "1 minute", 1)
        AddComboValue(lst, "2 minutes", 2)
        AddComboValue(lst, "3 minutes", 3)
        AddComboValue(lst, "4 minutes", 4)
        AddComboValue(lst, "5 minutes", 5)
        AddComboValue(lst, "6 minutes", 6)
        AddComboValue(lst, "7 minutes", 7)
        AddComboValue(lst, "8 minutes", 8)
        AddComboValue(lst, "9 minutes", 9)
        AddComboValue(lst, "10 minutes", 10)
        AddComboValue(lst, "15 minutes", 15)
        AddComboValue(lst, "20 minutes", 20)
        AddComboValue(lst, "25 minutes", 25)
        AddComboValue(lst, "30 minutes", 30)
        AddComboValue(lst, "45 minutes", 45)
        AddComboValue(lst, "1 hour", 60)
        AddComboValue(lst, "1½ hour", 90)
        AddComboValue(lst, "2 hours", 120)
        AddComboValue(lst, "2½ hours", 150)
        AddComboValue(lst, "3 hours", 180)
        AddComboValue(lst, "4 hours", 240)
        AddComboValue(lst, "5 hours", 300)
        AddComboValue(lst, "6 hours", 360)
        AddComboValue(lst, "7 hours", 420)
        AddComboValue(lst, "8 hours", 480)
        AddComboValue(lst, "9 hours", 540)
        AddComboValue(lst, "10 hours", 600)
        AddComboValue(lst, "11 hours", 660)
        AddComboValue(lst, "12 hours", 720)
        AddComboValue(lst, "24 hours", 1440)
    End Sub

    ''' <summary>
    ''' Validation order matters: each check switches to the tab holding the bad field, shows a
    ''' message and exits, so only the first problem is reported. No field of m_MonitorSettings is
    ''' touched until every check has passed.
    ''' </summary>
    Private Sub butOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butOK.Click
        Dim strFolder As String
        Dim nMinDisplay As Integer
        Dim nMinFiles As Integer

        Dim nMaxRetries As Integer
        Dim nMinSetNameLength As Integer
        Dim strDestination As String

        ' Reset so that any early Exit Sub below leaves the dialog open; only the last line of
        ' this method sets OK.
        Me.DialogResult = Windows.Forms.DialogResult.None

        ' Automatic checking needs at least one folder to watch.
        If chkAutoCheck.Checked AndAlso (lstFolders.Items.Count = 0) Then
            TabControl1.SelectedIndex = 2
            MsgBox("No folders selected.")
            Exit Sub
        End If

        If GetSelComboValue(lstPriority) <= 0 Then
            TabControl1.SelectedIndex = 0
            MsgBox("Please select 'Priority'.")
            Exit Sub
        End If
        If GetSelComboValue(lstCheckEveryMin) <= 0 Then
            TabControl1.SelectedIndex = 1
            MsgBox("Please select 'Check for new sets every' value.")
            Exit Sub
        End If
        If GetSelComboValue(lstStartJobAfterMin) <= 0 Then
            TabControl1.SelectedIndex = 1
            MsgBox("Please select 'Job start delay' value.")
            Exit Sub
        End If
        If GetSelComboValue(lstRetryDelayMin) <= 0 Then
            TabControl1.SelectedIndex = 1
            MsgBox("Please select 'Job retry delay' value.")
            Exit Sub
        End If
        ' Uses "< 0" rather than "<= 0" because 0 is the valid "(all)" choice.
        If GetSelComboValue(lstSubFolderLevels) < 0 Then
            TabControl1.SelectedIndex = 2
            MsgBox("Please select 'Max. sub-folder levels' value.")
            Exit Sub
        End If

        ' IsNumeric accepts decimals, and CInt then rounds to even, so "2.5" becomes 2 and passes
        ' the 0-99 range check that follows.
        If Not IsNumeric(txtMaxRetries.Text.Trim) Then
            TabControl1.SelectedIndex = 1
            MsgBox("Invalid value entered in 'Max. retries'.")
            Exit Sub
        Else
            nMaxRetries = CInt(txtMaxRetries.Text.Trim)
        End If
        If nMaxRetries < 0 Or nMaxRetries > 99 Then
            TabControl1.SelectedIndex = 1
            MsgBox("Invalid value entered in 'Max. retries'." & ControlChars.Cr & ControlChars.Cr & _
                   "Value must be 0-99.")
            Exit Sub
        End If
        If Not IsNumeric(txtMinSetNameLength.Text.Trim) Then
            TabControl1.SelectedIndex = 5
            MsgBox("Invalid value entered in 'Minimum set name length'.")
            Exit Sub
        Else
            nMinSetNameLength = CInt(txtMinSetNameLength.Text.Trim)
        End If
        ' Name length and both PAR2 counts must be 1-99, while max retries also allows 0.
        If nMinSetNameLength < 1 Or nMinSetNameLength > 99 Then
            TabControl1.SelectedIndex = 5
            MsgBox("Invalid value entered in 'Minimum set name length'." & ControlChars.Cr & ControlChars.Cr & _
                   "Value must be 1-99.")
            Exit Sub
        End If

        If Not IsNumeric(txtMinDisplayFilesPrSet.Text.Trim) Then
            TabControl1.SelectedIndex = 5
            MsgBox("Invalid value entered in 'Display sets with min. PAR2 files'.")
            Exit Sub
        Else
            nMinDisplay = CInt(txtMinDisplayFilesPrSet.Text.Trim)
        End If
        If nMinDisplay < 1 Or nMinDisplay > 99 Then
            TabControl1.SelectedIndex = 5
            MsgBox("Invalid value entered in 'Display sets with min. PAR2 files'." & ControlChars.Cr & ControlChars.Cr & _
                   "Value must be 1-99.")
            Exit Sub
        End If

        If Not IsNumeric(txtMinFilesPrSet.Text.Trim) Then
            TabControl1.SelectedIndex = 5
            MsgBox("Invalid value entered in 'Minimum PAR2 files in set'.")
            Exit Sub
        Else
            nMinFiles = CInt(txtMinFilesPrSet.Text.Trim)
        End If
        If nMinFiles < 1 Or nMinFiles > 99 Then
            TabControl1.SelectedIndex = 5
            MsgBox("Invalid value entered in 'Minimum PAR2 files in set'." & ControlChars.Cr & ControlChars.Cr & _
                   "Value must be 1-99.")
            Exit Sub
        End If

        ' The display threshold may not exceed the minimum file count. For example, display 5 with
        ' minimum 3 saves display as 3, and the textbox is updated to show it.
        If nMinDisplay > nMinFiles Then
            nMinDisplay = nMinFiles
            txtMinDisplayFilesPrSet.Text = nMinDisplay.ToString
        End If

        ' A max-age value is required only when a unit other than None is chosen.
        If (GetSelComboValue(lstMaxAgeType) > 0) AndAlso (txtMaxAgeValue.Value <= 0) Then
            TabControl1.SelectedIndex = 5
            MsgBox("Max. age not entered." & ControlChars.Cr & ControlChars.Cr & _
                   "Value must be 1-999.")
            Exit Sub
        End If

        strDestination = ""
        ' The destination is validated and saved only when its checkbox is both enabled (Move or
        ' Unpack action, per Enabler) and checked; in every other case an empty destination is
        ' saved.
        If chkUseDestination.Enabled AndAlso chkUseDestination.Checked Then
            strDestination = AddBackslash(lstDestination.Text.Trim)
            If strDestination = "" Then
                TabControl1.SelectedIndex = 4
                MsgBox("Please select a destination folder.")
                Exit Sub
            End If

            Me.Cursor = Cursors.WaitCursor
            ' The wait cursor is reset before the prompt so the user is not left with it. Yes
            ' creates the folder and aborts the save if that fails. No saves the missing path
            ' anyway. Cancel aborts without saving.
            If Not IO.Directory.Exists(strDestination) Then
                Me.Cursor = Cursors.Default
                TabControl1.SelectedIndex = 4
                Select Case MsgBox("Selected destination folder does not exist." & ControlChars.Cr & _
                               ControlChars.Cr & _
                               "Create folder now (recommended)?", _
                               MsgBoxStyle.YesNoCancel, _
                               "Create Folder")
                    Case MsgBoxResult.Yes
                        Try
                            IO.Directory.CreateDirectory(strDestination)
                        Catch Ex As Exception
                            MsgBox("Error creating destination folder." & ControlChars.Cr & _
                                   ControlChars.Cr & "Error: " & Ex.Message)
                            Exit Sub
                        End Try

                    Case MsgBoxResult.No

                    Case MsgBoxResult.Cancel
                        Exit Sub

                End Select
            End If

            Me.Cursor = Cursors.Default
        End If

        ' From here to the end there is no further exit, so every setting below is written
        ' together.
        m_MonitorSettings.m_strDescription = txtDescription.Text.Trim
        m_MonitorSettings.m_nPriority = GetSelComboValue(lstPriority)
        m_MonitorSettings.m_bAutoCheck = chkAutoCheck.Checked
        m_MonitorSettings.m_bAllowInWizard = chkAllowInWizard.Checked
        m_MonitorSettings.m_bAllowHide = chkAllowHide.Checked
        m_MonitorSettings.m_nCheckEveryMin = GetSelComboValue(lstCheckEveryMin)
        m_MonitorSettings.m_nStartJobAfterMin = GetSelComboValue(lstStartJobAfterMin)
        m_MonitorSettings.m_nRetryDelayMin = GetSelComboValue(lstRetryDelayMin)
        m_MonitorSettings.m_nMaxRetries = nMaxRetries
        m_MonitorSettings.m_nMinSetNameLength = nMinSetNameLength
        m_MonitorSettings.m_nMinDisplayPARsInSet = nMinDisplay
        m_MonitorSettings.m_nMinPARsInSet = nMinFiles
        m_MonitorSettings.m_bDeleteEmptySourceFolder = chkDelEmptyDirs.Checked

        ' The folder list is replaced wholesale with the list box contents, which already carry
        ' trailing backslashes.
        m_MonitorSettings.m_Folders.Clear()
        For Each strFolder In lstFolders.Items
            m_MonitorSettings.m_Folders.Add(strFolder)
        Next

        m_MonitorSettings.m_bSubFolders = chkSubFolders.Checked
        m_MonitorSettings.m_nSubFolderLevels = GetSelComboValue(lstSubFolderLevels)
        ' CheckOnly is the fallback when no radio button is checked; each following test overrides
        ' it for the checked button.
        m_MonitorSettings.m_Job_Actions = clsQueueItem.QueueItemAction.CheckOnly
        If rbCheck.Checked Then
            m_MonitorSettings.m_Job_Actions = clsQueueItem.QueueItemAction.CheckOnly
        End If
        If rbCheckRepair.Checked Then
            m_MonitorSettings.m_Job_Actions = clsQueueItem.QueueItemAction.CheckRepair
        End If
        If rbCheckRepairMove.Checked Then
            m_MonitorSettings.m_Job_Actions = clsQueueItem.QueueItemAction.CheckRepairMove
        End If
        If rbCheckRepairUnpack.Checked Then
            m_MonitorSettings.m_Job_Actions = clsQueueItem.QueueItemAction.CheckRepairUnpack
        End If
        ' Join is saved as False for CheckOnly even if the box was left ticked, matching Enabler
        ' disabling chkJoinFiles in that mode.
        m_MonitorSettings.m_Job_bJoinFiles = ((m_MonitorSettings.m_Job_Actions <> clsQueueItem.QueueItemAction.CheckOnly) And chkJoinFiles.Checked)
        m_MonitorSettings.m_Job_bRelatedFiles = chkSecFiles.Checked
        m_MonitorSettings.m_Job_bCleanupFiles = chkCleanupFiles.Checked
        ' A disabled box is saved as False regardless of its tick, so an option hidden by the
        ' current action cannot take effect.
        m_MonitorSettings.m_Job_bDeleteSourceFiles = (chkDeleteSourceFiles.Enabled AndAlso chkDeleteSourceFiles.Checked)
        m_MonitorSettings.m_Job_bMoveIfUnpackNotPossible = chkMovesIfUnpackNotPossible.Checked
        m_MonitorSettings.m_Job_bFlattenDestAfterUnpack = chkFlattenAfterUnpack.Checked
        m_MonitorSettings.m_Job_bMakeFolderCover = chkMakeFolderCover.Checked

        m_MonitorSettings.m_strDestination = strDestination

        m_MonitorSettings.m_bCreateSubFolder = (chkCreateSubFolder.Enabled AndAlso chkCreateSubFolder.Checked)
        ' Prefix and normalise depend on the create-subfolder value just saved, so they are False
        ' whenever subfolder creation is off or disabled.
        m_MonitorSettings.m_bPrefixSubFolder = (chkPrefixSubfolder.Checked AndAlso m_MonitorSettings.m_bCreateSubFolder)
        m_MonitorSettings.m_bNormalizeFolderName = (chkNormalizeFolderName.Checked AndAlso m_MonitorSettings.m_bCreateSubFolder)
        m_MonitorSettings.m_bNotify = chkNotify.Checked
        m_MonitorSettings.m_bAntiSpam = chkAntiSpam.Checked

        lstFileInclude.GetElements(m_MonitorSettings.m_FileIncludeWildcards)
        lstFileExclude.GetElements(m_MonitorSettings.m_FileExcludeWildcards)

        ' work on copies
        CopyArrayListValues(m_FolderInclude, m_MonitorSettings.m_FolderIncludeWildcards)
        CopyArrayListValues(m_FolderExclude, m_MonitorSettings.m_FolderExcludeWildcards)

        ' "(none)" is compared case-insensitively and stored as an empty name.
        m_MonitorSettings.m_strCompleteSound = lstCompleteSound.Text
        If m_MonitorSettings.m_strCompleteSound.ToLower = "(none)" Then
            m_MonitorSettings.m_strCompleteSound = ""
        End If

        ' With unit None, the value is forced to 0 whatever the spinner shows, so a disabled age
        ' limit always saves as None with 0.
        If GetSelComboValue(lstMaxAgeType) > 0 Then
            m_MonitorSettings.m_MaxAgeType = CType(GetSelComboValue(lstMaxAgeType), PARBuddyMonitorSettings.AgeType)
            m_MonitorSettings.m_nMaxAgeValue = CLng(txtMaxAgeValue.Value)
        Else
            m_MonitorSettings.m_MaxAgeType = PARBuddyMonitorSettings.AgeType.None
            m_MonitorSettings.m_nMaxAgeValue = 0
        End If


        If GetSelComboValue(lstAutoClearAgeType) > 0 Then
            m_MonitorSettings.m_AutoClearAgeType = CType(GetSelComboValue(lstAutoClearAgeType), PARBuddyMonitorSettings.AgeType)
            m_MonitorSettings.m_nAutoClearValue = CLng(txtAutoClearAgeValue.Value)
        Else
            m_MonitorSettings.m_AutoClearAgeType = PARBuddyMonitorSettings.AgeType.None
            m_MonitorSettings.m_nAutoClearValue = 0
        End If

        ExtraRARPasswordList.GetPasswords(m_MonitorSettings.m_ExtraRARPasswordList)

        m_MonitorSettings.m_bOverrideRelatedFilesSettings = chkOverrideRelated.Checked
        RelatedWildcards.GetElements(m_MonitorSettings.m_RelatedFilesSettings.m_Wildcards)
        m_MonitorSettings.m_RelatedFilesSettings.m_bAggressive = chkRelatedAggressive.Checked
        m_MonitorSettings.m_RelatedFilesSettings.m_bLookInSFV = chkRelatedLookInSFV.Checked

        m_MonitorSettings.m_bOverrideUnwantedFilesSettings = chkOverrideUnwanted.Checked
        UnwantedWildcards.GetElements(m_MonitorSettings.m_UnwantedFilesSettings.m_Wildcards)
        m_MonitorSettings.m_UnwantedFilesSettings.m_bAggressive = chkUnwantedCleanupAggressive.Checked
        m_MonitorSettings.m_UnwantedFilesSettings.m_bDoFullDeleteInSource = chkUnwantedDoFullCleanupInSource.Checked
        m_MonitorSettings.m_UnwantedFilesSettings.m_bDoFullDeleteInDestination = chkUnwantedDoFullCleanupInDestination.Checked


        ' Reached only when every check passed and every setting was written.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    ''' <summary>
    ''' Paths are compared after AddBackslash, so "C:\a" and "C:\a\" count as the same folder. The
    ''' comparison is by exact string, so entries differing only in letter case are both accepted.
    ''' </summary>
    Private Sub butAddFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butAddFolder.Click
        FolderDlg.Description = "Add folder to monitor"
        If FolderDlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
            If lstFolders.Items.Contains(AddBackslash(FolderDlg.SelectedPath)) Then
                MsgBox("Folder allready in list.")
            Else
                lstFolders.Items.Add(AddBackslash(FolderDlg.SelectedPath))
            End If
        End If
    End Sub

    Private Sub butRemoveFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butRemoveFolder.Click
        ' Does nothing when no folder is selected.
        If lstFolders.SelectedIndex < 0 Then Exit Sub
        lstFolders.Items.RemoveAt(lstFolders.SelectedIndex)
    End Sub

    ''' <summary>
    ''' If the typed destination does not exist, browsing starts from the path given by removing the
    ''' trailing backslash and applying GetPathOnly. Errors from that lookup are ignored and leave
    ''' strPath as far as it got.
    ''' </summary>
    Private Sub butBrowseFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butBrowseFolder.Click
        Dim strPath As String = lstDestination.Text
        Try
            If Not IO.Directory.Exists(strPath) Then
                strPath = RemoveBackslash(strPath)
                strPath = AddBackslash(GetPathOnly(strPath))
            End If
        Catch ex As Exception

        End Try

        FolderDlg.Description = "Select Destination"
        FolderDlg.SelectedPath = strPath
        If FolderDlg.ShowDialog = Windows.Forms.DialogResult.OK Then
            lstDestination.Text = AddBackslash(FolderDlg.SelectedPath)
        End If
    End Sub

    ''' <summary>
    ''' Sets only Enabled, never Checked; butOK_Click reads Enabled for several options to decide
    ''' what to save. Destination and subfolder options need the Move or Unpack action, and options
    ''' that act on moved output need a destination or subfolder in use. For example, Unpack with
    ''' "use destination" off but "create subfolder" on gives bUseSubFolder True, so the
    ''' unpack-fallback and flatten options are enabled.
    ''' </summary>
    Private Sub Enabler()
        Dim bEnableDestination As Boolean
        Dim bEnableSubFolders As Boolean
        Dim bUseDestination As Boolean
        Dim bUseSubFolder As Boolean

        ' Both flags currently depend on the same two radio buttons, but they are kept separate so
        ' each group of controls has its own rule.
        bEnableDestination = rbCheckRepairMove.Checked Or rbCheckRepairUnpack.Checked
        bEnableSubFolders = rbCheckRepairMove.Checked Or rbCheckRepairUnpack.Checked
        bUseDestination = bEnableDestination And chkUseDestination.Checked
        bUseSubFolder = bEnableSubFolders And chkCreateSubFolder.Checked

        chkUseDestination.Enabled = bEnableDestination
        lstDestination.Enabled = bUseDestination
        butBrowseFolder.Enabled = bUseDestination
        chkCreateSubFolder.Enabled = bEnableSubFolders
        ' Prefix and normalise need subfolder creation to be both enabled and checked.
        chkPrefixSubfolder.Enabled = chkCreateSubFolder.Enabled And chkCreateSubFolder.Checked
        chkNormalizeFolderName.Enabled = chkCreateSubFolder.Enabled And chkCreateSubFolder.Checked

        chkJoinFiles.Enabled = Not rbCheck.Checked
        chkSecFiles.Enabled = bUseDestination Or bUseSubFolder
        chkDeleteSourceFiles.Enabled = Not rbCheck.Checked
        chkMovesIfUnpackNotPossible.Enabled = rbCheckRepairUnpack.Checked And (bUseDestination Or bUseSubFolder)
        chkFlattenAfterUnpack.Enabled = rbCheckRepairUnpack.Checked And (bUseDestination Or bUseSubFolder)
        chkMakeFolderCover.Enabled = bUseDestination Or bUseSubFolder

        ' The level limit and folder filters apply only when sub-folders are scanned.
        lstSubFolderLevels.Enabled = chkSubFolders.Checked
        butFolderFilters.Enabled = chkSubFolders.Checked

        ' Per-monitor related and unwanted file rules can be edited only when their override box
        ' is ticked.
        RelatedWildcards.Enabled = chkOverrideRelated.Checked
        chkRelatedAggressive.Enabled = chkOverrideRelated.Checked
        chkRelatedLookInSFV.Enabled = chkOverrideRelated.Checked
        butRelatedImport.Enabled = chkOverrideRelated.Checked

        UnwantedWildcards.Enabled = chkOverrideUnwanted.Checked
        chkUnwantedCleanupAggressive.Enabled = chkOverrideUnwanted.Checked
        chkUnwantedDoFullCleanupInSource.Enabled = chkOverrideUnwanted.Checked
        chkUnwantedDoFullCleanupInDestination.Enabled = chkOverrideUnwanted.Checked
        butUnwantedImport.Enabled = chkOverrideUnwanted.Checked
    End Sub

    ''' <summary>
    ''' Any change of job action can change which destination and subfolder options apply.
    ''' </summary>
    Private Sub Radiobuttons_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbCheckRepairMove.CheckedChanged, rbCheckRepair.CheckedChanged, rbCheck.CheckedChanged, rbCheckRepairUnpack.CheckedChanged
        Enabler()
    End Sub

    Private Sub Checkboxex_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkUseDestination.CheckedChanged, chkCreateSubFolder.CheckedChanged, chkPrefixSubfolder.CheckedChanged
        Enabler()
    End Sub

    ''' <summary>
    ''' "(none)" is always added first, so the list has a choice even when the Sounds folder cannot
    ''' be read. Only file names are listed; butNotifyCompletePlay_Click rebuilds the full path from
    ''' g_strRootPath.
    ''' </summary>
    Private Sub ListSounds()
        Dim strFiles() As String
        Dim strFolder As String
        Dim strFile As String

        lstCompleteSound.Items.Clear()
        lstCompleteSound.Items.Add("(none)")
        Try
            strFiles = IO.Directory.GetFiles(g_strRootPath & "Sounds", "*.wav")
            For Each strFolder In strFiles
                strFile = GetFilenameOnly(strFolder)
                lstCompleteSound.Items.Add(strFile)
            Next
            strFiles = Nothing

        Catch ex As Exception
            MsgBox("Error listing sound effects." & ControlChars.Cr & ControlChars.Cr & ex.Message)

        End Try
    End Sub

    ''' <summary>
    ''' Does nothing when "(none)" or nothing is selected. Playback is stopped first so a new
    ''' preview does not overlap one still playing.
    ''' </summary>
    Private Sub butNotifyCompletePlay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butNotifyCompletePlay.Click
        If lstCompleteSound.SelectedIndex < 0 Then Exit Sub
        If lstCompleteSound.Text = "(none)" Then Exit Sub
        Try
            g_SoundPlayer.Stop()
            g_SoundPlayer.SoundLocation = g_strRootPath & "Sounds\" & lstCompleteSound.Text
            g_SoundPlayer.Play()
        Catch ex As Exception
            MsgBox("Error playing sound effect." & ControlChars.Cr & ControlChars.Cr & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The filters form is given this form's working lists. Its result is not acted on here; any
    ''' edits reach the settings only when butOK_Click copies the lists back.
    ''' </summary>
    Private Sub butFolderFilters_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butFolderFilters.Click
        Dim frm As New frmFolderFilters
        frm.m_arrInclude = m_FolderInclude
        frm.m_arrExclude = m_FolderExclude
        If frm.ShowDialog() = DialogResult.OK Then

        End If
        frm.Dispose()
        frm = Nothing
    End Sub

    ''' <summary>
    ''' Keeps the level combo and filters button in step with the sub-folders checkbox.
    ''' </summary>
    Private Sub chkSubFolders_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSubFolders.CheckStateChanged
        Enabler()
    End Sub

    Private Sub chkOverrideRelated_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkOverrideRelated.CheckedChanged
        Enabler()
    End Sub

    Private Sub chkOverrideUnwanted_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkOverrideUnwanted.CheckedChanged
        Enabler()
    End Sub

    ''' <summary>
    ''' Appends the global related-file wildcards to this monitor's override list after
    ''' confirmation, then refreshes enabled states.
    ''' </summary>
    Private Sub butRelatedImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butRelatedImport.Click
        If MsgBox("Import global Related Files wildcards?", MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then Exit Sub

        RelatedWildcards.AddItems(g_Settings.m_RelatedWildcards)
        Enabler()
    End Sub

    ''' <summary>
    ''' Does the same for the global unwanted-file wildcards.
    ''' </summary>
    Private Sub butUnwantedImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butUnwantedImport.Click
        If MsgBox("Import global Unwanted Files wildcards?", MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then Exit Sub

        UnwantedWildcards.AddItems(g_Settings.m_UnwantedWildcards)
        Enabler()
    End Sub


End Class
