' Records job activity and the results of finished queue jobs, keeps per-result log tables on
' disk, and handles a few toolbar actions. When the background queue worker finishes, its
' completion handler updates the monitor set the job came from and decides whether to tag it for
' retry. It then resolves the NFO path, files the job into the complete, incomplete or error list,
' and raises popups and sounds. Completed, incomplete and error jobs also get a log row, which
' rewrites that type's XML data and HTML page. WriteLogData renders nothing unless ReadLogTemplate
' has first loaded a non-empty item template for that result type.
Imports System.ComponentModel
Imports System.Threading
Imports System.Security.Cryptography
Imports VB = Microsoft.VisualBasic

Imports System.Security.AccessControl

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Variables "

    ' Queue

    ' Monitors

    ' Notification

    ' Logging

#End Region

    ''' <summary>
    ''' Adds one activity row at the top of lstActivity, so the newest entry is always first. The
    ''' first column is the timestamp, followed by the set name and the description. Any exception
    ''' is caught and ignored, so a logging problem never interrupts the caller.
    ''' </summary>
    Private Sub AddToLog(ByVal strSet As String, ByVal strDescription As String, ByVal EventType As LogEventType)
        Try
            Dim dtStamp As DateTime = Now
            Dim item As ListViewItem = lstActivity.Items.Insert(0, dtStamp.ToShortDateString() & "  " & dtStamp.ToLongTimeString())
            ' The numbers are positions in the list's image list. An event type not handled here
            ' leaves ImageIndex at its default value.
            Select Case EventType
                Case LogEventType.Info
                    item.ImageIndex = 22
                Case LogEventType.Warning
                    item.ImageIndex = 5
                Case LogEventType.Error
                    item.ImageIndex = 23
                Case LogEventType.CopyFile
                    item.ImageIndex = 31
                Case LogEventType.MoveFile
                    item.ImageIndex = 32
                Case LogEventType.DeleteFile
                    item.ImageIndex = 30
                Case LogEventType.UnpackFile
                    item.ImageIndex = 33
                Case LogEventType.CreateFolder
                    item.ImageIndex = 34
                Case LogEventType.DeleteFolder
                    item.ImageIndex = 35
                Case LogEventType.Spam
                    item.ImageIndex = 26
                Case LogEventType.Complete
                    item.ImageIndex = 2
                Case LogEventType.Incomplete
                    item.ImageIndex = 3
                Case LogEventType.StartJob
                    item.ImageIndex = 1
                Case LogEventType.DestNotFound
                    item.ImageIndex = 28
                Case LogEventType.PAR
                    item.ImageIndex = 36
            End Select

            item.SubItems.Add(strSet)
            item.SubItems.Add(strDescription)

            ' Enables the clear button once the list has at least one entry. The property is
            ' checked first so it is only set when it actually changes.
            If tbActivityLogClear.Enabled = False Then tbActivityLogClear.Enabled = True
        Catch ex As Exception

        End Try

    End Sub

    ' Update UI once thread has completed
    Private Sub QueueWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles QueueWorker.RunWorkerCompleted
        ' BackgroundWorker raises this event on the thread that started the worker, which is why
        ' list views can be changed directly here. e.Result must be the clsQueueItem the worker
        ' returned. If the worker threw, reading e.Result throws, which ends in the message box
        ' below; the flag reset after the Try block still runs.
        Try
            Dim q As clsQueueItem = CType(e.Result, clsQueueItem)
            ' The duration is shown in the finished lists. For example, a start of 10:00:00 and a
            ' finish of 10:02:30 gives a 2 minute 30 second span, which is passed to DurationText.
            Dim queueTime As TimeSpan = q.m_dtFinished - q.m_dtStarted
            ' Assumes the job that just finished is the first row of lstQueue, so that row is
            ' dropped.
            lstQueue.Items.RemoveAt(0)

            ' Stays True unless the monitor set is tagged for retry. In that case the job is not
            ' added to the finished lists or the logs.
            Dim bUpdateOnly As Boolean = True
            Dim dtNow As DateTime = Now

            ' If originated from monitor set then update status
            If Not q.m_MonitorSet Is Nothing AndAlso q.m_MonitorSet.m_bDeleted = False Then
                ' Update monitor set
                q.m_MonitorSet.m_bRetries += 1
                ' m_bRetries was incremented just above, before the result is checked. The count
                ' shown in the retry log message therefore includes this run; for example, the
                ' first failed attempt logs "(1)".
                q.m_MonitorSet.m_dtLastTry = dtNow
                ' Copies the job's primary file list into the monitor set's target files.
                q.m_MonitorSet.m_TargetFiles.CopyFrom(q.m_PrimaryFiles, False)
                ' Links the set back to the queue item it most recently produced.
                q.m_MonitorSet.m_QueueItem = q
                Select Case q.m_Result
                    Case clsQueueItem.QueueItemResult.Complete
                        q.m_MonitorSet.m_State = clsParMonitorSet.SetState.FinishedComplete
                        q.m_MonitorSet.m_strFinishedDestination = q.m_strDestinationFolder
                        ' NOTE: NFO path is saved by the monitor process itself
                    Case clsQueueItem.QueueItemResult.Incomplete
                        ' Retry is chosen only when the job allows retry and it is not a
                        ' check-only job that reports repair as possible. For example, with
                        ' m_bCanRetry True, Actions CheckOnly and m_bRepairPossible True, the set
                        ' ends as FinishedIncomplete instead of Retry.
                        If q.m_bCanRetry And Not (q.m_Actions = clsQueueItem.QueueItemAction.CheckOnly And q.m_bRepairPossible) Then
                            q.m_MonitorSet.m_State = clsParMonitorSet.SetState.Retry
                            AddToLog(q.m_strSetName, """" & q.m_strSetName & """ set incomplete. Tagged for retry (" & q.m_MonitorSet.m_bRetries.ToString & ") by monitor.", LogEventType.Info)

                            bUpdateOnly = False    ' Do not add to finished logs
                        Else
                            q.m_MonitorSet.m_State = clsParMonitorSet.SetState.FinishedIncomplete
                            ' NOTE: NFO path is saved by the monitor process itself
                        End If
                    Case clsQueueItem.QueueItemResult.Error
                        q.m_MonitorSet.m_State = clsParMonitorSet.SetState.FinishedError
                        ' NOTE: NFO path is saved by the monitor process itself
                End Select
                ' Refreshes the monitor list, the monitor details and the browser list so they
                ' show the set's new state.
                UpdateMonitorList()
                UpdateMonitorDetails()
                UpdateBrowserList()
            End If

            ' Add to finished list
            If bUpdateOnly = True Then
                ' Save the NFO filename into the queueItem so it can be used (again) in case of a future direct requeue
                ' Use the path of the NFO found in the SOURCE folder and see if it exists in the destination folder.
                ' (If rename occured then the filenames will not be the same so check if the Source.NFO and the Destination.NFO (if it exists) is really the same file)
                ' If exists in BOTH locations then accept this as the correct NFO file to keep and overwrite what the monitor wrote to the queueItem.NFO property.
                If q.m_strNFOFilename <> "" Then
                    ' Example: the source NFO C:\in\x.nfo no longer exists and the destination
                    ' folder is D:\out\. When the job used different locations, the code tests
                    ' D:\out\x.nfo and keeps it if found; otherwise the path is cleared. The
                    ' destination folder is joined directly to the file name, so it is expected to
                    ' end with a separator.
                    Try
                        If System.IO.File.Exists(q.m_strNFOFilename) = False Then
                            ' NOT FOUND (moved?) - Do we need to check later? - If yes then use the destination NFO instead, otherwise clear the path
                            If q.DifferentLocations = True Then
                                Dim strTest As String = q.m_strDestinationFolder & GetFilenameOnly(q.m_strNFOFilename)
                                If System.IO.File.Exists(strTest) = True Then
                                    ' Destination NFO exists so use this filename instead of the source NFO object
                                    q.m_strNFOFilename = strTest
                                Else
                                    ' FAILED - No NFO - Then just clear the old path from the queueItem too
                                    q.m_strNFOFilename = ""
                                End If
                            Else
                                ' FAILED - No NFO - Then just clear the old path from the queueItem too
                                q.m_strNFOFilename = ""
                            End If
                        End If
                    Catch ex As Exception
                        ' Any I/O error while checking the NFO path clears it, rather than keeping
                        ' a path that could not be verified.
                        q.m_strNFOFilename = ""
                    End Try

                    ' Save to the monitorSet object
                    Try
                        ' The deleted flag is checked again so that a set removed while the job
                        ' ran does not receive the path.
                        If Not q.m_MonitorSet Is Nothing AndAlso q.m_MonitorSet.m_bDeleted = False Then
                            q.m_MonitorSet.m_strNFOFilename = q.m_strNFOFilename
                        End If
                    Catch ex As Exception
                    End Try
                End If

                Dim item As New ListViewItem
                ' Falls back to the file name when the job has no set name.
                If q.m_strSetName.Length = 0 Then
                    item.Text = GetFilenameOnly(q.m_strFilename)
                Else
                    item.Text = q.m_strSetName
                End If
                item.SubItems.Add(q.m_strResult)
                ' The blocks column is filled only when both counts are -1 or higher; for example,
                ' 45 and 50 give "45/50". If either count is below -1, the cell is left blank.
                If q.m_nHasBlocks > -1 And q.m_nTotalBlocks > -1 Then
                    item.SubItems.Add(q.m_nHasBlocks.ToString & "/" & q.m_nTotalBlocks.ToString)
                Else
                    item.SubItems.Add("")
                End If
                item.SubItems.Add(DurationText(queueTime))
                item.SubItems.Add(q.m_dtStarted.ToShortDateString() & " " & q.m_dtStarted.ToLongTimeString())
                item.SubItems.Add(q.m_dtFinished.ToShortDateString() & " " & q.m_dtFinished.ToLongTimeString())
                item.SubItems.Add(q.m_strSourceFolder)
                item.SubItems.Add(q.m_strDestinationFolder)
                ' Tag holds the whole queue item so later handlers can read the job's details from
                ' the list row.
                item.Tag = q
                item.ImageIndex = clsQueueItem.GetResultIconNo(q, 5)
                Select Case q.m_Result
                    Case clsQueueItem.QueueItemResult.Complete
                        ' Insert returns the item it added; inserting at index 0 keeps the newest
                        ' job at the top. Only complete jobs can use a per-job sound
                        ' (m_strCompleteSound); incomplete and error jobs always play the global
                        ' sound.
                        item = lstComplete.Items.Insert(0, item)
                        If q.m_bNotify Then
                            If g_Settings.m_bCompleteNotifyPopup = True Then
                                m_Notify.Open("Job finished: Complete", q.m_strSetName, q.m_strSourceFolder, q.m_strDestinationFolder, 2)
                            End If
                            If q.m_strCompleteSound <> "" Then
                                PlaySound(q.m_strCompleteSound)
                            Else
                                PlaySound(g_Settings.m_strCompleteNotifySound)
                            End If
                        End If
                        ' AddToLogFile appends a row and rewrites this type's HTML page.
                        ' EnsureLogFile for the other two types only creates their pages if they
                        ' are missing, so every enabled log page exists after the first finished
                        ' job.
                        AddToLogFile(1, dtNow, item.ImageIndex, Actions2String(q.m_Actions), q.m_strResult, q.m_strSetName, q.m_strSourceFolder, q.m_strDestinationFolder, "")
                        EnsureLogFile(2)
                        EnsureLogFile(3)
                    Case clsQueueItem.QueueItemResult.Incomplete
                        item = lstIncomplete.Items.Insert(0, item)
                        If q.m_bNotify Then
                            If g_Settings.m_bIncompleteNotifyPopup = True Then
                                m_Notify.Open("Job finished: Incomplete", q.m_strSetName, q.m_strSourceFolder, q.m_strDestinationFolder, 3)
                            End If
                            PlaySound(g_Settings.m_strIncompleteNotifySound)
                        End If
                        AddToLogFile(2, dtNow, item.ImageIndex, Actions2String(q.m_Actions), q.m_strResult, q.m_strSetName, q.m_strSourceFolder, q.m_strDestinationFolder, "")
                        EnsureLogFile(1)
                        EnsureLogFile(3)
                    Case clsQueueItem.QueueItemResult.Error
                        item = lstError.Items.Insert(0, item)
                        If q.m_bNotify Then
                            If g_Settings.m_bErrorNotifyPopup = True Then
                                Dim strSpam As String = ""
                                If q.m_bContainsSpam = True Then
                                    strSpam = " (spam)"
                                End If
                                m_Notify.Open("Job finished: Error" & strSpam, q.m_strSetName, q.m_strSourceFolder, q.m_strDestinationFolder, 4)
                            End If
                            PlaySound(g_Settings.m_strErrorNotifySound)
                        End If
                        AddToLogFile(3, dtNow, item.ImageIndex, Actions2String(q.m_Actions), q.m_strResult, q.m_strSetName, q.m_strSourceFolder, q.m_strDestinationFolder, "")
                        EnsureLogFile(1)
                        EnsureLogFile(2)
                    ' Unknown results are listed with the errors, but no log file row is written
                    ' for them.
                    Case clsQueueItem.QueueItemResult.Unknown
                        item = lstError.Items.Insert(0, item)
                        If q.m_bNotify Then
                            If g_Settings.m_bErrorNotifyPopup = True Then
                                m_Notify.Open("Job finished : Unknown?", q.m_strSetName, q.m_strSourceFolder, q.m_strDestinationFolder, 5)
                            End If
                            PlaySound(g_Settings.m_strErrorNotifySound)
                        End If
                End Select
            End If

            UpdateTabCaptions()

            ' Runs after the lists and captions are updated, and still inside the Try block, so an
            ' error here is also reported through the message box.
            UpdateRetryDestNoFoundSets()

        Catch ex As Exception
            ' The error is only shown to the user. Execution continues past the Try block so the
            ' clean-up below still happens.
            MsgBox("QueueWorker_RunWorkerCompleted Error: " & vbCr & ex.Message)
        End Try

        ' Auto delete finished monitor sets 
        AutoClearFinishedMonitorSets()

        ' These flags are cleared and the progress bar hidden outside the Try block, so they are
        ' reset even when the result handling above failed.
        m_bQueueProcessing = False
        m_bQueueUnpacking = False
        JobProgress.Visible = False
        ShowStatus(Nothing)

    End Sub

#Region " Logging "

    ' Start new blank log table with column heads
    Private Function NewLogTable(ByVal strName As String) As DataTable

        ' The column names here must match the fields set in AddToLogFile and read in
        ' WriteLogData. A table loaded from an older schema that lacks one of them makes those
        ' methods raise errors.
        Dim dt As New DataTable
        dt.Columns.Add("DateTime", GetType(System.DateTime))
        dt.Columns.Add("ResultType", GetType(System.Int64))
        dt.Columns.Add("IconID", GetType(System.Int64))

        dt.Columns.Add("Actions", GetType(System.String))

        dt.Columns.Add("Status", GetType(System.String))
        dt.Columns.Add("Result", GetType(System.String))
        dt.Columns.Add("SetName", GetType(System.String))
        dt.Columns.Add("SourceFolder", GetType(System.String))
        dt.Columns.Add("DestinationFolder", GetType(System.String))
        dt.Columns.Add("Monitor", GetType(System.String))
        dt.Columns.Add("Blocks", GetType(System.String))
        dt.Columns.Add("Time", GetType(System.String))
        dt.Columns.Add("Started", GetType(System.DateTime))
        dt.Columns.Add("Finished", GetType(System.DateTime))
        ' DataTable XML serialization needs a table name, so the WriteXmlSchema and WriteXml calls
        ' in WriteLogData depend on this being set.
        dt.TableName = strName
        Return dt
    End Function

    ' Load saved log data records
    Private Sub InitLogData()
        ' Complete
        Try
            ' Each of the three tables is loaded only when its data file exists. The schema is
            ' read first so ReadXml fills typed columns. If the data file exists but the schema or
            ' data cannot be read, the table is set to Nothing, the user is told, and a fresh
            ' table is created below; the old files are overwritten the next time that log is
            ' written.
            If System.IO.File.Exists(g_strUserDataPath & "LogData_Complete.data") = True Then
                m_dtLogComplete = New DataTable
                m_dtLogComplete.ReadXmlSchema(g_strUserDataPath & "LogData_Complete.schema")
                m_dtLogComplete.ReadXml(g_strUserDataPath & "LogData_Complete.data")
            End If
        Catch ex As Exception
            m_dtLogComplete = Nothing
            MsgBox("Could not load old log data (Complete) - new data initialized." & vbCr & vbCr & ex.Message)
        End Try
        ' Also covers the first run, when no data file exists yet.
        If m_dtLogComplete Is Nothing Then
            m_dtLogComplete = NewLogTable("PARBuddy_Complete")
        End If

        ' Incomplete
        Try
            If System.IO.File.Exists(g_strUserDataPath & "LogData_Incomplete.data") = True Then
                m_dtLogIncomplete = New DataTable
                m_dtLogIncomplete.ReadXmlSchema(g_strUserDataPath & "LogData_Incomplete.schema")
                m_dtLogIncomplete.ReadXml(g_strUserDataPath & "LogData_Incomplete.data")
            End If
        Catch ex As Exception
            m_dtLogIncomplete = Nothing
            MsgBox("Could not load old log data (Incomplete) - new data initialized." & vbCr & vbCr & ex.Message)
        End Try
        If m_dtLogIncomplete Is Nothing Then
            m_dtLogIncomplete = NewLogTable("PARBuddy_Incomplete")
        End If

        ' Errors
        Try
            If System.IO.File.Exists(g_strUserDataPath & "LogData_Errors.data") = True Then
                m_dtLogErrors = New DataTable
                m_dtLogErrors.ReadXmlSchema(g_strUserDataPath & "LogData_Errors.schema")
                m_dtLogErrors.ReadXml(g_strUserDataPath & "LogData_Errors.data")
            End If
        Catch ex As Exception
            m_dtLogErrors = Nothing
            MsgBox("Could not load old log data (Errors) - new data initialized." & vbCr & vbCr & ex.Message)
        End Try
        If m_dtLogErrors Is Nothing Then
            m_dtLogErrors = NewLogTable("PARBuddy_Errors")
        End If

    End Sub

    ''' <summary>
    ''' All twelve template strings are cleared first. If the theme folder is missing, they stay
    ''' empty, and WriteLogData then returns without writing anything for any result type. For each
    ''' part, a result-specific file such as Complete_Header.htm is used when it exists; otherwise
    ''' the generic Header.htm is used. g_strRootPath is joined directly to "Themes\", so it is
    ''' expected to end with a separator.
    ''' </summary>
    Private Sub ReadLogTemplate(ByVal strTheme As String)
        Try
            m_strCompleteFooter = ""
            m_strCompleteHeader = ""
            m_strCompleteItem = ""
            m_strCompleteItemAlt = ""
            m_strIncompleteFooter = ""
            m_strIncompleteHeader = ""
            m_strIncompleteItem = ""
            m_strIncompleteItemAlt = ""
            m_strErrorFooter = ""
            m_strErrorHeader = ""
            m_strErrorItem = ""
            m_strErrorItemAlt = ""

            Dim strThemePath As String = g_strRootPath & "Themes\" & strTheme & "\"
            If System.IO.Directory.Exists(strThemePath) = False Then
                Return
            End If

            ' COMPLETE
            If System.IO.File.Exists(strThemePath & "Complete_Header.htm") = False Then
                m_strCompleteHeader = File2String(strThemePath & "Header.htm", True, True)
            Else
                m_strCompleteHeader = File2String(strThemePath & "Complete_Header.htm", True, True)
            End If

            ' The item and alternate item are chosen together, based only on whether the specific
            ' Item file exists. With Complete_Item.htm present, the path read for the alternate is
            ' always Complete_ItemAlt.htm, never the generic ItemAlt.htm.
            If System.IO.File.Exists(strThemePath & "Complete_Item.htm") = False Then
                m_strCompleteItem = File2String(strThemePath & "Item.htm", True, True)
                m_strCompleteItemAlt = File2String(strThemePath & "ItemAlt.htm", True, True)
            Else
                m_strCompleteItem = File2String(strThemePath & "Complete_Item.htm", True, True)
                m_strCompleteItemAlt = File2String(strThemePath & "Complete_ItemAlt.htm", True, True)
            End If

            If System.IO.File.Exists(strThemePath & "Complete_Footer.htm") = False Then
                m_strCompleteFooter = File2String(strThemePath & "Footer.htm", True, True)
            Else
                m_strCompleteFooter = File2String(strThemePath & "Complete_Footer.htm", True, True)
            End If

            ' INCOMPLETE
            If System.IO.File.Exists(strThemePath & "Incomplete_Header.htm") = False Then
                m_strIncompleteHeader = File2String(strThemePath & "Header.htm", True, True)
            Else
                m_strIncompleteHeader = File2String(strThemePath & "Incomplete_Header.htm", True, True)
            End If

            If System.IO.File.Exists(strThemePath & "Incomplete_Item.htm") = False Then
                m_strIncompleteItem = File2String(strThemePath & "Item.htm", True, True)
                m_strIncompleteItemAlt = File2String(strThemePath & "ItemAlt.htm", True, True)
            Else
                m_strIncompleteItem = File2String(strThemePath & "Incomplete_Item.htm", True, True)
                m_strIncompleteItemAlt = File2String(strThemePath & "Incomplete_ItemAlt.htm", True, True)
            End If

            If System.IO.File.Exists(strThemePath & "Incomplete_Footer.htm") = False Then
                m_strIncompleteFooter = File2String(strThemePath & "Footer.htm", True, True)
            Else
                m_strIncompleteFooter = File2String(strThemePath & "Incomplete_Footer.htm", True, True)
            End If

            ' ERROR
            If System.IO.File.Exists(strThemePath & "Error_Header.htm") = False Then
                m_strErrorHeader = File2String(strThemePath & "Header.htm", True, True)
            Else
                m_strErrorHeader = File2String(strThemePath & "Error_Header.htm", True, True)
            End If

            If System.IO.File.Exists(strThemePath & "Error_Item.htm") = False Then
                m_strErrorItem = File2String(strThemePath & "Item.htm", True, True)
                m_strErrorItemAlt = File2String(strThemePath & "ItemAlt.htm", True, True)
            Else
                m_strErrorItem = File2String(strThemePath & "Error_Item.htm", True, True)
                m_strErrorItemAlt = File2String(strThemePath & "Error_ItemAlt.htm", True, True)
            End If

            If System.IO.File.Exists(strThemePath & "Error_Footer.htm") = False Then
                m_strErrorFooter = File2String(strThemePath & "Footer.htm", True, True)
            Else
                m_strErrorFooter = File2String(strThemePath & "Error_Footer.htm", True, True)
            End If

        Catch ex As Exception
            ' An exception partway through leaves the parts read so far loaded and the rest empty.
            MsgBox("Error reading log theme." & vbCr & vbCr & "Error: " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Result types 1, 2 and 3 mean complete, incomplete and errors, and any other value does
    ''' nothing. The HTML page is written only when its log is enabled and the file is missing, so
    ''' an existing page is never rewritten here. The folder is joined directly to the file name, so
    ''' m_strLogFolder is expected to end with a separator.
    ''' </summary>
    Private Sub EnsureLogFile(ByVal nResultType As Long)

        Select Case nResultType
            Case 1    ' Complete
                If g_Settings.m_bLogComplete = True Then
                    If System.IO.File.Exists(g_Settings.m_strLogFolder & "PARBuddy_Log_Complete.htm") = False Then
                        WriteLogData(nResultType)
                    End If
                End If
            Case 2    ' Incomplete
                If g_Settings.m_bLogIncomplete = True Then
                    If System.IO.File.Exists(g_Settings.m_strLogFolder & "PARBuddy_Log_Incomplete.htm") = False Then
                        WriteLogData(nResultType)
                    End If
                End If
            Case 3
                If g_Settings.m_bLogErrors = True Then
                    If System.IO.File.Exists(g_Settings.m_strLogFolder & "PARBuddy_Log_Errors.htm") = False Then
                        WriteLogData(nResultType)
                    End If
                End If
        End Select

    End Sub

    Private Sub AddToLogFile(ByVal nResultType As Long, ByVal dtDateTime As DateTime, ByVal nIconID As Long, ByVal strActions As String, ByVal strResult As String, ByVal strSetName As String, ByVal strSourceFolder As String, ByVal strDestinationFolder As String, ByVal strMonitor As String)

        ' Nothing is stored when the log folder is empty or missing, or when this type's log is
        ' disabled. Rows are therefore only collected while the log can actually be written.
        Try
            If g_Settings.m_strLogFolder.Length = 0 Then Return
            If System.IO.Directory.Exists(g_Settings.m_strLogFolder) = False Then Return

            Dim dt As DataTable = Nothing
            Select Case nResultType
                Case 1    ' Complete
                    If g_Settings.m_bLogComplete = False Then Return
                    dt = m_dtLogComplete
                Case 2    ' Incomplete
                    If g_Settings.m_bLogIncomplete = False Then Return
                    dt = m_dtLogIncomplete
                Case 3
                    If g_Settings.m_bLogErrors = False Then Return
                    dt = m_dtLogErrors
            End Select
            If dt Is Nothing Then Return

            Dim row As DataRow
            row = dt.NewRow
            row.Item("DateTime") = dtDateTime
            row.Item("ResultType") = nResultType
            row.Item("IconID") = nIconID
            row.Item("Result") = strResult
            row.Item("Actions") = strActions
            row.Item("SetName") = strSetName
            row.Item("SourceFolder") = strSourceFolder
            row.Item("DestinationFolder") = strDestinationFolder
            row.Item("Monitor") = strMonitor
            ' Blocks and Time are fixed text, and Started and Finished are the moment of logging,
            ' not the job's own times.
            row.Item("Blocks") = "-/-"
            row.Item("Time") = "??:??"
            row.Item("Started") = Now
            row.Item("Finished") = Now
            dt.Rows.Add(row)

            ' Check if older items need to be removed
            If dt.Rows.Count > g_Settings.m_nMaxLogItems And g_Settings.m_nMaxLogItems > 10 Then
                While dt.Rows.Count > g_Settings.m_nMaxLogItems
                    dt.Rows.RemoveAt(0)
                End While
            End If

            ' Every addition saves the whole table and regenerates the full HTML page for this
            ' type.
            WriteLogData(nResultType)

        Catch ex As Exception
            MsgBox("Error writing to log." & vbCr & vbCr & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Saves the table for nResultType as XML and rebuilds its HTML page from the header, item rows
    ''' and footer templates. It returns early if the log folder is empty or missing, or the type's
    ''' log is disabled.
    ''' </summary>
    Private Sub WriteLogData(ByVal nResultType As Long)

        If g_Settings.m_strLogFolder.Length = 0 Then Return
        If System.IO.Directory.Exists(g_Settings.m_strLogFolder) = False Then Return

        Try
            Dim strHeader As String = ""
            Dim strItem As String = ""
            Dim strAltItem As String = ""
            Dim strFooter As String = ""
            Dim strLogPath As String = ""
            Dim dt As DataTable = Nothing
            Dim strDataPath As String = ""
            Dim strSchemaPath As String = ""
            Select Case nResultType
                Case 1    ' Complete
                    If g_Settings.m_bLogComplete = False Then Return
                    strHeader = Me.m_strCompleteHeader
                    strItem = Me.m_strCompleteItem
                    strAltItem = Me.m_strCompleteItemAlt
                    strFooter = Me.m_strCompleteFooter
                    strLogPath = g_Settings.m_strLogFolder & "PARBuddy_Log_Complete.htm"
                    dt = Me.m_dtLogComplete
                    strDataPath = g_strUserDataPath & "LogData_Complete.data"
                    strSchemaPath = g_strUserDataPath & "LogData_Complete.schema"
                Case 2    ' Incomplete
                    If g_Settings.m_bLogIncomplete = False Then Return
                    strHeader = Me.m_strIncompleteHeader
                    strItem = Me.m_strIncompleteItem
                    strAltItem = Me.m_strIncompleteItemAlt
                    strFooter = Me.m_strIncompleteFooter
                    strLogPath = g_Settings.m_strLogFolder & "PARBuddy_Log_Incomplete.htm"
                    dt = Me.m_dtLogIncomplete
                    strDataPath = g_strUserDataPath & "LogData_Incomplete.data"
                    strSchemaPath = g_strUserDataPath & "LogData_Incomplete.schema"
                Case 3
                    If g_Settings.m_bLogErrors = False Then Return
                    strHeader = Me.m_strErrorHeader
                    strItem = Me.m_strErrorItem
                    strAltItem = Me.m_strErrorItemAlt
                    strFooter = Me.m_strErrorFooter
                    strLogPath = g_Settings.m_strLogFolder & "PARBuddy_Log_Errors.htm"
                    dt = Me.m_dtLogErrors
                    strDataPath = g_strUserDataPath & "LogData_Errors.data"
                    strSchemaPath = g_strUserDataPath & "LogData_Errors.schema"
            End Select

            ' These checks come before the XML save. With no theme loaded (item template empty),
            ' even the data files are not updated, and the new rows survive only in memory.
            If strItem.Length = 0 Then Return
            If strLogPath.Length = 0 Then Return
            If dt Is Nothing Then Return

            ' Save data - Add to log file at later date
            dt.WriteXmlSchema(strSchemaPath)
            ' Schema and data go to the user data path, which InitLogData reads back on the next
            ' start. They are written before rendering, so a failure while building the HTML does
            ' not stop the data from being saved.
            dt.WriteXml(strDataPath)

            Dim strText As String = ""
            Dim strItemRow As String = ""
            Dim bAlt As Boolean = False
            ' Rows are walked from last to first so the newest appears at the top. bAlt starts
            ' False, so with three rows, row 2 uses Item, row 1 uses ItemAlt and row 0 uses Item.
            ' When the alternate template is empty, every row uses Item.
            For i As Integer = (dt.Rows.Count - 1) To 0 Step -1
                Dim row As DataRow = dt.Rows(i)
                If bAlt = True AndAlso strAltItem.Length > 0 Then
                    strItemRow = strAltItem
                Else
                    strItemRow = strItem
                End If
                bAlt = Not bAlt

                ' Dates are formatted with the current culture. Text fields are HTML-encoded, so a
                ' set name containing < or & displays literally instead of breaking the page.
                ' Placeholders a template does not contain are simply left out.
                Dim dtValue As DateTime = CDate(row.Item("DateTime"))
                strItemRow = strItemRow.Replace("{PARBUDDY_DATETIME}", dtValue.ToShortDateString & " " & dtValue.ToLongTimeString)
                strItemRow = strItemRow.Replace("{PARBUDDY_RESULTTYPE}", row.Item("ResultType").ToString)
                strItemRow = strItemRow.Replace("{PARBUDDY_ICONID}", row.Item("IconID").ToString)
                strItemRow = strItemRow.Replace("{PARBUDDY_RESULT}", System.Net.WebUtility.HtmlEncode(row.Item("Result").ToString))
                strItemRow = strItemRow.Replace("{PARBUDDY_SETNAME}", System.Net.WebUtility.HtmlEncode(row.Item("SetName").ToString))
                strItemRow = strItemRow.Replace("{PARBUDDY_ACTIONS}", System.Net.WebUtility.HtmlEncode(row.Item("Actions").ToString))
                strItemRow = strItemRow.Replace("{PARBUDDY_SOURCEFOLDER}", System.Net.WebUtility.HtmlEncode(row.Item("SourceFolder").ToString))
                strItemRow = strItemRow.Replace("{PARBUDDY_DESTINATIONFOLDER}", System.Net.WebUtility.HtmlEncode(row.Item("DestinationFolder").ToString))
                strItemRow = strItemRow.Replace("{PARBUDDY_MONITOR}", System.Net.WebUtility.HtmlEncode(row.Item("Monitor").ToString))
                strItemRow = strItemRow.Replace("{PARBUDDY_BLOCKS}", System.Net.WebUtility.HtmlEncode(row.Item("Blocks").ToString))
                strItemRow = strItemRow.Replace("{PARBUDDY_TIME}", System.Net.WebUtility.HtmlEncode(row.Item("Time").ToString))
                dtValue = CDate(row.Item("Started"))
                strItemRow = strItemRow.Replace("{PARBUDDY_STARTED}", dtValue.ToShortDateString & " " & dtValue.ToLongTimeString)
                dtValue = CDate(row.Item("Finished"))
                strItemRow = strItemRow.Replace("{PARBUDDY_FINISHED}", dtValue.ToShortDateString & " " & dtValue.ToLongTimeString)

                ' Rows are joined with vbCr, and the header and footer are added around them on
                ' the next line.
                If strText.Length > 0 Then strText &= vbCr
                strText &= strItemRow
            Next
            strText = strHeader & vbCr & strText & vbCr & strFooter
            String2File(strLogPath, strText, True)

        Catch ex As Exception
            MsgBox("Error writing log file." & vbCr & vbCr & ex.Message)
        End Try

    End Sub

#End Region

    ''' <summary>
    ''' Lets the user choose a .par2 file and passes its path to AddFile with a fixed set of
    ''' options. CheckFileExists is False, so a typed name is accepted even if no such file exists.
    ''' </summary>
    Private Sub tbWizard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbWizard.Click

        Dim dlgFile As New OpenFileDialog
        With dlgFile
            .Title = "Select PAR file for Wizard"
            .Filter = "PAR2 files (*.par2;*.PAR2)|*.par2;*.PAR2||"
            .CheckFileExists = False
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                AddFile(.FileName, False, Nothing, True, False, True, Nothing)
            End If
        End With
        dlgFile = Nothing

    End Sub

    Private Sub tbAddFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbAddFile.Click
        ' Sender and event arguments are passed as Nothing, so tbAddQueueFile_Click must not
        ' depend on them.
        tbAddQueueFile_Click(Nothing, Nothing)
    End Sub

    ' Check all monitors right now
    Private Sub tbCheckAllMonitors_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbCheckAllMonitors.Click

        ' While the system monitor pause is set, no monitor is flagged. BrowserScan at the end of
        ' this handler still runs in every branch.
        If m_bSystemMonitorPause = True Then
            ' Do nothing
        Else
            If m_bMonitorProcessing = True Then
                MsgBox("Monitor(s) are currently active." & vbCr & vbCr & "Please pause or wait till monitor(s) are finished before resetting monitor.")
            Else
                Try
                    ' The pause flag is held True while monitors are being flagged. The Finally
                    ' block clears it even if flagging throws.
                    m_bSystemMonitorPause = True

                    Dim bSetCheck As Boolean = False
                    For Each item As ListViewItem In m_Monitors
                        ' Each entry's Tag must hold a clsParMonitor; anything else makes CType
                        ' throw, which ends in the error message below.
                        Dim monitor As clsParMonitor = CType(item.Tag, clsParMonitor)
                        ' Only monitors with automatic checking enabled get m_bManualCheck set.
                        ' m_bProcessNow is raised only when at least one monitor was flagged.
                        If monitor.m_Settings.m_bAutoCheck = True Then
                            ' Only check monitors set to Auto
                            monitor.m_bManualCheck = True
                            bSetCheck = True
                        End If
                    Next

                    Enabler()

                    If bSetCheck = True Then m_bProcessNow = True

                    m_bSystemMonitorPause = False

                Catch ex As Exception
                    MsgBox("Error selecting monitors for manual check." & vbCr & vbCr & ex.Message)
                Finally
                    m_bSystemMonitorPause = False
                End Try
            End If
        End If

        ' Scan browser queue
        BrowserScan()

    End Sub

#Region " UI elements "

#End Region

End Class
