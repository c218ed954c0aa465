' Runs the post-processing steps for a queue item on the background queue worker, and turns the
' worker's reports into changes on the form. Each job step takes the clsQueueItem by reference and
' first checks m_Result and its own item flags. A step that fails writes m_Result, m_strResult and
' m_strErrorDetails, so later steps that test m_Result see the failure. The steps move files into
' the destination, copy a folder cover there, delete unwanted, split or joined files, and remove
' empty or job-created folders, reporting through WorkerAddToLog and QueueWorker.ReportProgress.
' QueueWorker_ProgressChanged decodes those reports, where ProgressPercentage is a message code
' and UserState its payload, into log entries, status text, the progress bar, the tray icon text
' and the notify popup.
Imports System.Security.Cryptography
Imports System.IO
Imports System.Threading

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    'Queue stuff

    'Popup notifications

#Region "Jobs - move-, makecover-, delfile-funcs"
    ''' <summary>
    ''' Moves every primary file and then every related file from the source folder to the
    ''' destination folder, but only for a completed CheckRepairMove item whose locations differ. It
    ''' creates the destination if needed, checks that it can be written, then moves with progress
    ''' reports. The first File.Move that throws stops the loop: files already moved stay at the
    ''' destination and the item becomes Error.
    ''' </summary>
    Private Sub Process_DoMoving(ByRef qi As clsQueueItem)
        If qi.m_Result <> clsQueueItem.QueueItemResult.Complete Then Exit Sub
        If qi.m_Actions <> clsQueueItem.QueueItemAction.CheckRepairMove Then Exit Sub
        If qi.DifferentLocations() = False Then Exit Sub

        WorkerAddToLog(qi.SetDesc, "Moving files.", LogEventType.Info)

        Dim strSourceFile As String = ""
        Dim strDestFile As String = ""
        QueueWorker.ReportProgress(PROGRESSSTATE_STATUSTEXT, "Moving files...")

        Try

            ' A failure to create the folder is only logged as a warning here; the existence check
            ' in the next block then turns it into a DestNotFound error.
            If Directory.Exists(qi.m_strDestinationFolder) = False Then
                WorkerAddToLog(qi.SetDesc, "Creating destination folder """ & qi.m_strDestinationFolder & """.", LogEventType.CreateFolder)
                Directory.CreateDirectory(qi.m_strDestinationFolder)
                ' Remembering that this job created the folder lets Process_Cleanup remove it
                ' again if the item ends in failure.
                qi.m_bDestinationFolderCreated = True
            End If
        Catch ex As Exception
            WorkerAddToLog(qi.SetDesc, "Error creating destination folder: " & qi.m_strDestinationFolder, frmMain.LogEventType.Warning)
        End Try

        Try

            'test write to destination
            Dim strError As String = ""
            ' The destination must exist and, unless test writes are disabled in settings,
            ' TestWrite must succeed; whatever TestWrite leaves in strError becomes the error
            ' details. An exception thrown by the check itself is swallowed and moving goes ahead.
            If Directory.Exists(qi.m_strDestinationFolder) = False OrElse (g_Settings.m_bDisableTestWrite = False AndAlso TestWrite(qi.m_strDestinationFolder, strError) = False) Then
                qi.m_Result = clsQueueItem.QueueItemResult.Error
                qi.m_strResult = "Destination folder/drive does not exist or can not be written to at this time. Folder: " & qi.m_strDestinationFolder
                qi.m_strErrorDetails = strError
                qi.m_bDestNotFound = True
                WorkerAddToLog(qi.SetDesc, "Destination folder/drive does not exist or cannot be written to at this time. Folder: " & qi.m_strDestinationFolder, frmMain.LogEventType.DestNotFound)
                QueueWorker.ReportProgress(PROGRESSSTATE_HIDEPROGRESSBAR, "")
                Exit Sub
            End If
        Catch ex As Exception
            'just skipping the test write, it might just be ok anyway

        End Try

        Try
            'Get the total number of files
            Dim intCount As Integer = qi.m_PrimaryFiles.Files.Count + qi.m_RelatedFiles.Items.Count

            ' The percentage counts primaries and related files together: with 3 primaries and 1
            ' related file intCount is 4, so each finished move adds 25 points. With no files the
            ' loops never run, so the division by intCount never happens.
            Dim intCurrentPct As Integer = 0
            Dim intCurrentCount As Integer = 0

            If intCurrentPct < 0 Then intCurrentPct = 0
            If intCurrentPct > 100 Then intCurrentPct = 100
            ' The payload is the item's m_bNotify flag, which the handler uses to decide whether
            ' to show the progress popup.
            QueueWorker.ReportProgress(PROGRESSSTATE_SHOWPROGRESSBAR, qi.m_bNotify)
            QueueWorker.ReportProgress(PROGRESSSTATE_SETMOVINGPCT, 0)

            'Move the primaries
            For Each Item As clsParFileInfo In qi.m_PrimaryFiles.Files
                'Update the current status
                QueueWorker.ReportProgress(PROGRESSSTATE_STATUSTEXT, "Moving """ & Item.m_strFilename & """...")
                ' Paths are built by plain concatenation, so both folder strings must already end
                ' with a directory separator. File.Move throws if a file with that name already
                ' exists at the destination, which ends the whole move.
                strSourceFile = qi.m_strSourceFolder & Item.m_strFilename
                strDestFile = qi.m_strDestinationFolder & Item.m_strFilename
                WorkerAddToLog(qi.SetDesc, "Moving file """ & strSourceFile & """ to """ & qi.m_strDestinationFolder & """.", LogEventType.MoveFile)
                File.Move(strSourceFile, strDestFile)
                ' Clearing the names after each successful move means the Catch below names only
                ' the pair whose move failed, or empty names if something other than a move threw.
                strSourceFile = ""
                strDestFile = ""
                intCurrentCount += 1

                'Update progress
                intCurrentPct = CInt((intCurrentCount / intCount) * 100)
                ' CInt rounds to the nearest whole number, so 2 of 3 files gives 66.67, which
                ' becomes 67. The clamp keeps the value within 0 to 100 before the handler assigns
                ' it to JobProgress.Value.
                If intCurrentPct < 0 Then intCurrentPct = 0
                If intCurrentPct > 100 Then intCurrentPct = 100
                QueueWorker.ReportProgress(PROGRESSSTATE_SETMOVINGPCT, intCurrentPct)
            Next

            'Move the related
            For Each Item As String In qi.m_RelatedFiles.Items
                'Update the current status
                QueueWorker.ReportProgress(PROGRESSSTATE_STATUSTEXT, "Moving """ & Item & """...")
                ' Related files are plain names that use the same two folders, and they continue
                ' the same counter, so the bar reaches 100 only after the last related file.
                strSourceFile = qi.m_strSourceFolder & Item
                strDestFile = qi.m_strDestinationFolder & Item
                WorkerAddToLog(qi.SetDesc, "Moving related file """ & strSourceFile & """ to """ & qi.m_strDestinationFolder & """.", LogEventType.MoveFile)
                File.Move(strSourceFile, strDestFile)
                strSourceFile = ""
                strDestFile = ""
                intCurrentCount += 1

                'Update progress
                intCurrentPct = CInt((intCurrentCount / intCount) * 100)
                If intCurrentPct < 0 Then intCurrentPct = 0
                If intCurrentPct > 100 Then intCurrentPct = 100
                QueueWorker.ReportProgress(PROGRESSSTATE_SETMOVINGPCT, intCurrentPct)
            Next

            ' On success only m_strResult changes; m_Result stays Complete, so later steps that
            ' require Complete still run.
            QueueWorker.ReportProgress(PROGRESSSTATE_HIDEPROGRESSBAR, "")
            QueueWorker.ReportProgress(PROGRESSSTATE_STATUSTEXT, "Move complete.")
            qi.m_strResult = "Complete and moved to destination."

        Catch ex As Exception
            ' Files already moved are not moved back. Process_Cleanup deletes the destination
            ' folder non-recursively, so a folder that holds moved files stays.
            qi.m_Result = clsQueueItem.QueueItemResult.Error
            qi.m_strResult = "Error moving """ & strSourceFile & """ to """ & strDestFile & """."
            qi.m_strErrorDetails = ex.Source & " : " & ex.Message
            QueueWorker.ReportProgress(PROGRESSSTATE_HIDEPROGRESSBAR, "")
            WorkerAddToLog(qi.SetDesc, "Unexpected error occured moving files: " & ex.Message, frmMain.LogEventType.Error)
        End Try


    End Sub

    ''' <summary>
    ''' Copies an image that is already in the destination folder to the configured cover name,
    ''' m_strFolderCoverFilename plus the type. An existing cover of any configured type means no
    ''' copy is made. Otherwise it takes the first file whose name, without its extension, matches a
    ''' cover wildcard. If nothing matches and m_bFolderCoverUseAny is set, it takes the first file
    ''' of any configured type. Failures are only logged, and m_Result is never changed.
    ''' </summary>
    Private Sub Process_MakeCover(ByRef qi As clsQueueItem)
        If qi.m_Result <> clsQueueItem.QueueItemResult.Complete Then Exit Sub
        If qi.m_bMakeFolderCover = False Then Exit Sub
        If qi.DifferentLocations() = False Then Exit Sub

        WorkerAddToLog(qi.SetDesc, "Making folder cover.", frmMain.LogEventType.Info)


        QueueWorker.ReportProgress(PROGRESSSTATE_STATUSTEXT, "Making folder cover...")
        Dim bFolderCoverCreated As Boolean = False
        Dim bFolderCoverTypeMatch As Boolean = False
        Dim bAlreadyExist As Boolean = False
        'check for existing folder cover
        Try
            ' File types come from one comma-separated setting. The search loops below trim each
            ' entry and strip dots and asterisks, so ".jpg" and "*.jpg" both become "jpg".
            Dim strTypes() As String = Split(g_Settings.m_strFolderCoverFileTypes, ",")
            If strTypes.Length = 0 OrElse g_Settings.m_FolderCoverWildcards.Count = 0 Then
                'no filetypes or wildcards, bye
                WorkerAddToLog(qi.SetDesc, "No file types and/or wildcards configured for folder cover.", frmMain.LogEventType.Info)
                Exit Try
            End If

            Dim strType As String
            Dim strShortname As String
            Dim strFile As String
            Dim strFiles() As String

            For Each strType In strTypes
                ' The first configured type that already has a cover file wins; its path is
                ' recorded in m_strFolderCover and the search below is skipped.
                If File.Exists(qi.m_strDestinationFolder & g_Settings.m_strFolderCoverFilename & "." & strType) Then
                    qi.m_strFolderCover = qi.m_strDestinationFolder & g_Settings.m_strFolderCoverFilename & "." & strType
                    WorkerAddToLog(qi.SetDesc, "Folder cover allready exist: " & qi.m_strFolderCover, frmMain.LogEventType.Info)
                    'we already have a cover, bye
                    bAlreadyExist = True
                    Exit For
                End If
            Next

            If Not bAlreadyExist Then

                'start searching for folder cover
                For Each strType In strTypes
                    strType = strType.Trim.Replace(".", "").Replace("*", "")
                    'get files with these extensions

                    strFiles = Directory.GetFiles(qi.m_strDestinationFolder, "*." & strType)
                    ' Types are tried in their configured order, and within a type the files come
                    ' in the order Directory.GetFiles returns them, so the first match found
                    ' decides the cover.
                    For Each strFile In strFiles
                        'get shortname and check if this 
                        strShortname = GetFilenameOnly(strFile)
                        If strShortname <> "" Then
                            If (strShortname.Length > strType.Length) Then
                                ' Strips the extension and its dot: for "front.jpg" with type
                                ' "jpg" the length 9 minus 4 leaves "front", which is then tested
                                ' against the wildcards. The length check above keeps the
                                ' Substring length from going negative.
                                strShortname = strShortname.Substring(0, strShortname.Length - (strType.Length + 1))
                                'shortname might be a candidate. Lets check against our list
                                If CheckWildcards(strShortname, g_Settings.m_FolderCoverWildcards) = True Then
                                    Try
                                        ' Copy, not move, so the matched image stays where it is.
                                        ' Overwrite is on, so a cover file of this type left from
                                        ' an earlier run is replaced.
                                        File.Copy(strFile, qi.m_strDestinationFolder & g_Settings.m_strFolderCoverFilename & "." & strType, True)
                                        qi.m_strFolderCover = qi.m_strDestinationFolder & g_Settings.m_strFolderCoverFilename & "." & strType
                                        bFolderCoverCreated = True
                                    Catch ex As Exception
                                        WorkerAddToLog(qi.SetDesc, "Could not create folder cover file: " & qi.m_strDestinationFolder & g_Settings.m_strFolderCoverFilename & "." & strType & ".   Error:" & ex.Message, frmMain.LogEventType.Error)
                                    End Try
                                    ' Set even when the copy failed, so a failed copy still ends
                                    ' the search and also blocks the use-any fallback below.
                                    bFolderCoverTypeMatch = True
                                    Exit For
                                End If
                            End If
                        End If
                        If bFolderCoverTypeMatch Then Exit For
                    Next
                    strFiles = Nothing
                    If bFolderCoverTypeMatch Then Exit For
                Next

                'if we get this far we have not found a wildcard/type match
                'check if we should copy anyway, and only if foldercover not created previusly
                If Not bFolderCoverTypeMatch AndAlso Not bFolderCoverCreated AndAlso g_Settings.m_bFolderCoverUseAny Then
                    ' The fallback applies no wildcard test: it copies whichever file GetFiles
                    ' lists first, for the first type that has any file at all.
                    For Each strType In strTypes
                        strType = strType.Trim.Replace(".", "").Replace("*", "")
                        'get files with these extensions
                        Dim strFilesAny() As String = Directory.GetFiles(qi.m_strDestinationFolder, "*." & strType)
                        If strFilesAny.Length > 0 Then
                            strFile = strFilesAny(0)
                            Try
                                File.Copy(strFile, qi.m_strDestinationFolder & g_Settings.m_strFolderCoverFilename & "." & strType, True)
                                qi.m_strFolderCover = qi.m_strDestinationFolder & g_Settings.m_strFolderCoverFilename & "." & strType
                                bFolderCoverCreated = True
                            Catch ex As Exception
                                WorkerAddToLog(qi.SetDesc, "Could not create folder cover file: " & qi.m_strDestinationFolder & g_Settings.m_strFolderCoverFilename & "." & strType & ".   Error:" & ex.Message, frmMain.LogEventType.Error)
                            End Try
                            bFolderCoverTypeMatch = True
                            Exit For
                        End If
                        strFilesAny = Nothing
                    Next
                End If
            End If

        Catch ex As Exception
            WorkerAddToLog(qi.SetDesc, "Unexpected error occured making folder cover: " & ex.Message, frmMain.LogEventType.Error)
        End Try



        ' Only a successful copy counts as created; a cover that already existed is reported as
        ' not created.
        If bFolderCoverCreated = True Then
            WorkerAddToLog(qi.SetDesc, "Folder cover created: " & qi.m_strFolderCover, frmMain.LogEventType.Info)
            QueueWorker.ReportProgress(PROGRESSSTATE_STATUSTEXT, "Folder cover created.")
        Else
            WorkerAddToLog(qi.SetDesc, "New folder cover not created", frmMain.LogEventType.Info)
            QueueWorker.ReportProgress(PROGRESSSTATE_STATUSTEXT, "New folder cover not created.")
        End If

    End Sub

    ''' <summary>
    ''' Deletes files that match the unwanted wildcards, taken from the item's m_UnwantedSettings
    ''' when present and otherwise from the global settings. It runs up to three top-level scans:
    ''' source files named after the set, every source file, and every destination file. Unlike the
    ''' move and cover steps, it does not depend on the locations being different.
    ''' </summary>
    Private Sub Process_DeleteUnwantedFiles(ByRef qi As clsQueueItem)
        If qi.m_Result <> clsQueueItem.QueueItemResult.Complete Then Exit Sub
        If qi.m_bCleanupFiles = False Then Exit Sub

        Dim alDeleteNames As ArrayList = Nothing
        Try
            'Lets get a list of files to delete eh?
            Dim bUnwantedAggrFolderName As Boolean = False
            Dim bUnwantedFullDeleteSource As Boolean = False
            Dim bUnwantedFullDeleteDest As Boolean = False

            Try
                alDeleteNames = New ArrayList

                If qi.m_UnwantedSettings Is Nothing Then
                    CopyArrayList(g_Settings.m_UnwantedWildcards, alDeleteNames)
                    bUnwantedAggrFolderName = g_Settings.m_bUnwantedAggressive
                    bUnwantedFullDeleteSource = g_Settings.m_bUnwantedDoFullDeleteInSource
                    bUnwantedFullDeleteDest = g_Settings.m_bUnwantedDoFullDeleteInDestination
                Else
                    CopyArrayList(qi.m_UnwantedSettings.m_Wildcards, alDeleteNames)
                    bUnwantedAggrFolderName = qi.m_UnwantedSettings.m_bAggressive
                    bUnwantedFullDeleteSource = qi.m_UnwantedSettings.m_bDoFullDeleteInSource
                    bUnwantedFullDeleteDest = qi.m_UnwantedSettings.m_bDoFullDeleteInDestination
                End If

                ' With no wildcards nothing could match, so it returns early; the outer Finally
                ' still runs.
                If alDeleteNames.Count = 0 Then Exit Sub 'nothing to delete, bye


                Dim bMatchesWildcard As Boolean
                Dim strFilename As String
                WorkerAddToLog(qi.SetDesc, "Delete unwanted files.", LogEventType.Info)
                QueueWorker.ReportProgress(PROGRESSSTATE_STATUSTEXT, "Delete unwanted files...")

                ' The set-name scan looks only at top-level source files whose names start with
                ' the set name; for set "abc" the pattern is "abc*.*". A prefix shorter than two
                ' characters skips this scan, because an empty or one-letter prefix would match
                ' almost every file.
                Dim strSearchString As String = qi.m_strSetName
                If bUnwantedAggrFolderName Then
                    strSearchString = MakeAggresivePath(strSearchString)
                End If
                If strSearchString.Length >= 2 Then
                    WorkerAddToLog(qi.SetDesc, "Search for: " & strSearchString & "*.*", frmMain.LogEventType.Info)
                    Dim strfiles() As String = Directory.GetFiles(qi.m_strSourceFolder, strSearchString & "*.*", SearchOption.TopDirectoryOnly)
                    For Each strFilename In strfiles
                        bMatchesWildcard = False
                        strFilename = GetFilenameOnly(strFilename)
                        If strFilename <> "" Then
                            bMatchesWildcard = CheckWildcards(strFilename, alDeleteNames)
                            If bMatchesWildcard = True Then
                                ' Process_DeleteFile logs and swallows its own errors, so only a
                                ' failure to list a folder reaches the Catch below and marks the
                                ' item as Error.
                                Process_DeleteFile(qi, qi.m_strSourceFolder & strFilename)
                            End If
                        End If
                    Next
                    strfiles = Nothing
                End If


                ' The full source scan tests every top-level file regardless of the set name. It
                ' lists the folder after the prefix scan, so files deleted there are simply not
                ' seen again.
                If bUnwantedFullDeleteSource = True Then
                    Dim strfiles() As String = Directory.GetFiles(qi.m_strSourceFolder, "*.*", SearchOption.TopDirectoryOnly)
                    For Each strFilename In strfiles
                        bMatchesWildcard = False
                        strFilename = GetFilenameOnly(strFilename)
                        If strFilename <> "" Then
                            bMatchesWildcard = CheckWildcards(strFilename, alDeleteNames)
                            If bMatchesWildcard = True Then
                                Process_DeleteFile(qi, qi.m_strSourceFolder & strFilename)
                            End If
                        End If
                    Next
                    strfiles = Nothing
                End If

                ' The destination scan uses the same wildcards and is skipped when the item has no
                ' destination folder.
                If bUnwantedFullDeleteDest = True AndAlso qi.m_strDestinationFolder.Length > 0 Then
                    Dim strfiles() As String = Directory.GetFiles(qi.m_strDestinationFolder, "*.*", SearchOption.TopDirectoryOnly)
                    For Each strFilename In strfiles
                        bMatchesWildcard = False
                        strFilename = GetFilenameOnly(strFilename)
                        If strFilename <> "" Then
                            bMatchesWildcard = CheckWildcards(strFilename, alDeleteNames)
                            If bMatchesWildcard = True Then
                                Process_DeleteFile(qi, qi.m_strDestinationFolder & strFilename)
                            End If
                        End If
                    Next
                    strfiles = Nothing
                End If
                WorkerAddToLog(qi.SetDesc, "Finished deleting unwanted files.", LogEventType.Info)
            Catch ex As Exception
                qi.m_Result = clsQueueItem.QueueItemResult.Error
                qi.m_strResult = "Unexpected error deleting file(s). Please see details."
                qi.m_strErrorDetails = ex.Source & " : " & ex.Message
                WorkerAddToLog(qi.SetDesc, "Unexpected error occured deleting files: " & ex.Message, frmMain.LogEventType.Error)
            End Try
        Finally
            alDeleteNames = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Handles the outcome of joining split files. On success it deletes the split source files if
    ''' m_bDeleteSourceFiles is set. On failure it deletes the joined output unless the settings
    ''' keep it. Unlike the other steps, part of it runs for failed items.
    ''' </summary>
    Private Sub Process_CleanupJoinedFiles(ByRef qi As clsQueueItem)
        If qi.m_bJoinFiles = False Then Exit Sub

        If qi.m_Result = clsQueueItem.QueueItemResult.Complete And qi.m_SplitSrcFiles.Count > 0 AndAlso qi.m_bDeleteSourceFiles Then
            'ok, join succeded and we should delete these source files
            WorkerAddToLog(qi.SetDesc, "Deleting split source files.", LogEventType.Info)
            QueueWorker.ReportProgress(PROGRESSSTATE_STATUSTEXT, "Deleting split source files...")
            For Each strFilename As String In qi.m_SplitSrcFiles
                Process_DeleteFile(qi, qi.m_strSourceFolder & strFilename)
            Next
        End If

        If qi.m_Result <> clsQueueItem.QueueItemResult.Complete And qi.m_bJoinFiles = True And qi.m_SplitDstFiles.Count > 0 Then
            'ok, join has failed. if all joined files are successfull created we should delete destination files
            ' that will likely be invalid
            If g_Settings.m_bKeepJoinedFilesOnFailure = False Then
                WorkerAddToLog(qi.SetDesc, "Job failed. Deleting joined files.", LogEventType.Info)
                For Each strFilename As String In qi.m_SplitDstFiles
                    ' Joined file names are resolved against the source folder, the same as the
                    ' split source files.
                    Process_DeleteFile(qi, qi.m_strSourceFolder & strFilename)
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Deletes one file, sending it to the Recycle Bin when that setting is on and
    ''' bIgonoreRecycleBin is False. A file that no longer exists returns silently. Any error is
    ''' logged and swallowed, so loops that call this go on to the next file.
    ''' </summary>
    Private Sub Process_DeleteFile(ByRef qi As clsQueueItem, ByVal strFilename As String, Optional ByVal bIgonoreRecycleBin As Boolean = False)
        Try
            If File.Exists(strFilename) = False Then Exit Sub

            If g_Settings.m_bUseRecycleBin And bIgonoreRecycleBin = False Then
                WorkerAddToLog(qi.SetDesc, "Sending file """ & strFilename & """ to Recycle Bin.", LogEventType.DeleteFile)
                SendToRecycleBin(strFilename)
            Else
                WorkerAddToLog(qi.SetDesc, "Deleting file """ & strFilename & """.", LogEventType.DeleteFile)
                File.Delete(strFilename)
            End If

        Catch ex As Exception
            WorkerAddToLog(qi.SetDesc, "Error deleting file. Description: " & ex.Message, frmMain.LogEventType.Error)
            'Ignore these errors
        End Try
    End Sub

    ''' <summary>
    ''' Removes the source folder after a successful job, but only when source and destination
    ''' differ and the folder has no files and no subfolders. A set name shorter than four
    ''' characters skips the step entirely. Any failure while checking or listing ends the step
    ''' quietly.
    ''' </summary>
    Private Sub Process_DeleteFolder(ByRef qi As clsQueueItem)
        If qi.m_Result <> clsQueueItem.QueueItemResult.Complete Then Exit Sub
        If qi.m_bDeleteEmptySourceFolder = False Then Exit Sub
        If qi.m_strSetName.Length < 4 Then Exit Sub
        If qi.DifferentLocations() = False Then Exit Sub

        Try
            If Directory.Exists(qi.m_strSourceFolder) = False Then Exit Sub

        Catch ex As Exception
            ' Error, ignore
            Exit Sub
        End Try

        Dim strFiles() As String
        Try
            strFiles = Directory.GetFiles(qi.m_strSourceFolder)
            If strFiles.Length <> 0 Then
                Exit Sub
            End If
            strFiles = Nothing
            strFiles = Directory.GetDirectories(qi.m_strSourceFolder)
            If strFiles.Length <> 0 Then
                Exit Sub
            End If
        Catch ex As Exception
            'Probably access error, quit
            Exit Sub
        Finally
            strFiles = Nothing
        End Try

        'ok, we got all the way down to here. Must be ready to delete
        Try

            WorkerAddToLog(qi.SetDesc, "Deleting empty source folder """ & qi.m_strSourceFolder & """.", LogEventType.DeleteFolder)
            QueueWorker.ReportProgress(PROGRESSSTATE_STATUSTEXT, "Deleting empty source folder...")

            ' Non-recursive, so a file or folder that appears after the emptiness check makes the
            ' delete throw; that error is only logged.
            Directory.Delete(qi.m_strSourceFolder, False)
        Catch ex As Exception
            WorkerAddToLog(qi.SetDesc, "Error deleting empty folder. Description: " & ex.Message, frmMain.LogEventType.Error)
        End Try

    End Sub

    ''' <summary>
    ''' For a failed item whose locations differ, removes the destination folder only if
    ''' Process_DoMoving created it for this job. The delete is non-recursive, so a folder that
    ''' already holds moved files stays, and that error is ignored.
    ''' </summary>
    Private Sub Process_Cleanup(ByRef qi As clsQueueItem)
        If qi.m_Result <> clsQueueItem.QueueItemResult.Complete And qi.DifferentLocations() = True Then
            'We have both different locations and failure. if we have created the dest folder, delete it
            If qi.m_bDestinationFolderCreated = True And qi.m_strDestinationFolder.Length > 0 Then
                Try

                    If Directory.Exists(qi.m_strDestinationFolder) Then
                        WorkerAddToLog(qi.SetDesc, "Job failed. Attempting to delete destination folder created by job """ & qi.m_strDestinationFolder & """.", LogEventType.DeleteFolder)
                        Directory.Delete(qi.m_strDestinationFolder, False)
                    End If
                Catch ex As Exception
                    'OK, ignore
                End Try
            End If
        End If

    End Sub

#End Region

#Region "QueueWorker - Background Thread Messaging"
    ''' <summary>
    ''' Decodes the reports sent through QueueWorker.ReportProgress. ProgressPercentage is a message
    ''' code rather than a percentage, and UserState carries the payload, whose type depends on the
    ''' code: text for log and status messages, a Boolean for showing the bar, and a whole number
    ''' for the percentage codes. Any exception is shown in a message box instead of being passed
    ''' on.
    ''' </summary>
    Private Sub QueueWorker_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles QueueWorker.ProgressChanged
        Try
            If e.ProgressPercentage = PROGRESSSTATE_ADDTOLOG Then
                '0 = add to log
                Dim strstate As String = CStr(e.UserState)
                Dim strJobname As String = ""
                ' Log payloads look like "job<:>[TAG]text": "Set1<:>[ERROR]Disk full" gives job
                ' "Set1", type Error and text "Disk full". Because the position must be above
                ' zero, a missing or leading delimiter leaves the whole string as the text and the
                ' job name empty.
                Dim intDeliPos As Integer = strstate.IndexOf("<:>")
                If intDeliPos > 0 Then
                    strJobname = strstate.Substring(0, intDeliPos)
                    strstate = strstate.Substring(intDeliPos + 3)
                End If

                ' Each known tag is removed by cutting its own length, e.g. "[WARNING]" is 9
                ' characters. A message with no known tag is logged as Info with its text
                ' unchanged.
                Dim elogType As LogEventType = LogEventType.Info
                If strstate.StartsWith("[INFO]") Then
                    elogType = LogEventType.Info
                    strstate = strstate.Substring(6)
                ElseIf strstate.StartsWith("[WARNING]") Then
                    elogType = LogEventType.Warning
                    strstate = strstate.Substring(9)
                ElseIf strstate.StartsWith("[ERROR]") Then
                    elogType = LogEventType.Error
                    strstate = strstate.Substring(7)
                ElseIf strstate.StartsWith("[COPYFILE]") Then
                    elogType = LogEventType.CopyFile
                    strstate = strstate.Substring(PROGRESSSTATE_SETPARSCANNINGPCT)
                ElseIf strstate.StartsWith("[MOVEFILE]") Then
                    elogType = LogEventType.MoveFile
                    strstate = strstate.Substring(PROGRESSSTATE_SETPARSCANNINGPCT)
                ElseIf strstate.StartsWith("[DELETEFILE]") Then
                    elogType = LogEventType.DeleteFile
                    strstate = strstate.Substring(12)
                ElseIf strstate.StartsWith("[UNPACKFILE]") Then
                    elogType = LogEventType.UnpackFile
                    strstate = strstate.Substring(12)
                ElseIf strstate.StartsWith("[CREATEFOLDER]") Then
                    elogType = LogEventType.CreateFolder
                    strstate = strstate.Substring(14)
                ElseIf strstate.StartsWith("[DELETEFOLDER]") Then
                    elogType = LogEventType.DeleteFolder
                    strstate = strstate.Substring(14)
                ElseIf strstate.StartsWith("[SPAM]") Then
                    elogType = LogEventType.Spam
                    strstate = strstate.Substring(6)
                ElseIf strstate.StartsWith("[COMPLETE]") Then
                    elogType = LogEventType.Complete
                    strstate = strstate.Substring(PROGRESSSTATE_SETPARSCANNINGPCT)
                ElseIf strstate.StartsWith("[INCOMPLETE]") Then
                    elogType = LogEventType.Incomplete
                    strstate = strstate.Substring(12)
                ElseIf strstate.StartsWith("[STARTJOB]") Then
                    elogType = LogEventType.StartJob
                    strstate = strstate.Substring(PROGRESSSTATE_SETPARSCANNINGPCT)
                ElseIf strstate.StartsWith("[DESTNOTFOUND]") Then
                    elogType = LogEventType.DestNotFound
                    strstate = strstate.Substring(14)
                ElseIf strstate.StartsWith("[PAR]") Then
                    elogType = LogEventType.PAR
                    strstate = strstate.Substring(5)
                End If

                AddToLog(strJobname, strstate, elogType)
            ElseIf e.ProgressPercentage = PROGRESSSTATE_STATUSTEXT Then
                Dim strstate As String = CStr(e.UserState)
                ' A repeated status text leaves the label untouched instead of assigning the same
                ' value again.
                If lblStatus.Text = strstate Then
                    Exit Sub
                Else
                    lblStatus.Text = strstate
                End If
            ElseIf e.ProgressPercentage = PROGRESSSTATE_SHOWPROGRESSBAR Then
                ' The bar restarts at 0. The popup shows only when both the job's notify flag and
                ' the global popup setting are on.
                JobProgress.Value = 0
                JobProgress.Visible = True
                Dim bShowNotify As Boolean = CBool(e.UserState)
                If bShowNotify And g_Settings.m_bProgressNotifyPopup Then
                    m_Notify.ShowProgress()
                End If
            ElseIf e.ProgressPercentage = PROGRESSSTATE_SETUNPACKINGPCT Then
                'Percent complete
                Dim pctg As Integer = CInt(e.UserState)
                ' JobProgress.Value throws for a value outside the bar's range; the Catch below
                ' would show that in a message box.
                JobProgress.Value = pctg
                'Set the notify popupbox value
                m_Notify.SetProgressPct(pctg)
                m_Notify.SetProgressText("Unpacking file(s)...")
                NotifyIcon1.Text = "PAR Buddy - Unpacking: " & pctg.ToString & "%"
            ElseIf e.ProgressPercentage = PROGRESSSTATE_HIDEPROGRESSBAR Then
                ' Hides and resets the bar, sets the tray text back to a general processing
                ' message, and hides the popup progress. The moving, error and destination-check
                ' paths all send this code.
                JobProgress.Visible = False
                JobProgress.Value = 0
                NotifyIcon1.Text = "PAR Buddy - Processing..."
                m_Notify.HideProgress()
            ElseIf e.ProgressPercentage = PROGRESSSTATE_STARTUNPACKING Then
                'Start unpacking
                m_bQueueUnpacking = True
            ElseIf e.ProgressPercentage = PROGRESSSTATE_STOPPEDUNPACKING Then
                'stop unpacking
                m_bQueueUnpacking = False
            ElseIf e.ProgressPercentage = PROGRESSSTATE_SETMOVINGPCT Then
                'Percent complete
                Dim pctg As Integer = CInt(e.UserState)
                JobProgress.Value = pctg
                NotifyIcon1.Text = "PAR Buddy - Moving files: " & pctg.ToString & "%"
                'Set the notify popupbox value
                m_Notify.SetProgressPct(pctg)
                m_Notify.SetProgressText("Moving file(s)...")
            ElseIf e.ProgressPercentage = PROGRESSSTATE_SETCOPYINGPCT Then
                'Percent complete
                Dim pctg As Integer = CInt(e.UserState)
                JobProgress.Value = pctg
                NotifyIcon1.Text = "PAR Buddy - Copying files: " & pctg.ToString & "%"
                'Set the notify popupbox value
                m_Notify.SetProgressPct(pctg)
                m_Notify.SetProgressText("Copying file(s)...")
            ElseIf e.ProgressPercentage = PROGRESSSTATE_SETPARSCANNINGPCT Then
                'Percent complete
                Dim pctg As Integer = CInt(e.UserState)
                JobProgress.Value = pctg
                'Set the notify popupbox value
                m_Notify.SetProgressPct(pctg)
                m_Notify.SetProgressText("Scanning PAR file(s)...")
                NotifyIcon1.Text = "PAR Buddy - PAR Scan: " & pctg.ToString & "%"
            ElseIf e.ProgressPercentage = PROGRESSSTATE_SETPARREPAIRINGPCT Then
                'Percent complete
                Dim pctg As Integer = CInt(e.UserState)
                JobProgress.Value = pctg
                'Set the notify popupbox value
                m_Notify.SetProgressPct(pctg)
                m_Notify.SetProgressText("Repairing PAR file(s)...")
                NotifyIcon1.Text = "PAR Buddy - PAR Repair: " & pctg.ToString & "%"
            End If
        Catch ex As Exception
            ' Shows the error source and message in a box titled with this handler's name, then
            ' returns.
            MsgBox(ex.Source & ": " & ex.Message, MsgBoxStyle.OkOnly, "QueueWorker_ProgressChanged")
        End Try
    End Sub

#End Region


End Class
