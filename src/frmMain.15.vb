' Event handlers of the main form for the PAR set browser, the job queue, the monitor list, the
' activity log toolbars and the browser context menu. Browser rows carry a clsParMonitorSet in
' their Tag, and that set is matched to the monitors' own sets by folder and set name through
' GetMonitorSet, SelectSetInMonitor, IsSetInMonitor and IsSetInQueue. Many toolbar buttons simply
' forward to a menu handler, or the reverse, passing Nothing because the target reads only the
' current list selection. The m_bSystemMonitorPause and m_bSystemQueuePause flags are raised
' around edits to block re-entry and are lowered again in Finally blocks. After any change the
' handlers call UpdateMonitorList, UpdateMonitorDetails, UpdateBrowserList and Enabler to bring
' the views and button states back in line.
Option Strict Off
Option Explicit On

Imports System.IO

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Fields "

#End Region

#Region " Browser Events + Methods "
    ''' <summary>
    ''' Launches the configured QuickPAR program on the first PAR file of the single selected set.
    ''' The filename is wrapped in quotes so that paths with spaces reach the program as one
    ''' argument. A failure from Shell, such as a bad program path, is caught and shown to the user.
    ''' </summary>
    Private Sub tbBrowserAddToQuickPAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbBrowserAddToQuickPAR.Click
        If lstBrowser.SelectedItems.Count <> 1 Then Return
        Dim browser As clsParMonitorSet = CType(lstBrowser.SelectedItems(0).Tag, clsParMonitorSet)
        Dim par As clsParFileInfo = browser.m_PARFiles.GetAt(0)
        Try
            Shell(g_Settings.m_strQuickPAR & " """ & par.m_strFilename & """", AppWinStyle.NormalFocus)
        Catch ex As System.Exception
            MsgBox("Could not launch QuickPAR application!" & vbCr & vbCr & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Toolbar buttons forward to the matching context-menu handlers with Nothing for sender and
    ''' args, which works because those handlers read only lstBrowser's selection.
    ''' </summary>
    Private Sub tbBrowserFindInMonitors_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbBrowserFindInMonitors.Click
        miBrowser_SelectSetInMonitors_Click(Nothing, Nothing)
    End Sub

    Private Sub tbBrowserOpenSourceFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbBrowserOpenSourceFolder.Click
        miBrowser_OpenSourceFolder_Click(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Looks up the selected browser set among the monitors by folder and set name, and a False
    ''' result from SelectSetInMonitor is reported to the user as not found.
    ''' </summary>
    Private Sub tbBrowserFindInMonitor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If lstBrowser.SelectedItems.Count <> 1 Then Return
        Dim browser As clsParMonitorSet = CType(lstBrowser.SelectedItems(0).Tag, clsParMonitorSet)

        If SelectSetInMonitor(browser.m_strFolder, browser.m_strSetName) = False Then
            MsgBox("Set not found in Monitors.")
        End If

    End Sub

    ''' <summary>
    ''' These menu items forward in the other direction, to the toolbar handlers, so each action has
    ''' a single implementation.
    ''' </summary>
    Private Sub miBrowser_PARWizard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miBrowser_PARWizard.Click
        tbBrowserAddToWizard_Click(Nothing, Nothing)
    End Sub

    Private Sub miBrowser_AddToQueue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miBrowser_AddToQueue.Click
        tbBrowserAddToQueue_Click(Nothing, Nothing)
    End Sub

    Private Sub miBrowser_AddToMonitor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miBrowser_AddToMonitor.Click
        tbBrowserAddToMonitor_Click(Nothing, Nothing)
    End Sub

    Private Sub miBrowser_QuickPAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miBrowser_QuickPAR.Click
        tbBrowserAddToQuickPAR_Click(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Queue results are read from the monitor's set, found by folder and set name, not from the
    ''' browser entry. The retry runs only when that set has a queue item whose result is not
    ''' Complete. MonitorDetailRetry takes no set argument, so the set must first be selected in the
    ''' monitors list; if that fails the user is told.
    ''' </summary>
    Private Sub miBrowser_Retry_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miBrowser_Retry.Click
        If lstBrowser.SelectedItems.Count <> 1 Then Return
        Dim browser As clsParMonitorSet = CType(lstBrowser.SelectedItems(0).Tag, clsParMonitorSet)
        Dim monitorset As clsParMonitorSet = GetMonitorSet(browser.m_strFolder, browser.m_strSetName)
        If monitorset.m_QueueItem Is Nothing Then Return
        If monitorset.m_QueueItem.m_Result = clsQueueItem.QueueItemResult.Complete Then Return

        If SelectSetInMonitor(browser.m_strFolder, browser.m_strSetName) = True Then
            MonitorDetailRetry(False, False)
        Else
            MsgBox("Selected set not found in Monitors.")
        End If
    End Sub

    ''' <summary>
    ''' Same path as the plain retry, with one more gate: the queue item must be flagged as needing
    ''' a RAR password. The context menu enables this item only for an Error result, while this
    ''' handler itself checks only for a result other than Complete. Passing True as the first flag
    ''' to MonitorDetailRetry selects the password variant.
    ''' </summary>
    Private Sub miBrowser_RetryWithPassword_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miBrowser_RetryWithPassword.Click
        If lstBrowser.SelectedItems.Count <> 1 Then Return
        Dim browser As clsParMonitorSet = CType(lstBrowser.SelectedItems(0).Tag, clsParMonitorSet)
        Dim monitorset As clsParMonitorSet = GetMonitorSet(browser.m_strFolder, browser.m_strSetName)
        If monitorset.m_QueueItem Is Nothing Then Return
        If monitorset.m_QueueItem.m_Result = clsQueueItem.QueueItemResult.Complete Then Return
        If monitorset.m_QueueItem.m_bRARNeedsPassword = False Then Return

        If SelectSetInMonitor(browser.m_strFolder, browser.m_strSetName) = True Then
            MonitorDetailRetry(True, False)
        Else
            MsgBox("Selected set not found in Monitors.")
        End If
    End Sub

    ''' <summary>
    ''' Spam variant of the retry: it needs the queue item's m_bContainsSpam flag, and it passes
    ''' True as the second flag to MonitorDetailRetry.
    ''' </summary>
    Private Sub miBrowser_RetryNotSpam_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miBrowser_RetryNotSpam.Click
        If lstBrowser.SelectedItems.Count <> 1 Then Return
        Dim browser As clsParMonitorSet = CType(lstBrowser.SelectedItems(0).Tag, clsParMonitorSet)
        Dim monitorset As clsParMonitorSet = GetMonitorSet(browser.m_strFolder, browser.m_strSetName)
        If monitorset.m_QueueItem Is Nothing Then Return
        If monitorset.m_QueueItem.m_Result = clsQueueItem.QueueItemResult.Complete Then Return
        If monitorset.m_QueueItem.m_bContainsSpam = False Then Return

        If SelectSetInMonitor(browser.m_strFolder, browser.m_strSetName) = True Then
            MonitorDetailRetry(False, True)
        Else
            MsgBox("Selected set not found in Monitors.")
        End If
    End Sub

    ''' <summary>
    ''' Collects the files to offer for deletion from every selected set, each path at most once.
    ''' Sets that are still queued are skipped entirely, so a pending job never loses its files.
    ''' </summary>
    Private Sub miBrowser_DeleteFiles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miBrowser_DeleteFiles.Click
        Dim filelist As New ArrayList
        Dim filename As clsParFileInfo

        For Each browseritem As ListViewItem In lstBrowser.SelectedItems
            Dim browser As clsParMonitorSet = CType(browseritem.Tag, clsParMonitorSet)
            If IsSetInQueue(browser.m_strFolder, browser.m_strSetName) Then Continue For

            ' The monitor's queue item lists primary files by name only, so each name is joined to
            ' the set folder. For example folder "C:\dl\" and name "a.rar" give "C:\dl\a.rar". The
            ' join adds no separator, so it relies on the folder ending with one. A name is kept
            ' only if that file currently exists.
            Dim monitorset As clsParMonitorSet = GetMonitorSet(browser.m_strFolder, browser.m_strSetName)
            If monitorset IsNot Nothing Then
                If monitorset.m_QueueItem IsNot Nothing Then
                    For Each filename In monitorset.m_QueueItem.m_PrimaryFiles.Files
                        If File.Exists(monitorset.m_strFolder & filename.m_strFilename) = True Then
                            If filelist.Contains(monitorset.m_strFolder & filename.m_strFilename) = False Then
                                filelist.Add(monitorset.m_strFolder & filename.m_strFilename)
                            End If
                        End If
                    Next
                End If
            End If

            ' Browser PAR file entries are used as full paths as they stand. The Contains check
            ' stops a file already added from the primary list from appearing twice.
            For Each filename In browser.m_PARFiles.Files
                If File.Exists(filename.m_strFilename) = True Then
                    If filelist.Contains(filename.m_strFilename) = False Then
                        filelist.Add(filename.m_strFilename)
                    End If
                End If
            Next
        Next

        ' When nothing is left on disk, the user gets a message and no dialog opens.
        If filelist.Count = 0 Then
            MsgBox("No files found to delete." & vbCr & "PAR set and/or target files may have been removed or deleted allready.")
            m_bSystemMonitorPause = False
            Return
        End If

        ' The delete dialog receives the path list. The views are refreshed only when it reports
        ' at least one file actually deleted, since otherwise nothing they show has changed.
        Dim form As New frmDeleteFiles(filelist)
        If form.ShowDialog() = DialogResult.OK Then
            If form.m_nDeleted > 0 Then
                UpdateMonitorList()
                UpdateMonitorDetails()
                UpdateBrowserList()
                Enabler()
            End If
        End If
        form = Nothing
    End Sub

    Private Sub miBrowser_OpenSourceFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miBrowser_OpenSourceFolder.Click
        If lstBrowser.SelectedItems.Count <> 1 Then Return
        Dim browser As clsParMonitorSet = CType(lstBrowser.SelectedItems(0).Tag, clsParMonitorSet)

        OpenFileManager(browser.m_strFolder)

    End Sub

    Private Sub miBrowser_SelectSetInMonitors_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miBrowser_SelectSetInMonitors.Click
        If lstBrowser.SelectedItems.Count <> 1 Then Return
        Dim browser As clsParMonitorSet = CType(lstBrowser.SelectedItems(0).Tag, clsParMonitorSet)

        If SelectSetInMonitor(browser.m_strFolder, browser.m_strSetName) = False Then
            MsgBox("Set not found in Monitors.")
        End If
    End Sub

    Private Sub miBrowser_Refresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miBrowser_Refresh.Click
        BrowserScan()
    End Sub

    ''' <summary>
    ''' Activating a row (double-click or Enter) jumps to the set in the monitors when one matches.
    ''' Otherwise it opens the wizard for that set.
    ''' </summary>
    Private Sub lvBrowser_ItemActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstBrowser.ItemActivate
        If lstBrowser.SelectedItems.Count <> 1 Then Return
        Dim browser As clsParMonitorSet = CType(lstBrowser.SelectedItems(0).Tag, clsParMonitorSet)

        If SelectSetInMonitor(browser.m_strFolder, browser.m_strSetName) = False Then
            tbBrowserAddToWizard_Click(Nothing, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' The chosen path goes through AddBackslash before it is compared with and stored in settings.
    ''' This keeps the stored form consistent, and picking the same folder again returns without a
    ''' rescan.
    ''' </summary>
    Private Sub tbBrowserFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbBrowserFolder.Click
        Dim fd As New FolderBrowserDialog
        fd.SelectedPath = g_Settings.m_strBrowserFolder

        If fd.ShowDialog() = DialogResult.OK Then
            Dim s As String = AddBackslash(fd.SelectedPath)
            If g_Settings.m_strBrowserFolder = s Then Return
            g_Settings.m_strBrowserFolder = s
            txtBrowserFolder.Text = g_Settings.m_strBrowserFolder
            Enabler()
            BrowserScan()
        End If
    End Sub

    ''' <summary>
    ''' Toggles only the auto-check setting and the button's checked state; no scan starts here.
    ''' </summary>
    Private Sub tbBrowserAutoScan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbBrowserAutoScan.Click
        g_Settings.m_bBrowserAutoCheck = Not g_Settings.m_bBrowserAutoCheck
        tbBrowserAutoScan.Checked = g_Settings.m_bBrowserAutoCheck
    End Sub

    ''' <summary>
    ''' The dialog edits the interval on its own field, and the setting is written back only on OK,
    ''' so Cancel leaves it unchanged.
    ''' </summary>
    Private Sub tbBrowserSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbBrowserSettings.Click
        Dim form As New frmBrowserSettings()
        form.m_nMinutes = g_Settings.m_nBrowserAutoCheckMinutes
        If form.ShowDialog() = DialogResult.OK Then
            g_Settings.m_nBrowserAutoCheckMinutes = form.m_nMinutes
        End If
        form = Nothing
    End Sub

    ''' <summary>
    ''' Rescans right away, because including or excluding subfolders changes which sets the browser
    ''' finds.
    ''' </summary>
    Private Sub tbBrowserScanSubFolders_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbBrowserScanSubFolders.Click
        g_Settings.m_bBrowserSubFolders = Not g_Settings.m_bBrowserSubFolders
        tbBrowserScanSubFolders.Checked = g_Settings.m_bBrowserSubFolders
        BrowserScan()
    End Sub

    ''' <summary>
    ''' Re-evaluates the toolbar enable states whenever the browser selection changes.
    ''' </summary>
    Private Sub lstBrowser_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstBrowser.SelectedIndexChanged
        Enabler()
    End Sub
