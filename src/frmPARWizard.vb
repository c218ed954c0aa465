''' <summary>
''' Modal dialog that takes one PAR file path and turns it into a queue job, a new set watched by an
''' existing monitor, or a launch of an external PAR program. In wizard mode the main page picks the
''' target, butNext_Click moves to the queue or monitor page, and that page's Finish button calls
''' AcceptQueue or AcceptMonitor; in direct mode the form opens straight on one of those pages with
''' a single OK button. Each Accept method first sets m_WizardResult to Cancel, validates, records
''' the choice on g_MainForm and closes by setting DialogResult to OK, while its outputs are left in
''' the public fields for the caller. Callers must set m_strPARFilename, m_MainForm and the mode
''' flags before showing the form, because the Load handler derives the path, set name, monitor list
''' and NFO file from them. Enabler recomputes control availability after every option change, and
''' AcceptQueue reads the Enabled states it leaves.
''' </summary>
Public Class frmPARWizard

    'NOTE: This class should be 100% modal!

#Region "Class variables"

    ''' <summary>
    ''' Page indices stored in m_nCurrPage; UpdateTab maps each one to a single visible tab page and
    ''' the button captions that go with it.
    ''' </summary>
    Const PAGE_MAIN As Long = 0
    Const PAGE_QUEUE As Long = 1
    Const PAGE_MONITOR As Long = 2

    ''' <summary>
    ''' Starts on the main page; Load overrides it in direct mode, and afterwards only butPrev_Click
    ''' and butNext_Click change it.
    ''' </summary>
    Dim m_nCurrPage As Long = PAGE_MAIN

    ''' <summary>
    ''' When False the main page is skipped and only the queue or monitor page is shown, chosen by
    ''' m_bMonitorStart; both flags must be set before the form loads.
    ''' </summary>
    Public m_bWizardMode As Boolean = True
    Public m_bMonitorStart As Boolean = False

    ''' <summary>
    ''' Outcome read by the caller; stays Cancel unless an Accept method runs to its end.
    ''' </summary>
    Public m_WizardResult As WizardResult

    ''' <summary>
    ''' When set, Load restores the options from its m_OrgSetting_ fields instead of the registry,
    ''' and AcceptQueue carries over its related and unwanted settings.
    ''' </summary>
    Public m_OldQueueItem As clsQueueItem = Nothing 'Old/existing queue item (for edit job function)
    Public m_QueueItem As clsQueueItem = Nothing 'Queue item
    ''' <summary>
    ''' Set by AcceptMonitor; the new m_MonitorSet has already been added to this monitor's m_Sets
    ''' when the dialog closes.
    ''' </summary>
    Public m_Monitor As clsParMonitor = Nothing 'Monitor to use
    Public m_MonitorSet As clsParMonitorSet = Nothing 'Monitor set/set to add
    ''' <summary>
    ''' Load enumerates its m_Monitors and butNFO_Click calls it, so it must be assigned before the
    ''' form is shown.
    ''' </summary>
    Public m_MainForm As frmMain = Nothing

    ''' <summary>
    ''' Must be set before showing the form; Load derives m_strPath, m_strFilename and m_strSetname
    ''' from it.
    ''' </summary>
    Public m_strPARFilename As String = "" 'Path and filename of PAR file
    ''' <summary>
    ''' Filled by Load only when a file named after the set exists in the PAR file's folder; while
    ''' empty, butNFO stays disabled.
    ''' </summary>
    Public m_strNFOFilename As String = "" 'Path and filename of NFO file (if any)
    Public m_strPath As String = "" 'Path of PAR set
    Public m_strFilename As String = "" 'Filename (name + ext) of PAR file
    Public m_strSetname As String = "" 'Name of PAR set

    ''' <summary>
    ''' While Nothing, chkRunNow is disabled; AcceptMonitor copies this list into the new set when
    ''' Run Now is ticked.
    ''' </summary>
    Public m_arrBrowserParFiles As clsParFilesArray = Nothing 'Reference to PAR files in browser dialog (if enabled)

#End Region


#Region "Form functions"

    'Form load
    Private Sub frmPARWizard_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim objItemA As ListViewItem
        Dim objItemB As ListViewItem
        Dim objItemC As ListViewItem = Nothing

        Dim objMonitor As clsParMonitor
        Dim nSelInd As Integer = -1
        Dim strNFO As String

        'Set PAR filename
        txtFilename.Text = m_strPARFilename

        TabControl1.TabPages.Clear()

        ' Direct mode: the caption and the only page come from m_bMonitorStart.
        If m_bWizardMode = False Then
            If m_bMonitorStart = True Then
                Me.Text = "Add Job To Monitor"
                m_nCurrPage = PAGE_MONITOR
            Else
                Me.Text = "Add Job To Queue"
                m_nCurrPage = PAGE_QUEUE
            End If
        Else
            ' Wizard mode preselects the action that matches the last accepted result kept on
            ' g_MainForm across dialogs; a Cancel result preselects nothing.
            If g_MainForm.m_LastWizardResult = WizardResult.Queue Then chkAddToQueue.Checked = True
            If g_MainForm.m_LastWizardResult = WizardResult.Monitor Then chkAddToMonitor.Checked = True
            If g_MainForm.m_LastWizardResult = WizardResult.QuickPar Then chkQuickPAR.Checked = True
        End If

        ' Must follow the page choice above, since UpdateTab builds the tab and buttons from
        ' m_nCurrPage.
        UpdateTab()
        ListDestinations()

        ' Each entry carries its delay in minutes as the combo value, e.g. the 90 entry is an hour
        ' and a half; AcceptQueue and SaveSettings read it back with GetSelComboValue, and 15 is
        ' the default here and in LoadSettings.
        lstDelayMinutes.Items.Clear()
        AddComboValue(lstDelayMinutes, "3 minutes", 3)
        AddComboValue(lstDelayMinutes, "5 minutes", 5)
        AddComboValue(lstDelayMinutes, "10 minutes", 10)
        AddComboValue(lstDelayMinutes, "15 minutes", 15)
        AddComboValue(lstDelayMinutes, "20 minutes", 20)
        AddComboValue(lstDelayMinutes, "25 minutes", 25)
        AddComboValue(lstDelayMinutes, "30 minutes", 30)
        AddComboValue(lstDelayMinutes, "45 minutes", 45)
        AddComboValue(lstDelayMinutes, "1 hour", 60)
        AddComboValue(lstDelayMinutes, "1" & ChrW(189) & " hour", 90)
        AddComboValue(lstDelayMinutes, "2 hours", 120)
        AddComboValue(lstDelayMinutes, "2" & ChrW(189) & " hours", 150)
        AddComboValue(lstDelayMinutes, "3 hours", 180)
        AddComboValue(lstDelayMinutes, "4 hours", 240)
        AddComboValue(lstDelayMinutes, "5 hours", 300)
        AddComboValue(lstDelayMinutes, "6 hours", 360)
        AddComboValue(lstDelayMinutes, "7 hours", 420)
        AddComboValue(lstDelayMinutes, "8 hours", 480)
        AddComboValue(lstDelayMinutes, "9 hours", 540)
        AddComboValue(lstDelayMinutes, "10 hours", 600)
        AddComboValue(lstDelayMinutes, "11 hours", 660)
        AddComboValue(lstDelayMinutes, "12 hours", 720)
        AddComboValue(lstDelayMinutes, "24 hours", 1440)
        SelectComboValue(lstDelayMinutes, 15)

        'Get path filename and set name
        m_strPath = GetPathOnly(m_strPARFilename)
        ' The folder part feeds the NFO lookup and AcceptMonitor, and the set name derived from
        ' the bare file name also seeds the sub-folder text.
        m_strFilename = GetFilenameOnly(m_strPARFilename)
        m_strSetname = GetSetName(m_strFilename)

        'Set alt sub-folder to setname
        txtSubFolder.Text = m_strSetname

        'Add monitors
        For Each objItemA In m_MainForm.m_Monitors
            ' Each main-form list item carries its clsParMonitor in Tag; only monitors with
            ' m_bAllowInWizard are offered.
            objMonitor = objItemA.Tag
            If objMonitor.m_Settings.m_bAllowInWizard = True Then

                'Add item to list
                objItemB = lstMonitors.Items.Add(objMonitor.m_Settings.m_strDescription)

                'Set icon
                If objMonitor.CountMonitoredSets = 0 Then
                    ' The icon depends only on whether the monitor already watches any set.
                    objItemB.ImageIndex = 12
                Else
                    objItemB.ImageIndex = 14
                End If

                'Set tag
                objItemB.Tag = objMonitor

                'Set additional properties
                objItemB.SubItems.Add(objMonitor.m_Settings.m_strDestination)
                ' Folders are joined with bars and the bars turned into commas, so folders C:\a
                ' and D:\b show as "C:\a, D:\b".
                objItemB.SubItems.Add(ArrayList2String(objMonitor.m_Settings.m_Folders, "|").Replace("|", ", "))

                'Remember this monitor if it was selected last time
                If Not g_MainForm.m_LastWizardMonitor Is Nothing Then
                    ' Reference comparison with the monitor chosen in an earlier AcceptMonitor;
                    ' objItemC stays Nothing if that monitor is not offered now.
                    If g_MainForm.m_LastWizardMonitor Is objMonitor Then objItemC = objItemB
                End If

            End If
        Next

        'Select previous selected monitor or ensure it is visible
        If Not g_MainForm.m_LastWizardMonitor Is Nothing Then

            'Try to find monitor in list
            nSelInd = -1
            ' When objItemC is still Nothing the lookup yields -1 and the reselection below is
            ' skipped.
            nSelInd = lstMonitors.Items.IndexOf(objItemC)

            'Continue if it exists
            If nSelInd >= 0 Then
                objItemC.Selected = True
                lstMonitors.EnsureVisible(nSelInd)
                lstMonitors.TopItem = objItemC
            End If

        End If

        ' Fallback selects the first monitor so AcceptMonitor finds a selection whenever the list
        ' has any entry.
        If lstMonitors.SelectedItems.Count = 0 Then
            If lstMonitors.Items.Count > 0 Then
                lstMonitors.Items(0).Selected = True
            End If
        End If

        'Try to get NFO file
        If Not m_strSetname = "" Then
            ' The NFO file is looked for beside the PAR file and named after the set, e.g. set
            ' name Foo gives Foo.nfo in m_strPath.
            strNFO = m_strPath & m_strSetname & ".nfo"
            Try
                ' File system errors are swallowed, leaving m_strNFOFilename empty and the NFO
                ' button disabled.
                If IO.File.Exists(strNFO) Then m_strNFOFilename = strNFO
            Catch ex As Exception

            End Try
        End If

        'Set focus on first item only on tab 1
        chkAddToMonitor.Focus()

        ' Editing an existing job: its original choices are restored and the remember option is
        ' unticked and hidden, so SaveSettings is not called and the registry defaults stay
        ' untouched.
        If Not m_OldQueueItem Is Nothing Then

            rbCheck.Checked = (m_OldQueueItem.m_OrgSetting_Actions = clsQueueItem.QueueItemAction.CheckOnly)
            rbCheckRepair.Checked = (m_OldQueueItem.m_OrgSetting_Actions = clsQueueItem.QueueItemAction.CheckRepair)
            rbCheckRepairMove.Checked = (m_OldQueueItem.m_OrgSetting_Actions = clsQueueItem.QueueItemAction.CheckRepairMove)
            rbCheckRepairUnpack.Checked = (m_OldQueueItem.m_OrgSetting_Actions = clsQueueItem.QueueItemAction.CheckRepairUnpack)
            chkJoinFiles.Checked = m_OldQueueItem.m_OrgSetting_bJoinFiles
            chkSecFiles.Checked = m_OldQueueItem.m_OrgSetting_bRelatedFiles
            chkCleanupFiles.Checked = m_OldQueueItem.m_OrgSetting_bCleanupFiles
            chkDeleteSourceFiles.Checked = m_OldQueueItem.m_OrgSetting_bDeleteSourceFiles
            chkMovesIfUnpackNotPossible.Checked = m_OldQueueItem.m_OrgSetting_bMoveIfUnpackNotPossible
            chkFlattenAfterUnpack.Checked = m_OldQueueItem.m_OrgSetting_bFlattenDestinationAfterUnpack
            chkMakeFolderCover.Checked = m_OldQueueItem.m_OrgSetting_bMakeFolderCover
            chkNotify.Checked = m_OldQueueItem.m_OrgSetting_bNotify
            chkAntiSpam.Checked = m_OldQueueItem.m_OrgSetting_bAntiSpam
            chkUseDestination.Checked = m_OldQueueItem.m_OrgSetting_bUseDest
            chkSubfolder.Checked = m_OldQueueItem.m_OrgSetting_bUseSub
            chkDelay.Checked = m_OldQueueItem.m_OrgSetting_bUseDelay
            ' Set after ListDestinations filled the list, so the old destination text shows even
            ' when it is no longer a listed entry.
            lstDestination.Text = m_OldQueueItem.m_OrgSetting_strDest
            txtSubFolder.Text = m_OldQueueItem.m_OrgSetting_strSub
            SelectComboValue(lstDelayMinutes, m_OldQueueItem.m_OrgSetting_nDelay)
            chkRememberSettings.Checked = False
            chkRememberSettings.Visible = False

        Else

            'Load settings from file
            LoadSettings()

        End If

        'Enable disable controls
        Enabler()

    End Sub

    'Update tab
    Private Sub UpdateTab()

        ' One tab is shown at a time: direct mode gets OK only, the main page gets Next only, and
        ' the queue or monitor page gets Previous and Finish.
        TabControl1.TabPages.Clear()

        If m_bWizardMode = False Then
            If m_bMonitorStart Then
                TabControl1.TabPages.Add(TabPage_Monitor)
                butPrev.Text = ""
                butNext.Text = "&OK"
                butPrev.Visible = False
                butNext.Visible = True
            Else
                TabControl1.TabPages.Add(TabPage_Queue)
                butPrev.Text = ""
                butNext.Text = "&OK"
                butPrev.Visible = False
                butNext.Visible = True
            End If
        Else
            Select Case m_nCurrPage
                Case PAGE_MAIN
                    TabControl1.TabPages.Add(TabPage_Main)
                    butPrev.Text = ""
                    butNext.Text = "&Next >"
                    butPrev.Visible = False
                    butNext.Visible = True
                Case PAGE_QUEUE
                    TabControl1.TabPages.Add(TabPage_Queue)
                    butPrev.Text = "< &Previous"
                    butNext.Text = "&Finish"
                    butPrev.Visible = True
                    butNext.Visible = True
                Case PAGE_MONITOR
                    TabControl1.TabPages.Add(TabPage_Monitor)
                    butPrev.Text = "< &Previous"
                    butNext.Text = "&Finish"
                    butPrev.Visible = True
                    butNext.Visible = True
            End Select
        End If

    End Sub

    'List destinations
    Private Sub ListDestinations()

        Dim strTmp As String
        Dim strOldText As String

        ' The current text is kept across the refill and written back; when no entry ends up
        ' selected, the first entry is chosen.
        strOldText = lstDestination.Text
        lstDestination.Items.Clear()

        For Each strTmp In g_Settings.m_Destinations
            ' Entries get a trailing backslash so they match the AddBackslash form AcceptQueue
            ' compares and stores.
            lstDestination.Items.Add(AddBackslash(strTmp))
        Next

        lstDestination.Text = strOldText
        If lstDestination.SelectedIndex < 0 And lstDestination.Items.Count > 0 Then
            lstDestination.SelectedIndex = 0
        End If

    End Sub

    'Enabler
    Private Sub Enabler()

        ' Recomputes control availability from the current choices; it runs once at the end of
        ' Load and again after every action, option or label click that changes them.
        butNFO.Enabled = Not m_strNFOFilename = ""
        chkAddToMonitor.Enabled = (lstMonitors.Items.Count > 0)
        chkQuickPAR.Enabled = (g_Settings.m_strQuickPAR.Length > 0)
        lblQuickPAR.Visible = (g_Settings.m_strQuickPAR.Length = 0)

        'Some need the destination selected
        Dim bCanUseDest As Boolean = rbCheckRepairMove.Checked Or rbCheckRepairUnpack.Checked
        ' Destination and sub-folder only apply to the move and unpack actions; each input is
        ' enabled only when its action allows it and its checkbox is ticked, e.g. with check and
        ' repair selected both stay disabled whatever their checkboxes say.
        Dim bCanUseSub As Boolean = rbCheckRepairMove.Checked Or rbCheckRepairUnpack.Checked
        Dim bShowDest As Boolean = bCanUseDest And chkUseDestination.Checked
        Dim bShowSub As Boolean = bCanUseSub And chkSubfolder.Checked

        chkUseDestination.Enabled = bCanUseDest
        lstDestination.Enabled = bShowDest
        butBrowseFolder.Enabled = bShowDest
        chkSubfolder.Enabled = bCanUseSub
        txtSubFolder.Enabled = bShowSub

        chkJoinFiles.Enabled = Not rbCheck.Checked
        ' Related files and the unpack options need a separate target, so they require an active
        ' destination or sub-folder; AcceptQueue then stores these options only while enabled.
        chkSecFiles.Enabled = (bShowDest Or bShowSub)
        chkDeleteSourceFiles.Enabled = Not rbCheck.Checked
        chkMovesIfUnpackNotPossible.Enabled = rbCheckRepairUnpack.Checked And (bShowDest Or bShowSub)
        chkFlattenAfterUnpack.Enabled = rbCheckRepairUnpack.Checked And (bShowDest Or bShowSub)

        lstDelayMinutes.Enabled = chkDelay.Checked

        ' Run Now only makes sense when a browser file list was handed in to copy into the monitor
        ' set.
        chkRunNow.Enabled = Not m_arrBrowserParFiles Is Nothing

    End Sub

    'Previous button
    Private Sub butPrev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butPrev.Click

        ' Both option pages step back to the main page; on the main page there is nothing earlier
        ' to go to.
        Select Case m_nCurrPage
            Case PAGE_MAIN
                'Do nothing, can not go further back
            Case PAGE_QUEUE
                'Previous step
                m_nCurrPage = PAGE_MAIN
                UpdateTab()
            Case PAGE_MONITOR
                'Previous step
                m_nCurrPage = PAGE_MAIN
                UpdateTab()
        End Select
    End Sub

    'Next button
    Private Sub butNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butNext.Click

        ' On the main page the ticked choices are tested in turn, so if several are ticked the
        ' monitor page overrides the queue page, and the external program is launched at once,
        ' closing the dialog when the launch succeeds.
        Select Case m_nCurrPage
            Case PAGE_MAIN
                'Next step
                If chkAddToQueue.Checked Then
                    m_nCurrPage = PAGE_QUEUE
                    UpdateTab()
                End If

                If chkAddToMonitor.Checked Then
                    m_nCurrPage = PAGE_MONITOR
                    UpdateTab()
                    lstMonitors.Focus()
                End If

                If chkQuickPAR.Checked Then
                    AcceptQuickPar()
                End If

            ' Finish on the queue page; the job is only built if AcceptQueue's validation passes.
            Case PAGE_QUEUE
                'Finish step
                AcceptQueue()
            Case PAGE_MONITOR
                'Finish step
                AcceptMonitor()
        End Select

    End Sub

#End Region


#Region "Checkboxes on tab 1"

    'Check action radiobuttons
    Private Sub CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbCheckRepairMove.CheckedChanged, _
        rbCheckRepairUnpack.CheckedChanged, _
        rbCheck.CheckedChanged, _
        rbCheckRepair.CheckedChanged, _
        chkUseDestination.CheckedChanged, _
        chkSubfolder.CheckedChanged, _
        chkDelay.CheckedChanged

        ' Every control whose state feeds Enabler routes here, so dependent options grey out as
        ' soon as the action changes.
        Enabler()

    End Sub

    'Focus on alt subfolder
    Private Sub txtAltSubFolder_MouseClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAltSubFolder.MouseClick

        ' Clicking into the alternative sub-folder box ticks its checkbox, so the user need not
        ' tick it separately.
        If Not chkAltSubFolder.Checked Then chkAltSubFolder.Checked = True

    End Sub

    'Remove invalid chars from subfolder otherwise we will have a big problem!
    Private Sub txtSubFolder_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSubFolder.LostFocus

        ' Strips characters a folder name cannot hold and trims, because AcceptQueue appends this
        ' text to the destination path; e.g. " a:b? " becomes "ab".
        txtSubFolder.Text = RemoveChars(txtSubFolder.Text, "|?<>:\/*""").Trim

    End Sub

    'Browser folder button
    Private Sub butBrowseFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butBrowseFolder.Click
        Dim strDest As String
        Dim objBrowse As FolderBrowserDialog

        strDest = lstDestination.Text
        Try
            ' A destination that does not exist is replaced by the folder part GetPathOnly returns
            ' for it with a trailing backslash; path errors are ignored and the typed text is used
            ' as it stands.
            If Not System.IO.Directory.Exists(strDest) Then
                strDest = RemoveBackslash(strDest)
                strDest = AddBackslash(GetPathOnly(strDest))
            End If
        Catch ex As Exception
        End Try

        objBrowse = New FolderBrowserDialog
        objBrowse.SelectedPath = strDest
        If objBrowse.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' The chosen folder has no trailing backslash here; AcceptQueue adds one before using
            ' it.
            lstDestination.Text = objBrowse.SelectedPath
        End If
        objBrowse = Nothing

    End Sub

#End Region


#Region "Accept wizard options"

    'Accept queue results
    Private Sub AcceptQueue()

        Dim nDelayMin As Long
        Dim strDestination As String = ""
        Dim objQueueItem As clsQueueItem
        Dim strFilename As String
        Dim strSetname As String
        Dim strSubFolder As String = ""
        Dim tmpAns As MsgBoxResult
        Dim strTmp As String
        Dim nTmp As Integer

        ' Every early Return below leaves the result at Cancel without setting DialogResult, so
        ' the user can correct the input.
        m_WizardResult = WizardResult.Cancel

        ' -1 marks no delay; a real value is only read when chkDelay is ticked.
        nDelayMin = -1

        'Check if there is a destination folder selected and that it exists
        If rbCheckRepairMove.Checked Or rbCheckRepairUnpack.Checked Then

            ' Move needs a target that differs from the source, so destination or sub-folder must
            ' be ticked; unpack accepts neither, and then the output goes to the source folder
            ' itself.
            If rbCheckRepairMove.Checked And Not chkUseDestination.Checked And Not chkSubfolder.Checked Then

                'Invalid destination/folder
                MsgBox("Different destination and/or sub-folder must be" & vbCr & _
                       "selected when using the move action.")
                Return

            Else

                If chkUseDestination.Checked Then

                    ' Normalised with a trailing backslash and written back so the recent-list
                    ' update below compares the same form.
                    strDestination = AddBackslash(lstDestination.Text).Trim
                    lstDestination.Text = strDestination

                    'No destination selected?
                    If strDestination = "" Then
                        MsgBox("Please select a destination folder.")
                        Return
                    End If

                    'If a destination is selected - then check that it exists
                    Cursor = Cursors.WaitCursor
                    ' Missing folder: Yes creates it now and stops on failure, No keeps the job
                    ' with a folder that does not exist yet, Cancel aborts without a job.
                    If Not IO.Directory.Exists(strDestination) Then
                        Cursor = Cursors.Default
                        tmpAns = MsgBox("Selected destination folder does not exist." & vbCr & vbCr & _
                                        "Create folder now (recommended)?", MsgBoxStyle.YesNoCancel, "Create Folder")
                        Select Case tmpAns

                            Case MsgBoxResult.Yes
                                Try
                                    'Make destination folder
                                    IO.Directory.CreateDirectory(strDestination)
                                Catch ex As Exception
                                    'Could not create directory
                                    MsgBox("Error creating destination folder." & vbCr & vbCr & _
                                           "Error: " & ex.Message)
                                    Return
                                End Try

                            Case MsgBoxResult.No
                                'No folder is created, but will continue to create job

                            Case MsgBoxResult.Cancel
                                'No folder is created and no job is created
                                Return

                        End Select
                    End If
                    Cursor = Cursors.Default

                End If

                'Get subfolder
                If chkSubfolder.Checked Then
                    ' The sub-folder is appended as typed; txtSubFolder_LostFocus has already
                    ' stripped illegal characters.
                    strSubFolder = txtSubFolder.Text.Trim
                    If strSubFolder = "" Then
                        MsgBox("Please enter a sub-folder name.")
                        Return
                    End If

                End If

            End If

        End If

        'Check start delay
        If chkDelay.Checked Then
            ' Values of zero or less are rejected, so a delay can only be armed with a positive
            ' number of minutes.
            nDelayMin = GetSelComboValue(lstDelayMinutes)
            If nDelayMin <= 0 Then
                MsgBox("Please select a start timer in the list.")
                Return
            End If

        End If


        'Update destination
        If lstDestination.Enabled And chkUseDestination.Checked And strDestination.Length > 0 Then
            'Remove old listed destination
            For nTmp = 0 To lstDestination.Items.Count - 1
                ' A case-insensitive match removes the older copy so the destination moves to the
                ' top instead of being listed twice; Exit For stops right after the removal.
                strTmp = lstDestination.Items(nTmp).ToString
                If strTmp.ToLower = strDestination.ToLower Then
                    lstDestination.Items.RemoveAt(nTmp)
                    Exit For
                End If
            Next

            'Add new destination
            lstDestination.Items.Insert(0, strDestination)
            ' The list is kept most recent first.
            lstDestination.Text = strDestination

            'Remove excessive items
            Do While lstDestination.Items.Count > 15
                ' The list is capped at 15 entries by dropping from the end; e.g. 16 entries after
                ' the insert lose the oldest one.
                lstDestination.Items.RemoveAt(lstDestination.Items.Count - 1)
            Loop

            'Save new list to settings
            g_Settings.m_Destinations.Clear()
            For nTmp = 0 To lstDestination.Items.Count - 1
                strTmp = lstDestination.Items(nTmp).ToString
                ' The global settings list mirrors the combo order exactly.
                g_Settings.m_Destinations.Add(strTmp)
            Next

            'Save settings to file
            Try
                ' A save failure is reported but does not stop the job from being created.
                PARBuddySettings.SaveToFile(g_Settings)
            Catch ex As Exception
                MsgBox("Error saving settings to file." & vbCr & vbCr & _
                       "Error: " & ex.Message)
            End Try

        End If

        'Create new queue item
        strFilename = GetFilenameOnly(m_strPARFilename)
        ' Set name is derived from the file name, the same way Load does it.
        strSetname = GetSetName(strFilename)
        objQueueItem = New clsQueueItem

        'Set actions
        If rbCheck.Checked Then objQueueItem.m_Actions = clsQueueItem.QueueItemAction.CheckOnly
        ' Only one action radio is checked at a time, so exactly one of these assignments applies.
        If rbCheckRepair.Checked Then objQueueItem.m_Actions = clsQueueItem.QueueItemAction.CheckRepair
        If rbCheckRepairMove.Checked Then objQueueItem.m_Actions = clsQueueItem.QueueItemAction.CheckRepairMove
        If rbCheckRepairUnpack.Checked Then objQueueItem.m_Actions = clsQueueItem.QueueItemAction.CheckRepairUnpack

        'Set other properies
        objQueueItem.m_strSetName = strSetname
        objQueueItem.m_strFilename = m_strPARFilename
        objQueueItem.m_strSourceFolder = GetPathOnly(m_strPARFilename)
        If Not strDestination = "" Then
            ' Target is destination plus sub-folder, otherwise source folder plus sub-folder,
            ' always ending in a backslash; e.g. D:\out\ and Set1 give D:\out\Set1\.
            objQueueItem.m_strDestinationFolder = AddBackslash(strDestination & strSubFolder)
        Else
            objQueueItem.m_strDestinationFolder = AddBackslash(objQueueItem.m_strSourceFolder & strSubFolder)
        End If

        'Checkboxes
        objQueueItem.m_bJoinFiles = Not rbCheck.Checked AndAlso CBool(chkJoinFiles.Checked)
        ' The Enabled state is part of each value, so an option Enabler greyed out is stored as
        ' False even if it stayed ticked.
        objQueueItem.m_bRelatedFiles = chkSecFiles.Enabled And chkSecFiles.Checked
        objQueueItem.m_bCleanupFiles = chkCleanupFiles.Enabled And chkCleanupFiles.Checked
        objQueueItem.m_bMakeFolderCover = (chkMakeFolderCover.Enabled) AndAlso CBool(chkMakeFolderCover.Checked)
        objQueueItem.m_bDeleteSourceFiles = chkDeleteSourceFiles.Enabled AndAlso CBool(chkDeleteSourceFiles.Checked)
        objQueueItem.m_bMoveIfUnpackNotPossible = chkMovesIfUnpackNotPossible.Enabled And chkMovesIfUnpackNotPossible.Checked
        objQueueItem.m_bFlattenDestinationAfterUnpack = chkFlattenAfterUnpack.Enabled And chkFlattenAfterUnpack.Checked
        objQueueItem.m_bNotify = chkNotify.Checked
        objQueueItem.m_bAntiSpam = chkAntiSpam.Checked
        objQueueItem.m_strNFOFilename = m_strNFOFilename

        'Save original settings
        objQueueItem.m_OrgSetting_Actions = objQueueItem.m_Actions
        ' The m_OrgSetting_ fields keep the dialog choices so Load can restore them when this job
        ' is later edited through m_OldQueueItem; several record the ticked state regardless of
        ' whether the control was enabled.
        objQueueItem.m_OrgSetting_bUseDest = chkUseDestination.Checked
        objQueueItem.m_OrgSetting_bUseSub = chkSubfolder.Checked
        objQueueItem.m_OrgSetting_strDest = lstDestination.Text
        objQueueItem.m_OrgSetting_strSub = txtSubFolder.Text
        objQueueItem.m_OrgSetting_bJoinFiles = objQueueItem.m_bJoinFiles
        objQueueItem.m_OrgSetting_bRelatedFiles = chkSecFiles.Checked
        objQueueItem.m_OrgSetting_bCleanupFiles = chkCleanupFiles.Checked
        objQueueItem.m_OrgSetting_bMakeFolderCover = chkMakeFolderCover.Checked
        objQueueItem.m_OrgSetting_bDeleteSourceFiles = chkDeleteSourceFiles.Enabled AndAlso CBool(chkDeleteSourceFiles.Checked)
        objQueueItem.m_OrgSetting_bMoveIfUnpackNotPossible = chkMovesIfUnpackNotPossible.Checked
        objQueueItem.m_OrgSetting_bFlattenDestinationAfterUnpack = chkFlattenAfterUnpack.Checked
        objQueueItem.m_OrgSetting_bNotify = chkNotify.Checked
        objQueueItem.m_OrgSetting_bAntiSpam = chkAntiSpam.Checked
        objQueueItem.m_OrgSetting_bUseDelay = CBool(chkDelay.Checked)
        ' The delay minutes are stored even when no delay is used, so an edit shows the same
        ' selection.
        objQueueItem.m_OrgSetting_nDelay = GetSelComboValue(lstDelayMinutes)

        'Get original relatedsettings (if any)
        If Not m_OldQueueItem Is Nothing Then
            ' Related and unwanted settings are not edited in this dialog, so an edited job
            ' inherits them from the job it replaces.
            objQueueItem.m_RelatedSettings = m_OldQueueItem.m_OrgSetting_RelatedSettings
            objQueueItem.m_UnwantedSettings = m_OldQueueItem.m_OrgSetting_UnwantedSettings
        End If

        'Other settings
        objQueueItem.m_bPaused = chkDelay.Checked
        objQueueItem.m_dtStartAt = Nothing
        objQueueItem.m_bCheckRARs = False

        If objQueueItem.m_bPaused Then
            ' A delayed job is created paused with a start time of now plus the delay; e.g. 90
            ' minutes chosen at 10:00 gives 11:30.
            objQueueItem.m_dtStartAt = Now.AddMinutes(nDelayMin)
        End If

        'Set new item
        m_QueueItem = objQueueItem

        'Save new settings if asked for
        If chkRememberSettings.Checked Then
            ' Only when the remember option is ticked, which is never the case while editing an
            ' existing job.
            SaveSettings()
        End If

        'Close OK
        m_WizardResult = WizardResult.Queue
        ' Remembered on the main form so the next wizard preselects the same action, and flags it
        ' to process now.
        g_MainForm.m_LastWizardResult = m_WizardResult
        g_MainForm.m_bProcessNow = True
        ' Setting DialogResult closes the modal form and returns OK to the caller of ShowDialog.
        Me.DialogResult = Windows.Forms.DialogResult.OK

    End Sub

    'Accept monitor result
    Private Sub AcceptMonitor()

        m_WizardResult = WizardResult.Cancel

        ' Validation only; the result stays Cancel and the dialog stays open until a monitor is
        ' selected.
        If lstMonitors.SelectedItems.Count = 0 Then
            MsgBox("Please select monitor.")
            Return
        End If

        'Get selected monitor
        m_Monitor = lstMonitors.SelectedItems(0).Tag
        ' Remembered by reference so the next Load can find and reselect this monitor.
        g_MainForm.m_LastWizardMonitor = m_Monitor

        'Create a new monitor set
        m_MonitorSet = New clsParMonitorSet
        ' A new set starts in the Monitoring state with all three timestamps at the same moment.
        m_MonitorSet.m_State = clsParMonitorSet.SetState.Monitoring

        m_MonitorSet.m_dtDateTime = Now()
        m_MonitorSet.m_dtLastFileChanges = Now()
        m_MonitorSet.m_dtLastCheck = Now()

        m_MonitorSet.m_strFolder = m_strPath
        m_MonitorSet.m_strSetName = m_strSetname
        m_MonitorSet.m_bAddedByWizard = True
        ' Applies the same trim and underscore replacement as txtAltSubFolder_LostFocus, e.g.
        ' "a/b:c" is stored as "a_b_c".
        m_MonitorSet.m_strAltSubFolder = txtAltSubFolder.Text.Trim().Replace(":", "_").Replace("/", "_").Replace("\", "_").Replace("?", "_")

        'Add this particular PAR file first in list always
        m_MonitorSet.m_PARFiles.Add(m_strFilename, clsParFileInfo.FileStatus.PAR, True)

        'Check for existing NFO file
        m_MonitorSet.m_strNFOFilename = m_strNFOFilename

        'Set monitor list
        m_Monitor.m_Sets.Add(m_MonitorSet)

        'Force manual check
        m_Monitor.m_bManualCheck = True

        'Close OK
        m_WizardResult = WizardResult.Monitor
        ' Recorded for the next wizard's preselection, and the main form is flagged to process
        ' now.
        g_MainForm.m_LastWizardResult = m_WizardResult
        g_MainForm.m_bProcessNow = True

        'Copy file array (if set is to be processed right now)
        If chkRunNow.Checked AndAlso Not m_arrBrowserParFiles Is Nothing Then

            'Copy array
            m_MonitorSet.m_PARFiles.CopyFrom(m_arrBrowserParFiles, True)

            'Set ready if can be
            If m_MonitorSet.CanRetry(m_Monitor) Then
                ' With the browser's file list copied in, the set is marked Ready for an immediate
                ' retry when CanRetry allows it; otherwise it stays Monitoring.
                m_MonitorSet.m_State = clsParMonitorSet.SetState.Ready
                m_MonitorSet.m_bRetryNow = True
            End If

        End If

        'OK
        Me.DialogResult = Windows.Forms.DialogResult.OK

    End Sub

    'Accept QuickPAR
    Private Sub AcceptQuickPar()

        m_WizardResult = WizardResult.Cancel

        Try
            ' The PAR path is wrapped in quotes so a path with spaces reaches the program as one
            ' argument; a failed launch leaves the result Cancel and the dialog open.
            Shell(g_Settings.m_strQuickPAR & " """ & m_strPARFilename & """", AppWinStyle.NormalFocus)
        Catch ex As Exception
            MsgBox("Could not launch QuickPAR application!" & vbCr & vbCr & ex.Message)
            Return
        End Try

        m_WizardResult = WizardResult.QuickPar
        g_MainForm.m_LastWizardResult = m_WizardResult
        ' Only a successful launch closes the dialog, and unlike the other Accept methods it does
        ' not flag the main form to process.
        Me.DialogResult = Windows.Forms.DialogResult.OK

    End Sub

#End Region


#Region "(Other) form functions"

    'Show NFO
    Private Sub butNFO_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butNFO.Click

        ' Reachable only when Load found an NFO file, since Enabler disables the button otherwise.
        m_MainForm.ViewNFO(m_strNFOFilename)

    End Sub

    'Doubleclick on list list to accept
    Private Sub lstMonitors_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstMonitors.DoubleClick

        ' Double-clicking acts like the Next/Finish button, and only with exactly one selected
        ' monitor.
        If lstMonitors.SelectedItems.Count = 1 Then butNext_Click(Nothing, Nothing)

    End Sub

    'Misc controls
    Private Sub Misc_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAddToQueue.CheckedChanged, _
        chkAddToMonitor.CheckedChanged, _
        chkQuickPAR.CheckedChanged

        ' The caption follows the choice; when the external program is ticked, Finish wins because
        ' it is set last.
        If chkAddToQueue.Checked Or chkAddToMonitor.Checked Then
            butNext.Text = "Next >"
        End If

        If chkQuickPAR.Checked Then
            butNext.Text = "Finish"
        End If

    End Sub

    'Save settings to registry
    Private Sub SaveSettings()

        ' Stores the current options as 0 or 1 integers plus the delay minutes under the
        ' application's key in HKEY_CURRENT_USER; the value names must stay identical to those
        ' LoadSettings reads.
        Dim rKeyBase As Microsoft.Win32.RegistryKey
        Dim rKey As Microsoft.Win32.RegistryKey
        Dim ex As Exception


        ' Any registry error is ignored, leaving the previous stored options in place.
        Try

            'Open registry key
            rKeyBase = Microsoft.Win32.Registry.CurrentUser
            ' Opened writable and created when absent, so the first save also sets up the key.
            rKey = rKeyBase.OpenSubKey("Software\PARBuddy\PARBuddy", True)
            If rKey Is Nothing Then
                rKey = rKeyBase.CreateSubKey("Software\PARBuddy\PARBuddy")
            End If
            If Not rKey Is Nothing Then

                'Misc settings
                rKey.SetValue("Wizard_Check", Boolean2Integer(rbCheck.Checked))
                rKey.SetValue("Wizard_CheckRepair", Boolean2Integer(rbCheckRepair.Checked))
                rKey.SetValue("Wizard_CheckRepairMove", Boolean2Integer(rbCheckRepairMove.Checked))
                rKey.SetValue("Wizard_CheckRepaitUnpack", Boolean2Integer(rbCheckRepairUnpack.Checked))
                rKey.SetValue("Wizard_JoinFiles", Boolean2Integer(chkJoinFiles.Checked))
                rKey.SetValue("Wizard_IncludeRelated", Boolean2Integer(chkSecFiles.Checked))
                rKey.SetValue("Wizard_DeleteUnwanted", Boolean2Integer(chkCleanupFiles.Checked))
                rKey.SetValue("Wizard_DeleteSourceFiles", Boolean2Integer(chkDeleteSourceFiles.Checked))
                rKey.SetValue("Wizard_MoveIfNoRAR", Boolean2Integer(chkMovesIfUnpackNotPossible.Checked))
                rKey.SetValue("Wizard_MakeFolderCover", Boolean2Integer(chkMakeFolderCover.Checked))
                rKey.SetValue("Wizard_Notify", Boolean2Integer(chkNotify.Checked))
                rKey.SetValue("Wizard_UseDest", Boolean2Integer(chkUseDestination.Checked))
                rKey.SetValue("Wizard_UseSubFolder", Boolean2Integer(chkSubfolder.Checked))
                rKey.SetValue("Wizard_UseDelay", Boolean2Integer(chkDelay.Checked))
                rKey.SetValue("Wizard_DelayMin", GetSelComboValue(lstDelayMinutes))

                rKey.Close()
            End If
            rKey = Nothing
            rKeyBase.Close()
            rKeyBase = Nothing

        Catch ex

        End Try

    End Sub

    'Load settings from registry
    Private Sub LoadSettings()

        ' Reads the values SaveSettings writes, using defaults for a first run: check and repair,
        ' related files, cleanup, move fallback, folder cover, notify, destination and sub-folder
        ' on, and the delay off at 15 minutes.
        Dim rKeyBase As Microsoft.Win32.RegistryKey
        Dim rKey As Microsoft.Win32.RegistryKey
        Dim ex As Exception


        ' Any registry error is ignored, leaving the controls at their designer state.
        Try


            'Open registry key
            rKeyBase = Microsoft.Win32.Registry.CurrentUser
            rKey = rKeyBase.OpenSubKey("Software\PARBuddy\PARBuddy", True)
            If rKey Is Nothing Then
                ' Creating a missing key lets the GetValue calls below fall back to their
                ' defaults.
                rKey = rKeyBase.CreateSubKey("Software\PARBuddy\PARBuddy")
            End If
            If Not rKey Is Nothing Then

                ' Each stored value goes through CInt, and any nonzero number counts as ticked.
                rbCheck.Checked = (CInt(rKey.GetValue("Wizard_Check", 0)) <> 0)
                rbCheckRepair.Checked = (CInt(rKey.GetValue("Wizard_CheckRepair", 1)) <> 0)
                rbCheckRepairMove.Checked = (CInt(rKey.GetValue("Wizard_CheckRepairMove", 0)) <> 0)
                rbCheckRepairUnpack.Checked = (CInt(rKey.GetValue("Wizard_CheckRepaitUnpack", 0)) <> 0)
                chkJoinFiles.Checked = (CInt(rKey.GetValue("Wizard_JoinFiles", 0)) <> 0)
                chkSecFiles.Checked = (CInt(rKey.GetValue("Wizard_IncludeRelated", 1)) <> 0)
                chkCleanupFiles.Checked = (CInt(rKey.GetValue("Wizard_DeleteUnwanted", 1)) <> 0)
                chkDeleteSourceFiles.Checked = (CInt(rKey.GetValue("Wizard_DeleteSourceFiles", 0)) <> 0)
                chkMovesIfUnpackNotPossible.Checked = (CInt(rKey.GetValue("Wizard_MoveIfNoRAR", 1)) <> 0)
                chkMakeFolderCover.Checked = (CInt(rKey.GetValue("Wizard_MakeFolderCover", 1)) <> 0)
                chkNotify.Checked = (CInt(rKey.GetValue("Wizard_Notify", 1)) <> 0)
                chkUseDestination.Checked = (CInt(rKey.GetValue("Wizard_UseDest", 1)) <> 0)
                chkSubfolder.Checked = (CInt(rKey.GetValue("Wizard_UseSubFolder", 1)) <> 0)
                chkDelay.Checked = (CInt(rKey.GetValue("Wizard_UseDelay", 0)) <> 0)
                ' Delay minutes select the matching combo entry; the default 15 matches the one
                ' Load selects.
                SelectComboValue(lstDelayMinutes, CLng(rKey.GetValue("Wizard_DelayMin", 15)))

                rKey.Close()
            End If
            rKey = Nothing
            rKeyBase.Close()
            rKeyBase = Nothing

        Catch ex

        End Try

    End Sub


    ''' <summary>
    ''' The alternative sub-folder checkbox also re-runs Enabler, like the other option controls.
    ''' </summary>
    Private Sub chkAltSubFolder_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAltSubFolder.CheckedChanged

        Enabler()

    End Sub

    Private Sub txtAltSubFolder_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAltSubFolder.LostFocus

        ' Trims and replaces colon, slash, backslash and question mark with underscores, e.g. "
        ' a/b? " becomes "a_b_".
        txtAltSubFolder.Text = txtAltSubFolder.Text.Trim().Replace(":", "_").Replace("/", "_").Replace("\", "_").Replace("?", "_")

    End Sub

    Private Sub Label7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label7.Click, Label8.Click

        ' Clicking the descriptive labels ticks the matching choice, but only while that choice is
        ' enabled.
        If chkAddToMonitor.Enabled Then
            chkAddToMonitor.Checked = True
            Enabler()
        End If

    End Sub

    Private Sub Label9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label9.Click, lblQuickPAR.Click, Label10.Click

        ' Only enabled when Enabler found a program path in g_Settings.m_strQuickPAR.
        If chkQuickPAR.Enabled Then
            chkQuickPAR.Checked = True
            Enabler()
        End If

    End Sub

    Private Sub Label5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label5.Click, Label6.Click

        If chkAddToQueue.Enabled Then
            chkAddToQueue.Checked = True
            Enabler()
        End If

    End Sub

    Private Sub txtAltSubFolder_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAltSubFolder.TextChanged

        ' Typing non-blank text ticks the box; clearing the text does not untick it.
        If chkAltSubFolder.Checked = False Then
            If txtAltSubFolder.Text.Trim.Length > 0 Then
                chkAltSubFolder.Checked = True
            End If
        End If

    End Sub


#End Region


#Region "Enums"
    ''' <summary>
    ''' Cancel is the first member and so has value 0, which means a form whose result was never
    ''' assigned reads as Cancel.
    ''' </summary>
    Public Enum WizardResult As Integer
        Cancel
        Queue
        Monitor
        QuickPar
    End Enum
#End Region


End Class
