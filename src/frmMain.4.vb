' Manages the main form's job queue and folder monitors. AddFile checks a .PAR2 path and asks the
' user about duplicates, then shows the wizard modally and files the result into the queue list or
' selects the monitor set it created. Timer1_Tick releases paused items whose start time has
' passed, then hands monitors that are due to MonitorWorker and the next runnable queue item to
' QueueWorker. The flags m_bQueueProcessing and m_bMonitorProcessing keep a second job from
' starting while a worker is still running. QueueWorker_DoWork runs the processing stages on the
' worker thread and sends log lines and status text back through ReportProgress instead of
' touching controls. Each queue row keeps its clsQueueItem in Tag, and the row order in lstQueue
' is the processing order.
Imports System.IO
Imports System.Threading
Imports System.ComponentModel

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form


    Public Function AddFile(ByVal strFilename As String, ByVal bAutoMinimize As Boolean, _
                            ByRef oldqi As clsQueueItem, ByVal bWizardMode As Boolean, _
                            ByVal bAddToMonitor As Boolean, _
                            ByVal bChangeTab As Boolean, _
                            ByRef arrBrowserPARFiles As clsParFilesArray) As Boolean

        ' An empty path is rejected silently, with no message, and the function returns False.
        If strFilename = "" Then Return False
        ' Upper-casing makes the extension test case-insensitive, so "a.vol01+02.par2" passes.
        ' Other extensions are rejected without a message.
        If Not strFilename.ToUpper.EndsWith(".PAR2") Then Return False

        If Not File.Exists(strFilename) Then
            MsgBox("Could not find file " & Chr(34) & strFilename & Chr(34) _
                   & "." & Chr(13) & Chr(13) & "File was not added to the queue.", MsgBoxStyle.Exclamation, "PAR Buddy")
            Return False
        End If

        ' The set name is taken from the file name. Together with the folder it identifies a PAR2
        ' set in the queue and monitor checks below.
        Dim strFN As String = GetFilenameOnly(strFilename)
        Dim strP As String = GetPathOnly(strFilename)
        Dim strS As String = GetSetName(strFN)

        'Check if the exact same file is in the queue
        If IsFileInQueue(strFilename) Then
            MsgBox("The " & Chr(34) & strFN & Chr(34) & " file is allready in the queue.", _
                   MsgBoxStyle.Information, "PAR Buddy")
            Return False
        End If

        ' An exact duplicate file is refused, but another file of the same set (same folder and
        ' set name) only triggers a warning the user can override.
        If IsSetInQueue(strP, strS) Then
            If MsgBox("Warning: The " & Chr(34) & strS & Chr(34) & " PAR2 set is allready in the queue." _
                      & Chr(13) & Chr(13) & "Add file anyway?", _
                      MsgBoxStyle.YesNo + MsgBoxStyle.Question, "PAR Buddy") <> MsgBoxResult.Yes Then
                Return False
            End If
        End If

        If IsSetInMonitor(strP, strS, False) Then
            If MsgBox("Warning: The " & Chr(34) & strS & Chr(34) & " PAR2 set is allready used by a monitor." _
                      & Chr(13) & Chr(13) & "Add file anyway?", _
                      MsgBoxStyle.YesNo + MsgBoxStyle.Question, "PAR Buddy") <> MsgBoxResult.Yes Then
                Return False
            End If
        End If

        ' m_bWizardOpen is True while a wizard is showing. If the user answers Yes, a second
        ' wizard runs anyway and the flag is cleared when it closes.
        If m_bWizardOpen Then
            If MsgBox("Warning: You are allready adding a file in PAR Buddy." _
                      & Chr(13) & Chr(13) & "Continue anyway?", _
                      MsgBoxStyle.YesNo + MsgBoxStyle.Question, "PAR Buddy") <> MsgBoxResult.Yes Then
                Return False
            End If
        End If

        m_bWizardOpen = True
        ' Auto-minimize applies only when both the global setting and the caller ask for it.
        m_bAutoMinimize = g_Settings.m_bAutoMinimize And bAutoMinimize
        Dim nf As New frmPARWizard
        nf.m_bWizardMode = bWizardMode
        nf.m_bMonitorStart = bAddToMonitor
        nf.m_MainForm = Me
        nf.m_strPARFilename = strFilename
        nf.m_arrBrowserParFiles = arrBrowserPARFiles
        ' Only an OK result does anything. On cancel the flag is reset and execution reaches End
        ' Function, so the default False is returned.
        If nf.ShowDialog = DialogResult.OK Then
            m_bWizardOpen = False
            Select Case nf.m_WizardResult
                Case frmPARWizard.WizardResult.Queue
                    ' Adding at the bottom (bTop False) lets earlier items run first.
                    AddToQueue(nf.m_QueueItem, False)
                    Enabler()
                    If g_Settings.m_bAutoSelectQueue And bChangeTab Then
                        ' Index 1 is the queue tab; the Monitor branch below uses index 0 for the
                        ' monitors tab.
                        TabControl1.SelectedIndex = 1
                    End If
                Case frmPARWizard.WizardResult.Monitor
                    If bChangeTab Then TabControl1.SelectedIndex = 0
                    ' The row is matched by object reference (Is) against the monitor the wizard
                    ' returned, so equal-looking monitors can't be mixed up.
                    For Each lvi As ListViewItem In m_Monitors
                        If CType(lvi.Tag, clsParMonitor) Is nf.m_Monitor Then
                            lstMonitors.SelectedItems.Clear()
                            lvi.Selected = True
                            lvi.EnsureVisible()
                            Exit For
                        End If
                    Next
                    ' The lists are refreshed before the details rows are searched, so the row for
                    ' the newly created set exists and can be selected.
                    UpdateMonitorList()
                    UpdateMonitorDetails()
                    lstMonitorDetails.SelectedItems.Clear()
                    For Each lvis As ListViewItem In lstMonitorDetails.Items
                        If CType(lvis.Tag, clsParMonitorSet) Is nf.m_MonitorSet Then
                            lstMonitorDetails.SelectedItems.Clear()
                            lvis.Selected = True
                            lvis.EnsureVisible()
                            lstMonitorDetails.Focus()
                            Exit For
                        End If
                    Next
                    Enabler()
                ' A QuickPar result needs no list work here, but it still falls through to the
                ' caption update and the immediate processing request.
                Case frmPARWizard.WizardResult.QuickPar
            End Select
            nf = Nothing
            UpdateTabCaptions()
            ' m_bProcessNow makes the next Timer1 tick schedule work at once instead of waiting
            ' for the tick count.
            m_bProcessNow = True
            Return True

        Else
            nf = Nothing
            m_bWizardOpen = False
        End If

    End Function

    ''' <summary>
    ''' Builds a queue row with columns for name, action, source, destination and start time. Tag
    ''' holds the item, and the timer, ProcessNextInQueue and ShowStatus all read it back from
    ''' there.
    ''' </summary>
    Private Sub AddToQueue(ByRef qi As clsQueueItem, ByVal bTop As Boolean)
        Dim lvi As New ListViewItem

        ' A plain file without a set name is shown by its file name.
        If qi.m_strSetName.Length = 0 Then
            lvi.Text = GetFilenameOnly(qi.m_strFilename)
        Else
            lvi.Text = qi.m_strSetName
        End If

        lvi.Tag = qi
        'Image idx
        If qi.m_bPaused Then
            lvi.ImageIndex = 9  'Paused
        Else
            lvi.ImageIndex = 0  'In queue
        End If
        Select Case qi.m_Actions
            Case clsQueueItem.QueueItemAction.CheckOnly
                lvi.SubItems.Add("Check")
            Case clsQueueItem.QueueItemAction.CheckRepair
                lvi.SubItems.Add("Check and repair")
            Case clsQueueItem.QueueItemAction.CheckRepairMove
                lvi.SubItems.Add("Check, repair and move")
            Case clsQueueItem.QueueItemAction.CheckRepairUnpack
                lvi.SubItems.Add("Check, repair and unpack")
        End Select

        lvi.SubItems.Add(qi.m_strSourceFolder)
        lvi.SubItems.Add(qi.m_strDestinationFolder)

        If qi.m_bPaused Then
            ' A start time is shown only for paused items, because only they wait on m_dtStartAt.
            lvi.SubItems.Add(qi.m_dtStartAt.ToShortDateString & "  " & qi.m_dtStartAt.ToShortTimeString)
        Else
            lvi.SubItems.Add("")
        End If

        ' bTop is used by ProcessNextInQueue to move a runnable item to the front before starting
        ' it.
        If bTop Then
            lstQueue.Items.Insert(0, lvi)
        Else
            lstQueue.Items.Add(lvi)
        End If

    End Sub

    'This timer needs to do a brief animation - and continue with the old job...
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Tray animation frames: unpacking cycles 1 to 6 and working cycles 1 to 5. For example,
        ' working frame 5 becomes 6, which is greater than 5, so it wraps to 1. The frame number
        ' becomes part of the embedded icon resource name.
        If m_bQueueProcessing Then
            If m_bQueueUnpacking Then
                m_nAnimation = m_nAnimation + 1
                If m_nAnimation > 6 Then m_nAnimation = 1
                NotifyIcon1.Icon = GetEmbeddedIcon("PARBuddy.Status_New1_Unpacking" _
                                                   & m_nAnimation.ToString & ".ico")
            Else
                m_nAnimation = m_nAnimation + 1
                If m_nAnimation > 5 Then m_nAnimation = 1
                NotifyIcon1.Icon = GetEmbeddedIcon("PARBuddy.Status_New1_Working" _
                                                   & m_nAnimation.ToString & ".ico")
            End If
        Else
            ' Resetting to 1 while idle makes the next job start its animation at the first frame.
            m_nAnimation = 1
        End If
        ' Scheduling is skipped while the pause scan below holds m_bSystemQueuePause. The
        ' animation above still runs.
        If Not m_bSystemQueuePause Then
            Try

                m_TimerCount = m_TimerCount + 1

                ' After m_TimerCount is reset to 0, the 26th tick triggers processing (26 > 25),
                ' unless m_bProcessNow forces it earlier.
                If m_bProcessNow OrElse m_TimerCount > 25 Then  'PROCESS NOW!
                    m_bProcessNow = False
                    m_bSystemQueuePause = True
                    m_TimerCount = 0
                    ' This call throttles itself to run at most once per minute.
                    AutoClearFinishedMonitorSets()

                    'CONSIDER PAUSE STUFF
                    Dim lvi As ListViewItem
                    Dim qi As clsQueueItem
                    ' A paused item whose start time has come is released: its time is cleared,
                    ' its pause flag is reset and its icon returns to waiting, so
                    ' ProcessNextInQueue can pick it up.
                    For Each lvi In lstQueue.Items
                        qi = lvi.Tag
                        If qi.m_bPaused Then 'Paused item
                            'Check Datetime...
                            If qi.m_dtStartAt <= Now Then
                                'Start the item...
                                qi.m_dtStartAt = Nothing
                                qi.m_bPaused = False
                                lvi.ImageIndex = 0
                            End If

                        End If
                    Next

                    ' The flag must be cleared before ProcessNextInQueue runs, because that method
                    ' exits while the flag is set.
                    m_bSystemQueuePause = False
                    'PAUSE CONSIDERED

                    If Not m_bSystemMonitorPause Then ProcessMonitors()
                    ' Monitors are started before the queue item. Each path checks only its own
                    ' flags, so both workers can run at the same time.
                    ProcessNextInQueue()
                End If

            Catch ex As Exception
                ' Clearing the flag on error keeps one failed pass from blocking scheduling on
                ' every later tick.
                m_bSystemQueuePause = False
            End Try
        End If

        'Other timer tasks
        BrowserAutoRefresh()

    End Sub

    ''' <summary>
    ''' Starts at most one queue job. It does nothing during a manual pause, during the pause scan,
    ''' while a job is marked running, or while the worker is busy.
    ''' </summary>
    Private Sub ProcessNextInQueue()
        If Not m_bManualPause Then
            If m_bSystemQueuePause Then Exit Sub
            If m_bQueueProcessing Then Exit Sub
            If QueueWorker.IsBusy Then Exit Sub 'Should never happen, but you never know...

            Try
                If lstQueue.Items.Count = 0 Then Exit Sub  'The queue is empty
                ' The flag is set before an item is chosen. It is cleared again if nothing is
                ' runnable or starting fails; otherwise it stays set once the worker has started.
                m_bQueueProcessing = True

                Dim lvi As ListViewItem = lstQueue.Items(0)
                Dim qi As clsQueueItem = lvi.Tag

                ' If the top item is paused, the first unpaused item further down is moved to the
                ' top, so the running job always sits at index 0. For example, [P1, P2, A, B]
                ' becomes [A, P1, P2, B].
                If qi.m_bPaused Then    'Look for next not paused
                    Dim b As Boolean = False
                    Dim i As Integer
                    If lstQueue.Items.Count > 1 Then
                        For i = 1 To lstQueue.Items.Count - 1
                            lvi = lstQueue.Items(i)
                            qi = lvi.Tag
                            If Not qi.m_bPaused Then    'Found one
                                lvi.Remove()
                                AddToQueue(qi, True)
                                b = True
                                Exit For
                            End If
                        Next
                    End If

                    If Not b Then
                        m_bQueueProcessing = False
                        Exit Sub
                    End If
                    ' The row is re-read from index 0 because AddToQueue built a new ListViewItem
                    ' for the moved item.
                    lvi = lstQueue.Items(0)
                    qi = lvi.Tag
                End If

                ' Image index 1 marks the row as running.
                lvi.ImageIndex = 1
                ShowStatus(qi)
                ' The clsQueueItem is passed to QueueWorker_DoWork, which receives it as
                ' e.Argument.
                QueueWorker.RunWorkerAsync(qi)
            Catch ex As Exception
                MsgBox("Error starting next job in queue!" & Chr(13) & Chr(13) _
                       & ex.Message, , )
                m_bQueueProcessing = False
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Collects the monitors that are due into a clsMonitorWorkerParams and starts MonitorWorker
    ''' with it. If none are due, the worker is not started and the flag is cleared.
    ''' </summary>
    Private Sub ProcessMonitors()
        If Not m_bManualPause Then
            If m_bSystemMonitorPause Then Exit Sub
            If m_bMonitorProcessing Then Exit Sub
            If MonitorWorker.IsBusy Then Exit Sub 'Should never happen, but you never know...

            Try
                If m_Monitors.Count = 0 Then Exit Sub  'No monitors
                m_bMonitorProcessing = True

                Dim bInclude As Boolean
                Dim lvi As ListViewItem
                Dim pm As clsParMonitor
                Dim pms As clsParMonitorSet
                Dim mwp As New clsMonitorWorkerParams
                Dim ts As TimeSpan

                For Each lvi In m_Monitors
                    pm = lvi.Tag

                    ' Only monitors with auto-check enabled, or with active wizard sets, are
                    ' considered at all.
                    If pm.m_Settings.m_bAutoCheck OrElse _
                       pm.HasActiveWizardSets() Then

                        'Monitors to check...
                        bInclude = IsNullDate(pm.m_dtLastCheck) Or pm.m_bManualCheck

                        ' A monitor never checked, or with a manual check requested, is due at
                        ' once. Otherwise it is due when the elapsed minutes reach
                        ' m_nCheckEveryMin. For example, last check at 10:00 with a 15-minute
                        ' interval is due from 10:15.
                        If Not bInclude Then
                            ts = Now - pm.m_dtLastCheck
                            If ts.TotalMinutes >= pm.m_Settings.m_nCheckEveryMin Then
                                bInclude = True
                            End If
                        End If

                        ' A Monitoring set whose last check is more than m_nStartJobAfterMin
                        ' minutes old makes its monitor due. The set's check time is reset to now
                        ' so it does not trigger again on the next tick.
                        If Not bInclude Then
                            'Look for sets that should startjob
                            For Each pms In pm.m_Sets
                                If Not pms.m_Paused AndAlso _
                                    Not IsNullDate(pms.m_dtLastCheck) Then
                                    ts = Now - pms.m_dtLastCheck

                                    If pms.m_State = clsParMonitorSet.SetState.Monitoring Then
                                        If ts.TotalMinutes > pm.m_Settings.m_nStartJobAfterMin Then
                                            pms.m_dtLastCheck = Now
                                            bInclude = True
                                        End If
                                    End If
                                End If
                            Next
                        End If

                        ' A set in Retry state makes its monitor due when an immediate retry was
                        ' requested, or when more than m_nRetryDelayMin minutes have passed since
                        ' its last try.
                        If Not bInclude Then
                            'Look for sets that should retry
                            For Each pms In pm.m_Sets
                                If Not pms.m_Paused Then
                                    ts = Now - pms.m_dtLastTry

                                    If pms.m_State = clsParMonitorSet.SetState.Retry Then
                                        If pms.m_bRetryNow OrElse _
                                            ts.TotalMinutes > pm.m_Settings.m_nRetryDelayMin Then
                                            bInclude = True
                                        End If
                                    End If
                                End If
                            Next
                        End If

                        If bInclude Then

                            lvi.ImageIndex = PROGRESSSTATE_SETPARREPAIRINGPCT
                            ' Stamping the check time now makes later ticks wait a full interval
                            ' before including this monitor again.
                            pm.m_dtLastCheck = Now
                            mwp.m_arrProcessMonitors.Add(pm)

                        End If
                    End If
                Next

                If mwp.m_arrProcessMonitors.Count = 0 Then
                    m_bMonitorProcessing = False
                    mwp = Nothing
                    Exit Sub
                End If

                'Retrieve all active monitors
                For Each lvi In m_Monitors
                    ' Every active monitor is passed to the worker, whether or not it is due, in
                    ' addition to the list of monitors to process.
                    pm = lvi.Tag
                    If pm.IsActive Then
                        mwp.m_arrActiveMonitors.Add(pm)
                    End If
                Next

                MonitorWorker.RunWorkerAsync(mwp)
            Catch ex As Exception
                ' On failure the flag is cleared, so a later tick can try again.
                MsgBox("Error starting monitor(s)!" & Chr(13) & Chr(13) & ex.Message, , )
                m_bMonitorProcessing = False
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Runs at most once per minute; the first call runs because the stored time is still null. The
    ''' timestamp is taken before any work is done.
    ''' </summary>
    Public Sub AutoClearFinishedMonitorSets()
        Dim bDo As Boolean = False

        If IsNullDate(m_dtLastAutoClearFinishedMonitorSets) Then
            bDo = True
        Else
            Dim ts As TimeSpan = Now - m_dtLastAutoClearFinishedMonitorSets
            bDo = ts.TotalMinutes >= 1
        End If

        If Not bDo Then Exit Sub
        m_dtLastAutoClearFinishedMonitorSets = Now

        Dim lTotal As Long = 0
        Dim lvi As ListViewItem
        Dim pm As clsParMonitor
        Dim l As Long
        For Each lvi In m_Monitors
            pm = lvi.Tag
            ' The counts of cleared sets are added up across all monitors, and the lists are
            ' refreshed only if at least one set was removed.
            l = pm.ClearFinishedCompleteSets(True, True)
            lTotal = lTotal + l
        Next
        If lTotal > 0 Then
            UpdateMonitorList()
            UpdateMonitorDetails()
            UpdateBrowserList()
            Enabler()
        End If
    End Sub

    ''' <summary>
    ''' Updates the status label, tray icon and tooltip. When a job starts, it also fills in the
    ''' notification progress info and, if the item asks for notification, shows the popup (when
    ''' enabled) and plays the start sound.
    ''' </summary>
    Private Sub ShowStatus(ByRef qi As clsQueueItem)
        Dim e As Exception
        Try


            ' Relies on m_bQueueProcessing already being set, as ProcessNextInQueue does just
            ' before calling this.
            If m_bQueueProcessing Then
                lblDonate.Visible = False
                ' Uses the current animation frame, so the icon continues the sequence Timer1 is
                ' showing.
                NotifyIcon1.Icon = GetEmbeddedIcon("PARBuddy.Status_New1_Working" _
                                                   & m_nAnimation.ToString & ".ico")
                If qi Is Nothing Then
                    lblStatus.Text = "Processing..."
                    NotifyIcon1.Text = "PAR Buddy - Processing..."
                ElseIf qi.m_strSetName <> "" Then  'PAR2 set
                    lblStatus.Text = "Processing " & Chr(34) & qi.m_strSetName & Chr(34) & "..."
                    m_Notify.SetProgressInfo("Now processing...", qi.m_strSetName, qi.m_strSourceFolder, qi.m_strDestinationFolder)
                    If qi.m_bNotify Then
                        If g_Settings.m_bStartNotifyPopup Then
                            m_Notify.Open("Now processing...", qi.m_strSetName, qi.m_strSourceFolder, qi.m_strDestinationFolder, 1)
                        End If
                        PlaySound(g_Settings.m_strStartNotifySound)
                    End If
                Else 'Plain file
                    lblStatus.Text = "Processing " & Chr(34) & qi.m_strFilename & Chr(34) & "..."
                    m_Notify.SetProgressInfo("Now processing...", qi.m_strFilename, qi.m_strSourceFolder, qi.m_strDestinationFolder)
                    If qi.m_bNotify Then
                        If g_Settings.m_bStartNotifyPopup Then
                            m_Notify.Open("Now processing...", qi.m_strFilename, qi.m_strSourceFolder, qi.m_strDestinationFolder, 1)
                        End If
                        PlaySound(g_Settings.m_strStartNotifySound)
                    End If
                End If
                ' This generic tooltip replaces any text set above in every processing branch.
                NotifyIcon1.Text = "PAR Buddy - Processing..."
            Else
                If m_bManualPause Then
                    NotifyIcon1.Icon = GetEmbeddedIcon("PARBuddy.Status_New1_Paused.ico")
                    lblDonate.Visible = True
                    lblStatus.Text = "Paused"
                    NotifyIcon1.Text = "PAR Buddy - Paused"
                Else
                    NotifyIcon1.Icon = GetEmbeddedIcon("PARBuddy.Status_New1_Idle.ico")
                    lblDonate.Visible = True
                    lblStatus.Text = "Idle"
                    NotifyIcon1.Text = "PAR Buddy - Idle"
                End If
            End If
        Catch ex As Exception
            ' Any exception is kept in a local variable and not rethrown, so a status update never
            ' stops the caller.
            e = ex
        End Try
    End Sub

    ''' <summary>
    ''' Called from the worker thread. It sends the log line through ReportProgress with payload
    ''' "set&lt;:&gt;[TAG]description", for example ("Movie", "done", Complete) becomes
    ''' "Movie&lt;:&gt;[COMPLETE]done". A type not listed gets an empty tag.
    ''' </summary>
    Private Sub WorkerAddToLog(ByVal strSet As String, ByVal strDescription As String, Optional ByVal EventType As LogEventType = LogEventType.Info)
        Dim s As String = ""
        Select Case EventType
            Case LogEventType.Info
                s = "[INFO]"
            Case LogEventType.Warning
                s = "[WARNING]"
            Case LogEventType.Error
                s = "[ERROR]"
            Case LogEventType.CopyFile
                s = "[COPYFILE]"
            Case LogEventType.MoveFile
                s = "[MOVEFILE]"
            Case LogEventType.DeleteFile
                s = "[DELETEFILE]"
            Case LogEventType.UnpackFile
                s = "[UNPACKFILE]"
            Case LogEventType.CreateFolder
                s = "[CREATEFOLDER]"
            Case LogEventType.DeleteFolder
                s = "[DELETEFOLDER]"
            Case LogEventType.Spam
                s = "[SPAM]"
            Case LogEventType.Complete
                s = "[COMPLETE]"
            Case LogEventType.Incomplete
                s = "[INCOMPLETE]"
            Case LogEventType.StartJob
                s = "[STARTJOB]"
            Case LogEventType.DestNotFound
                s = "[DESTNOTFOUND]"
            Case LogEventType.PAR
                s = "[PAR]"

        End Select

        ' ReportProgress throws InvalidOperationException unless QueueWorker has
        ' WorkerReportsProgress enabled.
        QueueWorker.ReportProgress(PROGRESSSTATE_ADDTOLOG, strSet & "<:>" & s & strDescription)
    End Sub

    ''' <summary>
    ''' Runs on the background thread. It applies every processing stage in a fixed order to the
    ''' item and returns the item through e.Result.
    ''' </summary>
    Private Sub QueueWorker_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles QueueWorker.DoWork
        'Do the queue item here...
        Dim qi As clsQueueItem = e.Argument
        qi.m_dtStarted = Now
        Try
            WorkerAddToLog(qi.SetDesc, Chr(34) & qi.SetDesc & Chr(34) & " job started.", LogEventType.StartJob)
            QueueWorker.ReportProgress(PROGRESSSTATE_STATUSTEXT, Chr(34) & qi.SetDesc & Chr(34) & " job started...")
            Process_Init(qi)

            ' If Process_DoJoin reports True, the result is reset to Unknown and PAR processing
            ' runs again, so the outcome reflects the joined files.
            Process_PAR(qi)
            If Process_DoJoin(qi) Then
                qi.m_Result = clsQueueItem.QueueItemResult.Unknown
                Process_PAR(qi)
            End If
            ' Related files and spam are identified before unpacking, moving and deletion, which
            ' then act on that information. Cleanup runs last.
            Process_FindRelatedFiles(qi)
            Process_LookForSpam(qi)


            Process_DoUnpacking(qi)
            Process_DoDestinationFlatten(qi)
            Process_DoMoving(qi)
            Process_CleanupJoinedFiles(qi)
            Process_MakeCover(qi)
            Process_DeleteUnwantedFiles(qi)
            Process_DeleteFolder(qi)
            Process_Cleanup(qi)
            ' A result not listed below, such as Unknown, is logged as "?" with type Info.
            Dim res As String = "?"
            Dim resL As LogEventType = LogEventType.Info
            Select Case qi.m_Result
                Case clsQueueItem.QueueItemResult.Complete
                    res = "Complete"
                    resL = LogEventType.Complete
                Case clsQueueItem.QueueItemResult.Error
                    res = "Error"
                    resL = LogEventType.Error
                Case clsQueueItem.QueueItemResult.Incomplete
                    res = "Incomplete"
                    resL = LogEventType.Incomplete
            End Select
            WorkerAddToLog(qi.SetDesc, Chr(34) & qi.SetDesc _
                           & Chr(34) & " job finished" _
                           & " (" & res & ").", resL)
            QueueWorker.ReportProgress(PROGRESSSTATE_STATUSTEXT, Chr(34) & qi.SetDesc _
                           & Chr(34) & " job finished...")

        Catch ex As Exception
            ' Any exception marks the item as Error and records its source and message. The
            ' remaining stages are skipped.
            qi.m_strResult = "Unexpected error/exception. Please see details."
            qi.m_strErrorDetails = ex.Source & " : " & ex.Message
            qi.m_Result = clsQueueItem.QueueItemResult.Error
            WorkerAddToLog(qi.SetDesc, Chr(34) & qi.SetDesc & Chr(34) & " job finished unexpected with error.", LogEventType.Error)
        End Try

        ' The finish time is set on both success and failure, and e.Result hands the item to the
        ' worker's completion handler.
        qi.m_dtFinished = Now
        e.Result = qi
    End Sub

End Class
