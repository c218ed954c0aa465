' Handles the monitor-detail, tray, folder-cover and PAR browser parts of the main window.
' Commands that change monitor sets (pause, retry, remove) share a guard: they refuse while
' m_bMonitorProcessing is set, and they hold m_bSystemMonitorPause while editing the selected
' sets, then refresh the lists once. Pause and retry also set m_bProcessNow. Many menu, toolbar
' and tray handlers just forward to one shared handler with Nothing arguments. The browser scans a
' folder for PAR2 files, groups them into sets held by m_BrowserMonitor, and shows each set's
' status against the job queue and the monitors; UpdateBrowserList later refreshes those rows
' without rescanning the disk.
Imports System.IO

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Pauses (bPause True) or unpauses the sets selected in lstMonitorDetails for the single
    ''' selected monitor; both the menu items and the toolbar buttons end up here.
    ''' </summary>
    Private Sub ChangeSetPause(ByVal bPause As Boolean)
        If Me.lstMonitors.SelectedItems.Count <> 1 Then Exit Sub
        If Me.lstMonitorDetails.SelectedItems.Count = 0 Then Exit Sub

        ' m_bSystemMonitorPause acts as a busy flag shared by the set-editing commands, so a
        ' second command arriving while one runs just returns.
        If m_bSystemMonitorPause = True Then Exit Sub
        If m_bMonitorProcessing = True Then
            MsgBox("Monitor(s) are currently active." & vbCr & vbCr & "Please pause or wait till monitor(s) are finished and try again.", MsgBoxStyle.OkOnly)
            Exit Sub
        End If

        Try
            ' The Finally block clears the flag again on every path out of the Try, including the
            ' exception path.
            m_bSystemMonitorPause = True
            Dim lviMonitor = Me.lstMonitors.SelectedItems(0)
            Dim monitor As clsParMonitor = lviMonitor.Tag
            Dim lvi As ListViewItem
            Dim set1 As clsParMonitorSet

            Dim bChanges As Boolean = False
            For Each lvi In Me.lstMonitorDetails.SelectedItems
                set1 = lvi.Tag
                ' Only sets that allow toggling and are not already in the requested state count
                ' as changes, so selecting only already-paused sets and choosing Pause leaves
                ' bChanges False and skips the refresh.
                If set1.CanTogglePause Then
                    If set1.m_Paused <> bPause Then
                        set1.m_Paused = bPause
                        bChanges = True
                    End If
                End If
            Next

            ' The detail list is refreshed and processing requested once, after the loop, rather
            ' than for each set; Enabler runs even when nothing changed so the buttons match the
            ' current selection.
            If bChanges Then
                UpdateMonitorDetails()
                m_bProcessNow = True
            End If
            Enabler()

        Catch ex As Exception
            MsgBox("Error pausing/unpausing set." & vbCr & vbCr & ex.Message, MsgBoxStyle.OkOnly)
        Finally
            m_bSystemMonitorPause = False
        End Try
    End Sub

    Private Sub miMonitorDetailSetPause_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miMonitorDetailSetPause.Click
        ChangeSetPause(True)
    End Sub

    Private Sub miMonitorDetailSetUnpause_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miMonitorDetailSetUnpause.Click
        ChangeSetPause(False)
    End Sub

    ''' <summary>
    ''' The Clear and Check Now menu items reuse the monitor-level reset and check handlers, so they
    ''' act the same as those commands.
    ''' </summary>
    Private Sub miMonitorDetailClearAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miMonitorDetailClearAll.Click
        miResetMonitorAll_Click(Nothing, Nothing)
    End Sub

    Private Sub miMonitorDetailClearFinished_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miMonitorDetailClearFinished.Click
        miResetMonitorFinished_Click(Nothing, Nothing)
    End Sub

    Private Sub miMonitorDetailClearComplete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miMonitorDetailClearComplete.Click
        miResetMonitorComplete_Click(Nothing, Nothing)
    End Sub

    Private Sub miMonitorDetailCheckNow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miMonitorDetailCheckNow.Click
        miCheckMonitor_Click(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Retries the selected sets of the single selected monitor; bWithPassword asks for a password
    ''' first and bIgnoreSpam marks each set's queue item to ignore spam, giving the three retry
    ''' menu items below.
    ''' </summary>
    Private Sub MonitorDetailRetry(ByVal bWithPassword As Boolean, ByVal bIgnoreSpam As Boolean)
        If m_bSystemMonitorPause = True Then Exit Sub
        If m_bMonitorProcessing = True Then
            MsgBox("Monitor(s) are currently active." & vbCr & vbCr & "Please pause or wait till monitor(s) are finished before retrying/queing set.", MsgBoxStyle.OkOnly)
            Exit Sub
        End If

        Try
            m_bSystemMonitorPause = True
            If Me.lstMonitorDetails.SelectedItems.Count = 0 Then Exit Sub
            If Me.lstMonitors.SelectedItems.Count <> 1 Then Exit Sub

            Dim strPassword As String = ""
            ' The password dialog is opened with m_bRequired False; if it is closed with anything
            ' other than OK the whole retry is abandoned before any set is touched.
            If bWithPassword = True Then
                Dim frm As New frmPassword
                frm.m_bRequired = False
                If frm.ShowDialog <> Windows.Forms.DialogResult.OK Then
                    frm = Nothing
                    m_bSystemMonitorPause = True
                    Exit Sub
                End If
                strPassword = frm.m_strPassword
                frm = Nothing
            End If

            Dim lviMonitor = Me.lstMonitors.SelectedItems(0)
            Dim monitor As clsParMonitor = lviMonitor.Tag
            Dim lvi As ListViewItem
            Dim set1 As clsParMonitorSet
            Dim bChanges As Boolean = False
            For Each lvi In Me.lstMonitorDetails.SelectedItems
                set1 = lvi.Tag
                ' For each set that CanRetry accepts for this monitor: it is unpaused, put in the
                ' Retry state and flagged for an immediate retry. The password and spam flag go
                ' onto its queue item only when that item exists, so a set with no queue item
                ' still retries but without them.
                If set1.CanRetry(monitor) Then
                    set1.m_Paused = False
                    set1.m_State = clsParMonitorSet.SetState.Retry
                    set1.m_bRetryNow = True
                    If bWithPassword = True AndAlso set1.m_QueueItem IsNot Nothing Then set1.m_QueueItem.m_strRetryPassword = strPassword
                    If bIgnoreSpam = True AndAlso set1.m_QueueItem IsNot Nothing Then set1.m_QueueItem.m_bIgnoreSpam = True
                    bChanges = True
                End If
            Next

            ' The monitor list, detail list and browser list are all refreshed because a retried
            ' set changes its monitor's status and the browser's status column for that set.
            If bChanges Then
                UpdateMonitorList()
                UpdateMonitorDetails()
                UpdateBrowserList()
                Enabler()
                m_bProcessNow = True
            End If
            m_bSystemMonitorPause = False

        Catch ex As Exception
            MsgBox("Error retrying/queing monitor set." & vbCr & vbCr & ex.Message, MsgBoxStyle.OkOnly)
        Finally
            m_bSystemMonitorPause = False
        End Try
    End Sub

    Private Sub miMonitorDetailRetry_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miMonitorDetailRetry.Click
        MonitorDetailRetry(False, False)
    End Sub

    Private Sub miMonitorDetailRetryPassword_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miMonitorDetailRetryPassword.Click
        MonitorDetailRetry(True, False)
    End Sub

    Private Sub miMonitorDetailRetryNotSpam_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miMonitorDetailRetryNotSpam.Click
        MonitorDetailRetry(False, True)
    End Sub

    ''' <summary>
    ''' Removes the selected sets from the selected monitor's m_Sets after marking each one
    ''' m_bDeleted, using the same busy-flag guard as pause and retry.
    ''' </summary>
    Private Sub miMonitorDetailRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miMonitorDetailRemove.Click
        If m_bSystemMonitorPause = True Then Exit Sub
        If m_bMonitorProcessing = True Then
            MsgBox("Monitor(s) are currently active." & vbCr & vbCr & "Please pause or wait till monitor(s) are finished before removing monitor set.", MsgBoxStyle.OkOnly)
            Exit Sub
        End If

        Try
            m_bSystemMonitorPause = True
            If Me.lstMonitors.SelectedItems.Count <> 1 Then Exit Sub
            If Me.lstMonitorDetails.SelectedItems.Count = 0 Then Exit Sub

            Dim lviMonitor = Me.lstMonitors.SelectedItems(0)
            Dim monitor As clsParMonitor = lviMonitor.Tag
            Dim lvi As ListViewItem
            Dim nIndex As Integer
            Dim set1 As clsParMonitorSet
            Dim bChanges As Boolean = False
            For Each lvi In Me.lstMonitorDetails.SelectedItems
                set1 = lvi.Tag
                If set1.CanRemove Then
                    ' IndexOf protects against a list row whose set is no longer in the monitor's
                    ' collection; such rows are skipped instead of raising an error.
                    nIndex = monitor.m_Sets.IndexOf(set1)
                    If nIndex >= 0 Then
                        set1.m_bDeleted = True
                        monitor.m_Sets.RemoveAt(nIndex)
                        bChanges = True
                    End If
                End If
            Next

            ' The list views are rebuilt only after the loop, so the SelectedItems collection
            ' being enumerated is not changed while it is walked.
            If bChanges Then
                UpdateMonitorList()
                UpdateMonitorDetails()
                UpdateBrowserList()
                Enabler()
            End If
            m_bSystemMonitorPause = False

        Catch ex As Exception
            MsgBox("Error removing monitor set." & vbCr & vbCr & ex.Message, MsgBoxStyle.OkOnly)
        Finally
            m_bSystemMonitorPause = False
        End Try
    End Sub


    ''' <summary>
    ''' Shows an NFO file either in the built-in viewer form or in the external program from the
    ''' settings; an empty name returns silently and a missing file produces a message.
    ''' </summary>
    Public Sub ViewNFO(ByVal strFilename As String)
        If strFilename = "" Then Exit Sub

        Try
            If (File.Exists(strFilename) = False) Then
                MsgBox("NFO file does not exist:" & vbCr & vbCr & strFilename, MsgBoxStyle.OkOnly, "View NFO")
                Exit Sub
            End If

            ' The built-in viewer is used when no external viewer path is set or when the internal
            ' viewer is forced.
            If (g_Settings.m_strNFOViewer.Length = 0) OrElse g_Settings.m_bInternalNFOViewer = True Then
                Dim frm As New frmViewNFO(strFilename)
                frm.ShowDialog()
                frm = Nothing
            Else
                ' The filename is wrapped in double quotes (Chr(34)) so a path containing spaces
                ' reaches the external viewer as one argument.
                Shell(g_Settings.m_strNFOViewer & " " & Chr(34) & strFilename & Chr(34), AppWinStyle.NormalFocus)
            End If

        Catch ex As Exception
            MsgBox("Error viewing NFO file.", MsgBoxStyle.OkOnly)
        End Try
    End Sub

    Private Sub lblDonate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblDonate.Click
        tbDonate_Click(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Opens the donation page in the default browser; in DEBUG builds a failure to start the
    ''' browser is swallowed without a message.
    ''' </summary>
    Private Sub tbDonate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbDonate.Click
        Try
            Process.Start("http://www.donate-site.example/Donate.htm")
        Catch ex As Exception
#If (Not DEBUG) Then
            MsgBox("Error opening web browser." & vbCr & vbCr & ex.Message)
#End If
        End Try
    End Sub

    ''' <summary>
    ''' Loads an icon from a manifest resource of the running assembly; strName must be the full
    ''' manifest resource name, and when no resource has that name the stream is Nothing and the
    ''' Icon constructor throws.
    ''' </summary>
    Public Function GetEmbeddedIcon(ByVal strName As String) As Icon
        Dim iconStream As Stream = _
            System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream(strName)
        Return New Icon(iconStream)
    End Function

    ''' <summary>
    ''' The tray menu items forward to the matching toolbar handlers; adding a job and opening
    ''' settings call Wakeup first.
    ''' </summary>
    Private Sub miTrayMenu_CheckAllMonitors_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miTrayMenu_CheckAllMonitors.Click
        tbCheckAllMonitors_Click(Nothing, Nothing)
    End Sub

    Private Sub miTrayMenu_Pause_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miTrayMenu_Pause.Click
        tbPause_Click(Nothing, Nothing)
    End Sub

    Private Sub miTrayMenu_RetryDestNotFound_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miTrayMenu_RetryDestNotFound.Click
        tbRetryDestNotFoundSets_Click(Nothing, Nothing)
    End Sub

    Private Sub miTrayMenu_AddJob_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miTrayMenu_AddJob.Click
        Wakeup()
        tbAddFile_Click(Nothing, Nothing)
    End Sub

    Private Sub miTrayMenu_Settings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miTrayMenu_Settings.Click
        Wakeup()
        tbSettings_Click(Nothing, Nothing)
    End Sub

    Private Sub miTrayMenu_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miTrayMenu_Close.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The right button is left to the tray context menu; any other button calls Wakeup.
    ''' </summary>
    Private Sub NotifyIcon1_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles NotifyIcon1.MouseClick
        If e.Button = Windows.Forms.MouseButtons.Right Then Exit Sub
        Wakeup()
    End Sub

    ''' <summary>
    ''' Double-click or Enter on exactly one set opens the result details when the set is finished
    ''' and the set-destination command otherwise.
    ''' </summary>
    Private Sub lstMonitorDetails_ItemActivate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstMonitorDetails.ItemActivate
        If lstMonitorDetails.SelectedItems.Count <> 1 Then Exit Sub
        Dim set1 As clsParMonitorSet = lstMonitorDetails.SelectedItems(0).Tag
        If set1.IsFinished = True Then
            miMonitorDetailResultDetails_Click(Nothing, Nothing)
        Else
            miMonitorDetailSetDestination_Click(Nothing, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Changing the detail selection refreshes button states, the cover picture and the parts
    ''' panel, since all three depend on which set is selected.
    ''' </summary>
    Private Sub lstMonitorDetails_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstMonitorDetails.SelectedIndexChanged
        Enabler()
        ShowFolderCover()
        ShowMonitorSetParts()
    End Sub

    ''' <summary>
    ''' The monitor-detail toolbar buttons forward to the same handlers as the corresponding menu
    ''' items, so both entry points behave identically.
    ''' </summary>
    Private Sub tbMonitorDetails_CheckNow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbMonitorDetails_CheckNow.Click
        miCheckMonitor_Click(Nothing, Nothing)
    End Sub

    Private Sub tbMonitorDetails_SetDestination_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbMonitorDetails_SetDestination.Click
        miMonitorDetailSetDestination_Click(Nothing, Nothing)
    End Sub

    Private Sub tbMonitorDetails_Retry_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbMonitorDetails_Retry.Click
        miMonitorDetailRetry_Click(Nothing, Nothing)
    End Sub

    Private Sub tbMonitorDetails_SetPause_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbMonitorDetails_SetPause.Click
        miMonitorDetailSetPause_Click(Nothing, Nothing)
    End Sub

    Private Sub tbMonitorDetails_SetUnpause_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbMonitorDetails_SetUnpause.Click
        miMonitorDetailSetUnpause_Click(Nothing, Nothing)
    End Sub

    Private Sub tbMonitorDetails_Remove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbMonitorDetails_Remove.Click
        miMonitorDetailRemove_Click(Nothing, Nothing)
    End Sub

    Private Sub tbMonitorDetails_ClearAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbMonitorDetails_ClearAll.Click
        miResetMonitorAll_Click(Nothing, Nothing)
    End Sub

    Private Sub tbMonitorDetails_ClearFinished_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbMonitorDetails_ClearFinished.Click
        miResetMonitorFinished_Click(Nothing, Nothing)
    End Sub

    Private Sub tbMonitorDetails_ClearComplete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbMonitorDetails_ClearComplete.Click
        miResetMonitorComplete_Click(Nothing, Nothing)
    End Sub

    Private Sub tbMonitorDetails_OpenSource_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbMonitorDetails_OpenSource.Click
        miMonitorDetailOpenSource_Click(Nothing, Nothing)
    End Sub

    Private Sub tbMonitorDetails_OpenDestination_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbMonitorDetails_OpenDestination.Click
        miMonitorDetailOpenDestination_Click(Nothing, Nothing)
    End Sub

    Private Sub tbMonitorDetails_ViewNFO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbMonitorDetails_ViewNFO.Click
        miMonitorDetailViewNFO_Click(Nothing, Nothing)
    End Sub

    Private Sub tbMonitorDetails_ResultDetails_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbMonitorDetails_ResultDetails.Click
        miMonitorDetailResultDetails_Click(Nothing, Nothing)
    End Sub

    Private Sub tbMonitorDetails_Files_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbMonitorDetails_Files.Click
        miMonitorDetailFiles_Click(Nothing, Nothing)
    End Sub

    Private Sub tbMonitorDetails_DeleteFiles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbMonitorDetails_DeleteFiles.Click
        miMonitorDeleteFiles_Click(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Toggles the parts panel; the choice is stored in g_Settings, and the panel's visibility and
    ''' the button's checked state both follow that value.
    ''' </summary>
    Private Sub tbMonitorDetails_ViewParts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbMonitorDetails_ViewParts.Click
        g_Settings.m_bMonitorPartsPanel = Not g_Settings.m_bMonitorPartsPanel
        Me.MonSetParts.Visible = g_Settings.m_bMonitorPartsPanel
        tbMonitorDetails_ViewParts.Checked = g_Settings.m_bMonitorPartsPanel
        ShowMonitorSetParts()
    End Sub

    'Monitor sidepanel
    Private Sub tbMonitorDetails_ViewFolderCover_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbMonitorDetails_ViewFolderCover.Click
        ' Toggles the cover side panel together with its splitter, again keeping the setting, the
        ' controls and the button check state in step.
        g_Settings.m_bMonitorCoverPanel = Not g_Settings.m_bMonitorCoverPanel
        Me.Splitter2.Visible = g_Settings.m_bMonitorCoverPanel
        Me.panMonitorSidepanel.Visible = g_Settings.m_bMonitorCoverPanel
        tbMonitorDetails_ViewFolderCover.Checked = g_Settings.m_bMonitorCoverPanel
        ShowFolderCover()
    End Sub

    ''' <summary>
    ''' Fills the parts panel with the target files of the one selected set, and clears it when the
    ''' panel is off, when the monitor or set selection is not exactly one item, or when the set has
    ''' no target files.
    ''' </summary>
    Private Sub ShowMonitorSetParts()
        Try
            If g_Settings.m_bMonitorPartsPanel = False Then
                MonSetParts.Clear()
                Exit Sub
            End If

            If Me.lstMonitors.SelectedItems.Count <> 1 Then
                MonSetParts.Clear()
                Exit Sub
            End If
            If Me.lstMonitorDetails.SelectedItems.Count <> 1 Then
                MonSetParts.Clear()
                Exit Sub
            End If

            Dim lvi As ListViewItem = Me.lstMonitorDetails.SelectedItems(0)
            Dim set1 As clsParMonitorSet = lvi.Tag
            If set1.m_TargetFiles Is Nothing Then
                MonSetParts.Clear()
                Exit Sub
            End If
            If set1.m_TargetFiles.Count() = 0 Then
                MonSetParts.Clear()
                Exit Sub
            End If

            MonSetParts.SetData(set1.m_TargetFiles)

        Catch ex As Exception
            MsgBox("Unexpected error in ShowMonitorSetParts: " & vbCr & ex.Message, MsgBoxStyle.OkOnly)
        End Try
    End Sub

    ''' <summary>
    ''' Shows the folder cover image of the one selected set's queue item, scaled to the picture box
    ''' width.
    ''' </summary>
    Private Sub ShowFolderCover()
        Try
            ' When the panel is hidden nothing is changed, including the cached path, so showing
            ' the panel again compares against the last cover actually displayed.
            If g_Settings.m_bMonitorCoverPanel = False Then Exit Sub

            ' strCover stays empty when the selection is not exactly one monitor and one set, or
            ' when the set has no queue item, which clears the picture.
            Dim strCover As String = ""
            If Me.lstMonitors.SelectedItems.Count = 1 Then
                If Me.lstMonitorDetails.SelectedItems.Count = 1 Then
                    Dim lvi As ListViewItem = Me.lstMonitorDetails.SelectedItems(0)
                    Dim set1 As clsParMonitorSet = lvi.Tag
                    If set1.m_QueueItem IsNot Nothing Then
                        strCover = set1.m_QueueItem.m_strFolderCover
                    End If
                End If
            End If

            ' m_strCurrentFolderCover caches the shown path, so selection changes that keep the
            ' same cover do not reload the file.
            If strCover = m_strCurrentFolderCover Then Exit Sub
            m_strCurrentFolderCover = strCover
            Me.picFolderCover.Image = Nothing
            ' With no image the box is made square until an image is loaded.
            Me.picFolderCover.Height = Me.picFolderCover.Width
            If m_strCurrentFolderCover.Length > 0 Then
                Dim img As Image = Nothing
                Dim strm As FileStream
                Try
                    If File.Exists(m_strCurrentFolderCover) Then
                        ' FileShare.ReadWrite lets the cover be read even while another process
                        ' has the file open for writing.
                        strm = New FileStream(m_strCurrentFolderCover, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
                        Try
                            img = Image.FromStream(strm)
                        Finally
                            strm.Close()
                        End Try
                        strm = Nothing
                    End If
                Catch ex As System.Exception
                End Try


                ' Height is width times the image's height-to-width ratio; a 600 wide by 400 high
                ' image in a 150 pixel wide box gives a ratio of 0.667 and a height of 100.
                Dim ratio As Double = CDbl(img.Height) / CDbl(img.Width)
                Me.picFolderCover.Height = CInt(Me.picFolderCover.Width * ratio)
                Me.picFolderCover.Image = img
            End If

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Reapplies the cover aspect ratio after the side panel is resized, using the same calculation
    ''' as ShowFolderCover, and makes the box square when there is no image.
    ''' </summary>
    Private Sub ResizePicture()
        Dim img As Image = Me.picFolderCover.Image
        If img Is Nothing Then
            Me.picFolderCover.Height = Me.picFolderCover.Width
            Exit Sub
        End If

        Dim ratio As Double = CDbl(img.Height) / CDbl(img.Width)
        Me.picFolderCover.Height = CInt(Me.picFolderCover.Width * ratio)
    End Sub

    Private Sub panMonitorSidepanel_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles panMonitorSidepanel.Resize
        ResizePicture()
    End Sub

    ''' <summary>
    ''' Opens the cover file with whatever program the shell associates with it; nothing happens
    ''' when no cover is shown, and in DEBUG builds a launch error is silent.
    ''' </summary>
    Private Sub picFolderCover_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picFolderCover.Click
        If m_strCurrentFolderCover.Length = 0 Then Exit Sub

        Try
            Process.Start(m_strCurrentFolderCover)
        Catch ex As Exception
#If (Not DEBUG) Then
            MsgBox("Error launching application for folder cover." & vbCr & vbCr & "Error: " & ex.Message)
#End If
        End Try
    End Sub

    ''' <summary>
    ''' Rescans the browser folder once the configured number of minutes has passed since
    ''' m_dtLastBrowserScan, unless auto check is off or monitoring is manually paused.
    ''' </summary>
    Private Sub BrowserAutoRefresh()
        If g_Settings.m_bBrowserAutoCheck = False Then Exit Sub     '-- auto check not enabled
        If m_bManualPause = True Then Exit Sub                      '-- Monitor paused

        If Now.Subtract(m_dtLastBrowserScan).TotalMinutes >= g_Settings.m_nBrowserAutoCheckMinutes Then
            BrowserScan()
            ' BrowserScan stamps m_dtLastBrowserScan with Now, so the repeated check normally
            ' finds less than the interval elapsed and returns.
            BrowserAutoRefresh()    '-- Recursive call in case PAR repair completes within minutes set
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the browser list from disk: it clears the list and m_BrowserMonitor's sets,
    ''' collects PAR2 files into sets, then adds one row per set; m_bBrowserProcessing keeps a scan
    ''' from overlapping another scan or UpdateBrowserList.
    ''' </summary>
    Private Sub BrowserScan()
        If m_bBrowserProcessing = True Then Exit Sub

        Try
            ' The timestamp is set before any early exit, so an empty or missing folder still
            ' counts as a scan for the auto-refresh interval.
            m_dtLastBrowserScan = Now
            m_bBrowserProcessing = True
            Me.lstBrowser.Items.Clear()
            m_BrowserMonitor.m_Sets.Clear()

            ' With no folder configured the list stays empty; a configured but missing folder also
            ' leaves it empty and updates the button states.
            If g_Settings.m_strBrowserFolder = "" Then Exit Sub
            If Directory.Exists(g_Settings.m_strBrowserFolder) = False Then
                Enabler()
                Exit Sub
            End If

            Dim strFiles() As String
            Dim strFile, strFolder, strFilename As String
            Dim strSetName As String
            Dim set1 As clsParMonitorSet

            Dim oSearch As SearchOption = SearchOption.TopDirectoryOnly
            If g_Settings.m_bBrowserSubFolders Then
                oSearch = SearchOption.AllDirectories
            End If

            ' Subfolders are included only when the setting asks for them.
            strFiles = Directory.GetFiles(g_Settings.m_strBrowserFolder, "*", oSearch)
            For Each strFile In strFiles
                strFolder = modUtils.GetPathOnly(strFile)
                strFilename = modUtils.GetFilenameOnly(strFile)
                strSetName = modUtils.GetSetName(strFilename)
                ' A file joins a set only when IsValidPAR2File accepts it and a set name can be
                ' derived from it.
                If modUtils.IsValidPAR2File(strFilename) And (strSetName.Length > 0) Then
                    '-- Add sets to Browser Monitor list for use during scan
                    set1 = m_BrowserMonitor.GetSet(strSetName, strFolder)
                    ' Sets are keyed by set name and folder together, so the same set name found
                    ' in two subfolders produces two separate rows.
                    If set1 Is Nothing Then
                        set1 = New clsParMonitorSet
                        set1.m_strSetName = strSetName
                        set1.m_strFolder = strFolder
                        m_BrowserMonitor.m_Sets.Add(set1)
                    End If
                    set1.m_PARFiles.Add(strFolder & strFilename, clsParFileInfo.FileStatus.PAR, True)
                End If
            Next
            strFiles = Nothing

            '-- Display all sets in Browser Monitor list
            Dim lvi As ListViewItem
            Dim dt As Date
            Dim monitorSet2 As clsParMonitorSet
            For Each set1 In m_BrowserMonitor.m_Sets
                lvi = Me.lstBrowser.Items.Add(set1.m_strSetName)
                lvi.SubItems.Add(set1.m_PARFiles.Count.ToString)

                dt = set1.m_PARFiles.GetLastFileDateTime()
                If modUtils.IsNullDate(dt) Then
                    lvi.SubItems.Add("")
                Else
                    lvi.SubItems.Add(dt.ToShortDateString & " " & dt.ToLongTimeString)
                End If

                monitorSet2 = GetMonitorSet(set1.m_strFolder, set1.m_strSetName)

                ' Status precedence: a set already in the job queue shows "In job queue" even if
                ' it is also monitored; otherwise a monitored set shows its result; otherwise it
                ' shows "Ready".
                If IsSetInQueue(set1.m_strFolder, set1.m_strSetName) Then
                    '-- Already part of existing job
                    lvi.SubItems.Add("In job queue")
                    lvi.ImageIndex = 1  ' VerifyAll24
                Else
                    If Not monitorSet2 Is Nothing Then
                        '-- Already monitored
                        Select Case monitorSet2.GetResult
                            ' A monitored set without a result yet shows "Monitored"; finished
                            ' sets take the queue item's description and icon, with the given text
                            ' and icon number as the fallbacks passed in.
                            Case clsQueueItem.QueueItemResult.Unknown
                                lvi.SubItems.Add("Monitored")
                                lvi.ImageIndex = PROGRESSSTATE_SETPARREPAIRINGPCT
                            Case clsQueueItem.QueueItemResult.Complete
                                lvi.SubItems.Add(clsQueueItem.GetResultDescription(monitorSet2.m_QueueItem, "Finished - Complete"))
                                lvi.ImageIndex = clsQueueItem.GetResultIconNo(monitorSet2.m_QueueItem, 2) '-- Application
                            Case clsQueueItem.QueueItemResult.Incomplete
                                lvi.SubItems.Add(clsQueueItem.GetResultDescription(monitorSet2.m_QueueItem, "Finished - Incomplete"))
                                lvi.ImageIndex = clsQueueItem.GetResultIconNo(monitorSet2.m_QueueItem, 3) '-- ApplicationWarning
                            Case clsQueueItem.QueueItemResult.Error
                                lvi.SubItems.Add(clsQueueItem.GetResultDescription(monitorSet2.m_QueueItem, "Finished - Error"))
                                lvi.ImageIndex = clsQueueItem.GetResultIconNo(monitorSet2.m_QueueItem, 5) '-- ApplicationError
                        End Select
                    Else
                        '-- Not monitored
                        If set1.m_PARFiles.Count >= 3 Then
                            lvi.ImageIndex = 0
                        Else
                            lvi.ImageIndex = 16 '-- Question Mark
                        End If
                        lvi.SubItems.Add("Ready")
                    End If
                End If

                lvi.SubItems.Add(set1.m_strFolder)
                lvi.Tag = set1
            Next
            ' Rows are sorted only after all of them are added.
            Me.lstBrowser.Sort()
            m_bBrowserProcessing = False
            Enabler()

        Catch ex As Exception
            MsgBox("Error scanning for PAR files." & vbCr & vbCr & "Error details:" & vbCr & ex.Message)
        Finally
            m_bBrowserProcessing = False
        End Try
    End Sub

    ''' <summary>
    ''' Refreshes the existing browser rows without reading the directory again: it drops PAR files
    ''' that are gone, removes rows whose sets end up empty, and recomputes the count and status of
    ''' the rest. Exceptions are not caught here; they reach the caller after the Finally clears the
    ''' busy flag.
    ''' </summary>
    Private Sub UpdateBrowserList()
        If m_bBrowserProcessing = True Then Exit Sub

        Try
            m_bBrowserProcessing = True

            Dim nSetIndex, nFileIndex As Integer
            Dim lvi As ListViewItem
            Dim set1 As clsParMonitorSet
            Dim parFile As clsParFileInfo

            ' Both loops run from the last index down to 0, so removing a row or a file only
            ' shifts entries that have already been visited; removing row 3 of 0 to 4 leaves rows
            ' 0 to 2 where the loop expects them.
            For nSetIndex = Me.lstBrowser.Items.Count - 1 To 0 Step -1
                lvi = Me.lstBrowser.Items(nSetIndex)
                set1 = lvi.Tag

                For nFileIndex = set1.m_PARFiles.Count - 1 To 0 Step -1
                    parFile = set1.m_PARFiles.GetAt(nFileIndex)
                    Try
                        ' A file is dropped when its set's folder no longer exists or the file
                        ' itself is missing, and also when the check throws, for example on an
                        ' unreachable drive.
                        If (Directory.Exists(set1.m_strFolder) = False) OrElse (File.Exists(parFile.m_strFilename) = False) Then
                            '-- Remove file is folder no longer exists or file is missing
                            set1.m_PARFiles.RemoveAt(nFileIndex)
                        End If
                    Catch ex As System.Exception
                        '-- Remove file if file is offline (or other error)
                        set1.m_PARFiles.RemoveAt(nFileIndex)
                    End Try
                Next
                If set1.m_PARFiles.Count = 0 Then
                    lvi.Remove()
                Else
                    'Browser sets - update item
                    UpdateBrowserItem(lvi)
                End If
            Next

            m_bBrowserProcessing = False
        Finally
            m_bBrowserProcessing = False
        End Try
    End Sub

    ''' <summary>
    ''' Rewrites the count (subitem 1) and status (subitem 3) of one browser row using the same
    ''' precedence and icons as BrowserScan; the date and folder columns are left unchanged.
    ''' </summary>
    Private Sub UpdateBrowserItem(ByRef lvi As ListViewItem)
        Dim set1 As clsParMonitorSet = lvi.Tag
        lvi.SubItems(1).Text = set1.m_PARFiles.Count.ToString
        Dim monitorSet As clsParMonitorSet
        monitorSet = GetMonitorSet(set1.m_strFolder, set1.m_strSetName)

        If IsSetInQueue(set1.m_strFolder, set1.m_strSetName) Then
            '-- Already part of existing job
            lvi.SubItems(3).Text = "In job queue"
            lvi.ImageIndex = 1  ' VerifyAll24
        Else
            If monitorSet IsNot Nothing Then
                '-- Already monitored
                Select Case monitorSet.GetResult
                    Case clsQueueItem.QueueItemResult.Unknown
                        lvi.SubItems(3).Text = "Monitored"
                        lvi.ImageIndex = PROGRESSSTATE_SETPARREPAIRINGPCT

                    Case clsQueueItem.QueueItemResult.Complete
                        lvi.SubItems(3).Text = clsQueueItem.GetResultDescription(monitorSet.m_QueueItem, "Finished - Complete")
                        lvi.ImageIndex = clsQueueItem.GetResultIconNo(monitorSet.m_QueueItem, 2) '-- Application

                    Case clsQueueItem.QueueItemResult.Incomplete
                        lvi.SubItems(3).Text = clsQueueItem.GetResultDescription(monitorSet.m_QueueItem, "Finished - Incomplete")
                        lvi.ImageIndex = clsQueueItem.GetResultIconNo(monitorSet.m_QueueItem, 3) '-- ApplicationWarning

                    Case clsQueueItem.QueueItemResult.Error
                        lvi.SubItems(3).Text = clsQueueItem.GetResultDescription(monitorSet.m_QueueItem, "Finished - Error")
                        lvi.ImageIndex = clsQueueItem.GetResultIconNo(monitorSet.m_QueueItem, 5) '-- ApplicationError

                End Select
            Else
                '-- Not monitored
                If set1.m_PARFiles.Count >= 3 Then
                    lvi.ImageIndex = 0
                Else
                    lvi.ImageIndex = 16 '-- Question Mark
                End If
                lvi.SubItems(3).Text = "Ready"
            End If
        End If
    End Sub

    Private Sub tbBrowserRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbBrowserRefresh.Click
        BrowserScan()
    End Sub

    ''' <summary>
    ''' The typed folder is trimmed and passed through AddBackslash before comparing with the stored
    ''' setting, so the rescan runs only when the folder actually differs from the saved value.
    ''' </summary>
    Private Sub txtBrowserFolder_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBrowserFolder.LostFocus
        Me.txtBrowserFolder.Text = modUtils.AddBackslash(Me.txtBrowserFolder.Text.Trim)
        If Me.txtBrowserFolder.Text = g_Settings.m_strBrowserFolder Then Exit Sub

        g_Settings.m_strBrowserFolder = Me.txtBrowserFolder.Text
        Enabler()
        BrowserScan()
    End Sub

    ''' <summary>
    ''' The three browser add buttons each require exactly one selected row and pass the set's first
    ''' PAR file to AddFile; they differ only in the fourth and fifth flags and in whether the set's
    ''' PAR file list is passed along.
    ''' </summary>
    Private Sub tbBrowserAddToWizard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbBrowserAddToWizard.Click
        If Me.lstBrowser.SelectedItems.Count <> 1 Then Exit Sub
        Dim set1 As clsParMonitorSet = Me.lstBrowser.SelectedItems(0).Tag
        Dim parFile As clsParFileInfo = set1.m_PARFiles.GetAt(0)
        AddFile(parFile.m_strFilename, False, Nothing, True, False, False, set1.m_PARFiles)
        ' Refreshing afterwards lets the row's status column show the set's new place, such as "In
        ' job queue".
        UpdateBrowserList()
    End Sub

    Private Sub tbBrowserAddToQueue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbBrowserAddToQueue.Click
        If Me.lstBrowser.SelectedItems.Count <> 1 Then Exit Sub
        Dim set1 As clsParMonitorSet = Me.lstBrowser.SelectedItems(0).Tag
        Dim parFile As clsParFileInfo = set1.m_PARFiles.GetAt(0)
        AddFile(parFile.m_strFilename, False, Nothing, False, False, False, Nothing)
        UpdateBrowserList()
    End Sub

    Private Sub tbBrowserAddToMonitor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbBrowserAddToMonitor.Click
        If Me.lstBrowser.SelectedItems.Count <> 1 Then Exit Sub
        Dim set1 As clsParMonitorSet = Me.lstBrowser.SelectedItems(0).Tag
        Dim parFile As clsParFileInfo = set1.m_PARFiles.GetAt(0)
        AddFile(parFile.m_strFilename, False, Nothing, False, True, False, set1.m_PARFiles)
        UpdateBrowserList()
    End Sub

End Class
