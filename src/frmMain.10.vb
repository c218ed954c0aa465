' Event handlers and helpers for the main form. They cover pausing, opening set details, clearing
' lists and logs, the settings and about dialogs, tracking the window's size and position, and
' reordering the job queue. Enabler is the shared routine that nearly every handler calls last, so
' toolbar buttons follow the current selection, list counts and g_Settings. Lookups scan
' m_Monitors and lstQueue to find a set by folder and set name. Queue moves and monitor clearing
' set the m_bSystemQueuePause and m_bSystemMonitorPause flags while they edit shared lists, and
' clear them again in a Finally block.
Option Explicit On 

Imports System.Text.RegularExpressions
Imports System.xml.xpath
Imports System.Security.Cryptography
Imports System.IO
Imports System.Threading

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Flips the manual pause flag and mirrors it on both the toolbar button and the tray menu
    ''' item, so the two controls never disagree about the state.
    ''' </summary>
    Private Sub tbPause_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbPause.Click
        ' Pause processing - can also be done from the notification icon
        m_bAutoMinimize = False

        m_bManualPause = Not m_bManualPause
        tbPause.Checked = m_bManualPause
        miTrayMenu_Pause.Checked = m_bManualPause

        ' While the queue is processing, the status line is left to that processing; only an idle
        ' queue gets its status refreshed here.
        If m_bQueueProcessing = False Then
            ShowStatus(Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Opens the selected completed set in a modal details dialog, then acts on any folder the user
    ''' asked to open from it.
    ''' </summary>
    Private Sub lstComplete_ItemActivate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstComplete.ItemActivate
        ' Show details of a set
        Dim frm As frmDetails
        Dim q As clsQueueItem
        If lstComplete.SelectedItems.Count < 1 Then Exit Sub

        q = CType(lstComplete.SelectedItems(0).Tag, clsQueueItem)
        frm = New frmDetails(q)
        frm.ShowDialog()

        ' An empty m_strOpenFolder means no folder was requested, so the file manager is only
        ' launched for a non-empty path.
        If frm.m_strOpenFolder.Length > 0 Then
            OpenFileManager(frm.m_strOpenFolder)
        End If
    End Sub

    ''' <summary>
    ''' Same flow as the complete list, applied to the incomplete list; the ListViewItem Tag must
    ''' hold a clsQueueItem or the CType fails.
    ''' </summary>
    Private Sub lstIncomplete_ItemActivate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstIncomplete.ItemActivate
        ' Show details of a set
        Dim frm As frmDetails
        Dim q As clsQueueItem
        If lstIncomplete.SelectedItems.Count < 1 Then Exit Sub

        q = CType(lstIncomplete.SelectedItems(0).Tag, clsQueueItem)
        frm = New frmDetails(q)
        frm.ShowDialog()

        If frm.m_strOpenFolder.Length > 0 Then
            OpenFileManager(frm.m_strOpenFolder)
        End If
    End Sub

    ''' <summary>
    ''' Same flow again for the error list.
    ''' </summary>
    Private Sub lstError_ItemActivate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstError.ItemActivate
        ' Show details of a set
        Dim frm As frmDetails
        Dim q As clsQueueItem
        If lstError.SelectedItems.Count < 1 Then Exit Sub

        q = CType(lstError.SelectedItems(0).Tag, clsQueueItem)
        frm = New frmDetails(q)
        frm.ShowDialog()

        If frm.m_strOpenFolder.Length > 0 Then
            OpenFileManager(frm.m_strOpenFolder)
        End If
    End Sub

    ''' <summary>
    ''' Builds the count suffix for a tab caption: 3 gives " (3)", while 0 or a negative count gives
    ''' an empty string, so the caption shows no count at all.
    ''' </summary>
    Private Function MakeCountStr(ByVal nCount As Integer) As String
        ' Get counts for the tab strips
        If nCount <= 0 Then Return ""

        Return " (" & nCount.ToString & ")"
    End Function

    ''' <summary>
    ''' Tab pages are looked up by their Name key, so renaming a tab page in the designer would make
    ''' these lookups fail.
    ''' </summary>
    Private Sub UpdateTabCaptions()
        ' Update the tab captions
        TabControl1.TabPages("TabPage_Queue").Text = "Job Queue" & MakeCountStr(lstQueue.Items.Count)
        TabControl1.TabPages("TabPage_Complete").Text = "Complete" & MakeCountStr(lstComplete.Items.Count)
        TabControl1.TabPages("TabPage_Incomplete").Text = "Incomplete" & MakeCountStr(lstIncomplete.Items.Count)
        TabControl1.TabPages("TabPage_Error").Text = "Errors" & MakeCountStr(lstError.Items.Count)
    End Sub

    ''' <summary>
    ''' Applies the choices from the clear dialog: finished monitor sets are removed by state, and
    ''' the UI lists are cleared, optionally along with their backing log tables.
    ''' </summary>
    Private Sub tbClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbClear.Click
        ' Clear the complete list
        Dim frm As New frmClear

        If frm.ShowDialog = DialogResult.OK Then
            ' Nothing is cleared while the monitor pause flag is already set.
            If m_bSystemMonitorPause = True Then Exit Sub
            Try
                ' Monitor sets are cleared only if at least one monitor option was ticked, and
                ' never while monitors are processing; in that case the user is told to pause or
                ' wait.
                If frm.m_bMonitorComplete Or frm.m_bMonitorIncomplete Or frm.m_bMonitorError Then
                    ' Clear in monitor(s)
                    If m_bMonitorProcessing Then
                        MsgBox("Monitor(s) are currently active." & vbCr & vbCr & "Please pause or wait till monitor(s) are finished before clearing complete sets.")
                    Else
                        ' The monitor pause flag is raised for the whole scan, and the Finally
                        ' block lowers it even if a removal throws.
                        Try
                            ' Force an interrupt of the monitor timer during this operation
                            m_bSystemMonitorPause = True

                            ' Process all monitors to remove the completed sets
                            Dim i As Integer
                            Dim item As ListViewItem
                            Dim m As clsParMonitor
                            Dim s As clsParMonitorSet
                            ' m_Monitors holds ListViewItems whose Tag is the clsParMonitor.
                            For Each item In m_Monitors
                                m = CType(item.Tag, clsParMonitor)

                                ' Iterating from the last index down to 0 keeps RemoveAt from
                                ' shifting sets that have not been visited yet: with 3 sets,
                                ' removing index 2 and then 1 leaves index 0 intact.
                                For i = m.m_Sets.Count - 1 To 0 Step -1
                                    s = CType(m.m_Sets(i), clsParMonitorSet)

                                    If (frm.m_bMonitorComplete AndAlso s.m_State = clsParMonitorSet.SetState.FinishedComplete) OrElse (frm.m_bMonitorIncomplete AndAlso s.m_State = clsParMonitorSet.SetState.FinishedIncomplete) OrElse (frm.m_bMonitorError AndAlso s.m_State = clsParMonitorSet.SetState.FinishedError) Then
                                        ' Remove it
                                        s.m_bDeleted = True
                                        ' Each set is flagged m_bDeleted before it leaves m_Sets,
                                        ' so any code still holding a reference to it can see that
                                        ' it was removed.
                                        m.m_Sets.RemoveAt(i)
                                    End If
                                Next
                            Next
                        Finally
                            m_bSystemMonitorPause = False
                        End Try
                    End If
                End If

                ' Each UI list is cleared on its own option. The matching DataTable is emptied and
                ' rewritten only when m_bAlsoLogFiles is set, with WriteLogData getting 1, 2 or 3
                ' for the complete, incomplete and error tables respectively.
                If frm.m_bLogComplete Then
                    lstComplete.Items.Clear()
                    If frm.m_bAlsoLogFiles Then
                        m_dtLogComplete.Rows.Clear()
                        WriteLogData(1)
                    End If
                End If
                If frm.m_bLogIncomplete Then
                    lstIncomplete.Items.Clear()
                    If frm.m_bAlsoLogFiles Then
                        m_dtLogIncomplete.Rows.Clear()
                        WriteLogData(2)
                    End If
                End If
                If frm.m_bLogError Then
                    lstError.Items.Clear()
                    If frm.m_bAlsoLogFiles Then
                        m_dtLogErrors.Rows.Clear()
                        WriteLogData(3)
                    End If
                End If
                ' The activity list has no log table here, so only its items are cleared.
                If frm.m_bActivityLog Then
                    lstActivity.Items.Clear()
                End If

                ' Refreshes every view affected by the removals, then the tab counts and button
                ' states.
                UpdateMonitorList()
                UpdateMonitorDetails()
                UpdateBrowserList()
                UpdateTabCaptions()
                Enabler()
            Catch ex As Exception
                MsgBox("Error clearing list(s)" & vbCr & vbCr & ex.Message)
            End Try
        End If

        frm = Nothing
    End Sub

    ''' <summary>
    ''' Shows the global password list editor over the shared g_Settings object; the dialog result
    ''' is not acted on here.
    ''' </summary>
    Private Sub tbGlobalPasswordList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbGlobalPasswordList.Click
        m_bAutoMinimize = False
        Dim frm As New frmGlobalPasswordList(g_Settings)

        If frm.ShowDialog = DialogResult.OK Then
        End If

        frm = Nothing
    End Sub

    ''' <summary>
    ''' Runs the settings dialog on g_Settings and then pushes the changed values into the objects
    ''' that cache them.
    ''' </summary>
    Private Sub tbSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbSettings.Click
        m_bAutoMinimize = False

        ' The theme is captured before the dialog opens so a changed theme can be detected
        ' afterwards.
        Dim strLastTheme As String = g_Settings.m_strLogTheme

        Dim frm As New frmSettings(g_Settings)

        If frm.ShowDialog = DialogResult.OK Then
            ' Update some settings in objects
            m_Notify.m_nDefaultOpacity = g_Settings.m_nOpacity / 100.0#
            m_Notify.m_bColorCodeWindow = g_Settings.m_bColorCodeNotifications

            ' Handle contrls enabled/disabled
            Enabler()

            ' Check for different log template (changed, reset log templates)
            If strLastTheme <> g_Settings.m_strLogTheme Then
                ' After a theme change the template is reloaded and all three logs are rewritten,
                ' but only if any log type is enabled in g_Settings.
                ReadLogTemplate(g_Settings.m_strLogTheme)

                If g_Settings.m_bLogComplete OrElse g_Settings.m_bLogIncomplete OrElse g_Settings.m_bLogErrors Then
                    ' If any logging is to be done
                    WriteLogData(1)
                    WriteLogData(2)
                    WriteLogData(3)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows the about box modally.
    ''' </summary>
    Private Sub tbAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbAbout.Click
        Dim frm As New frmAbout

        frm.ShowDialog()

        frm = Nothing
    End Sub

    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        ' Handle tab selected change
        Enabler()
    End Sub

    ''' <summary>
    ''' Recomputes the visibility, enabled and checked state of every toolbar control from the
    ''' current selections, item counts and g_Settings. It is safe to call repeatedly and is called
    ''' after nearly every user action.
    ''' </summary>
    Private Sub Enabler()
        ' Set enabled state of various buttons and such

        ' Show relevant toolbars
        ToolStrip2.Visible = True
        ToolStrip1.Visible = True
        ToolStrip3.Visible = True
        ToolStrip4.Visible = True
        ToolStrip5.Visible = True
        ToolStrip6.Visible = True
        ToolStrip7.Visible = True
        ToolStrip8.Visible = True

        ' See if we need to run through the regex list for retry folder to see if any sets, also supplied by the wizard are no longer in the source folder
        UpdateRetryDestNoFoundSets()

        ' Monitor(s)
        tbMonitorAdd.Enabled = True
        ' Edit, Delete and the per-monitor detail actions require exactly one selected monitor.
        tbMonitorEdit.Enabled = (lstMonitors.SelectedItems.Count = 1)
        tbMonitorDelete.Enabled = (lstMonitors.SelectedItems.Count = 1)
        tbMonitorShowAll.Checked = m_bShowAllMonitors

        tbMonitorDetails_CheckNow.Enabled = (lstMonitors.SelectedItems.Count = 1)
        tbMonitorDetails_ClearAll.Enabled = (lstMonitors.SelectedItems.Count = 1)
        tbMonitorDetails_ClearFinished.Enabled = (lstMonitors.SelectedItems.Count = 1)
        tbMonitorDetails_ClearComplete.Enabled = (lstMonitors.SelectedItems.Count = 1)
        ' Set-level buttons need one selected monitor and at least one selected set; the first
        ' selected set decides the buttons that work on a single set.
        If lstMonitors.SelectedItems.Count = 1 AndAlso lstMonitorDetails.SelectedItems.Count >= 1 Then
            Dim item As ListViewItem
            Dim m As clsParMonitor = CType(lstMonitors.SelectedItems(0).Tag, clsParMonitor)
            Dim s As clsParMonitorSet = CType(lstMonitorDetails.SelectedItems(0).Tag, clsParMonitorSet)

            tbMonitorDetails_OpenSource.Enabled = (lstMonitorDetails.SelectedItems.Count = 1)
            tbMonitorDetails_OpenDestination.Enabled = (lstMonitorDetails.SelectedItems.Count = 1 AndAlso s.m_strFinishedDestination.Length > 0)
            tbMonitorDetails_ViewNFO.Enabled = (lstMonitorDetails.SelectedItems.Count = 1 AndAlso s.m_strNFOFilename.Length > 0)
            tbMonitorDetails_Files.Enabled = (lstMonitorDetails.SelectedItems.Count = 1 AndAlso s.m_TargetFiles.Count > 0)
            tbMonitorDetails_DeleteFiles.Enabled = (lstMonitorDetails.SelectedItems.Count > 0)
            ' ResultDetails is available only for a single set that has finished.
            tbMonitorDetails_ResultDetails.Enabled = (lstMonitorDetails.SelectedItems.Count = 1 AndAlso s.IsFinished)
            tbMonitorDetails_SetDestination.Enabled = (lstMonitorDetails.SelectedItems.Count > 0)

            Dim bRetryEnabled As Boolean = False
            Dim bPauseEnabled As Boolean = False
            Dim bUnpauseEnabled As Boolean = False
            Dim bRemoveEnabled As Boolean = False
            ' Multi-select buttons are OR-ed across the selected sets. For example, selecting one
            ' paused set and one running set (both able to toggle) enables both Pause and Unpause.
            For Each item In lstMonitorDetails.SelectedItems
                s = CType(item.Tag, clsParMonitorSet)

                If s.CanRetry(m) Then bRetryEnabled = True
                If s.CanTogglePause Then
                    If s.m_Paused Then
                        bUnpauseEnabled = True
                    Else
                        bPauseEnabled = True
                    End If
                End If
                If s.CanRemove Then bRemoveEnabled = True
            Next

            tbMonitorDetails_Retry.Enabled = bRetryEnabled
            tbMonitorDetails_SetPause.Enabled = bPauseEnabled
            tbMonitorDetails_SetUnpause.Enabled = bUnpauseEnabled

            tbMonitorDetails_Remove.Enabled = bRemoveEnabled
        Else
            tbMonitorDetails_OpenSource.Enabled = False
            tbMonitorDetails_OpenDestination.Enabled = False
            tbMonitorDetails_ViewNFO.Enabled = False
            tbMonitorDetails_Files.Enabled = False
            tbMonitorDetails_DeleteFiles.Enabled = False
            tbMonitorDetails_SetDestination.Enabled = False

            tbMonitorDetails_Retry.Enabled = False
            tbMonitorDetails_SetPause.Enabled = False
            tbMonitorDetails_SetUnpause.Enabled = False
            tbMonitorDetails_Remove.Enabled = False
            tbMonitorDetails_ResultDetails.Enabled = False
        End If

        ' Queue
        tbRemoveFromQueue.Enabled = (lstQueue.SelectedItems.Count > 0)
        ' The Top and Up buttons need the single selected item below index 0; Down and Bottom need
        ' it above the last index. With 3 items and index 2 selected, Top and Up are enabled and
        ' Down and Bottom are disabled.
        tbTop.Enabled = (lstQueue.Items.Count > 1) AndAlso (lstQueue.SelectedItems.Count = 1) AndAlso (lstQueue.SelectedItems(0).Index > 0)
        tbUp.Enabled = (lstQueue.Items.Count > 1) AndAlso (lstQueue.SelectedItems.Count = 1) AndAlso (lstQueue.SelectedItems(0).Index > 0)
        tbDown.Enabled = (lstQueue.Items.Count > 1) AndAlso (lstQueue.SelectedItems.Count = 1) AndAlso (lstQueue.SelectedItems(0).Index < lstQueue.Items.Count - 1)
        tbBottom.Enabled = (lstQueue.Items.Count > 1) AndAlso (lstQueue.SelectedItems.Count = 1) AndAlso (lstQueue.SelectedItems(0).Index < lstQueue.Items.Count - 1)

        ' Complete list
        tbCompleteRetry.Enabled = (lstComplete.SelectedItems.Count > 0)
        tbCompleteRetry2.Enabled = (lstComplete.SelectedItems.Count > 0)
        ' The QuickPAR retry buttons also require a non-empty QuickPAR path in g_Settings.
        tbCompleteRetryQuickPAR.Enabled = (lstComplete.SelectedItems.Count > 0 AndAlso g_Settings.m_strQuickPAR.Length > 0)
        tbCompleteClearList.Enabled = (lstComplete.Items.Count > 0)

        ' Incomplete List
        tbIncompleteRetry.Enabled = (lstIncomplete.SelectedItems.Count > 0)
        tbIncompleteRetry2.Enabled = (lstIncomplete.SelectedItems.Count > 0)
        tbIncompleteRetryQuickPAR.Enabled = (lstIncomplete.SelectedItems.Count > 0 AndAlso g_Settings.m_strQuickPAR.Length > 0)
        tbIncompleteClearList.Enabled = (lstIncomplete.Items.Count > 0)

        ' Error
        tbErrorRetry.Enabled = (lstError.SelectedItems.Count > 0)
        tbErrorRetry2.Enabled = (lstError.SelectedItems.Count > 0)
        tbErrorRetryQuickPAR.Enabled = (lstError.SelectedItems.Count > 0 AndAlso g_Settings.m_strQuickPAR.Length > 0)
        ' Retry-with-password is offered only when exactly one error item is selected and its
        ' queue item has m_bRARNeedsPassword set.
        Dim bRARNeedsPassword As Boolean = False
        If lstError.SelectedItems.Count = 1 Then
            bRARNeedsPassword = CType(lstError.SelectedItems.Item(0).Tag, clsQueueItem).m_bRARNeedsPassword
        End If
        tbErrorRetryWithPassword.Enabled = bRARNeedsPassword
        tbErrorClearList.Enabled = (lstError.Items.Count > 0)

        ' Activity log
        tbActivityLogClear.Enabled = (lstActivity.Items.Count > 0)

        ' Browser
        tbBrowserRefresh.Enabled = (g_Settings.m_strBrowserFolder.Length > 0)
        tbBrowserScanSubFolders.Enabled = (g_Settings.m_strBrowserFolder.Length > 0)
        tbBrowserAutoScan.Enabled = (g_Settings.m_strBrowserFolder.Length > 0)
        tbBrowserAddToWizard.Enabled = (lstBrowser.SelectedItems.Count = 1)
        tbBrowserAddToQueue.Enabled = (lstBrowser.SelectedItems.Count = 1)
        tbBrowserAddToMonitor.Enabled = (lstBrowser.SelectedItems.Count = 1)
        tbBrowserAddToQuickPAR.Enabled = (lstBrowser.SelectedItems.Count = 1 AndAlso g_Settings.m_strQuickPAR.Length > 0)
        tbBrowserFindInMonitors.Enabled = (lstBrowser.SelectedItems.Count = 1)
        tbBrowserOpenSourceFolder.Enabled = (lstBrowser.SelectedItems.Count = 1)

        ' Notify
        NotifyIcon1.Visible = g_Settings.m_bMinimizeToTray
    End Sub

    Private Sub Queue_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstQueue.SelectedIndexChanged
        ' Set enabled state of various buttons and such
        Enabler()
    End Sub

    ''' <summary>
    ''' The parts panel is shown and filled only for exactly one selected item; zero or several
    ''' selections hide it and clear it.
    ''' </summary>
    Private Sub Complete_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstComplete.SelectedIndexChanged
        ' Set enabled state of various buttons and such
        Enabler()
        If lstComplete.SelectedItems.Count <> 1 Then
            lstCompleteParts.Visible = False
            lstCompleteParts.Clear()
        Else
            lstCompleteParts.Visible = True
            lstCompleteParts.SetData(CType(lstComplete.SelectedItems(0).Tag, clsQueueItem))
        End If
    End Sub

    Private Sub Incomplete_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstIncomplete.SelectedIndexChanged
        ' Set enabled state of various buttons and such
        Enabler()
        If lstIncomplete.SelectedItems.Count <> 1 Then
            lstIncompleteParts.Visible = False
            lstIncompleteParts.Clear()
        Else
            lstIncompleteParts.Visible = True
            lstIncompleteParts.SetData(CType(lstIncomplete.SelectedItems(0).Tag, clsQueueItem))
        End If
    End Sub

    Private Sub Error_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstError.SelectedIndexChanged
        ' Set enabled state of various buttons and such
        Enabler()
        If lstError.SelectedItems.Count <> 1 Then
            lstErrorParts.Visible = False
            lstErrorParts.Clear()
        Else
            lstErrorParts.Visible = True
            lstErrorParts.SetData(CType(lstError.SelectedItems(0).Tag, clsQueueItem))
        End If
    End Sub

    Private Sub chkUseDestination_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Enable/disable destination folder selector
        Enabler()
    End Sub

    ''' <summary>
    ''' Restores the window from the minimized tray state by undoing what SizeChanged did: it shows
    ''' the form in the taskbar, re-enables it and activates it.
    ''' </summary>
    Public Sub Wakeup()
        WindowState = FormWindowState.Normal
        ShowInTaskbar = True
        Enabled = True
        Activate()
        Update()
    End Sub

    ''' <summary>
    ''' With minimize-to-tray on, minimizing hides the form from the taskbar and disables it, and a
    ''' return to Normal reverses both; with the setting off, the form always stays in the taskbar
    ''' and enabled.
    ''' </summary>
    Private Sub frmMain_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.SizeChanged
        ' Handle minimize to tray
        If g_Settings.m_bMinimizeToTray Then
            ' Maximized matches neither branch, so the taskbar and enabled state are left
            ' unchanged.
            If WindowState = FormWindowState.Normal Then
                ' Minimized to normal
                ShowInTaskbar = True
                Enabled = True
            ElseIf WindowState = FormWindowState.Minimized Then
                ' Normal to minimized
                ShowInTaskbar = False
                Enabled = False
            End If
        Else
            ShowInTaskbar = True
            Enabled = True
        End If

        ' Get window state only if normal (if minimized, we don't keep those results)
        GetWindowDimensions()
    End Sub

    ''' <summary>
    ''' Moving the window records the new position through the same helper, which ignores moves
    ''' while the window is minimized or maximized.
    ''' </summary>
    Private Sub frmMain_Move(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Move
        ' Get window position
        GetWindowDimensions()
    End Sub

    ''' <summary>
    ''' Saves the window geometry into g_Settings only in the Normal state, so minimized or
    ''' maximized bounds are never stored.
    ''' </summary>
    Private Sub GetWindowDimensions()
        ' Get window state if it is normal
        If WindowState <> FormWindowState.Normal Then Exit Sub

        g_Settings.m_nWindowY = Me.Top
        g_Settings.m_nWindowX = Me.Left
        g_Settings.m_nWindowW = Me.Width
        g_Settings.m_nWindowH = Me.Height
        If g_Settings.m_nWindowY < 0 Then g_Settings.m_nWindowY = 0
        If g_Settings.m_nWindowX < 0 Then g_Settings.m_nWindowX = 0
        ' Stored values are clamped to a minimum: position at 0, width at 684 and height at 557. A
        ' 500-pixel-wide window at X = -8 is therefore saved as X 0, width 684.
        If g_Settings.m_nWindowW < 684 Then g_Settings.m_nWindowW = 684
        If g_Settings.m_nWindowH < 557 Then g_Settings.m_nWindowH = 557
    End Sub

    ''' <summary>
    ''' Scans the monitors in order and answers for the first one whose GetSet finds the set; an
    ''' empty set name is never considered present.
    ''' </summary>
    Private Function IsSetInMonitor(ByVal strPath As String, ByVal strSet As String, ByVal bCanBeFinished As Boolean) As Boolean
        ' Determine if a given source/set is already in a monitor queue
        Dim item As ListViewItem
        Dim m As clsParMonitor
        Dim s As clsParMonitorSet

        If strSet.Length = 0 Then Return False

        For Each item In m_Monitors
            m = CType(item.Tag, clsParMonitor)
            s = m.GetSet(strSet, strPath)
            If Not (s Is Nothing) Then
                If bCanBeFinished Then
                    Return True
                Else
                    ' When finished sets are excluded, only FinishedComplete counts as absent; a
                    ' set that finished incomplete or with an error still counts as in the
                    ' monitor.
                    Return (s.m_State <> clsParMonitorSet.SetState.FinishedComplete)
                End If
            End If
        Next

        Return False
    End Function

    ''' <summary>
    ''' Finds the set in a monitor, switches to the first tab, selects that monitor, rebuilds the
    ''' details list and then selects the matching row there.
    ''' </summary>
    Private Function SelectSetInMonitor(ByVal strPath As String, ByVal strSet As String) As Boolean
        ' Select the given set in the monitors list
        Dim item As ListViewItem
        Dim item2 As ListViewItem
        Dim m As clsParMonitor
        Dim s As clsParMonitorSet
        Dim s2 As clsParMonitorSet

        If strSet.Length = 0 Then Return False

        For Each item In m_Monitors
            m = CType(item.Tag, clsParMonitor)
            s = m.GetSet(strSet, strPath)
            If Not (s Is Nothing) Then
                ' The monitor is selected and the lists are rebuilt before the row search, because
                ' lstMonitorDetails only shows sets for the selected monitor.
                TabControl1.SelectedIndex = 0
                item.Selected = True
                UpdateMonitorList()
                UpdateMonitorDetails()

                ' Find the set in the details list
                For Each item2 In lstMonitorDetails.Items
                    s2 = CType(item2.Tag, clsParMonitorSet)
                    ' Folder and set name are compared case-insensitively by lowercasing both
                    ' sides.
                    If s2.m_strFolder.ToLower = strPath.ToLower And s2.m_strSetName.ToLower = strSet.ToLower Then
                        ' Found it
                        lstMonitorDetails.SelectedItems.Clear()
                        item2.Selected = True
                        lstMonitorDetails.Focus()
                        Enabler()
                        Return True
                    End If
                Next
                ' If this monitor's details list has no matching row, the search goes on to later
                ' monitors and returns False only after all of them.
                Enabler()
            End If
        Next

        Return False
    End Function

    ''' <summary>
    ''' Returns the first matching set in m_Monitors order, or Nothing when the set name is empty or
    ''' no monitor holds the set.
    ''' </summary>
    Private Function GetMonitorSet(ByVal strPath As String, ByVal strSet As String) As clsParMonitorSet
        ' Return the given set in the monitors list
        Dim item As ListViewItem
        Dim m As clsParMonitor
        Dim s As clsParMonitorSet

        If strSet.Length = 0 Then Return Nothing

        For Each item In m_Monitors
            m = CType(item.Tag, clsParMonitor)
            s = m.GetSet(strSet, strPath)
            If Not (s Is Nothing) Then
                Return s
            End If
        Next

        Return Nothing
    End Function

    ''' <summary>
    ''' Queue rows without a Tag are skipped; filenames are compared case-insensitively through
    ''' ToUpper.
    ''' </summary>
    Private Function IsFileInQueue(ByVal strFilename As String) As Boolean
        ' Determine if a given file is in the queue
        Dim item As ListViewItem
        Dim q As clsQueueItem

        For Each item In lstQueue.Items
            If Not (item.Tag Is Nothing) Then
                q = CType(item.Tag, clsQueueItem)
                If q.m_strFilename.ToUpper = strFilename.ToUpper Then
                    Return True
                End If
            End If
        Next

        Return False
    End Function

    ''' <summary>
    ''' Matches on both source folder and set name, case-insensitively; an empty set name always
    ''' gives False.
    ''' </summary>
    Private Function IsSetInQueue(ByVal strPath As String, ByVal strSet As String) As Boolean
        ' Determine if a given set is in the queue
        Dim item As ListViewItem
        Dim q As clsQueueItem

        If strSet.Length = 0 Then Return False

        For Each item In lstQueue.Items
            If Not (item.Tag Is Nothing) Then
                q = CType(item.Tag, clsQueueItem)
                If q.m_strSourceFolder.ToLower = strPath.ToLower AndAlso q.m_strSetName.ToLower = strSet.ToLower Then
                    Return True
                End If
            End If
        Next

        Return False
    End Function

    ''' <summary>
    ''' The system queue pause flag doubles as a lock, so a click that arrives while another move is
    ''' in progress is ignored.
    ''' </summary>
    Private Sub tbTop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbTop.Click
        ' Moves the item to the top of the queue
        If m_bSystemQueuePause = True Then Exit Sub

        ' The move runs only when the Queue tab is active and exactly one item is selected.
        If Not (TabControl1.SelectedTab Is Nothing) Then
            If TabControl1.SelectedTab.Name <> "TabPage_Queue" Then Exit Sub

            If lstQueue.SelectedItems.Count <> 1 Then Exit Sub

            ' Get the item
            Dim item As ListViewItem = lstQueue.SelectedItems.Item(0)

            ' If alredy at top, exit
            If item.Index = 0 Then Exit Sub

            ' Move it up..
            Try
                ' The flag is raised before the list is edited and cleared in Finally, which also
                ' runs on the Exit Sub inside the Try block.
                m_bSystemQueuePause = True

                ' While the queue is processing, index 0 stays fixed, so "top" means index 1: with
                ' processing on, an item at 4 goes to 1, and an item already at 1 stays put; when
                ' idle it goes to 0.
                If m_bQueueProcessing Then
                    If item.Index = 1 Then Exit Sub
                    lstQueue.Items.RemoveAt(item.Index)
                    lstQueue.Items.Insert(1, item)
                Else
                    lstQueue.Items.RemoveAt(item.Index)
                    lstQueue.Items.Insert(0, item)
                End If

                m_bSystemQueuePause = False
            Catch ex As Exception
                MsgBox("Move to top error :" & vbCr & vbCr & ex.Message)
                m_bSystemQueuePause = False
            Finally
                m_bSystemQueuePause = False
            End Try

            ' Set enabled state of various buttons and such
            Enabler()
        End If
    End Sub

    ''' <summary>
    ''' Uses the same guards and pause-flag handling as tbTop, but moves the item up by one place.
    ''' </summary>
    Private Sub tbUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbUp.Click
        ' Moves the item up one
        If m_bSystemQueuePause = True Then Exit Sub

        If Not (TabControl1.SelectedTab Is Nothing) Then
            If TabControl1.SelectedTab.Name <> "TabPage_Queue" Then Exit Sub

            If lstQueue.SelectedItems.Count <> 1 Then Exit Sub

            ' Get the item
            Dim item As ListViewItem = lstQueue.SelectedItems.Item(0)

            ' If alredy at top, exit
            If item.Index = 0 Then Exit Sub

            ' Move it up..
            Try
                m_bSystemQueuePause = True

                If m_bQueueProcessing Then
                    If item.Index = 1 Then Exit Sub
                    Dim NewIndex As Integer
                    ' NewIndex is taken before RemoveAt, while item.Index is still valid: an item
                    ' at 3 gets NewIndex 2, is removed, and is reinserted at 2, landing above its
                    ' former neighbour. While processing, an item at 1 is not moved into slot 0.
                    NewIndex = item.Index - 1
                    lstQueue.Items.RemoveAt(item.Index)
                    lstQueue.Items.Insert(NewIndex, item)
                Else
                    Dim NewIndex As Integer
                    NewIndex = item.Index - 1
                    lstQueue.Items.RemoveAt(item.Index)
                    lstQueue.Items.Insert(NewIndex, item)
                End If

                m_bSystemQueuePause = False
            Catch ex As Exception
                MsgBox("Move up error :" & vbCr & vbCr & ex.Message)
                m_bSystemQueuePause = False
            Finally
                m_bSystemQueuePause = False
            End Try

            ' Set enabled state of various buttons and such
            Enabler()
        End If
    End Sub

    ''' <summary>
    ''' Uses the same guards and pause-flag handling, but moves the item down by one place; an item
    ''' already last is left alone.
    ''' </summary>
    Private Sub tbDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbDown.Click
        ' Moves the item down one
        If m_bSystemQueuePause = True Then Exit Sub

        If Not (TabControl1.SelectedTab Is Nothing) Then
            If TabControl1.SelectedTab.Name <> "TabPage_Queue" Then Exit Sub

            If lstQueue.SelectedItems.Count <> 1 Then Exit Sub

            ' Get the item
            Dim item As ListViewItem = lstQueue.SelectedItems.Item(0)

            ' If alredy at bottom, exit
            If item.Index = lstQueue.Items.Count - 1 Then Exit Sub

            ' Move it down..
            Try
                m_bSystemQueuePause = True

                If m_bQueueProcessing Then
                    ' While the queue is processing, the item at index 0 cannot be moved down.
                    If item.Index = 0 Then Exit Sub
                    Dim NewIndex As Integer
                    NewIndex = item.Index + 1
                    lstQueue.Items.RemoveAt(item.Index)
                    lstQueue.Items.Insert(NewIndex, item)
                Else
                    Dim NewIndex As Integer
                    ' Inserting at Index + 1 after the removal swaps the item with its lower
                    ' neighbour. For example, in A,B,C,D, moving B (index 1) gives NewIndex 2, the
                    ' removal leaves A,C,D, and the insert produces A,C,B,D.
                    NewIndex = item.Index + 1
                    lstQueue.Items.RemoveAt(item.Index)
                    lstQueue.Items.Insert(NewIndex, item)
                End If

                m_bSystemQueuePause = False
            Catch ex As Exception
                MsgBox("Move down bottom error :" & vbCr & vbCr & ex.Message)
                m_bSystemQueuePause = False
            Finally
                m_bSystemQueuePause = False
            End Try

            ' Set enabled state of various buttons and such
            Enabler()
        End If
    End Sub
End Class
