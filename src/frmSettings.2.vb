' A modal dialog for editing the settings object handed to its constructor. On load it fills the
' theme and sound lists and then copies each stored value into its control. When OK is clicked it
' copies every control back into the settings and saves them to file, and the dialog closes only
' if that save succeeds. The other handlers browse for executables, clear fields, preview
' notification sounds through the shared g_SoundPlayer, clear the destination history and register
' a .par2 file association. A few values, such as the anti-spam RAR flag, are read and written
' through g_Settings rather than m_Settings.
Partial Public Class frmSettings
    Inherits System.Windows.Forms.Form

#Region "Declarations"
#End Region

#Region "Public Methods"
    ''' <summary>
    ''' Only stores the settings in m_Settings; the controls are filled later in frmSettings_Load,
    ''' and butOK_Click writes back into the same m_Settings.
    ''' </summary>
    Public Sub New(ByRef Settings As PARBuddySettings)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        m_Settings = Settings


    End Sub
#End Region

#Region "Properties"

#End Region

#Region "Private Methods"

    Private Sub frmSettings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Picks the first tree node before ShowTab runs, so a page is shown when the dialog opens.
        TreeView1.SelectedNode = TreeView1.Nodes(0)

        ShowTab()

        ' The theme and sound lists must be filled before the stored names are assigned through
        ' .Text below, because the SelectedIndex checks and the theme selection need matching
        ' items to find.
        ListThemes()
        ListSounds()

        'General Settings
        chkMinimizeToTray.Checked = m_Settings.m_bMinimizeToTray
        chkAutoMinimize.Checked = m_Settings.m_bAutoMinimize
        chkAutoSelectQueue.Checked = m_Settings.m_bAutoSelectQueue
        chkUseRecycleBin.Checked = m_Settings.m_bUseRecycleBin
        chkAskBeforeClose.Checked = m_Settings.m_bAskBeforeClose
        chkDisableTestWrite.Checked = m_Settings.m_bDisableTestWrite

        'PAR Settings
        chkUseOldParProcessing.Checked = m_Settings.m_bUseOldPARProcessing

        ' Each entry carries the PARProcessPriority value cast to Long; the stored priority is
        ' matched against these values on the next line and read back in butOK_Click through
        ' GetSelComboValue.
        modUtils.AddComboValue(Me.lstPARProcessPriority, "Default", CLng(PARProcessPriority.Default))
        modUtils.AddComboValue(Me.lstPARProcessPriority, "Below Normal", CLng(PARProcessPriority.BelowNormal))
        modUtils.AddComboValue(Me.lstPARProcessPriority, "Normal (recommended)", CLng(PARProcessPriority.Normal))
        modUtils.AddComboValue(Me.lstPARProcessPriority, "Above Normal", CLng(PARProcessPriority.AboveNormal))
        modUtils.AddComboValue(Me.lstPARProcessPriority, "High (use with caution)", CLng(PARProcessPriority.High))
        modUtils.SelectComboValue(Me.lstPARProcessPriority, CInt(m_Settings.m_PARPriority))
        lstPARApplication.Text = m_Settings.m_strPARApplication

        'File Normalization/Cleanup
        lstFolderNormalizeSuffixes.SetElements(m_Settings.m_FolderNormalizerSuffixes)
        chkTrimCharsAfterNum.Checked = m_Settings.m_bFolderNormTrimCharsAfterNumber

        RelatedWildcards.SetElements(m_Settings.m_RelatedWildcards)
        chkRelatedAggressive.Checked = m_Settings.m_bRelatedAggressive
        chkRelatedLookInSFV.Checked = m_Settings.m_bRelatedLookInSFV

        UnwantedFiles.SetElements(m_Settings.m_UnwantedWildcards)
        chkUnwantedCleanupAggressive.Checked = m_Settings.m_bUnwantedAggressive
        chkUnwantedDoFullCleanupInSource.Checked = m_Settings.m_bUnwantedDoFullDeleteInSource
        chkUnwantedDoFullCleanupInDestination.Checked = m_Settings.m_bUnwantedDoFullDeleteInDestination

        SpamWildcards.SetElements(m_Settings.m_AntiSpamWildcards)
        ' This flag comes from g_Settings, not from the object passed to the constructor, and
        ' butOK_Click writes it back to g_Settings too.
        chkAntiSpamRAR.Checked = g_Settings.m_bAntiSpamRAR

        chkKeepJoinedFilesOnFail.Checked = m_Settings.m_bKeepJoinedFilesOnFailure
        chkIgnore000.Checked = m_Settings.m_bIgnore000
        chkUseR01.Checked = m_Settings.m_bUseR01

        chkUseRARPasswordList.Checked = m_Settings.m_bUseRARPasswordList
        RARPasswordList.SetPasswords(m_Settings.m_RARPasswordList)

        txtCoverFileTypes.Text = m_Settings.m_strFolderCoverFileTypes
        txtCoverFileOut.Text = m_Settings.m_strFolderCoverFilename
        chkCoverUseAny.Checked = m_Settings.m_bFolderCoverUseAny
        CoverWildcards.SetElements(m_Settings.m_FolderCoverWildcards)

        'External Programs
        txtQuickPAR.Text = m_Settings.m_strQuickPAR
        txtFileManager.Text = m_Settings.m_strFilemanager
        txtFileManagerCmdline.Text = m_Settings.m_strFilemanagerCmdline
        ' The internal viewer is chosen when the flag is set or no external path is stored; for
        ' example, flag False with an empty path still checks the internal option.
        rbNFOInternal.Checked = (m_Settings.m_bInternalNFOViewer = True OrElse m_Settings.m_strNFOViewer.Length = 0)
        rbNFOExternal.Checked = (Not rbNFOInternal.Checked)
        txtNFOViewer.Text = m_Settings.m_strNFOViewer

        'Notifications
        chkStartNotifyPopup.Checked = m_Settings.m_bStartNotifyPopup
        chkProgressNotifyPopup.Checked = m_Settings.m_bProgressNotifyPopup
        chkCompleteNotifyPopup.Checked = m_Settings.m_bCompleteNotifyPopup
        chkIncompleteNotifyPopup.Checked = m_Settings.m_bIncompleteNotifyPopup
        chkErrorNotifyPopup.Checked = m_Settings.m_bErrorNotifyPopup
        lstStartSound.Text = m_Settings.m_strStartNotifySound
        ' If the stored file name matches no list item (an empty name, or a file no longer in the
        ' list), SelectedIndex stays -1 and "(none)" is shown instead; butOK_Click turns "(none)"
        ' back into an empty string.
        If lstStartSound.SelectedIndex < 0 Then lstStartSound.Text = "(none)"
        lstCompleteSound.Text = m_Settings.m_strCompleteNotifySound
        If lstCompleteSound.SelectedIndex < 0 Then lstCompleteSound.Text = "(none)"
        lstIncompleteSound.Text = m_Settings.m_strIncompleteNotifySound
        If lstIncompleteSound.SelectedIndex < 0 Then lstIncompleteSound.Text = "(none)"
        lstErrorSound.Text = m_Settings.m_strErrorNotifySound
        If lstErrorSound.SelectedIndex < 0 Then lstErrorSound.Text = "(none)"
        chkColorCodeNotifications.Checked = m_Settings.m_bColorCodeNotifications
        ' Value takes a Decimal while the setting is a Double; butOK_Click converts it back with
        ' CDbl.
        numOpacity.Value = CDec(m_Settings.m_nOpacity)


        'File Locations
        txtSettingsPath.Text = g_strUserDataPath
        txtProgramPath.Text = g_strRootPath
        txtLogPath.Text = m_Settings.m_strLogFolder
        chkLogComplete.Checked = m_Settings.m_bLogComplete
        chkLogIncomplete.Checked = m_Settings.m_bLogIncomplete
        chkLogErrors.Checked = m_Settings.m_bLogErrors
        ' The limit is edited as free text, so butOK_Click strips and clamps it before storing.
        txtLogMaxItems.Text = m_Settings.m_nMaxLogItems.ToString()

        'Logging
        Try
            ' Selects the stored theme by name; if that assignment throws, the first theme is used
            ' when any exist, the same default ListThemes already applied.
            lstTheme.Text = m_Settings.m_strLogTheme
        Catch ex As Exception
            If lstTheme.Items.Count > 0 Then lstTheme.SelectedIndex = 0
        End Try

    End Sub


    Private Sub butOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butOK.Click

        ' A button's own DialogResult is applied to the form before Click runs, so this resets it
        ' to None; the dialog then stays open unless the save at the end of this handler succeeds.
        Me.DialogResult = Windows.Forms.DialogResult.None

        'General
        m_Settings.m_bMinimizeToTray = chkMinimizeToTray.Checked
        m_Settings.m_bAutoMinimize = chkAutoMinimize.Checked
        m_Settings.m_bAutoSelectQueue = chkAutoSelectQueue.Checked
        m_Settings.m_bUseRecycleBin = chkUseRecycleBin.Checked
        m_Settings.m_bAskBeforeClose = chkAskBeforeClose.Checked
        m_Settings.m_bDisableTestWrite = chkDisableTestWrite.Checked


        Try
            ' The comparison is done in lower case, so any casing of the 64-bit name matches; on
            ' 32-bit Windows the name is swapped for the 32-bit build before it is stored a few
            ' lines below.
            If lstPARApplication.Text.ToLower = "par2_tbb_64bit.exe" AndAlso IsWindows64bit() = False Then
                MsgBox("par2_tbb_64bit.exe application was selected but you are" & vbCr & _
                       "currently only using a 32bit Windows operating system." & vbCr & vbCr & _
                       "32bit version will be used instead.")
                lstPARApplication.Text = "par2_tbb_32bit.exe"
            End If

        Catch ex As Exception
            ' If the OS check fails, the message only warns, and the selected name is kept
            ' unchanged.
            MsgBox("Unextected error checking for OS version!?!?" & vbCr & vbCr & ex.Message)
        End Try


        'PAR Settings
        m_Settings.m_bUseOldPARProcessing = chkUseOldParProcessing.Checked
        ' GetSelComboValue returns the value stored with the selected entry, which is cast back to
        ' the enum added in frmSettings_Load.
        m_Settings.m_PARPriority = CType(modUtils.GetSelComboValue(Me.lstPARProcessPriority), PARProcessPriority)
        m_Settings.m_strPARApplication = lstPARApplication.Text

        'File Normalization/Cleanup
        lstFolderNormalizeSuffixes.GetElements(m_Settings.m_FolderNormalizerSuffixes)
        m_Settings.m_bFolderNormTrimCharsAfterNumber = chkTrimCharsAfterNum.Checked

        RelatedWildcards.GetElements(m_Settings.m_RelatedWildcards)
        m_Settings.m_bRelatedAggressive = chkRelatedAggressive.Checked
        m_Settings.m_bRelatedLookInSFV = chkRelatedLookInSFV.Checked

        SpamWildcards.GetElements(m_Settings.m_AntiSpamWildcards)
        ' As in frmSettings_Load, this flag goes to g_Settings rather than m_Settings.
        g_Settings.m_bAntiSpamRAR = chkAntiSpamRAR.Checked

        UnwantedFiles.GetElements(m_Settings.m_UnwantedWildcards)
        m_Settings.m_bUnwantedAggressive = chkUnwantedCleanupAggressive.Checked
        m_Settings.m_bUnwantedDoFullDeleteInSource = chkUnwantedDoFullCleanupInSource.Checked
        m_Settings.m_bUnwantedDoFullDeleteInDestination = chkUnwantedDoFullCleanupInDestination.Checked

        m_Settings.m_bKeepJoinedFilesOnFailure = chkKeepJoinedFilesOnFail.Checked
        m_Settings.m_bIgnore000 = chkIgnore000.Checked
        m_Settings.m_bUseR01 = chkUseR01.Checked

        m_Settings.m_bUseRARPasswordList = chkUseRARPasswordList.Checked
        RARPasswordList.GetPasswords(m_Settings.m_RARPasswordList)

        m_Settings.m_strFolderCoverFileTypes = txtCoverFileTypes.Text
        m_Settings.m_strFolderCoverFilename = txtCoverFileOut.Text
        m_Settings.m_bFolderCoverUseAny = chkCoverUseAny.Checked
        CoverWildcards.GetElements(m_Settings.m_FolderCoverWildcards)

        'External programs
        m_Settings.m_strQuickPAR = txtQuickPAR.Text.Trim
        m_Settings.m_strFilemanager = txtFileManager.Text.Trim
        m_Settings.m_strFilemanagerCmdline = txtFileManagerCmdline.Text.Trim
        m_Settings.m_bInternalNFOViewer = rbNFOInternal.Checked
        m_Settings.m_strNFOViewer = txtNFOViewer.Text.Trim

        'Notifications
        m_Settings.m_bStartNotifyPopup = chkStartNotifyPopup.Checked
        m_Settings.m_bProgressNotifyPopup = chkProgressNotifyPopup.Checked
        m_Settings.m_bCompleteNotifyPopup = chkCompleteNotifyPopup.Checked
        m_Settings.m_bIncompleteNotifyPopup = chkIncompleteNotifyPopup.Checked
        m_Settings.m_bErrorNotifyPopup = chkErrorNotifyPopup.Checked

        m_Settings.m_strStartNotifySound = lstStartSound.Text
        ' Any casing of "(none)" is stored as an empty string, and frmSettings_Load shows "(none)"
        ' again when the name matches no item.
        If m_Settings.m_strStartNotifySound.ToLower = "(none)" Then m_Settings.m_strStartNotifySound = ""
        m_Settings.m_strCompleteNotifySound = lstCompleteSound.Text
        If m_Settings.m_strCompleteNotifySound.ToLower = "(none)" Then m_Settings.m_strCompleteNotifySound = ""
        m_Settings.m_strIncompleteNotifySound = lstIncompleteSound.Text
        If m_Settings.m_strIncompleteNotifySound.ToLower = "(none)" Then m_Settings.m_strIncompleteNotifySound = ""
        m_Settings.m_strErrorNotifySound = lstErrorSound.Text
        If m_Settings.m_strErrorNotifySound.ToLower = "(none)" Then m_Settings.m_strErrorNotifySound = ""
        m_Settings.m_bColorCodeNotifications = chkColorCodeNotifications.Checked
        m_Settings.m_nOpacity = CDbl(numOpacity.Value)

        'File Locations
        m_Settings.m_strLogFolder = txtLogPath.Text
        m_Settings.m_bLogComplete = chkLogComplete.Checked
        m_Settings.m_bLogIncomplete = chkLogIncomplete.Checked
        m_Settings.m_bLogErrors = chkLogErrors.Checked
        m_Settings.m_strLogTheme = lstTheme.Text
        ' Keeps only digits and writes them back to the box; "1,500 items" becomes "1500". The
        ' next steps default to 0, parse the digits, then clamp to 5..1000. An empty box gives 0
        ' and then 5, "1500" gives 1000, and "250" stays 250.
        txtLogMaxItems.Text = modUtils.KeepChars(txtLogMaxItems.Text, "0123456789")
        m_Settings.m_nMaxLogItems = 0


        If txtLogMaxItems.Text.Length > 0 AndAlso IsNumeric(txtLogMaxItems.Text) = True Then
            m_Settings.m_nMaxLogItems = CLng(txtLogMaxItems.Text)
        End If
        If m_Settings.m_nMaxLogItems < 5 Then m_Settings.m_nMaxLogItems = 5
        If m_Settings.m_nMaxLogItems > 1000 Then m_Settings.m_nMaxLogItems = 1000

        'Save...
        Try
            ' Every control value has already been copied into m_Settings at this point. If saving
            ' throws, the error is shown and Return leaves DialogResult at None, so the dialog
            ' stays open with those edits still in the object.
            PARBuddySettings.SaveToFile(m_Settings)

        Catch ex As Exception
            MsgBox("Error saving settings to file." & vbCr & vbCr & "Error: " & ex.Message)
            Return
        End Try

        ' Set only after a successful save, which closes the modal dialog with OK.
        Me.DialogResult = Windows.Forms.DialogResult.OK

    End Sub

    ''' <summary>
    ''' The filter shows only files named QuickPAR.exe, and CheckFileExists is False, so a typed
    ''' name that does not exist is still accepted into the text box.
    ''' </summary>
    Private Sub butBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butBrowse.Click

        Dim ofd As New OpenFileDialog

        ofd.Title = "Locate QuickPAR"
        ofd.Filter = "QuickPAR executeable (QuickPAR.exe)|QuickPAR.exe||"
        ofd.CheckFileExists = False
        If ofd.ShowDialog = Windows.Forms.DialogResult.OK Then
            txtQuickPAR.Text = ofd.FileName
        End If
        ofd = Nothing

    End Sub

    Private Sub butClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butClear.Click

        txtQuickPAR.Text = ""

    End Sub

    ''' <summary>
    ''' Clears m_Destinations in the settings object at once, without waiting for OK, so pressing
    ''' Cancel afterwards does not restore it.
    ''' </summary>
    Private Sub butClearHist_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butClearHist.Click

        If MsgBox("Clear destination folder history?", MsgBoxStyle.YesNo, "Clear Folder History") <> MsgBoxResult.Yes Then Return
        m_Settings.m_Destinations.Clear()


    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked

        Try
            ' Opens the site with the system's default handler, and any failure is only reported.
            Process.Start("http://www.quickpar.co.uk")
        Catch ex As Exception
            MsgBox("Error opening web browser." & vbCr & vbCr & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Asks for confirmation first. The running executable under g_strRootPath serves as both the
    ''' handler path and the icon source, with icon index 0, for .par2 files. g_strRootPath is
    ''' joined without a separator here, as it is for the Sounds and Themes folders, so it must end
    ''' with one.
    ''' </summary>
    Private Sub butAssosiate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butAssosiate.Click

        If MsgBox("Associate PAR Buddy with PAR2 files ?", MsgBoxStyle.YesNo, "Associate PAR2 Files") <> MsgBoxResult.Yes Then Return

        Try
            Dim reg As New FileTypeRegistrar
            reg.FullPath = g_strRootPath & "PARBuddy.exe"
            reg.FileExtension = ".par2"
            reg.ContentType = "application/PARBuddy"
            reg.IconIndex = 0
            reg.IconPath = g_strRootPath & "PARBuddy.exe"
            reg.ProperName = "PAR Buddy"
            reg.CreateType()
            reg = Nothing

            MsgBox("File association created." & vbCr & vbCr & _
                   "You may need to restart your PC for this to take effect.")

        Catch ex As Exception
            MsgBox("Error creating file association." & vbCr & vbCr & ex.Message)
        End Try



    End Sub

    ''' <summary>
    ''' Same pattern as the QuickPAR browse, but any .exe can be chosen, and a name that does not
    ''' exist is still accepted.
    ''' </summary>
    Private Sub butBrowseFilemanager_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butBrowseFilemanager.Click

        Dim ofd As New OpenFileDialog

        ofd.Title = "Locate File Manager"
        ofd.Filter = "Executeable (*.exe)|*.exe||"
        ofd.CheckFileExists = False
        If ofd.ShowDialog = Windows.Forms.DialogResult.OK Then
            txtFileManager.Text = ofd.FileName
        End If
        ofd = Nothing


    End Sub

    Private Sub butClearFilemanager_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butClearFilemanager.Click

        txtFileManager.Text = ""

    End Sub

    ''' <summary>
    ''' Does nothing when no item is selected or "(none)" is chosen. The shared player is stopped
    ''' first so the previous preview ends, then it plays the selected file from the Sounds folder
    ''' under g_strRootPath.
    ''' </summary>
    Private Sub butNotifyStartPlay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butNotifyStartPlay.Click

        If lstStartSound.SelectedIndex < 0 Then Return
        If lstStartSound.Text = "(none)" Then Return

        Try
            g_SoundPlayer.Stop()
            g_SoundPlayer.SoundLocation = g_strRootPath & "Sounds\" & lstStartSound.Text
            g_SoundPlayer.Play()

        Catch ex As Exception
            MsgBox("Error playing sound effect." & vbCr & vbCr & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Same preview steps as the start sound, using the complete-sound list.
    ''' </summary>
    Private Sub butNotifyCompletePlay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butNotifyCompletePlay.Click

        If lstCompleteSound.SelectedIndex < 0 Then Return
        If lstCompleteSound.Text = "(none)" Then Return

        Try
            g_SoundPlayer.Stop()
            g_SoundPlayer.SoundLocation = g_strRootPath & "Sounds\" & lstCompleteSound.Text
            g_SoundPlayer.Play()

        Catch ex As Exception
            MsgBox("Error playing sound effect." & vbCr & vbCr & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Same preview steps, using the incomplete-sound list.
    ''' </summary>
    Private Sub butNotifyIncompletePlay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butNotifyIncompletePlay.Click

        If lstIncompleteSound.SelectedIndex < 0 Then Return
        If lstIncompleteSound.Text = "(none)" Then Return

        Try
            g_SoundPlayer.Stop()
            g_SoundPlayer.SoundLocation = g_strRootPath & "Sounds\" & lstIncompleteSound.Text
            g_SoundPlayer.Play()

        Catch ex As Exception
            MsgBox("Error playing sound effect." & vbCr & vbCr & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Same preview steps, using the error-sound list.
    ''' </summary>
    Private Sub butNotifyErrorPlay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butNotifyErrorPlay.Click

        If lstErrorSound.SelectedIndex < 0 Then Return
        If lstErrorSound.Text = "(none)" Then Return

        Try
            g_SoundPlayer.Stop()
            g_SoundPlayer.SoundLocation = g_strRootPath & "Sounds\" & lstErrorSound.Text
            g_SoundPlayer.Play()

        Catch ex As Exception
            MsgBox("Error playing sound effect." & vbCr & vbCr & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Each subfolder of the Themes folder under g_strRootPath becomes one theme entry, after
    ''' GetFilenameOnly is applied to its path. If that folder is missing, the list stays empty and
    ''' frmSettings_Load selects nothing.
    ''' </summary>
    Private Sub ListThemes()

        lstTheme.Items.Clear()

        Try
            If IO.Directory.Exists(g_strRootPath & "Themes") = False Then Return
            Dim dirs() As String = IO.Directory.GetDirectories(g_strRootPath & "Themes")
            For Each strFolder As String In dirs
                strFolder = GetFilenameOnly(strFolder)
                lstTheme.Items.Add(strFolder)
            Next
            dirs = Nothing

            ' Preselects the first theme, so a theme is still selected when the stored name fails
            ' to match in frmSettings_Load.
            If lstTheme.Items.Count > 0 Then lstTheme.SelectedIndex = 0

        Catch ex As Exception
            MsgBox("Error listing themes effects." & vbCr & vbCr & ex.Message)
        End Try

    End Sub

#End Region

End Class
