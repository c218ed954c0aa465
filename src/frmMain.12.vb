' Handles the main form's folder-monitor workflow: clearing result lists, recognising RAR volumes
' from file names, and turning monitored sets into queued jobs. Each monitor lives in a
' ListViewItem whose Tag is its clsParMonitor. m_Monitors holds every such item, while lstMonitors
' shows only the visible ones. ListMonitors builds the items from g_Monitors through AddMonitor,
' and UpdateMonitorList syncs their columns and visibility. MonitorWorker runs the monitors in
' DoWork; its completion handler queues the sets that are ready or due for retry and then
' refreshes the views. The flags m_bMonitorProcessing and m_bSystemMonitorPause make detail
' rebuilds and manual resets wait while processing runs.
Option Strict On

Imports System.IO
Imports System.Xml
Imports System.ComponentModel

Imports System.Security.Principal
Imports System.Runtime.InteropServices
Imports System.Runtime.CompilerServices

Imports Microsoft.Win32

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region

    ''' <summary>
    ''' Only the list on the selected tab is cleared. A tab has a single name, so at most one branch
    ''' runs per click. Each parts list is hidden as well as emptied, so no details are left showing
    ''' for items that are gone. Captions and enabled states are refreshed afterwards because the
    ''' counts have changed.
    ''' </summary>
    Private Sub miFinished_ClearList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miFinished_ClearList.Click
        If Not TabControl1.SelectedTab Is Nothing AndAlso TabControl1.SelectedTab.Name = "TabPage_Complete" Then
            lstComplete.Items.Clear()
            lstCompleteParts.Visible = False
            lstCompleteParts.Clear()
        End If
        If Not TabControl1.SelectedTab Is Nothing AndAlso TabControl1.SelectedTab.Name = "TabPage_Incomplete" Then
            lstIncomplete.Items.Clear()
            lstIncompleteParts.Visible = False
            lstIncompleteParts.Clear()
        End If
        If Not TabControl1.SelectedTab Is Nothing AndAlso TabControl1.SelectedTab.Name = "TabPage_Error" Then
            lstError.Items.Clear()
            lstErrorParts.Visible = False
            lstErrorParts.Clear()
        End If
        If Not TabControl1.SelectedTab Is Nothing AndAlso TabControl1.SelectedTab.Name = "TabPage_Activity" Then
            lstActivity.Items.Clear()
        End If
        Call UpdateTabCaptions()
        Call Enabler()
    End Sub

    ''' <summary>
    ''' Decides from the name whether a file is part of a RAR set, and reads the file header only
    ''' for three-digit numeric extensions. Names of four characters or fewer are rejected, so
    ''' ".rar" alone returns False but "a.rar" passes.
    ''' </summary>
    Public Function IsRAR(ByVal strPath As String, ByVal strFilename As String) As Boolean
        If strFilename.Length <= 4 Then Return False

        Dim strDummy As String = strFilename.ToLower
        If strDummy.EndsWith(".rar") Then Return True

        ' The extension is everything after the last dot, so "Movie.007" gives "007". A name with
        ' no dot returns False here.
        Dim intPos As Integer = strDummy.LastIndexOf(".")
        If intPos < 0 Then Return False
        strDummy = strDummy.Substring(intPos + 1, strDummy.Length - intPos - 1)

        ' A three-digit numeric extension above zero, such as "007", goes to the header check
        ' unless m_bIgnore000 rejects it outright. "000" fails the test and, since it does not
        ' start with "r", falls through to False. The path and name are joined directly, so
        ' strPath must end with a separator. Names like "r05" pass the second test and return True
        ' without any file access.
        If strDummy.Length = 3 AndAlso IsNumeric(strDummy) AndAlso CInt(strDummy) > 0 Then
            'Is probably a normal split file "001","002", check if it is actually a RAR file though.
            If g_Settings.m_bIgnore000 Then
                Return False
            Else
                Return HasRARHeader(strPath & strFilename)
            End If

        ElseIf strDummy.StartsWith("r") AndAlso strDummy.Length = 3 AndAlso IsNumeric(strDummy.Substring(1, 2)) AndAlso CInt(strDummy.Substring(1, 2)) >= 0 Then
            'Could be a split/ration file in the form of .r01
            Return True
        Else
            ' Every other extension lands here, for example "zip", or "r1a" because "1a" is not
            ' numeric.
            Return False
        End If
    End Function

    ''' <summary>
    ''' Picks the one file in a volume set that should start extraction. Trace: "Movie.part01.rar"
    ''' loses ".rar" to give "movie.part01", is cut after the dot to "part01", then loses "part" to
    ''' give "01", which is numeric with value 1, so it returns True. "movie.part02.rar" returns
    ''' False, and "movie.rar" with no ".part" returns True.
    ''' </summary>
    Public Function IsMainRAR(ByVal strPath As String, ByVal strFilename As String) As Boolean
        If strFilename.Length <= 4 Then Return False

        Dim strDummy As String = strFilename.ToLower
        If strDummy.EndsWith(".rar") Then
            'Test if it is just a normal .rar file
            strDummy = strDummy.Substring(0, strDummy.Length - 4)
            Dim intPos As Integer = strDummy.LastIndexOf(".part")
            If intPos < 0 Then Return True
            strDummy = strDummy.Substring(intPos + 1, strDummy.Length - intPos - 1)
            ' A bare "part" with no digits, such as "x.part.rar", is treated as a main file.
            If strDummy.Length < 5 Then Return True 'Some error
            strDummy = strDummy.Substring(4, strDummy.Length - 4)
            If IsNumeric(strDummy) = False Then Return True
            ' More than four digits, such as "part00001", is rejected even when the value is 1.
            If strDummy.Length > 4 Then Return False 'Is propably not a DVDRip (something else included in name)
            If CInt(strDummy) = 1 Then Return True
            Return False
        ElseIf strDummy.EndsWith(".001") Then
            'Check if it is a normal split file
            If g_Settings.m_bIgnore000 Then
                ' While numeric split files are ignored, a .001 file is never a main file.
                Return False
            Else
                ' A .001 file counts as main only when both it and its .002 sibling pass
                ' HasRARHeader.
                Dim bDummy2 As Boolean = HasRARHeader(strPath & strFilename)
                If bDummy2 = False Then Return False

                ' The sibling name is built from the original-case name, so "Data.001" becomes
                ' "Data.002".
                Dim str002 As String = strFilename.Substring(0, strFilename.Length - 4) & ".002"
                bDummy2 = HasRARHeader(strPath & str002)
                If bDummy2 = False Then Return False

                Return True
            End If
        ElseIf strDummy.EndsWith(".r01") AndAlso g_Settings.m_bUseR01 Then
            ' A .r01 file starts a set only when m_bUseR01 is enabled.
            Return True
        End If

        ' Reached by all other names, for example .r02, .002, or a .r01 file while m_bUseR01 is
        ' off.
        Return False
    End Function

    Private Sub tbHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbHelp.Click
        Try
            ' Opens the help page through the shell's default handler. Any failure is shown in a
            ' message box instead of being raised.
            System.Diagnostics.Process.Start("http://www.unpacker-help.example/Help.htm")
        Catch ex As Exception
            MsgBox("Error opening web browser." & vbCr & vbCr & ex.Message)
        End Try
    End Sub

    Private Sub tbAddMonitor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbAddMonitor.Click
        ' Passes Nothing for sender and e, so the target handler must not rely on either argument.
        Call tbMonitorAdd_Click(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Wraps a monitor in a list item whose Tag points back to it. The item always goes into
    ''' m_Monitors, but reaches lstMonitors here only when bAddToList is set. The sub-item order
    ''' must match the column indexes that UpdateMonitorList writes: 1 priority, 2 monitored sets, 3
    ''' finished, 4 last check, 5 next check, 6 destination, 7 folders.
    ''' </summary>
    Private Sub AddMonitor(ByRef Mon As clsParMonitor, ByVal bSelect As Boolean, ByVal bAddToList As Boolean)
        Dim lstItem As New ListViewItem
        lstItem.Text = Mon.m_Settings.m_strDescription
        ' Sets the first icon: 13 and gray text when inactive, 21 when it has complete sets,
        ' otherwise 12. UpdateMonitorList later uses 14 in place of 12 once the monitor has sets.
        If Mon.IsActive() = False Then
            lstItem.ImageIndex = 13
            lstItem.ForeColor = System.Drawing.Color.Gray
        ElseIf Mon.CountCompleteSets() > 0 Then
            lstItem.ImageIndex = 21
        Else
            lstItem.ImageIndex = 12
        End If
        lstItem.Tag = Mon
        lstItem.SubItems.Add(Priority2String(Mon.m_Settings.m_nPriority))   '1
        ' Counters start at "0" and the time columns start blank until the first UpdateMonitorList
        ' pass fills them.
        lstItem.SubItems.Add("0")                                           '2 = Monitored sets
        lstItem.SubItems.Add("0")                                           '3 = Finished Complete
        lstItem.SubItems.Add("")                                            '4 = Last check at
        lstItem.SubItems.Add("")                                            '5 = Next check at
        lstItem.SubItems.Add(Mon.m_Settings.m_strDestination)    'Destination Folder '6
        lstItem.SubItems.Add(ArrayList2String(Mon.m_Settings.m_Folders, ", "))    'Monitored folders '7

        If bSelect Then lstItem.Selected = True

        ' ListMonitors passes False here, so its items enter lstMonitors only through the hide and
        ' show rules in UpdateMonitorList.
        m_Monitors.Add(lstItem)
        If bAddToList Then lstMonitors.Items.Add(lstItem)
    End Sub

    Private Sub MonitorWorker_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles MonitorWorker.DoWork
        ' Runs on the worker thread. The same args object is returned as the result, so the
        ' completion handler sees the monitors this run changed.
        Dim args As clsMonitorWorkerParams = CType(e.Argument, clsMonitorWorkerParams)
        Dim Mon As clsParMonitor
        ' Priorities are scanned from 5 down to 1, so a priority-5 monitor runs before a
        ' priority-1 one. A monitor whose priority is outside 1 to 5 is not run. Each Run call
        ' receives the full list of active monitors.
        For i As Long = 5 To 1 Step -1
            For Each Mon In args.m_arrProcessMonitors
                If Mon.m_Settings.m_nPriority = i Then
                    Mon.Run(args.m_arrActiveMonitors)
                End If
            Next
        Next
        ' Cleanup runs on every active monitor only after all the Run calls have finished.
        For Each Mon In args.m_arrActiveMonitors
            Mon.Cleanup()
        Next
        e.Result = args
    End Sub

    Private Sub MonitorWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles MonitorWorker.RunWorkerCompleted
        ' Turns the results of the worker run into job-queue entries and then refreshes the icons
        ' and views.
        Dim args As clsMonitorWorkerParams = CType(e.Result, clsMonitorWorkerParams)
        Dim Mon As clsParMonitor
        Dim [Set] As clsParMonitorSet
        Dim bUpdateTab As Boolean = False
        Dim bCanStart As Boolean = False
        Dim strSubFolder As String = ""

        For Each Mon In args.m_arrProcessMonitors
            ' Each error is logged once and then cleared, so the next run does not report it
            ' again.
            If Mon.m_strLastError <> "" Then
                AddToLog("", "Error in """ & Mon.m_Settings.m_strDescription & """ monitor: " & Mon.m_strLastError, LogEventType.Error)
                Mon.m_strLastError = ""
            End If

            For Each [Set] In Mon.m_Sets
                bCanStart = False
                ' Only unpaused sets in the Ready or Retry state qualify. A Retry set must also
                ' wait m_nRetryDelayMin minutes after m_dtLastTry unless m_bRetryNow is set. For
                ' example, with a 10-minute delay and a last try 7 minutes ago, it is not started
                ' yet. The one-shot flag is cleared either way.
                If [Set].m_Paused = False AndAlso (([Set].m_State = clsParMonitorSet.SetState.Ready) Or ([Set].m_State = clsParMonitorSet.SetState.Retry)) Then
                    bCanStart = True
                    If [Set].m_State = clsParMonitorSet.SetState.Retry Then
                        Dim iSpan As TimeSpan = Now() - [Set].m_dtLastTry
                        bCanStart = ([Set].m_bRetryNow OrElse iSpan.TotalMinutes >= Mon.m_Settings.m_nRetryDelayMin)
                        [Set].m_bRetryNow = False
                    End If
                End If
                If bCanStart Then
                    ' The state becomes Processing before the queue check. A set that is already
                    ' queued is therefore also marked Processing and is not picked up again.
                    [Set].m_State = clsParMonitorSet.SetState.Processing

                    ' A set is skipped when the queue already holds one with the same folder and
                    ' set name.
                    If IsSetInQueue([Set].m_strFolder, [Set].m_strSetName) = False Then
                        Dim Item As New clsQueueItem
                        Item.m_Actions = Mon.m_Settings.m_Job_Actions
                        Item.m_strSetName = [Set].m_strSetName
                        ' The job file is the set folder joined directly to its top PAR file, so
                        ' the folder must end with a separator.
                        Item.m_strFilename = [Set].m_strFolder & [Set].m_PARFiles.FindTopFile
                        Item.m_strNFOFilename = [Set].m_strNFOFilename
                        Item.m_strSourceFolder = [Set].m_strFolder.Trim
                        ' The subfolder is worked out once because both the destination folder and
                        ' m_OrgSetting_strSub use it.
                        strSubFolder = [Set].MakeDestinationSubFolder(Mon)
                        Item.m_strDestinationFolder = [Set].MakeDestinationFolder(Mon, strSubFolder)

                        Item.m_bDeleteEmptySourceFolder = Mon.m_Settings.m_bDeleteEmptySourceFolder


                        ' A retry keeps the password and the spam choice from the set's previous
                        ' job.
                        If Not [Set].m_QueueItem Is Nothing Then
                            Item.m_strRetryPassword = [Set].m_QueueItem.m_strRetryPassword
                            Item.m_bIgnoreSpam = [Set].m_QueueItem.m_bIgnoreSpam
                        End If

                        Item.m_bJoinFiles = Mon.m_Settings.m_Job_bJoinFiles
                        Item.m_bRelatedFiles = Mon.m_Settings.m_Job_bRelatedFiles
                        Item.m_bCleanupFiles = Mon.m_Settings.m_Job_bCleanupFiles
                        Item.m_bDeleteSourceFiles = Mon.m_Settings.m_Job_bDeleteSourceFiles
                        Item.m_bMoveIfUnpackNotPossible = Mon.m_Settings.m_Job_bMoveIfUnpackNotPossible
                        Item.m_bFlattenDestinationAfterUnpack = Mon.m_Settings.m_Job_bFlattenDestAfterUnpack
                        Item.m_bMakeFolderCover = Mon.m_Settings.m_Job_bMakeFolderCover

                        Item.m_bNotify = Mon.m_Settings.m_bNotify
                        Item.m_bAntiSpam = Mon.m_Settings.m_bAntiSpam
                        Item.m_strCompleteSound = Mon.m_Settings.m_strCompleteSound

                        ' Retry is allowed only while the retry count stays below a positive
                        ' maximum. With m_nMaxRetries 3, m_bRetries 2 gives True and 3 gives
                        ' False; a maximum of 0 disables retries.
                        Item.m_bCanRetry = (Mon.m_Settings.m_nMaxRetries > 0 AndAlso Mon.m_Settings.m_nMaxRetries > [Set].m_bRetries)

                        Item.m_bDeleteEmptySourceFolder = Mon.m_Settings.m_bDeleteEmptySourceFolder

                        Item.m_MonitorSet = [Set]
                        Item.m_RelatedSettings = Nothing
                        ' Override settings are copied with CopyFrom, so later changes on the job
                        ' do not reach the monitor's settings. The field stays Nothing when the
                        ' monitor does not override.
                        If Mon.m_Settings.m_bOverrideRelatedFilesSettings Then
                            Item.m_RelatedSettings = New clsRelatedFilesSettings
                            Item.m_RelatedSettings.CopyFrom(Mon.m_Settings.m_RelatedFilesSettings)
                        End If
                        ' The m_OrgSetting_ fields record the job's starting values. This one and
                        ' the unwanted-files snapshot refer to the same object as the working
                        ' field, not to a separate copy.
                        Item.m_OrgSetting_RelatedSettings = Item.m_RelatedSettings
                        Item.m_UnwantedSettings = Nothing
                        If Mon.m_Settings.m_bOverrideUnwantedFilesSettings Then
                            Item.m_UnwantedSettings = New clsUnwantedFilesSettings
                            Item.m_UnwantedSettings.CopyFrom(Mon.m_Settings.m_UnwantedFilesSettings)
                        End If
                        Item.m_OrgSetting_UnwantedSettings = Item.m_UnwantedSettings

                        Item.m_OrgSetting_Actions = Item.m_Actions
                        ' Using a destination is derived from whether the built destination folder
                        ' is non-empty.
                        Item.m_OrgSetting_bUseDest = (Item.m_strDestinationFolder <> "")
                        Item.m_OrgSetting_bUseSub = Mon.m_Settings.m_bCreateSubFolder
                        Item.m_OrgSetting_strDest = Mon.m_Settings.m_strDestination
                        Item.m_OrgSetting_strSub = ""
                        If Item.m_OrgSetting_bUseSub Then Item.m_OrgSetting_strSub = strSubFolder
                        Item.m_OrgSetting_bJoinFiles = Item.m_bJoinFiles
                        Item.m_OrgSetting_bRelatedFiles = Item.m_bRelatedFiles
                        Item.m_OrgSetting_bCleanupFiles = Item.m_bCleanupFiles
                        Item.m_OrgSetting_bDeleteSourceFiles = Item.m_bDeleteSourceFiles
                        Item.m_OrgSetting_bMoveIfUnpackNotPossible = Item.m_bMoveIfUnpackNotPossible
                        Item.m_OrgSetting_bFlattenDestinationAfterUnpack = Item.m_bFlattenDestinationAfterUnpack
                        Item.m_OrgSetting_bNotify = Item.m_bNotify
                        Item.m_OrgSetting_bAntiSpam = Item.m_bAntiSpam

                        ' Jobs created by a monitor start unpaused, with no delay and no scheduled
                        ' start time.
                        Item.m_OrgSetting_bUseDelay = False
                        Item.m_OrgSetting_nDelay = 0
                        Item.m_bPaused = False
                        Item.m_dtStartAt = Nothing

                        Item.m_bCheckRARs = False

                        ' Extra passwords are copied only when the global password list is enabled
                        ' and the monitor has at least one entry.
                        If g_Settings.m_bUseRARPasswordList AndAlso Not Mon.m_Settings.m_ExtraRARPasswordList Is Nothing AndAlso Mon.m_Settings.m_ExtraRARPasswordList.Count > 0 Then
                            Item.m_ExtraRARPasswordList = New ArrayList
                            CopyArrayList(Mon.m_Settings.m_ExtraRARPasswordList, Item.m_ExtraRARPasswordList)
                        End If

                        AddToQueue(Item, False)
                        bUpdateTab = True
                        Dim strRetries As String = ""
                        ' With m_bRetries at 2, the log line ends with " Retry 2".
                        If [Set].m_bRetries > 0 Then strRetries = " Retry " & [Set].m_bRetries.ToString

                        AddToLog(Item.m_strSetName, """" & Item.m_strSetName & """ set added to job queue by """ & Mon.m_Settings.m_strDescription & """ monitor." & strRetries, LogEventType.Info)
                    End If
                End If
            Next
        Next

        ' Each monitor's icon is recomputed from GetImageIndex and written only when it differs.
        For Each lstItem As ListViewItem In m_Monitors
            Mon = CType(lstItem.Tag, clsParMonitor)
            Dim nNo As Integer = Mon.GetImageIndex
            If lstItem.ImageIndex <> nNo Then lstItem.ImageIndex = nNo
        Next

        If bUpdateTab Then UpdateTabCaptions()

        ' The flag is cleared before the refresh calls because UpdateMonitorDetails returns early
        ' while it is still set.
        m_bMonitorProcessing = False
        Call AutoClearFinishedMonitorSets()
        Call UpdateMonitorList()
        Call UpdateMonitorDetails()
        Call UpdateBrowserList()
        Call UpdateRetryDestNoFoundSets()

        If bUpdateTab Then
            ' Set only when at least one job was added in this pass.
            m_bProcessNow = True
        End If
    End Sub

    ''' <summary>
    ''' Syncs every item in m_Monitors into lstMonitors. When show-all is off and a monitor allows
    ''' hiding, it stays listed only while HasActiveSets is true. Each cell is written only when its
    ''' text changes. An exception on one monitor is swallowed, so the remaining monitors are still
    ''' updated.
    ''' </summary>
    Private Sub UpdateMonitorList()
        Dim nNo As Integer = 0
        Dim nComplete As Integer = 0
        Dim nCur As Integer = 0
        Dim lstMon As ListViewItem
        Dim Mon As clsParMonitor
        Dim strTemp As String

        For Each lstMon In m_Monitors
            Try
                Mon = CType(lstMon.Tag, clsParMonitor)
                If m_bShowAllMonitors = False AndAlso Mon.m_Settings.m_bAllowHide Then        'Do we hide some monitors, and can this one be hidden
                    If Mon.HasActiveSets = False Then 'Don't hide it if it has active sets monitored
                        If lstMonitors.Items.Contains(lstMon) Then
                            lstMonitors.Items.Remove(lstMon)
                        End If
                    Else
                        If lstMonitors.Items.Contains(lstMon) = False Then
                            lstMonitors.Items.Add(lstMon)
                        End If
                    End If
                Else
                    If lstMonitors.Items.Contains(lstMon) = False Then
                        lstMonitors.Items.Add(lstMon)
                    End If
                End If

                ' The icon defaults to 12. It is replaced with 13 when the monitor is inactive,
                ' and with 21 or 14 when it is active and has sets.
                nCur = 12
                strTemp = Priority2String(Mon.m_Settings.m_nPriority)
                If lstMon.SubItems(1).Text <> strTemp Then lstMon.SubItems(1).Text = strTemp

                nNo = Mon.CountMonitoredSets
                nComplete = Mon.CountFinishedSets
                strTemp = nNo.ToString
                If lstMon.SubItems(2).Text <> strTemp Then lstMon.SubItems(2).Text = strTemp
                strTemp = nComplete.ToString
                If lstMon.SubItems(3).Text <> strTemp Then lstMon.SubItems(3).Text = strTemp

                strTemp = ""
                If IsNullDate(Mon.m_dtLastCheck) = False Then strTemp = Mon.m_dtLastCheck.ToLongTimeString
                If lstMon.SubItems(4).Text <> strTemp Then lstMon.SubItems(4).Text = strTemp

                strTemp = ""
                ' Next check is last check plus the interval. For example, 10:00:00 with 15
                ' minutes shows 10:15:00. It stays blank when auto-check is off or no check has
                ' happened yet.
                If Mon.m_Settings.m_bAutoCheck AndAlso IsNullDate(Mon.m_dtLastCheck) = False Then strTemp = Mon.m_dtLastCheck.AddMinutes(Mon.m_Settings.m_nCheckEveryMin).ToLongTimeString
                If lstMon.SubItems(5).Text <> strTemp Then lstMon.SubItems(5).Text = strTemp

                If lstMon.SubItems(6).Text <> Mon.m_Settings.m_strDestination Then lstMon.SubItems(6).Text = Mon.m_Settings.m_strDestination

                strTemp = ArrayList2String(Mon.m_Settings.m_Folders, ", ")
                If lstMon.SubItems(7).Text <> strTemp Then lstMon.SubItems(7).Text = strTemp


                Dim dummyColor As System.Drawing.Color = System.Drawing.Color.FromKnownColor(Drawing.KnownColor.WindowText)
                ' Inactive monitors show gray text and icon 13.
                If Mon.IsActive = False Then
                    dummyColor = System.Drawing.Color.Gray
                    nCur = 13
                Else
                    dummyColor = Nothing
                    If Mon.m_Sets.Count > 0 Then
                        If Mon.CountCompleteSets() > 0 Then
                            nCur = 21
                        Else
                            nCur = 14
                        End If
                    End If
                End If
                If lstMon.ForeColor <> dummyColor Then
                    lstMon.ForeColor = dummyColor
                End If
                If lstMon.ImageIndex <> nCur Then lstMon.ImageIndex = nCur
            Catch ex As Exception

            End Try
        Next
    End Sub

    Private Sub UpdateMonitorDetails()
        ' Details are shown only when exactly one monitor is selected. Otherwise the list is
        ' cleared and the cover and parts views are refreshed to match.
        If lstMonitors.SelectedItems.Count <> 1 Then
            lstMonitorDetails.Items.Clear()
            Call ShowFolderCover()
            Call ShowMonitorSetParts()
            Exit Sub
        End If
        ' Skips the rebuild while monitors are processing, so the list is not built while the
        ' worker is running the monitors.
        If m_bMonitorProcessing Then Exit Sub

        ' The selected set is remembered by reference so the same set can be selected again after
        ' the rebuild.
        Dim lastSelected As clsParMonitorSet = Nothing
        If lstMonitorDetails.SelectedItems.Count > 0 Then
            lastSelected = CType(lstMonitorDetails.SelectedItems(0).Tag, clsParMonitorSet)
        End If

        lstMonitorDetails.Items.Clear()
        Dim lstItem As ListViewItem
        Dim Mon As clsParMonitor
        Dim [Set] As clsParMonitorSet = Nothing
        Dim strTemp As String = ""
        Mon = CType(lstMonitors.SelectedItems(0).Tag, clsParMonitor)
        For Each [Set] In Mon.m_Sets
            Try
                ' Sets that are too old, or that have fewer PAR files than m_nMinDisplayPARsInSet,
                ' are left out. Any exception inside this block drops only the current set.
                If Mon.IsTooOld([Set]) = False AndAlso [Set].m_PARFiles.Count >= Mon.m_Settings.m_nMinDisplayPARsInSet Then
                    lstItem = lstMonitorDetails.Items.Add([Set].m_strSetName)
                    lstItem.Tag = [Set]
                    ' "Paused" is shown only for paused sets that are not finished complete and
                    ' not in processing. Icon 19 marks too few PAR files and 18 marks enough.
                    If [Set].m_Paused AndAlso [Set].m_State <> clsParMonitorSet.SetState.FinishedComplete AndAlso [Set].m_State <> clsParMonitorSet.SetState.Processing Then
                        strTemp = "Paused"
                        lstItem.SubItems.Add(strTemp)
                        lstItem.ToolTipText = "Status: " & strTemp & vbCr & vbCr & "This set has been paused by the user and will not" & vbCr & "be processed until unpaused or started manually."
                        If [Set].m_PARFiles.Count < Mon.m_Settings.m_nMinPARsInSet Then
                            lstItem.ImageIndex = 19
                        Else
                            lstItem.ImageIndex = 18
                        End If
                    Else
                        Select Case [Set].m_State
                            Case clsParMonitorSet.SetState.Monitoring
                                ' Monitoring sets are told apart by m_nMinPARsInSet: below it they
                                ' wait for more files, at or above it they wait for file activity
                                ' to stop.
                                If [Set].m_PARFiles.Count < Mon.m_Settings.m_nMinPARsInSet Then
                                    lstItem.SubItems.Add("Waiting for more PAR files")
                                    lstItem.ToolTipText = "Status: Waiting for more PAR files" & vbCr & vbCr & "This set needs more PAR files to start."
                                    lstItem.ImageIndex = 16
                                Else
                                    lstItem.SubItems.Add("Waiting to start")
                                    lstItem.ToolTipText = "Status: Waiting to start" & vbCr & vbCr & "This set has enough PAR files to start and" & vbCr & "is now waiting for file activity to stop."
                                    lstItem.ImageIndex = 0
                                End If
                            Case clsParMonitorSet.SetState.Ready
                                lstItem.SubItems.Add("Ready for queue")
                                lstItem.ToolTipText = "Status: Ready for queue" & vbCr & vbCr & "This set has enough PAR files and is waiting" & vbCr & "to be added to the job queue automaticly."
                                If [Set].m_PARFiles.Count < Mon.m_Settings.m_nMinPARsInSet Then
                                    lstItem.ImageIndex = 16
                                Else
                                    lstItem.ImageIndex = 0
                                End If
                            Case clsParMonitorSet.SetState.Processing
                                lstItem.SubItems.Add("Job in queue")
                                lstItem.ToolTipText = "Status: Job in queue" & vbCr & vbCr & "This set is currently in the job queue" & vbCr & "for processing when possible."
                                lstItem.ImageIndex = 1
                            Case clsParMonitorSet.SetState.Retry
                                strTemp = "Waiting " & Mon.m_Settings.m_nRetryDelayMin.ToString & " minute(s) for retry"
                                lstItem.SubItems.Add(strTemp)
                                lstItem.ToolTipText = "Status: " & strTemp & vbCr & vbCr & "This set has failed processing and is" & vbCr & "waiting " & Mon.m_Settings.m_nRetryDelayMin.ToString & " minute(s) before retrying."
                                If [Set].m_PARFiles.Count < Mon.m_Settings.m_nMinPARsInSet Then
                                    lstItem.ImageIndex = 16
                                Else
                                    lstItem.ImageIndex = 0
                                End If
                            Case clsParMonitorSet.SetState.FinishedComplete
                                ' For finished states, the text and icon come from the set's queue
                                ' item, with the given label and icon number used as defaults.
                                lstItem.SubItems.Add(clsQueueItem.GetResultDescription([Set].m_QueueItem, "Finished - Complete"))
                                lstItem.ToolTipText = "Status: Finished - Complete" & vbCr & vbCr & "This set was successfully processed and is complete."
                                lstItem.ImageIndex = clsQueueItem.GetResultIconNo([Set].m_QueueItem, 2)
                            Case clsParMonitorSet.SetState.FinishedIncomplete
                                lstItem.SubItems.Add(clsQueueItem.GetResultDescription([Set].m_QueueItem, "Finished - Incomplete"))
                                lstItem.ToolTipText = "Status: Finished - Incomplete" & vbCr & vbCr & "This set has finished processing but is" & vbCr & "incomplete (need more files or PAR blocks)."
                                lstItem.ImageIndex = clsQueueItem.GetResultIconNo([Set].m_QueueItem, 3)
                            Case clsParMonitorSet.SetState.FinishedError
                                lstItem.SubItems.Add(clsQueueItem.GetResultDescription([Set].m_QueueItem, "Finished - Error"))
                                lstItem.ToolTipText = "Status: Finished - Error" & vbCr & vbCr & "This set has finished processing but" & vbCr & "failed with critical error(s)."
                                lstItem.ImageIndex = clsQueueItem.GetResultIconNo([Set].m_QueueItem, 5)
                            Case Else
                                lstItem.SubItems.Add("??")
                                lstItem.ToolTipText = ""
                                lstItem.ImageIndex = clsQueueItem.GetResultIconNo([Set].m_QueueItem, 5)
                        End Select
                    End If

                    ' The columns after status are: PAR count, date, blocks, last file action,
                    ' retries, last try, result, destination, source.
                    lstItem.SubItems.Add([Set].m_PARFiles.Count.ToString) 'PAR files in set

                    If IsNullDate([Set].m_dtDateTime) Then lstItem.SubItems.Add("") Else lstItem.SubItems.Add([Set].m_dtDateTime.ToShortDateString & "  " & [Set].m_dtDateTime.ToLongTimeString)
                    ' Shows the queue item's available blocks against the total needed, for
                    ' example "12/20".
                    If [Set].m_QueueItem Is Nothing Then lstItem.SubItems.Add("") Else lstItem.SubItems.Add([Set].m_QueueItem.m_nHasBlocks.ToString & "/" & [Set].m_QueueItem.m_nTotalBlocks)  'Blocks available/total blocks needed
                    lstItem.SubItems.Add([Set].m_dtLastFileChanges.ToLongTimeString) 'Last file action

                    ' The retry column shows one less than m_bRetries, so 3 shows "2" and 1 shows
                    ' blank.
                    If [Set].m_bRetries > 1 Then lstItem.SubItems.Add(([Set].m_bRetries - 1).ToString) Else lstItem.SubItems.Add("") 'Retries
                    If IsNullDate([Set].m_dtLastTry) = False Then lstItem.SubItems.Add([Set].m_dtLastTry.ToLongTimeString) Else lstItem.SubItems.Add("") 'Last try

                    If [Set].m_QueueItem Is Nothing Then lstItem.SubItems.Add("") Else lstItem.SubItems.Add([Set].m_QueueItem.m_strResult)      'Result

                    If [Set].m_QueueItem Is Nothing Then
                        ' Until the set has a queue item, its alternate destination is shown if it
                        ' has one.
                        If [Set].m_strAltDestination.Length > 0 Then
                            lstItem.SubItems.Add([Set].m_strAltDestination)   'Destination Folder
                        Else
                            lstItem.SubItems.Add("")   'Destination Folder
                        End If
                    Else
                        lstItem.SubItems.Add([Set].m_QueueItem.m_strDestinationFolder)   'Destination Folder
                    End If

                    lstItem.SubItems.Add([Set].m_strFolder)                           'Source folder

                    If Not lastSelected Is Nothing AndAlso ([Set] Is lastSelected) Then
                        lstItem.Selected = True
                    End If
                End If
            Catch ex As Exception
                'Error on single entry, but can be ignored, and list can be created anyway.
            End Try
        Next

        ' Runs after the rebuild so the cover and parts views match the reselected set.
        Call ShowFolderCover()
        Call ShowMonitorSetParts()
    End Sub

    Private Sub SaveMonitors()
        Try
            ' Writes g_Monitors to the XML file; any error is reported in a message box.
            PARBuddyMonitors.SaveToFile(g_Monitors)
        Catch ex As Exception
            MsgBox("Error writing monitors to XML file: " & vbCr & vbCr & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Rebuilds both lists from g_Monitors, making a new clsParMonitor for each settings entry.
    ''' Monitors that existed before, together with their sets, are dropped.
    ''' </summary>
    Private Sub ListMonitors()
        Dim Mon As clsParMonitor
        Dim Sett As PARBuddyMonitorSettings
        Try
            lstMonitors.Items.Clear()
            m_Monitors.Clear()
            For Each Sett In g_Monitors.m_Monitors
                Mon = New clsParMonitor
                Mon.m_Settings = Sett
                Call AddMonitor(Mon, False, False)
            Next
            Call UpdateMonitorList()
        Catch ex As Exception
            MsgBox("Error listing monitors: " & vbCr & ex.Message)
        End Try
    End Sub

    Private Sub lstMonitors_ItemActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstMonitors.ItemActivate
        ' Activating an item opens it for editing through the same handler as the Edit command.
        Call miEditMonitor_Click(Nothing, Nothing)
    End Sub

    Private Sub miAddMonitor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miAddMonitor.Click
        Call tbAddMonitor_Click(Nothing, Nothing)
    End Sub

    Private Sub miCopyMonitor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miCopyMonitor.Click
        Call CopyMonitor()
    End Sub

    Private Sub miEditMonitor_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miEditMonitor.Click
        Call tbMonitorEdit_Click(Nothing, Nothing)
    End Sub

    Private Sub miRemoveMonitor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miRemoveMonitor.Click
        Call tbMonitorDelete_Click(Nothing, Nothing)
    End Sub

    Private Sub miResetMonitorAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miResetMonitorAll.Click
        ' The reset runs only when exactly one monitor is selected, no other system pause is
        ' active, and the worker is not processing.
        If lstMonitors.SelectedItems.Count <> 1 Then Exit Sub
        If m_bSystemMonitorPause Then Exit Sub
        If m_bMonitorProcessing Then
            MsgBox("Monitor(s) are currently active." & vbCr & vbCr & "Please pause or wait till monitor(s) are finished before clearing monitor.")
            Exit Sub
        End If
        Try
            ' m_bSystemMonitorPause is held during the reset and released in the Finally block,
            ' even if clearing fails.
            m_bSystemMonitorPause = True

            Dim Mon As clsParMonitor = CType(lstMonitors.SelectedItems(0).Tag, clsParMonitor)
            Call Mon.ClearSets()
            ' Setting a null last check blanks the last-check and next-check columns on the next
            ' list refresh.
            Mon.m_dtLastCheck = NullDate()
            lstMonitors.SelectedItems(0).ImageIndex = Mon.GetImageIndex
            Call UpdateMonitorList()
            Call UpdateMonitorDetails()
            Call UpdateBrowserList()
            Call Enabler()

        Catch ex As Exception
            MsgBox("Error clearing monitor." & vbCr & vbCr & ex.Message)
        Finally
            m_bSystemMonitorPause = False
        End Try
    End Sub

End Class