#End Region


#Region " Queue Events + Methods "
    ''' <summary>
    ''' CheckFileExists is off, so a typed name that does not exist is still passed on to AddFile.
    ''' </summary>
    Private Sub tbAddQueueFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbAddQueueFile.Click
        Dim [OF] As OpenFileDialog = New OpenFileDialog
        [OF].Title = "Add PAR file to queue"
        [OF].Filter = "PAR2 files (*.par2;*.PAR2)|*.par2;*.PAR2||"
        [OF].CheckFileExists = False
        If [OF].ShowDialog() <> DialogResult.OK Then Return
        Me.AddFile([OF].FileName, False, Nothing, False, False, True, Nothing)
        [OF] = Nothing
    End Sub

    ''' <summary>
    ''' Removes the single selected job. The pause flag is tested first and then raised, so a second
    ''' click while the confirm box is open returns at once.
    ''' </summary>
    Private Sub tbRemoveFromQueue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbRemoveFromQueue.Click
        If m_bSystemQueuePause = True Then Return
        If lstQueue.SelectedItems.Count <> 1 Then Return

        Dim QueueItem As ListViewItem = lstQueue.SelectedItems(0)

        Try
            m_bSystemQueuePause = True
            ' While processing runs, the job at index 0 is the active one and cannot be removed.
            ' The early Returns here and after a "No" answer still pass through Finally, which
            ' lowers the pause flag.
            If m_bQueueProcessing = True And QueueItem.Index = 0 Then
                MsgBox("You cannot remove an active job from the queue.")
                Return
            Else
                If MsgBox("Remove selected job from queue ?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Remove Job") <> MsgBoxResult.Yes Then Return
            End If

            ' If the job came from a monitor set that still exists, that set is put back into the
            ' Monitoring state so it does not stay tied to a job that no longer exists. Errors in
            ' this step are swallowed so the removal itself still goes ahead.
            Try
                Dim clsQI As clsQueueItem = CType(lstQueue.SelectedItems(0).Tag, clsQueueItem)
                If clsQI.m_MonitorSet Is Nothing = False Then
                    If clsQI.m_MonitorSet.m_bDeleted = False Then
                        clsQI.m_MonitorSet.m_State = clsParMonitorSet.SetState.Monitoring
                        UpdateMonitorDetails()
                    End If
                End If
            Catch ex As System.Exception
            End Try

            ' The ListViewItem was captured before the dialogs, so its own Index is used for the
            ' removal rather than the current selection.
            lstQueue.Items.RemoveAt(QueueItem.Index)
            UpdateTabCaptions()
            UpdateBrowserList()

            m_bSystemQueuePause = False

        Catch ex As System.Exception
            MsgBox("Error removing job from queue :" & vbCr & vbCr & ex.Message)
            m_bSystemQueuePause = False
        Finally
            m_bSystemQueuePause = False
        End Try

        Enabler()
    End Sub
#End Region

#Region " Monitor Events + Methods "
    ''' <summary>
    ''' The new monitor's settings are validated and given a default description before the dialog
    ''' edits them in place. Cancel discards the object, and nothing has been added to any list by
    ''' that point.
    ''' </summary>
    Private Sub tbMonitorAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbMonitorAdd.Click

        Dim Monitor As New clsParMonitor
        Monitor.m_Settings.Validate()
        Monitor.m_Settings.m_strDescription = "New monitor"

        Dim form As New frmMonitor(True, Monitor.m_Settings)
        If form.ShowDialog() <> DialogResult.OK Then
            Monitor = Nothing : form = Nothing : Return
        End If
        form = Nothing

        ' On OK, the settings join the global monitor list and the monitor joins the view. The
        ' list is then sorted and saved, and m_bProcessNow is raised last, after the manual-check
        ' request is in place.
        g_Monitors.m_Monitors.Add(Monitor.m_Settings)
        AddMonitor(Monitor, True, True)

        ' Run a manual scan on the monitor
        Monitor.m_bManualCheck = True

        lstMonitors.Sort()
        SaveMonitors()

        m_bProcessNow = True
    End Sub

    ''' <summary>
    ''' Duplicates the selected monitor through the same dialog used for a new one. SelectedItems(0)
    ''' throws when nothing is selected, and the Catch reports that as a copy error. The description
    ''' gets a suffix, so "Movies" becomes "Movies (copy)". Unlike the add path, this path also
    ''' refreshes the list, the details and the button states.
    ''' </summary>
    Private Sub CopyMonitor()
        Try
            Dim ListViewItem As ListViewItem = lstMonitors.SelectedItems(0)
            Dim SourceMonitor As clsParMonitor
            SourceMonitor = CType(ListViewItem.Tag, clsParMonitor)

            Dim Monitor As New clsParMonitor
            Monitor.m_Settings.CopyFrom(SourceMonitor.m_Settings)
            Monitor.m_Settings.m_strDescription = Monitor.m_Settings.m_strDescription & " (copy)"

            Dim form As New frmMonitor(True, Monitor.m_Settings)
            If form.ShowDialog() <> DialogResult.OK Then
                Monitor = Nothing : form = Nothing : Return
            End If
            form = Nothing

            g_Monitors.m_Monitors.Add(Monitor.m_Settings)
            AddMonitor(Monitor, True, True)

            ' Run a manual scan on the monitor
            Monitor.m_bManualCheck = True

            lstMonitors.Sort()
            SaveMonitors()

            UpdateMonitorList()
            UpdateMonitorDetails()
            Enabler()

            m_bProcessNow = True

        Catch ex As Exception
            MsgBox("Error copying monitor." & vbCr & vbCr & ex.Message, MsgBoxStyle.OkOnly, "Error")
        End Try
    End Sub

    ''' <summary>
    ''' Editing is refused while monitors are processing, and the pause flag blocks re-entry during
    ''' the dialog. Finally lowers the flag on every exit, including an exception.
    ''' </summary>
    Private Sub tbMonitorEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbMonitorEdit.Click
        If lstMonitors.SelectedItems.Count <> 1 Then Return
        If m_bSystemMonitorPause = True Then Return
        If m_bMonitorProcessing = True Then
            MsgBox("Monitor(s) are currently active." & vbCr & vbCr & "Please pause or wait till monitor(s) are finished before editing a monitor.")
            Return
        End If

        Try
            m_bSystemMonitorPause = True

            Dim ListViewItem As ListViewItem = lstMonitors.SelectedItems(0)
            Dim Monitor As clsParMonitor
            Monitor = CType(ListViewItem.Tag, clsParMonitor)

            ' The auto-check value is captured before the dialog so that a change from on to off
            ' can be detected afterwards.
            Dim OldAutoCheck As Boolean
            OldAutoCheck = Monitor.m_Settings.m_bAutoCheck

            Dim form As New frmMonitor(False, Monitor.m_Settings)
            If form.ShowDialog() = DialogResult.OK Then
                ' Refreshes the row in place: the text is the description, sub-item 5 the
                ' destination and sub-item 6 the folder list. The folders are joined with "|" and
                ' then shown with ", ", so {"C:\a\", "D:\b\"} becomes "C:\a\, D:\b\".
                ListViewItem.Text = Monitor.m_Settings.m_strDescription
                ListViewItem.SubItems(5).Text = Monitor.m_Settings.m_strDestination
                ListViewItem.SubItems(6).Text = ArrayList2String(Monitor.m_Settings.m_Folders, "|").Replace("|", ", ")
                SaveMonitors()

                ' Only the change from on to off matters. In that case, if the monitor still holds
                ' sets, the user is asked whether to clear them.
                If OldAutoCheck = True And Monitor.m_Settings.m_bAutoCheck = False Then
                    If Monitor.CountMonitoredSets() > 0 Then
                        If MsgBox("The monitor contains active PAR set which will not be processed" & vbCr & _
                                  "because automatic checking has been turned off." & vbCr & vbCr & _
                                  "Clear active sets from the monitor?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Active Set") = MsgBoxResult.Yes Then
                            Monitor.ClearMonitoredSet()
                        End If
                    End If
                End If

                ' Run a manual scan on the monitor
                Monitor.m_bManualCheck = True

                UpdateMonitorList()
                UpdateMonitorDetails()
                Enabler()

                m_bProcessNow = True
            End If
            form = Nothing

            m_bSystemMonitorPause = False

        Catch ex As Exception
            MsgBox("Error editing monitor." & vbCr & vbCr & ex.Message, MsgBoxStyle.OkOnly, "Error")
        Finally
            m_bSystemMonitorPause = False
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same guards as editing. Answering No returns from inside the Try, so Finally still
    ''' lowers the pause flag.
    ''' </summary>
    Private Sub tbMonitorDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbMonitorDelete.Click
        If lstMonitors.SelectedItems.Count <> 1 Then Return
        If m_bSystemMonitorPause = True Then Return
        If m_bMonitorProcessing = True Then
            MsgBox("Monitor(s) are currently active." & vbCr & vbCr & "Please pause or wait till monitor(s) are finished before editing a monitor.")
            Return
        End If

        Try
            m_bSystemMonitorPause = True

            Dim ListViewItem As ListViewItem = lstMonitors.SelectedItems(0)
            Dim Monitor As clsParMonitor
            Monitor = CType(ListViewItem.Tag, clsParMonitor)
            If MsgBox("Delete """ & Monitor.m_Settings.m_strDescription & """ monitor ?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Delete Monitor") <> MsgBoxResult.Yes Then Return

            ' Teardown order: the monitor's sets are cleared, then it is removed from m_Monitors,
            ' from the list view and from the global settings list, and only then is the monitor
            ' list saved.
            Monitor.ClearSets()
            m_Monitors.Remove(ListViewItem)
            ListViewItem.Remove()
            g_Monitors.m_Monitors.Remove(Monitor.m_Settings)

            SaveMonitors()
            UpdateBrowserList()
            Enabler()

        Catch ex As Exception
            MsgBox("Error deleting monitor." & vbCr & vbCr & ex.Message, MsgBoxStyle.OkOnly, "Error")
        Finally
            m_bSystemMonitorPause = False
        End Try

    End Sub

    ''' <summary>
    ''' Flips whether all monitors are listed, and keeps the check mark and tooltip in step with the
    ''' new state before rebuilding the list.
    ''' </summary>
    Private Sub tbMonitorShowAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbMonitorShowAll.Click
        m_bShowAllMonitors = Not m_bShowAllMonitors
        tbMonitorShowAll.Checked = m_bShowAllMonitors
        If m_bShowAllMonitors Then
            tbMonitorShowAll.ToolTipText = "Show all monitors (currently on)"
        Else
            tbMonitorShowAll.ToolTipText = "Show all monitors (currently off)"
        End If
        UpdateMonitorList()
    End Sub

#End Region

#Region " Activity Log Events + Methods "
    ''' <summary>
    ''' Each log tab (complete, incomplete, error) has the same retry buttons. The first forwards to
    ''' miFinishedRetryQuick_Click, the second to miFinishedRetry_Click and the QuickPAR one to
    ''' miFinished_RetryWithQuickPAR_Click, so all three tabs share one set of handlers.
    ''' </summary>
    Private Sub tbCompleteRetry_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbCompleteRetry.Click
        miFinishedRetryQuick_Click(Nothing, Nothing)
    End Sub

    Private Sub tbCompleteRetry2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbCompleteRetry2.Click
        miFinishedRetry_Click(Nothing, Nothing)
    End Sub

    Private Sub tbCompleteRetryQuickPAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbCompleteRetryQuickPAR.Click
        miFinished_RetryWithQuickPAR_Click(Nothing, Nothing)
    End Sub

    Private Sub tbIncompleteRetry_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbIncompleteRetry.Click
        miFinishedRetryQuick_Click(Nothing, Nothing)
    End Sub

    Private Sub tbIncompleteRetry2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbIncompleteRetry2.Click
        miFinishedRetry_Click(Nothing, Nothing)
    End Sub

    Private Sub tbIncompleteRetryQuickPAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbIncompleteRetryQuickPAR.Click
        miFinished_RetryWithQuickPAR_Click(Nothing, Nothing)
    End Sub

    Private Sub tbErrorRetry_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbErrorRetry.Click
        miFinishedRetryQuick_Click(Nothing, Nothing)
    End Sub

    Private Sub tbErrorRetry2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbErrorRetry2.Click
        miFinishedRetry_Click(Nothing, Nothing)
    End Sub

    Private Sub tbErrorRetryQuickPAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbErrorRetryQuickPAR.Click
        miFinished_RetryWithQuickPAR_Click(Nothing, Nothing)
    End Sub

    Private Sub tbErrorRetryWithPassword_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbErrorRetryWithPassword.Click
        miFinished_RetryWithPassword_Click(Nothing, Nothing)
    End Sub
#End Region

#Region " Activity Log Clean up functions "
    ''' <summary>
    ''' Every clear button, on every tab and in the log, goes through the one
    ''' miFinished_ClearList_Click handler.
    ''' </summary>
    Private Sub tbCompleteClearList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbCompleteClearList.Click
        miFinished_ClearList_Click(Nothing, Nothing)
    End Sub

    Private Sub tbIncompleteClearList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbIncompleteClearList.Click
        miFinished_ClearList_Click(Nothing, Nothing)
    End Sub

    Private Sub tbErrorClearList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbErrorClearList.Click
        miFinished_ClearList_Click(Nothing, Nothing)
    End Sub

    Private Sub tbActivityLogClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbActivityLogClear.Click
        miFinished_ClearList_Click(Nothing, Nothing)
    End Sub
#End Region

#Region " Browser Context Menu "
    ''' <summary>
    ''' Each item is first reset to a default from the selection count, and then the retry and
    ''' select items are turned on only when exactly one set is selected and it matches a monitor
    ''' set. The QuickPAR item also needs a configured program path, and Refresh needs a browser
    ''' folder.
    ''' </summary>
    Private Sub BrowserMenu_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles BrowserMenu.Opening
        miBrowser_PARWizard.Enabled = (lstBrowser.SelectedItems.Count = 1)
        miBrowser_AddToQueue.Enabled = (lstBrowser.SelectedItems.Count = 1)
        miBrowser_AddToMonitor.Enabled = (lstBrowser.SelectedItems.Count = 1)
        miBrowser_AddToMonitorQuick.Visible = False
        miBrowser_QuickPAR.Enabled = (lstBrowser.SelectedItems.Count = 1) And (g_Settings.m_strQuickPAR.Length > 0)
        miBrowser_Retry.Enabled = False
        miBrowser_RetryWithPassword.Enabled = False
        miBrowser_DeleteFiles.Enabled = (lstBrowser.SelectedItems.Count > 0)
        miBrowser_RetryNotSpam.Visible = False

        miBrowser_OpenSourceFolder.Enabled = (lstBrowser.SelectedItems.Count = 1)
        miBrowser_SelectSetInMonitors.Enabled = False
        miBrowser_Refresh.Enabled = (g_Settings.m_strBrowserFolder.Length > 0)

        Dim ListViewItem As ListViewItem
        Dim found As Boolean

        If lstBrowser.SelectedItems.Count = 1 Then
            Dim clsBrowser As clsParMonitorSet = CType(lstBrowser.SelectedItems(0).Tag, clsParMonitorSet)
            Dim clsMonitorSet As clsParMonitorSet = GetMonitorSet(clsBrowser.m_strFolder, clsBrowser.m_strSetName)

            ' The retry items depend on that monitor set's queue item. Plain retry is allowed for
            ' any result but Complete, while the password and spam items need an Error result plus
            ' their flag. RetryNotSpam changes Visible, not Enabled.
            If clsMonitorSet Is Nothing = False Then
                miBrowser_SelectSetInMonitors.Enabled = True
                If clsMonitorSet.m_QueueItem Is Nothing = False Then
                    miBrowser_Retry.Enabled = (clsMonitorSet.m_QueueItem.m_Result <> clsQueueItem.QueueItemResult.Complete)
                    miBrowser_RetryWithPassword.Enabled = (clsMonitorSet.m_QueueItem.m_Result = clsQueueItem.QueueItemResult.Error) And (clsMonitorSet.m_QueueItem.m_bRARNeedsPassword)
                    miBrowser_RetryNotSpam.Visible = (clsMonitorSet.m_QueueItem.m_Result = clsQueueItem.QueueItemResult.Error) And (clsMonitorSet.m_QueueItem.m_bContainsSpam)
                End If
            End If
        End If

        ' The quick-add submenu is rebuilt on every opening. It is filled only if at least one
        ' selected set is neither in a monitor nor queued, and the loop stops at the first such
        ' set.
        miBrowser_AddToMonitorQuick.DropDownItems.Clear()
        found = False
        For Each ListViewItem In lstBrowser.SelectedItems
            Dim clsBrowser As clsParMonitorSet = CType(ListViewItem.Tag, clsParMonitorSet)
            If clsBrowser Is Nothing = False Then
                If IsSetInMonitor(clsBrowser.m_strFolder, clsBrowser.m_strSetName, True) = False Then
                    If IsSetInQueue(clsBrowser.m_strFolder, clsBrowser.m_strSetName) = False Then
                        found = True : Exit For
                    End If
                End If
            End If
        Next

        If found Then
            Dim strMonitors As New ArrayList
            Dim strTemp As String
            Dim Item As ToolStripItem
            Dim x As Integer = 0

            ' Only monitors that allow wizard use are offered. Each entry pairs the description
            ' with the monitor's index in m_Monitors, so that sorting by text keeps the link back
            ' to the monitor.
            For x = 0 To m_Monitors.Count - 1
                ListViewItem = CType(m_Monitors(x), ListViewItem)
                Dim clsMonitor As clsParMonitor
                clsMonitor = CType(ListViewItem.Tag, clsParMonitor)
                If clsMonitor.m_Settings.m_bAllowInWizard Then
                    ' For example, index 0 "Books" and index 2 "Movies" give "Books^||||^0" and
                    ' "Movies^||||^2". The whole string is sorted, so Books comes first; equal
                    ' descriptions then order by index as text, putting "10" before "2".
                    strMonitors.Add(clsMonitor.m_Settings.m_strDescription & "^||||^" & x.ToString)
                End If
            Next
            strMonitors.Sort()

            For Each strTemp In strMonitors
                ' The marker is 6 characters long, so Substring(x + 6) leaves only the index, such
                ' as "0". A non-numeric tail is skipped.
                x = strTemp.IndexOf("^||||^")
                If x >= 0 Then
                    strTemp = strTemp.Substring(x + 6).Trim
                    If IsNumeric(strTemp) Then
                        x = CInt(strTemp)
                        ListViewItem = CType(m_Monitors(x), ListViewItem)
                        Dim clsMonitor As clsParMonitor
                        clsMonitor = CType(ListViewItem.Tag, clsParMonitor)
                        ' Each entry's Name carries the index and its Tag carries the monitor for
                        ' the click handler. The image is set from the monitor row first and then
                        ' replaced according to whether the monitor currently holds any sets.
                        Item = miBrowser_AddToMonitorQuick.DropDownItems.Add(clsMonitor.m_Settings.m_strDescription)
                        Item.Name = "BrowserMenu_Monitor_" & x.ToString
                        Item.Tag = clsMonitor
                        Item.Image = ImageList1.Images(ListViewItem.ImageIndex)
                        If clsMonitor.CountMonitoredSets() = 0 Then
                            Item.Image = ImageList1.Images(12)
                        Else
                            Item.Image = ImageList1.Images(14)
                        End If
                    End If
                End If
            Next

            ' The submenu is shown only if at least one allowed monitor was added; otherwise it
            ' stays hidden from its reset at the top.
            miBrowser_AddToMonitorQuick.Visible = (miBrowser_AddToMonitorQuick.DropDownItems.Count > 0)
        End If
    End Sub

    ''' <summary>
    ''' Adds every selected set that is in neither a monitor nor the queue to the monitor stored in
    ''' the clicked entry's Tag. An entry without a Tag is ignored.
    ''' </summary>
    Private Sub miBrowser_AddToMonitorQuick_DropDownItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles miBrowser_AddToMonitorQuick.DropDownItemClicked
        If e.ClickedItem.Tag Is Nothing Then Return

        Try
            Dim clsMonitor As clsParMonitor = CType(e.ClickedItem.Tag, clsParMonitor)
            Dim found As Boolean = False

            For Each ListViewItem As ListViewItem In lstBrowser.SelectedItems
                Dim clsBrowser As clsParMonitorSet = CType(ListViewItem.Tag, clsParMonitorSet)
                If IsSetInMonitor(clsBrowser.m_strFolder, clsBrowser.m_strSetName, True) = False Then
                    If IsSetInQueue(clsBrowser.m_strFolder, clsBrowser.m_strSetName) = False Then
                        ' Each new set starts in Monitoring with all three timestamps set to now,
                        ' and is marked as added by the wizard with no alternate subfolder. It
                        ' takes its folder, name, NFO file and a copy of its PAR file list from
                        ' the browser entry, so later changes to the monitor's set do not touch
                        ' the browser's list.
                        Dim newSet As New clsParMonitorSet
                        newSet.m_State = clsParMonitorSet.SetState.Monitoring
                        newSet.m_dtDateTime = Now
                        newSet.m_dtLastFileChanges = Now
                        newSet.m_dtLastCheck = Now
                        newSet.m_strFolder = clsBrowser.m_strFolder
                        newSet.m_strSetName = clsBrowser.m_strSetName
                        newSet.m_bAddedByWizard = True
                        newSet.m_strAltSubFolder = ""

                        newSet.m_PARFiles.CopyFrom(clsBrowser.m_PARFiles, False)
                        newSet.m_strNFOFilename = clsBrowser.m_strNFOFilename

                        clsMonitor.m_Sets.Add(newSet)
                        ' Requests a manual check on the target monitor for each set added.
                        clsMonitor.m_bManualCheck = True
                        found = True
                    End If
                End If
            Next

            ' The views are refreshed only if at least one set was actually added; any error is
            ' reported as a failure to add the set.
            If found Then
                UpdateMonitorList()
                UpdateMonitorDetails()
                UpdateBrowserList()

                Enabler()
            End If

        Catch ex As Exception
            MsgBox("Error adding set to monitor." & vbCr & vbCr & ex.Message)
        End Try

    End Sub
#End Region

End Class
