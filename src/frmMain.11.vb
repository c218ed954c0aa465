' Handles the queue tab's toolbar and context-menu commands, the drag-and-drop of PAR2 files onto
' the form, and the shared context menu for the Complete, Incomplete, Error and Activity tabs.
' Queue commands act on the single selected row of lstQueue and set m_bSystemQueuePause while they
' change it. Each queue handler first returns if that flag is already set, so they cannot overlap.
' While m_bQueueProcessing is set, row 0 is treated as the running job and cannot be moved or
' edited. Retry commands reset a finished item and pass it back through AddToQueue, then raise
' m_bProcessNow. Each results-tab handler picks its ListView from the selected tab's name, so
' renaming a TabPage in the designer silently disables that tab's commands.
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Moves the selected queue row to the end by detaching the same ListViewItem and appending it.
    ''' Its Tag, and so its clsQueueItem, goes with it. For example, with five rows and index 2
    ''' selected, the row is removed and re-added at index 4.
    ''' </summary>
    Private Sub tbBottom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbBottom.Click
        ' Another queue edit is in progress, so this call is ignored rather than queued.
        If m_bSystemQueuePause = True Then Exit Sub
        If (Not TabControl1.SelectedTab Is Nothing) AndAlso _
                TabControl1.SelectedTab.Name = "TabPage_Queue" AndAlso _
                lstQueue.SelectedItems.Count = 1 Then
            Dim lvi As ListViewItem = lstQueue.SelectedItems.Item(0)
            ' The row is already last, so there is nothing to do. This early exit also skips
            ' Enabler.
            If lvi.Index = lstQueue.Items.Count - 1 Then
                Exit Sub
            Else
                Try
                    m_bSystemQueuePause = True
                    ' While the queue is processing, row 0 is the active job, and moving it would
                    ' change which row is treated as running.
                    If m_bQueueProcessing = True Then
                        If lvi.Index = 0 Then
                            ' The Finally block below still runs on this Exit Sub, so the pause
                            ' flag is cleared even though Enabler is skipped.
                            Exit Sub
                        Else
                            ' RemoveAt must come before Add, because a ListViewItem cannot belong
                            ' to a list twice.
                            lstQueue.Items.RemoveAt(lvi.Index)
                            lstQueue.Items.Add(lvi)
                        End If
                    Else
                        lstQueue.Items.RemoveAt(lvi.Index)
                        lstQueue.Items.Add(lvi)
                    End If

                    m_bSystemQueuePause = False
                Catch ex As Exception
                    MsgBox("Move to bottom error :" & Chr(13) & Chr(13) & ex.Message)
                    m_bSystemQueuePause = False
                Finally
                    ' The Finally block clears the pause flag on every path out of the Try,
                    ' including the early exit for row 0 and any exception after the message box.
                    m_bSystemQueuePause = False
                End Try
            End If
            ' Enabler runs after a move, so that the toolbar buttons reflect the row's new
            ' position.
            Enabler()
        End If
    End Sub

    ''' <summary>
    ''' Builds the queue context menu's enabled state each time it opens. The four move entries copy
    ''' the matching toolbar buttons' state, so the menu and the toolbar always agree.
    ''' </summary>
    Private Sub QueueMenu_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles QueueMenu.Opening
        Dim queueItem As clsQueueItem = Nothing
        ' A failed cast of the row's Tag is swallowed and leaves queueItem as Nothing, which only
        ' disables the View NFO entry.
        Try
            If lstQueue.SelectedItems.Count = 1 Then
                queueItem = CType(lstQueue.SelectedItems.Item(0).Tag, clsQueueItem)
            End If
        Catch ex As Exception
        End Try

        miQueue_Top.Enabled = tbTop.Enabled
        miQueue_Up.Enabled = tbUp.Enabled
        miQueue_Down.Enabled = tbDown.Enabled
        miQueue_Bottom.Enabled = tbBottom.Enabled

        miQueue_SetDelay.Enabled = (lstQueue.SelectedItems.Count = 1)
        miQueue_CancelDelay.Enabled = (lstQueue.SelectedItems.Count = 1)
        miQueue_Destination.Enabled = (lstQueue.SelectedItems.Count = 1)
        ' View NFO needs both a readable queue item and a non-empty NFO file name. The other
        ' single-item entries need only one selected row.
        miQueue_ViewNFO.Enabled = (Not queueItem Is Nothing) AndAlso (queueItem.m_strNFOFilename <> "")
        miQueue_Remove.Enabled = (lstQueue.SelectedItems.Count = 1)
    End Sub

    ''' <summary>
    ''' Each menu entry reuses its toolbar handler and passes Nothing for sender and e.
    ''' tbBottom_Click reads neither argument.
    ''' </summary>
    Private Sub miQueue_Top_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miQueue_Top.Click
        tbTop_Click(Nothing, Nothing)
    End Sub
    Private Sub miQueue_Up_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miQueue_Up.Click
        tbUp_Click(Nothing, Nothing)
    End Sub
    Private Sub miQueue_Down_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miQueue_Down.Click
        tbDown_Click(Nothing, Nothing)
    End Sub
    Private Sub miQueue_Bottom_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miQueue_Bottom.Click
        tbBottom_Click(Nothing, Nothing)
    End Sub
    Private Sub miQueue_Remove_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miQueue_Remove.Click
        tbRemoveFromQueue_Click(Nothing, Nothing)
    End Sub
    ''' <summary>
    ''' Opens frmTimer for the selected queue item and, on OK, shows the item's start time in column
    ''' 4 of the row.
    ''' </summary>
    Private Sub miQueue_SetDelay_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miQueue_SetDelay.Click
        If m_bSystemQueuePause = True Then Exit Sub

        If (Not TabControl1.SelectedTab Is Nothing) AndAlso _
                TabControl1.SelectedTab.Name = "TabPage_Queue" AndAlso _
                lstQueue.SelectedItems.Count = 1 Then
            Dim lvi As ListViewItem = lstQueue.SelectedItems.Item(0)
            ' The running job at row 0 cannot get a timer while the queue is processing. The user
            ' is told why instead of the command silently doing nothing.
            If m_bQueueProcessing = True AndAlso lvi.Index = 0 Then
                MsgBox("You can not set timer on a running job.")
            Else
                Try
                    m_bSystemQueuePause = True

                    Dim queueItem As clsQueueItem = CType(lvi.Tag, clsQueueItem)
                    ' The dialog is given the queue item itself, and the row text below is rebuilt
                    ' from queueItem.m_dtStartAt after the dialog closes.
                    Dim frmNewTime As New frmTimer(queueItem)
                    If frmNewTime.ShowDialog = Windows.Forms.DialogResult.OK Then
                        ' Date and time are joined by two spaces, giving text such as the short
                        ' date followed by the short time. Column 4 is the same cell that
                        ' miQueue_CancelDelay_Click clears.
                        lvi.SubItems.Item(4).Text = queueItem.m_dtStartAt.ToShortDateString & _
                            "  " & queueItem.m_dtStartAt.ToShortTimeString
                        ' Image index 9 is the icon that miQueue_CancelDelay_Click later changes
                        ' back to 0.
                        lvi.ImageIndex = 9
                    End If
                    ' The form is disposed explicitly because it was shown modally with
                    ' ShowDialog, and ShowDialog does not dispose the form when it closes.
                    frmNewTime.Dispose()
                    frmNewTime = Nothing
                    m_bSystemQueuePause = False
                Catch ex As Exception
                    MsgBox("Error cancelling timer :" & Chr(13) & Chr(13) & ex.Message)
                    m_bSystemQueuePause = False
                Finally
                    m_bSystemQueuePause = False
                End Try
                Enabler()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Removes a start delay from the selected queue item by clearing its paused state, start time,
    ''' column 4 text and icon.
    ''' </summary>
    Private Sub miQueue_CancelDelay_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miQueue_CancelDelay.Click
        If m_bSystemQueuePause = True Then Exit Sub

        If (Not TabControl1.SelectedTab Is Nothing) AndAlso _
                TabControl1.SelectedTab.Name = "TabPage_Queue" AndAlso _
                lstQueue.SelectedItems.Count = 1 Then
            Dim lvi As ListViewItem = lstQueue.SelectedItems.Item(0)
            ' As with setting a timer, the active job at row 0 is left untouched while the queue
            ' is processing.
            If m_bQueueProcessing = True AndAlso lvi.Index = 0 Then
                MsgBox("You can not reset timer on a active job.")
            Else
                Try
                    m_bSystemQueuePause = True

                    Dim queueItem As clsQueueItem = CType(lvi.Tag, clsQueueItem)
                    ' Only an item marked paused is changed. For an item that is not paused, the
                    ' handler changes nothing but still runs Enabler.
                    If queueItem.m_bPaused = True Then
                        queueItem.m_bPaused = False
                        ' Assigning Nothing to a Date sets it to the type's default value, not to
                        ' a null.
                        queueItem.m_dtStartAt = Nothing
                        lvi.SubItems.Item(4).Text = ""
                        lvi.ImageIndex = 0
                    End If
                    m_bSystemQueuePause = False
                Catch ex As Exception
                    MsgBox("Error cancelling timer :" & Chr(13) & Chr(13) & ex.Message)
                    m_bSystemQueuePause = False
                Finally
                    m_bSystemQueuePause = False
                End Try
                Enabler()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Lets the user change where the selected queue item's output goes, through frmDestination,
    ''' and copies the result into column 3 of the row.
    ''' </summary>
    Private Sub miQueue_Destination_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miQueue_Destination.Click
        If m_bSystemQueuePause = True Then Exit Sub
        If (Not TabControl1.SelectedTab Is Nothing) AndAlso _
                    TabControl1.SelectedTab.Name = "TabPage_Queue" AndAlso _
                    lstQueue.SelectedItems.Count = 1 Then
            Dim lvi As ListViewItem = lstQueue.SelectedItems.Item(0)
            Try
                ' The active job keeps its destination. This Exit Sub happens before the pause
                ' flag is set, and the Finally block only sets the flag to False again.
                If m_bQueueProcessing = True AndAlso lvi.Index = 0 Then
                    MsgBox("You cannot change the destination for an active file.")
                    Exit Sub
                Else
                    m_bSystemQueuePause = True

                    Dim queueItem As clsQueueItem = CType(lvi.Tag, clsQueueItem)
                    ' The dialog gets the global settings and the queue item. After OK, column 3
                    ' is refreshed from queueItem.m_strDestinationFolder.
                    Dim frmdest As New frmDestination(g_Settings, queueItem)
                    If frmdest.ShowDialog = Windows.Forms.DialogResult.OK Then
                        lvi.SubItems.Item(3).Text = queueItem.m_strDestinationFolder
                    End If
                    frmdest = Nothing
                    m_bSystemQueuePause = False
                End If
            Catch ex As Exception
                MsgBox("Error changing destination folder for queue item." & Chr(13) & Chr(13) & ex.Message)
                m_bSystemQueuePause = False
            Finally
                m_bSystemQueuePause = False
            End Try
            Enabler()
        End If
    End Sub

    ''' <summary>
    ''' Opens the NFO of the selected queue item. Unlike the other queue handlers, it checks only
    ''' the selection count and not which tab is shown.
    ''' </summary>
    Private Sub miQueue_ViewNFO_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miQueue_ViewNFO.Click
        If m_bSystemQueuePause = True Then Exit Sub
        If lstQueue.SelectedItems.Count <> 1 Then Exit Sub
        Try
            Dim lvi As ListViewItem = lstQueue.SelectedItems.Item(0)
            Dim queueItem As clsQueueItem = CType(lvi.Tag, clsQueueItem)
            ViewNFO(queueItem.m_strNFOFilename)
        Catch ex As Exception
            MsgBox("Error viewing NFO." & Chr(13) & Chr(13) & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Accepts a file dropped onto the form. Only the first file in the drop is looked at, and it
    ''' is added only when its name ends in .par2, in any letter case.
    ''' </summary>
    Private Sub frmMain_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles MyBase.DragDrop
        Dim strFile As String

        Try
            ' FileDrop data is an array of path strings. An empty array or any other failure is
            ' caught and ignored, so a bad drop does nothing.
            strFile = (CType(e.Data.GetData(DataFormats.FileDrop), Array)).GetValue(0).ToString
            If strFile.ToLower.EndsWith(".par2") = True Then
                ' Wakeup is called before AddFile, so it runs before the dropped file is added.
                Wakeup()
                AddFile(strFile, False, Nothing, True, False, True, Nothing)
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Decides during the drag whether the form will take the drop. It uses the same first-file
    ''' .par2 test as frmMain_DragDrop.
    ''' </summary>
    Private Sub frmMain_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles MyBase.DragEnter
        Try
            If e.Data.GetDataPresent(DataFormats.FileDrop) Then
                Dim strFile As String = (CType(e.Data.GetData(DataFormats.FileDrop), Array)).GetValue(0).ToString
                If strFile.ToLower.EndsWith(".par2") = True Then
                    ' Setting Copy is what lets the drop go ahead. For any other file, Effect is
                    ' not set, so the cursor shows the drop as refused.
                    e.Effect = DragDropEffects.Copy
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Re-runs the PAR wizard for a finished item so the user can change its settings before it
    ''' goes back into the queue.
    ''' </summary>
    Private Sub miFinishedRetry_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miFinished_Retry.Click
        ' m_bWizardOpen keeps a second wizard from opening while one is already adding or retrying
        ' a file.
        If m_bWizardOpen = True Then
            MsgBox("You are allready adding a file.")
            Exit Sub
        End If

        Dim lvi As ListViewItem = Nothing
        If TabControl1.SelectedTab.Name = "TabPage_Complete" Then
            If lstComplete.SelectedItems.Count < 0 Then Exit Sub
            lvi = lstComplete.SelectedItems.Item(0)
        End If
        If TabControl1.SelectedTab.Name = "TabPage_Incomplete" Then
            If lstIncomplete.SelectedItems.Count < 0 Then Exit Sub
            lvi = lstIncomplete.SelectedItems.Item(0)
        End If
        If TabControl1.SelectedTab.Name = "TabPage_Error" Then
            If lstError.SelectedItems.Count < 0 Then Exit Sub
            lvi = lstError.SelectedItems.Item(0)
        End If
        ' lvi stays Nothing when the selected tab is not one of the three results tabs, and then
        ' nothing happens.
        If (Not lvi Is Nothing) Then
            Dim queueItem As clsQueueItem = CType(lvi.Tag, clsQueueItem)

            m_bWizardOpen = True
            Dim frmw As New frmPARWizard
            frmw.m_strPARFilename = queueItem.m_strFilename
            frmw.m_strNFOFilename = queueItem.m_strNFOFilename
            frmw.m_MainForm = Me
            ' The wizard is opened in non-wizard mode and given the old item. Its file names come
            ' from that item.
            frmw.m_bWizardMode = False
            frmw.m_OldQueueItem = queueItem
            If frmw.ShowDialog = Windows.Forms.DialogResult.OK Then
                If frmw.m_WizardResult = frmPARWizard.WizardResult.Queue Then
                    ' The old results row is removed, and the wizard's new queue item takes its
                    ' place in the queue.
                    lvi.Remove()
                    ' A password stored for an earlier retry is copied onto the new item so that
                    ' it is not lost.
                    frmw.m_QueueItem.m_strRetryPassword = queueItem.m_strRetryPassword
                    AddToQueue(frmw.m_QueueItem, False)
                    UpdateTabCaptions()
                    Enabler()
                    ' m_bProcessNow is raised after the item is queued, so it is raised only when
                    ' there is work to process.
                    m_bProcessNow = True
                End If
            End If
            m_bWizardOpen = False
        End If

    End Sub

    ''' <summary>
    ''' Asks for a RAR password for the selected Error-tab item and retries it with that password.
    ''' If the dialog is cancelled, nothing is retried.
    ''' </summary>
    Private Sub miFinished_RetryWithPassword_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miFinished_RetryWithPassword.Click
        If (Not TabControl1.SelectedTab Is Nothing) AndAlso _
                TabControl1.SelectedTab.Name = "TabPage_Error" AndAlso _
                lstError.SelectedItems.Count = 1 Then
            Dim frmpw As New frmPassword
            ' The password is optional in this dialog.
            frmpw.m_bRequired = False
            If Not frmpw.ShowDialog() = Windows.Forms.DialogResult.OK Then
                frmpw = Nothing
                Exit Sub
            End If
            Dim strPassword As String = frmpw.m_strPassword
            frmpw = Nothing
            RetryQuick(strPassword, False)
        End If
    End Sub

    ''' <summary>
    ''' Retries the selected Error-tab item with the spam check ignored. Nothing is passed for the
    ''' password, so any stored retry password is kept.
    ''' </summary>
    Private Sub miFinished_RetryNotSpam_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miFinished_RetryNotSpam.Click
        If (Not TabControl1.SelectedTab Is Nothing) AndAlso _
                TabControl1.SelectedTab.Name = "TabPage_Error" AndAlso _
                lstError.SelectedItems.Count = 1 Then
            RetryQuick(Nothing, True)
        End If
    End Sub

    ''' <summary>
    ''' Puts a finished item back into the queue after resetting all of its run results.
    ''' strRARPassword replaces the stored retry password only when it is not Nothing. bIgnoreSpam
    ''' is always written, so a plain quick retry clears an earlier ignore-spam choice.
    ''' </summary>
    Private Sub RetryQuick(ByVal strRARPassword As String, ByVal bIgnoreSpam As Boolean)
        Try
            Dim lv As ListView = Nothing
            If (Not TabControl1.SelectedTab Is Nothing) AndAlso _
                    TabControl1.SelectedTab.Name = "TabPage_Complete" Then
                lv = lstComplete
            End If
            If (Not TabControl1.SelectedTab Is Nothing) AndAlso _
                    TabControl1.SelectedTab.Name = "TabPage_Incomplete" Then
                lv = lstIncomplete
            End If
            If (Not TabControl1.SelectedTab Is Nothing) AndAlso _
                    TabControl1.SelectedTab.Name = "TabPage_Error" Then
                lv = lstError
            End If
            ' Only the three results tabs hold retryable items. Any other tab, or no tab, leaves
            ' lv as Nothing.
            If lv Is Nothing Then Exit Sub
            If Not lv.SelectedItems.Count = 1 Then Exit Sub

            Dim lvi As ListViewItem = lv.SelectedItems.Item(0)
            Dim queueItem As clsQueueItem = CType(lvi.Tag, clsQueueItem)
            ' Actions go back to the item's original settings, so any changes made during the
            ' previous run do not carry into the retry.
            queueItem.m_Actions = queueItem.m_OrgSetting_Actions
            queueItem.m_strResult = ""
            queueItem.m_strErrorDetails = ""
            queueItem.m_strPAROutput = ""
            queueItem.m_Result = clsQueueItem.QueueItemResult.Unknown
            ' The file lists are emptied, so the next run starts from an empty list rather than
            ' adding to the old one.
            queueItem.m_PrimaryFiles.Clear()
            queueItem.m_RelatedFiles.Clear()
            queueItem.m_bRepairPossible = False
            queueItem.m_dtFinished = Nothing
            queueItem.m_dtStarted = Nothing
            ' All three block counters go back to -1 together.
            queueItem.m_nHasBlocks = -1
            queueItem.m_nTotalBlocks = -1
            queueItem.m_nBlocksNeeded = -1
            If Not strRARPassword Is Nothing Then
                queueItem.m_strRetryPassword = strRARPassword
            End If
            queueItem.m_bIgnoreSpam = bIgnoreSpam
            ' The same queue item object is moved from the results list back into the queue,
            ' rather than a copy being made.
            lvi.Remove()
            AddToQueue(queueItem, False)
            UpdateTabCaptions()
            Enabler()
            ' m_bProcessNow is raised last, after the item is back in the queue.
            m_bProcessNow = True
        Catch ex As Exception
            MsgBox("Error adding file back into queue." & Chr(13) & Chr(13) & ex.Message)
        End Try
    End Sub

    Private Sub miFinishedRetryQuick_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miFinished_RetryQuick.Click
        RetryQuick(Nothing, False)
    End Sub

    ''' <summary>
    ''' Launches the configured QuickPAR program on the selected item's PAR file. The menu entry is
    ''' disabled when no program path is set, and this handler checks that again.
    ''' </summary>
    Private Sub miFinished_RetryWithQuickPAR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miFinished_RetryWithQuickPAR.Click
        Try
            If g_Settings.m_strQuickPAR.Length = 0 Then Exit Sub

            Dim lv As ListView = Nothing
            If (Not TabControl1.SelectedTab Is Nothing) AndAlso _
                    TabControl1.SelectedTab.Name = "TabPage_Complete" Then
                lv = lstComplete
            End If
            If (Not TabControl1.SelectedTab Is Nothing) AndAlso _
                    TabControl1.SelectedTab.Name = "TabPage_Incomplete" Then
                lv = lstIncomplete
            End If
            If (Not TabControl1.SelectedTab Is Nothing) AndAlso _
                    TabControl1.SelectedTab.Name = "TabPage_Error" Then
                lv = lstError
            End If
            If lv Is Nothing Then Exit Sub
            If Not lv.SelectedItems.Count = 1 Then Exit Sub
            Dim lvi As ListViewItem = lv.SelectedItems.Item(0)
            Dim queueItem As clsQueueItem = CType(lvi.Tag, clsQueueItem)
            ' The PAR file may have been deleted or moved since the job finished, so its existence
            ' is checked before launching.
            If (Not System.IO.File.Exists(queueItem.m_strFilename)) Then
                MsgBox("PAR file no longer exist:" & Chr(13) & Chr(13) & queueItem.m_strFilename, , "Retry with QuickPAR")
                Exit Sub
            End If
            ' The PAR file name is wrapped in quotes, so a path with spaces reaches the program as
            ' one argument. Shell does not wait for the program to finish.
            Shell(g_Settings.m_strQuickPAR & " """ & queueItem.m_strFilename & """", AppWinStyle.NormalFocus)
        Catch ex As Exception
            MsgBox("Error launching retrying job with QuickPAR." & Chr(13) & Chr(13) & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the selected item's source folder in the file manager, or reports the path if the
    ''' folder no longer exists.
    ''' </summary>
    Private Sub miFinished_OpenSource_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miFinished_OpenSource.Click
        Try
            Dim lv As ListView = Nothing
            If (Not TabControl1.SelectedTab Is Nothing) AndAlso _
                    TabControl1.SelectedTab.Name = "TabPage_Complete" Then
                lv = lstComplete
            End If
            If (Not TabControl1.SelectedTab Is Nothing) AndAlso _
                    TabControl1.SelectedTab.Name = "TabPage_Incomplete" Then
                lv = lstIncomplete
            End If
            If (Not TabControl1.SelectedTab Is Nothing) AndAlso _
                    TabControl1.SelectedTab.Name = "TabPage_Error" Then
                lv = lstError
            End If
            If lv Is Nothing Then Exit Sub
            If Not lv.SelectedItems.Count = 1 Then Exit Sub
            Dim lvi As ListViewItem = lv.SelectedItems.Item(0)
            Dim queueItem As clsQueueItem = CType(lvi.Tag, clsQueueItem)
            If (System.IO.Directory.Exists(queueItem.m_strSourceFolder) = False) Then
                MsgBox("Source folder does not exist:" & Chr(13) & Chr(13) & queueItem.m_strSourceFolder, , "Open Source Folder")
            Else
                OpenFileManager(queueItem.m_strSourceFolder)
            End If
        Catch ex As Exception
            MsgBox("Error opening source folder with file manager." & Chr(13) & Chr(13) & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the selected item's destination folder in the file manager, or reports the path if the
    ''' folder no longer exists.
    ''' </summary>
    Private Sub miFinished_OpenDestination_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miFinished_OpenDestination.Click
        Try
            Dim lv As ListView = Nothing
            If (Not TabControl1.SelectedTab Is Nothing) AndAlso _
                    TabControl1.SelectedTab.Name = "TabPage_Complete" Then
                lv = lstComplete
            End If
            If (Not TabControl1.SelectedTab Is Nothing) AndAlso _
                    TabControl1.SelectedTab.Name = "TabPage_Incomplete" Then
                lv = lstIncomplete
            End If
            If (Not TabControl1.SelectedTab Is Nothing) AndAlso _
                    TabControl1.SelectedTab.Name = "TabPage_Error" Then
                lv = lstError
            End If
            If lv Is Nothing Then Exit Sub
            If Not lv.SelectedItems.Count = 1 Then Exit Sub
            Dim lvi As ListViewItem = lv.SelectedItems.Item(0)
            Dim queueItem As clsQueueItem = CType(lvi.Tag, clsQueueItem)
            If (System.IO.Directory.Exists(queueItem.m_strDestinationFolder) = False) Then
                MsgBox("Destination folder does not exist:" & Chr(13) & Chr(13) & queueItem.m_strDestinationFolder, , "Open Destination Folder")
            Else
                OpenFileManager(queueItem.m_strDestinationFolder)
            End If
        Catch ex As Exception
            MsgBox("Error opening destination folder with file manager." & Chr(13) & Chr(13) & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Shows the NFO of the item selected on the current results tab.
    ''' </summary>
    Private Sub miFinished_ViewNFO_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miFinished_ViewNFO.Click
        Try
            Dim lv As ListView = Nothing
            If (Not TabControl1.SelectedTab Is Nothing) AndAlso _
                    TabControl1.SelectedTab.Name = "TabPage_Complete" Then
                lv = lstComplete
            End If
            If (Not TabControl1.SelectedTab Is Nothing) AndAlso _
                    TabControl1.SelectedTab.Name = "TabPage_Incomplete" Then
                lv = lstIncomplete
            End If
            If (Not TabControl1.SelectedTab Is Nothing) AndAlso _
                    TabControl1.SelectedTab.Name = "TabPage_Error" Then
                lv = lstError
            End If
            If lv Is Nothing Then Exit Sub
            If Not lv.SelectedItems.Count = 1 Then Exit Sub
            Dim lvi As ListViewItem = lv.SelectedItems.Item(0)
            Dim queueItem As clsQueueItem = CType(lvi.Tag, clsQueueItem)
            ViewNFO(queueItem.m_strNFOFilename)
        Catch ex As Exception
            MsgBox("Error viewing NFO file." & Chr(13) & Chr(13) & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Shows the details of the selected item by calling the ItemActivate handler of the list on
    ''' the current tab, as a double-click would.
    ''' </summary>
    Private Sub miFinishedDetails_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miFinished_Details.Click
        If (Not TabControl1.SelectedTab Is Nothing) AndAlso _
                TabControl1.SelectedTab.Name = "TabPage_Complete" Then
            lstComplete_ItemActivate(Nothing, Nothing)
            Exit Sub
        End If
        If (Not TabControl1.SelectedTab Is Nothing) AndAlso _
                TabControl1.SelectedTab.Name = "TabPage_Incomplete" Then
            lstIncomplete_ItemActivate(Nothing, Nothing)
            Exit Sub
        End If
        If (Not TabControl1.SelectedTab Is Nothing) AndAlso _
                TabControl1.SelectedTab.Name = "TabPage_Error" Then
            lstError_ItemActivate(Nothing, Nothing)
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Removes only the results row. The item is not requeued, and nothing on disk is touched.
    ''' </summary>
    Private Sub miFinidhedRemove_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miFinished_Remove.Click
        Dim lv As ListView = Nothing
        If (Not TabControl1.SelectedTab Is Nothing) AndAlso _
                TabControl1.SelectedTab.Name = "TabPage_Complete" Then
            lv = lstComplete
        End If
        If (Not TabControl1.SelectedTab Is Nothing) AndAlso _
                TabControl1.SelectedTab.Name = "TabPage_Incomplete" Then
            lv = lstIncomplete
        End If
        If (Not TabControl1.SelectedTab Is Nothing) AndAlso _
                TabControl1.SelectedTab.Name = "TabPage_Error" Then
            lv = lstError
        End If
        If (Not lv Is Nothing) AndAlso lv.SelectedItems.Count = 1 Then
            Dim lvi As ListViewItem = lv.SelectedItems.Item(0)
            lvi.Remove()
            UpdateTabCaptions()
            Enabler()
        End If
    End Sub


    ''' <summary>
    ''' One context menu serves the Activity tab and the three results tabs, so its entries are
    ''' enabled, or shown, each time it opens.
    ''' </summary>
    Private Sub FinishedMenu_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles FinishedMenu.Opening
        If (Not TabControl1.SelectedTab Is Nothing) AndAlso _
                TabControl1.SelectedTab.Name = "TabPage_Activity" Then
            miFinished_Retry.Enabled = False
            miFinished_RetryQuick.Enabled = False
            ' These two entries are hidden, not just disabled, because they apply only to
            ' particular error items.
            miFinished_RetryWithPassword.Visible = False
            miFinished_RetryNotSpam.Visible = False
            miFinished_RetryWithQuickPAR.Enabled = False
            miFinished_OpenSource.Enabled = False
            miFinished_OpenDestination.Enabled = False
            miFinished_ViewNFO.Enabled = False
            miFinished_Details.Enabled = False
            miFinished_Remove.Enabled = False

            miFinished_ClearList.Enabled = (lstActivity.Items.Count > 0)
        Else
            ' When SelectedTab is Nothing, this branch runs with lv left as Nothing, and every
            ' entry below ends up disabled.
            Dim lv As ListView = Nothing
            Dim bIsError As Boolean = False
            If (Not TabControl1.SelectedTab Is Nothing) AndAlso _
                TabControl1.SelectedTab.Name = "TabPage_Complete" Then
                lv = lstComplete
            End If
            If (Not TabControl1.SelectedTab Is Nothing) AndAlso _
                    TabControl1.SelectedTab.Name = "TabPage_Incomplete" Then
                lv = lstIncomplete
            End If
            If (Not TabControl1.SelectedTab Is Nothing) AndAlso _
                TabControl1.SelectedTab.Name = "TabPage_Error" Then
                lv = lstError
                bIsError = True
            End If
            Dim strNFOFilename As String = ""
            If ((Not lv Is Nothing) AndAlso lv.SelectedItems.Count = 1) Then
                Dim queueItem As clsQueueItem = CType(lv.SelectedItems.Item(0).Tag, clsQueueItem)
                strNFOFilename = queueItem.m_strNFOFilename
            End If

            miFinished_Retry.Enabled = ((Not lv Is Nothing) AndAlso lv.SelectedItems.Count = 1)
            miFinished_RetryQuick.Enabled = ((Not lv Is Nothing) AndAlso lv.SelectedItems.Count = 1)
            ' QuickPAR retry needs a single selected row and a configured program path.
            miFinished_RetryWithQuickPAR.Enabled = ((Not lv Is Nothing) AndAlso lv.SelectedItems.Count = 1 AndAlso g_Settings.m_strQuickPAR.Length > 0)

            miFinished_RetryWithPassword.Visible = False
            miFinished_RetryNotSpam.Visible = False
            ' bIsError is true only when lv was set to lstError, so lv cannot be Nothing here.
            If (bIsError AndAlso lv.SelectedItems.Count = 1) Then
                Dim queueItem As clsQueueItem = CType(lv.SelectedItems.Item(0).Tag, clsQueueItem)
                ' The password and not-spam retry entries are shown only for an error item that
                ' has the matching flag set. Both can be shown at once.
                If (queueItem.m_bRARNeedsPassword) Then
                    miFinished_RetryWithPassword.Visible = True
                End If
                If (queueItem.m_bContainsSpam) Then
                    miFinished_RetryNotSpam.Visible = True
                End If
            End If

            miFinished_OpenSource.Enabled = ((Not lv Is Nothing) AndAlso lv.SelectedItems.Count = 1)
            miFinished_OpenDestination.Enabled = ((Not lv Is Nothing) AndAlso lv.SelectedItems.Count = 1)

            ' View NFO is enabled only when the single selected item has a non-empty NFO file
            ' name. It stays disabled when nothing is selected.
            miFinished_ViewNFO.Enabled = (strNFOFilename <> "")
            miFinished_Details.Enabled = ((Not lv Is Nothing) AndAlso lv.SelectedItems.Count = 1)
            miFinished_Remove.Enabled = ((Not lv Is Nothing) AndAlso lv.SelectedItems.Count = 1)

            ' Clear List depends on the list's total row count, not on the selection, so it can be
            ' used with nothing selected.
            miFinished_ClearList.Enabled = ((Not lv Is Nothing) AndAlso lv.Items.Count > 0)
        End If
    End Sub
End Class
