' Handlers behind the monitor list's and monitor detail list's context menus: they enable menu
' items from the current selection, clear or flag sets, open folders, NFO and result dialogs,
' delete set files and change set destinations. Most handlers that change sets share one pattern.
' They refuse to start while m_bMonitorProcessing is True or m_bSystemMonitorPause is already set.
' They raise m_bSystemMonitorPause while they touch a monitor's sets and lower it again in a
' Finally block. Afterwards they refresh in the order UpdateMonitorList, UpdateMonitorDetails,
' UpdateBrowserList, then Enabler. Handlers that need the monitor processed soon set m_bProcessNow
' instead of doing the work themselves.
Imports System.Threading
Imports System.IO

Imports PARBuddy.clsQueueItem.QueueItemAction
Imports PARBuddy.clsQueueItem.QueueItemResult
Imports PARBuddy.clsParProcess.ParProcessPriority
Imports PARBuddy.clsQueueItem.QueueItemPriority

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Drops every finished set from the selected monitor. Needs exactly one monitor selected,
    ''' returns silently if another handler already holds the pause flag, and only warns while
    ''' processing is running.
    ''' </summary>
    Private Sub miResetMonitorFinished_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miResetMonitorFinished.Click
        If lstMonitors.SelectedItems.Count <> 1 Then Exit Sub
        If m_bSystemMonitorPause Then Exit Sub
        If m_bMonitorProcessing Then
            MsgBox("Monitor(s) are currently active." & vbCr & vbCr & _
                "Please pause or wait till monitor(s) are finished before clearing finished sets.")
        Else
            Try
                ' The flag is raised before any set is touched, and the Finally block lowers it
                ' even when the loop or a refresh throws.
                m_bSystemMonitorPause = True
                Dim nSet As Integer
                Dim objMonitor As clsParMonitor = CType(lstMonitors.SelectedItems.Item(0).Tag, clsParMonitor)
                ' Walks backwards so that RemoveAt only shifts items already visited. With three
                ' sets where index 2 and index 1 are finished, removing 2 then 1 still leaves
                ' index 0 to be checked; a forward loop would skip the item that slides into a
                ' removed slot.
                For nSet = objMonitor.m_Sets.Count - 1 To 0 Step -1
                    Dim objSet As clsParMonitorSet = CType(objMonitor.m_Sets.Item(nSet), clsParMonitorSet)
                    If objSet.IsFinished() Then
                        ' The set object is flagged as deleted as well as taken out of the list,
                        ' so the flag stays on the object itself.
                        objSet.m_bDeleted = True
                        objMonitor.m_Sets.RemoveAt(nSet)
                    End If
                Next
                ' The monitor's icon depends on its sets, so it is recomputed after the removals
                ' and before the lists are rebuilt.
                lstMonitors.SelectedItems.Item(0).ImageIndex = objMonitor.GetImageIndex()
                UpdateMonitorList()
                UpdateMonitorDetails()
                UpdateBrowserList()
                Enabler()
            Catch ex As Exception
                MsgBox("Error clearing monitor." & vbCr & vbCr & ex.Message)
            Finally
                m_bSystemMonitorPause = False
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Same guards and flag handling as the finished-set handler, but the removal itself is left to
    ''' the monitor's ClearFinishedCompleteSets.
    ''' </summary>
    Private Sub miResetMonitorComplete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miResetMonitorComplete.Click
        If lstMonitors.SelectedItems.Count <> 1 Then Exit Sub
        If m_bSystemMonitorPause Then Exit Sub
        If m_bMonitorProcessing Then
            MsgBox("Monitor(s) are currently active." & vbCr & vbCr & _
                "Please pause or wait till monitor(s) are finished before clearing complete sets.")
        Else
            Try
                m_bSystemMonitorPause = True
                Dim objMonitor As clsParMonitor = CType(lstMonitors.SelectedItems.Item(0).Tag, clsParMonitor)
                objMonitor.ClearFinishedCompleteSets(False, False)
                lstMonitors.SelectedItems.Item(0).ImageIndex = objMonitor.GetImageIndex()
                UpdateMonitorList()
                UpdateMonitorDetails()
                UpdateBrowserList()
                Enabler()
            Catch ex As Exception
                MsgBox("Error clearing monitor." & vbCr & vbCr & ex.Message)
            Finally
                m_bSystemMonitorPause = False
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Toggles automatic checking for the selected monitor. Unlike the clearing handlers it never
    ''' raises the pause flag, although it still refuses while processing is active.
    ''' </summary>
    Private Sub miMonitorAutoCheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miMonitorAutoCheck.Click
        If lstMonitors.SelectedItems.Count <> 1 Then Exit Sub
        If m_bSystemMonitorPause Then Exit Sub
        If m_bMonitorProcessing Then
            MsgBox("Monitor(s) are currently active." & vbCr & vbCr & _
                "Please pause or wait till monitor(s) are finished before enabling/disabling monitor.")
        Else
            Try
                Dim objMonitor As clsParMonitor = CType(lstMonitors.SelectedItems.Item(0).Tag, clsParMonitor)
                objMonitor.m_Settings.m_bAutoCheck = Not objMonitor.m_Settings.m_bAutoCheck
                lstMonitors.SelectedItems.Item(0).ImageIndex = objMonitor.GetImageIndex()
                ' Saved straight after the toggle and before the prompt, so the new setting is
                ' stored whatever the user answers and even if clearing the sets later fails.
                SaveMonitors()
                ' Only switching auto-check off can leave monitored sets that will no longer be
                ' processed, so the question is asked only in that case and only when such sets
                ' exist.
                If Not objMonitor.m_Settings.m_bAutoCheck Then
                    If objMonitor.CountMonitoredSets() > 0 Then
                        If (MsgBox("The monitor contains active PAR set which will not be processed" & vbCr & _
                            "because automatic checking has been turned off." & vbCr & vbCr & _
                          "Clear active sets from the monitor?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Active Set") = MsgBoxResult.Yes) Then
                            objMonitor.ClearMonitoredSet()
                        End If
                    End If
                End If
                UpdateMonitorList()
                UpdateMonitorDetails()
                UpdateBrowserList()
                Enabler()
                ' Requests a processing pass only when the toggle and refreshes all succeeded,
                ' because an exception jumps past this line.
                m_bProcessNow = True
            Catch ex As Exception
                MsgBox("Error enabling/disabling monitor." & vbCr & vbCr & ex.Message)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Marks the selected monitor for a manual check and asks for a processing pass. The pause flag
    ''' is held only for these few assignments.
    ''' </summary>
    Private Sub miCheckMonitor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miCheckMonitor.Click
        If lstMonitors.SelectedItems.Count <> 1 Then Exit Sub
        If m_bSystemMonitorPause Then Exit Sub
        If m_bMonitorProcessing Then
            MsgBox("Monitor(s) are currently active." & vbCr & vbCr & _
                "Please pause or wait till monitor(s) are finished before resetting monitor.")
        Else
            Try
                m_bSystemMonitorPause = True
                Dim objMonitor As clsParMonitor = CType(lstMonitors.SelectedItems.Item(0).Tag, clsParMonitor)
                objMonitor.m_bManualCheck = True
                Enabler()
                m_bProcessNow = True
            Catch ex As Exception
                MsgBox("Error selecting monitor for manual check." & vbCr & vbCr & ex.Message)
            Finally
                m_bSystemMonitorPause = False
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Brings the application back through Wakeup when the notification window is clicked.
    ''' </summary>
    Private Sub NotificationWindow1_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Wakeup()
    End Sub

    ''' <summary>
    ''' Add is always available. Every other item needs exactly one selected monitor, so with none
    ''' or several selected they are disabled. Any exception is swallowed so the menu still opens
    ''' with whatever state was set before it.
    ''' </summary>
    Private Sub MonitorMenu_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MonitorMenu.Opening
        Try
            Dim objMonitor As clsParMonitor = Nothing
            If lstMonitors.SelectedItems.Count = 1 Then
                objMonitor = CType(lstMonitors.SelectedItems.Item(0).Tag, clsParMonitor)
            End If
            miAddMonitor.Enabled = True
            miCopyMonitor.Enabled = Not (objMonitor Is Nothing)
            miEditMonitor.Enabled = Not (objMonitor Is Nothing)
            miRemoveMonitor.Enabled = Not (objMonitor Is Nothing)
            miMonitorAutoCheck.Enabled = Not (objMonitor Is Nothing)
            ' AndAlso keeps m_Settings from being read when no monitor is selected, so the check
            ' mark is simply cleared.
            miMonitorAutoCheck.Checked = If(objMonitor IsNot Nothing AndAlso objMonitor.m_Settings.m_bAutoCheck, True, False)
            miResetMonitorAll.Enabled = Not (objMonitor Is Nothing)
            miResetMonitorFinished.Enabled = Not (objMonitor Is Nothing)
            miResetMonitorComplete.Enabled = Not (objMonitor Is Nothing)
            miCheckMonitor.Enabled = Not (objMonitor Is Nothing)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Plays a file from the Sounds folder under g_strRootPath. A blank or whitespace-only name
    ''' does nothing, and playback errors are ignored.
    ''' </summary>
    Private Sub PlaySound(ByVal strFilename As String)
        If (strFilename.Trim = "") Then Exit Sub 'Nothing to play
        Try
            ' The current sound is stopped before SoundLocation changes, so a new notification
            ' replaces one still playing.
            g_SoundPlayer.Stop()
            ' Plain concatenation, so g_strRootPath must already end with a path separator.
            g_SoundPlayer.SoundLocation = g_strRootPath & "Sounds\" & strFilename
            g_SoundPlayer.Play()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Selection changes refresh the enabled state, folder cover and set parts together, so these
    ''' views always show the same monitor.
    ''' </summary>
    Private Sub lstMonitors_ItemSelectionChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.ListViewItemSelectionChangedEventArgs) Handles lstMonitors.ItemSelectionChanged
        Enabler()
        ShowFolderCover()
        ShowMonitorSetParts()
    End Sub

    Private Sub lstMonitors_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstMonitors.SelectedIndexChanged
        UpdateMonitorDetails()
    End Sub

    ''' <summary>
    ''' Builds the detail menu's state from the selected sets. Folder, destination, NFO, files and
    ''' finished state come from the first selected set only. The pause, unpause, retry and remove
    ''' flags are ORed over all selected sets. For example, with one paused and one running set
    ''' selected, both Pause and Unpause are enabled. If anything throws, the flags keep their False
    ''' or empty defaults, so those items end up disabled.
    ''' </summary>
    Private Sub MonitorDetailMenu_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MonitorDetailMenu.Opening
        Dim strFolder As String = ""
        Dim strDestination As String = ""
        Dim strNFO As String = ""
        Dim bRemove As Boolean = False
        Dim bRetry As Boolean = False
        Dim bRetryPassword As Boolean = False
        Dim bRetryNotSpam As Boolean = False
        Dim bFiles As Boolean = False
        Dim bDeleteFiles As Boolean = False
        Dim bFinished As Boolean = False
        Dim bSetDestination As Boolean = False
        Dim bSetPause As Boolean = False
        Dim bSetUnpause As Boolean = False
        Dim iCount As Integer
        Dim objItem As ListViewItem
        Dim objMonitor As clsParMonitor
        Dim objSet As clsParMonitorSet
        Try
            iCount = lstMonitorDetails.SelectedItems.Count
            ' Reading sets needs a monitor as well, because CanRetry is judged against that
            ' monitor.
            If (iCount >= 1 AndAlso lstMonitors.SelectedItems.Count > 0) Then
                objMonitor = CType(lstMonitors.SelectedItems.Item(0).Tag, clsParMonitor)
                objSet = Nothing
                objSet = CType(lstMonitorDetails.SelectedItems.Item(0).Tag, clsParMonitorSet)
                strDestination = objSet.m_strFinishedDestination
                strFolder = objSet.m_strFolder
                strNFO = objSet.m_strNFOFilename
                ' The file viewer and result details work on a single set, so these two flags also
                ' demand exactly one selection.
                bFiles = (iCount = 1 AndAlso objSet.m_TargetFiles.Count() > 0)
                bDeleteFiles = (iCount > 0)
                bFinished = (iCount = 1 AndAlso objSet.IsFinished())
                bSetDestination = (iCount > 0)
                For Each objItem In lstMonitorDetails.SelectedItems
                    objSet = CType(objItem.Tag, clsParMonitorSet)
                    If (objSet.CanTogglePause) Then
                        If (objSet.m_Paused) Then
                            bSetUnpause = True
                        Else
                            bSetPause = True
                        End If
                    End If
                    If (objSet.CanRetry(objMonitor)) Then
                        bRetry = True
                        ' The password and not-spam retry variants only apply to sets whose queue
                        ' item ended in Error for that specific reason, and only when the set can
                        ' be retried at all.
                        If (Not objSet.m_QueueItem Is Nothing AndAlso
                            objSet.m_QueueItem.m_Result = clsQueueItem.QueueItemResult.Error AndAlso
                            objSet.m_QueueItem.m_bRARNeedsPassword) Then
                            bRetryPassword = True
                        End If
                        If (Not objSet.m_QueueItem Is Nothing AndAlso
                            objSet.m_QueueItem.m_Result = clsQueueItem.QueueItemResult.Error AndAlso
                            objSet.m_QueueItem.m_bContainsSpam) Then
                            bRetryNotSpam = True
                        End If
                    End If
                    If (objSet.CanRemove) Then
                        bRemove = True
                    End If
                Next
            End If
        Catch ex As Exception
        End Try
        ' Opening folders and copying the name need exactly one monitor and one set, plus a
        ' non-empty path for the folder items.
        miMonitorDetailOpenSource.Enabled = (lstMonitors.SelectedItems.Count = 1 AndAlso lstMonitorDetails.SelectedItems.Count = 1 AndAlso strFolder <> "")
        miMonitorDetailOpenDestination.Enabled = (lstMonitors.SelectedItems.Count = 1 AndAlso lstMonitorDetails.SelectedItems.Count = 1 AndAlso strDestination <> "")
        ' Enabled from the first selected set's NFO name even when several are selected. The click
        ' handler itself then insists on a single selection.
        miMonitorDetailViewNFO.Enabled = (strNFO <> "")
        miMonitorDetailCopyToClipboard.Enabled = (lstMonitors.SelectedItems.Count = 1 AndAlso lstMonitorDetails.SelectedItems.Count = 1)
        miMonitorDetailResultDetails.Enabled = bFinished
        miMonitorDetailFiles.Enabled = bFiles
        miMonitorDetailDeleteFiles.Enabled = bDeleteFiles
        miMonitorDetailClearAll.Enabled = lstMonitors.SelectedItems.Count = 1
        miMonitorDetailClearFinished.Enabled = lstMonitors.SelectedItems.Count = 1
        miMonitorDetailClearComplete.Enabled = lstMonitors.SelectedItems.Count = 1
        miMonitorDetailCheckNow.Enabled = lstMonitors.SelectedItems.Count = 1
        miMonitorDetailSetDestination.Enabled = bSetDestination

        miMonitorDetailSetPause.Enabled = bSetPause
        miMonitorDetailSetUnpause.Enabled = bSetUnpause
        miMonitorDetailRetry.Enabled = bRetry
        ' These two items are shown or hidden rather than enabled, so they appear only when they
        ' apply.
        miMonitorDetailRetryPassword.Visible = bRetryPassword
        miMonitorDetailRetryNotSpam.Visible = bRetryNotSpam
        miMonitorDetailRemove.Enabled = bRemove
    End Sub

    ''' <summary>
    ''' Opens the selected set's source folder. Read errors leave the path empty, which ends the
    ''' handler quietly. A path that no longer exists is reported instead of being passed to the
    ''' file manager.
    ''' </summary>
    Private Sub miMonitorDetailOpenSource_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miMonitorDetailOpenSource.Click
        If lstMonitors.SelectedItems.Count <> 1 Then Exit Sub
        If lstMonitorDetails.SelectedItems.Count <> 1 Then Exit Sub
        Dim strFolder As String = ""
        Try
            If (lstMonitorDetails.SelectedItems.Count = 1) Then
                Dim objSet As clsParMonitorSet = Nothing
                objSet = CType(lstMonitorDetails.SelectedItems.Item(0).Tag, clsParMonitorSet)
                strFolder = objSet.m_strFolder
            End If
        Catch ex As Exception
        End Try
        If strFolder = "" Then Exit Sub
        Try
            If Not Directory.Exists(strFolder) Then
                MsgBox("Source folder does not exist:" & vbCr & vbCr & strFolder, MsgBoxStyle.OkOnly, "Open Source Folder")
            Else
                OpenFileManager(strFolder)
            End If
        Catch ex As Exception
            MsgBox("Error opening source folder with file manager." & vbCr & vbCr & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Starts the configured file manager on a folder. If a custom command line is set, each
    ''' &lt;PATH&gt; token is replaced by the quoted folder. For example, /e,&lt;PATH&gt; with C:\A
    ''' B becomes /e,"C:\A B". Without one, the quoted folder is the only argument. Shell is called
    ''' with Wait False, so the method returns as soon as the process starts.
    ''' </summary>
    Private Sub OpenFileManager(ByVal strFolder As String)
        Try
            Dim strArguments As String = ""
            If (g_Settings.m_strFilemanagerCmdline.Length <> 0) Then
                strArguments = g_Settings.m_strFilemanagerCmdline.Replace("<PATH>", """" & strFolder & """")
            Else
                strArguments = """" & strFolder & """"
            End If
            Shell(g_Settings.GetFilemanager() & " " & strArguments, AppWinStyle.NormalFocus, False)
        Catch ex As Exception
            MsgBox("Error opening folder with file manager." & vbCr & vbCr & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Mirror of the source-folder handler, using the set's finished destination instead of its
    ''' source folder.
    ''' </summary>
    Private Sub miMonitorDetailOpenDestination_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miMonitorDetailOpenDestination.Click
        If lstMonitors.SelectedItems.Count <> 1 Then Exit Sub
        If lstMonitorDetails.SelectedItems.Count <> 1 Then Exit Sub
        Dim strFolder As String = ""
        Try
            If (lstMonitorDetails.SelectedItems.Count = 1) Then
                Dim objSet As clsParMonitorSet = Nothing
                objSet = CType(lstMonitorDetails.SelectedItems.Item(0).Tag, clsParMonitorSet)
                strFolder = objSet.m_strFinishedDestination
            End If
        Catch ex As Exception
        End Try
        If strFolder = "" Then Exit Sub
        Try
            If Not Directory.Exists(strFolder) Then
                MsgBox("Destination folder does not exist:" & vbCr & vbCr & strFolder, MsgBoxStyle.OkOnly, "Open Destination Folder")
            Else
                OpenFileManager(strFolder)
            End If
        Catch ex As Exception
            MsgBox("Error opening destination folder with file manager." & vbCr & vbCr & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The NFO name is passed on as read; an empty name caused by a read failure is left for
    ''' ViewNFO to handle.
    ''' </summary>
    Private Sub miMonitorDetailViewNFO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miMonitorDetailViewNFO.Click
        If lstMonitors.SelectedItems.Count <> 1 Then Exit Sub
        If lstMonitorDetails.SelectedItems.Count <> 1 Then Exit Sub
        Dim strFilename As String = ""
        Try
            If (lstMonitorDetails.SelectedItems.Count = 1) Then
                Dim objSet As clsParMonitorSet = Nothing
                objSet = CType(lstMonitorDetails.SelectedItems.Item(0).Tag, clsParMonitorSet)
                strFilename = objSet.m_strNFOFilename
            End If
        Catch ex As Exception
        End Try
        ViewNFO(strFilename)
    End Sub

    ''' <summary>
    ''' Copies the set name to the clipboard. Any failure, for example an empty name rejected by
    ''' Clipboard.SetText, is ignored.
    ''' </summary>
    Private Sub miMonitorDetailCopyToClipboard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miMonitorDetailCopyToClipboard.Click
        If lstMonitors.SelectedItems.Count <> 1 Then Exit Sub
        If lstMonitorDetails.SelectedItems.Count <> 1 Then Exit Sub
        Try
            If (lstMonitorDetails.SelectedItems.Count = 1) Then
                Dim objSet As clsParMonitorSet = Nothing
                objSet = CType(lstMonitorDetails.SelectedItems.Item(0).Tag, clsParMonitorSet)
                Clipboard.SetText(objSet.m_strSetName)
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Shows the result dialog for a finished set that has a queue item. The selection check runs
    ''' after the flag is raised, but Exit Sub inside Try still runs Finally, so the flag is lowered
    ''' either way.
    ''' </summary>
    Private Sub miMonitorDetailResultDetails_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miMonitorDetailResultDetails.Click
        If m_bSystemMonitorPause Then Exit Sub
        If m_bMonitorProcessing Then
            MsgBox("Monitor(s) are currently active." & vbCr & vbCr & _
                "Please pause or wait till monitor(s) are finished before opening job details.")
        Else
            Try
                m_bSystemMonitorPause = True
                If lstMonitorDetails.SelectedItems.Count <> 1 Then Exit Sub
                Dim objSet As clsParMonitorSet = CType(lstMonitorDetails.SelectedItems.Item(0).Tag, clsParMonitorSet)
                If (objSet.IsFinished() AndAlso Not objSet.m_QueueItem Is Nothing) Then
                    Dim objQueueItem As clsQueueItem = objSet.m_QueueItem
                    ' The flag is lowered before the modal dialog opens, so it is not held for as
                    ' long as the user keeps the dialog open.
                    m_bSystemMonitorPause = False
                    Dim frmD As frmDetails = New frmDetails(objQueueItem)
                    frmD.ShowDialog()
                    ' The dialog can return a folder to open; an empty string means none was
                    ' chosen.
                    If (frmD.m_strOpenFolder.Length > 0) Then OpenFileManager(frmD.m_strOpenFolder)
                    frmD = Nothing
                End If
            Catch ex As Exception
                MsgBox("Error displaying job details." & vbCr & vbCr & ex.Message)
            Finally
                m_bSystemMonitorPause = False
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Shows the selected set's target files. A separate clsParFilesArray is filled while the flag
    ''' is raised, and the flag is lowered before the modal dialog is shown on that array.
    ''' </summary>
    Private Sub miMonitorDetailFiles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miMonitorDetailFiles.Click
        If lstMonitors.SelectedItems.Count <> 1 Then Exit Sub
        If lstMonitorDetails.SelectedItems.Count <> 1 Then Exit Sub
        If m_bSystemMonitorPause Then Exit Sub
        If m_bMonitorProcessing Then
            MsgBox("Monitor(s) are currently active." & vbCr & vbCr & _
                "Please pause or wait till monitor(s) are finished before viewing files.")
        Else
            Try
                m_bSystemMonitorPause = True
                If lstMonitorDetails.SelectedItems.Count <> 1 Then Exit Sub
                Dim objSet As clsParMonitorSet = CType(lstMonitorDetails.SelectedItems.Item(0).Tag, clsParMonitorSet)
                Dim arrFiles As clsParFilesArray = New clsParFilesArray
                arrFiles.CopyFrom(objSet.m_TargetFiles, False)
                m_bSystemMonitorPause = False
                Dim frmFiles As frmSetFiles = New frmSetFiles(arrFiles)
                frmFiles.ShowDialog()
                frmFiles = Nothing
                arrFiles = Nothing
            Catch ex As Exception
                MsgBox("Error viewing files files." & vbCr & vbCr & ex.Message)
            Finally
                m_bSystemMonitorPause = False
            End Try
        End If
    End Sub


    ''' <summary>
    ''' Collects the files of all selected sets, lets the user delete them through a dialog, then
    ''' drops sets that no longer have any PAR files on disk.
    ''' </summary>
    Private Sub miMonitorDeleteFiles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miMonitorDetailDeleteFiles.Click
        If lstMonitors.SelectedItems.Count <> 1 Then Exit Sub
        If lstMonitorDetails.SelectedItems.Count = 0 Then Exit Sub
        If m_bSystemMonitorPause Then Exit Sub
        If m_bMonitorProcessing Then
            MsgBox("Monitor(s) are currently active." & vbCr & vbCr & _
                "Please pause or wait till monitor(s) are finished before deleting files.")
        Else
            Try
                m_bSystemMonitorPause = True
                Dim objMonitor As clsParMonitor = CType(lstMonitors.SelectedItems.Item(0).Tag, clsParMonitor)
                Dim arrFiles As ArrayList = New ArrayList
                Dim objItem As ListViewItem
                Dim objSet As clsParMonitorSet
                Dim objFile As clsParFileInfo
                Dim bComplete As Boolean = False
                ' Full paths are folder plus file name, so m_strFolder must end with a separator.
                ' Only files that still exist are listed, and Contains keeps a path shared by
                ' several sets from being listed twice.
                For Each objItem In lstMonitorDetails.SelectedItems
                    objSet = CType(objItem.Tag, clsParMonitorSet)
                    For Each objFile In objSet.m_TargetFiles.Files
                        If File.Exists(objSet.m_strFolder & objFile.m_strFilename) Then
                            If Not arrFiles.Contains(objSet.m_strFolder & objFile.m_strFilename) Then
                                arrFiles.Add(objSet.m_strFolder & objFile.m_strFilename)
                            End If
                        End If
                    Next
                    For Each objFile In objSet.m_PARFiles.Files
                        If File.Exists(objSet.m_strFolder & objFile.m_strFilename) Then
                            If Not arrFiles.Contains(objSet.m_strFolder & objFile.m_strFilename) Then
                                arrFiles.Add(objSet.m_strFolder & objFile.m_strFilename)
                            End If
                        End If
                    Next
                    ' Despite its name, bComplete means at least one selected set has no target
                    ' files yet. Deleting its PAR files could discard a set whose data has not
                    ' arrived.
                    If objSet.m_TargetFiles.Files.Count = 0 Then bComplete = True
                Next
                If (arrFiles.Count = 0) Then
                    MsgBox("No files found to delete." & vbCr & "PAR set and/or target files may have been removed or deleted allready.")
                    m_bSystemMonitorPause = False
                Else
                    ' AndAlso means the warning appears only in that case. Answering anything but
                    ' Yes just lowers the flag and deletes nothing.
                    If bComplete AndAlso MsgBox("Warning:" & vbCr & _
                      "  One or more or the selected sets have" & vbCr & _
                      "  not detected any target files yet." & vbCr & vbCr & _
                      "  Continue ?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "No Target Files") <> MsgBoxResult.Yes Then
                        m_bSystemMonitorPause = False

                    Else
                        Dim frmDelete As frmDeleteFiles = New frmDeleteFiles(arrFiles)
                        If (frmDelete.ShowDialog() = Windows.Forms.DialogResult.OK) Then
                            ' Sets are pruned only when the dialog reports at least one file
                            ' actually deleted.
                            If frmDelete.m_nDeleted > 0 Then
                                For Each objItem In lstMonitorDetails.SelectedItems
                                    objSet = CType(objItem.Tag, clsParMonitorSet)
                                    Dim bRemove As Boolean = True
                                    ' A set is removed only if none of its PAR files remain. A set
                                    ' with three PAR files where one survived is kept, and a set
                                    ' with no PAR files at all is always removed.
                                    For Each objFile In objSet.m_PARFiles.Files
                                        If File.Exists(objSet.m_strFolder & objFile.m_strFilename) Then
                                            bRemove = False
                                            Exit For
                                        End If
                                    Next
                                    ' Removal is by object reference, so the list order does not
                                    ' matter here.
                                    If bRemove Then objMonitor.m_Sets.Remove(objSet)
                                Next
                                UpdateMonitorList()
                                UpdateMonitorDetails()
                                UpdateBrowserList()
                                Enabler()

                            End If
                        End If
                        frmDelete = Nothing
                    End If
                    m_bSystemMonitorPause = False
                End If
            Catch ex As Exception
                MsgBox("Error checking for files to delete." & vbCr & vbCr & ex.Message)
            Finally
                m_bSystemMonitorPause = False
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Lets the user choose an alternative destination for the selected sets. This only applies
    ''' when the monitor moves or unpacks after repair; for any other job action it returns quietly,
    ''' and the Finally block still lowers the flag.
    ''' </summary>
    Private Sub miMonitorDetailSetDestination_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miMonitorDetailSetDestination.Click
        If lstMonitors.SelectedItems.Count <> 1 Then Exit Sub
        If lstMonitorDetails.SelectedItems.Count = 0 Then Exit Sub
        If m_bSystemMonitorPause Then Exit Sub
        If m_bMonitorProcessing Then
            MsgBox("Monitor(s) are currently active." & vbCr & vbCr & _
                "Please pause or wait till monitor(s) are finished and try again.")
        Else
            Dim arrSets As ArrayList
            Dim frmChangeFolder As frmChangeSetDestination
            Dim objItem As ListViewItem
            Dim objMonitor As clsParMonitor
            Dim objSet As clsParMonitorSet
            Try
                m_bSystemMonitorPause = True
                objMonitor = CType(lstMonitors.SelectedItems.Item(0).Tag, clsParMonitor)
                If objMonitor.m_Settings.m_Job_Actions <> clsQueueItem.QueueItemAction.CheckRepairMove AndAlso
                    objMonitor.m_Settings.m_Job_Actions <> clsQueueItem.QueueItemAction.CheckRepairUnpack Then
                    Exit Sub
                End If

                arrSets = New ArrayList
                For Each objItem In lstMonitorDetails.SelectedItems
                    objSet = CType(objItem.Tag, clsParMonitorSet)
                    ' Sets that cannot change destination for this monitor are left out, and with
                    ' none left nothing is shown.
                    If (objSet.CanSetDestination(objMonitor)) Then arrSets.Add(objSet)
                Next
                If arrSets.Count = 0 Then Exit Sub
                ' The dialog is prefilled from the first eligible set, so with several selected
                ' the others' current values are not shown.
                objSet = CType(arrSets.Item(0), clsParMonitorSet)
                frmChangeFolder = New frmChangeSetDestination
                frmChangeFolder.m_strFullFolder = objSet.m_strAltDestination
                frmChangeFolder.m_strSubFolder = objSet.m_strAltSubFolder
                ' The default subfolder is computed first because the default full folder is built
                ' from it.
                frmChangeFolder.m_strDefaultSubFolder = objSet.MakeDestinationSubFolder(objMonitor)
                frmChangeFolder.m_strDefaultFullFolder = objSet.MakeDestinationFolder(objMonitor, frmChangeFolder.m_strDefaultSubFolder)
                If (frmChangeFolder.ShowDialog() = Windows.Forms.DialogResult.OK) Then
                    For Each objSet In arrSets
                        ' Eligibility is checked again before each set is written. Every eligible
                        ' set gets the same full folder and subfolder.
                        If objSet.CanSetDestination(objMonitor) Then
                            objSet.m_strAltDestination = frmChangeFolder.m_strFullFolder
                            objSet.m_strAltSubFolder = frmChangeFolder.m_strSubFolder
                        End If
                    Next
                    UpdateMonitorDetails()
                    Enabler()
                End If
            Catch ex As Exception
                MsgBox("Error settings set destination folder." & vbCr & vbCr & ex.Message)
            Finally
                arrSets = Nothing
                m_bSystemMonitorPause = False
            End Try
        End If
    End Sub
End Class
