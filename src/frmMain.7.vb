' Post-processing steps for a queue item on the background worker: unpacking its RAR archives into
' a destination folder, flattening subfolders that the unpack created, and relaying unpack
' progress to the UI. Process_DoUnpacking runs only when the item is already Complete and its
' action is CheckRepairUnpack. It finds the primary archives, makes sure the destination is
' usable, builds a password list, unpacks each archive, then copies the remaining set and related
' files and optionally deletes the sources. It sets qi.m_bUnpackedSubFolder, which
' Process_DoDestinationFlatten reads, so unpacking must run before flattening. All UI updates go
' through QueueWorker.ReportProgress, and UnpackingProgress is attached to each decompressor's
' Unpacking event while that archive is being extracted.
Option Strict Off
Option Explicit On

Imports System.IO

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Takes its result from the queue item's own fields and records the outcome back into
    ''' qi.m_Result, m_strResult and m_strErrorDetails. Exceptions are caught at the end instead of
    ''' reaching the caller.
    ''' </summary>
    Private Sub Process_DoUnpacking(ByRef qi As clsQueueItem)
        '===========================
        ' Unpack RAR archives
        '===========================
        If qi.m_Result = clsQueueItem.QueueItemResult.Complete Then
            ' The action must be exactly CheckRepairUnpack. Any other action, such as
            ' CheckRepairMove, leaves the item untouched.
            If qi.m_Actions <> clsQueueItem.QueueItemAction.CheckRepairUnpack Then Exit Sub

            ' RARPasswords stays Nothing unless the retry password or the password lists supply at
            ' least one entry. The later password loop treats Nothing as "no passwords to try".
            Dim RARPasswords As ArrayList = Nothing
            Dim PrimaryArchives As ArrayList
            Dim dtStartTime As DateTime
            Dim RAR As Decompressor
            Dim lRARTotalFilesInSet As Integer
            Dim lRARTotalFiles As Integer

            Try
                WorkerAddToLog(qi.SetDesc, "Unpacking RAR file(s)", LogEventType.Info)
                QueueWorker.ReportProgress(PROGRESSSTATE_STATUSTEXT, "Unpacking RAR file(s)...")

                Dim strTestWriteError As String = ""
                ' When no primary archives are found, the result stays Complete either way. The
                ' item either switches to CheckRepairMove or gets an explanatory message. Because
                ' m_Actions changes, the flatten step later exits at its action check.
                PrimaryArchives = GetPrimaryArchives(qi)
                If PrimaryArchives.Count = 0 Then
                    If qi.m_bMoveIfUnpackNotPossible Then
                        qi.m_Actions = clsQueueItem.QueueItemAction.CheckRepairMove
                        WorkerAddToLog(qi.SetDesc, "No RAR file(s) found. Moving files instead.", LogEventType.Info)
                    Else
                        qi.m_strResult = "Complete. No RAR file(s) found - unpacking not performed."
                        WorkerAddToLog(qi.SetDesc, "No RAR file(s) found - unpacking not performed.", LogEventType.Info)
                    End If
                    PrimaryArchives = Nothing
                    Exit Sub
                End If

                ' An empty destination falls back to the source folder with a trailing backslash.
                ' The copy code below concatenates m_strDestinationFolder directly with file
                ' names, so a non-empty destination must already end with a separator.
                Dim strUnpackFolder As String = qi.m_strDestinationFolder.Trim
                If strUnpackFolder = "" Then strUnpackFolder = AddBackslash(qi.m_strSourceFolder)

                ' Check for existence of destination folder
                Try
                    ' A failure to create the folder is only logged here. The existence check that
                    ' follows decides whether to abort.
                    Try
                        If Not Directory.Exists(strUnpackFolder) Then
                            WorkerAddToLog(qi.SetDesc, "Creating destination folder """ & strUnpackFolder & """.", LogEventType.CreateFolder)
                            Directory.CreateDirectory(strUnpackFolder)
                            qi.m_bDestinationFolderCreated = True
                        End If
                    Catch exCreateFolder As Exception
                        WorkerAddToLog(qi.SetDesc, "Error creating destination folder: " & strUnpackFolder, LogEventType.Warning)
                    End Try

                    ' OrElse short-circuits, so TestWrite is not called when the folder is missing
                    ' or when test writes are disabled. In those cases strTestWriteError stays
                    ' empty and becomes empty error details.
                    If Not Directory.Exists(strUnpackFolder) OrElse (Not g_Settings.m_bDisableTestWrite AndAlso Not TestWrite(strUnpackFolder, strTestWriteError)) Then
                        qi.m_Result = clsQueueItem.QueueItemResult.Error
                        qi.m_strResult = "Destination folder/drive does not exist or cannot be written to at this time. Folder: " & strUnpackFolder
                        qi.m_strErrorDetails = strTestWriteError
                        ' m_bDestNotFound marks this particular failure separately from the
                        ' generic Error result set just above.
                        qi.m_bDestNotFound = True
                        WorkerAddToLog(qi.SetDesc, "Destination folder/drive does not exist or cannot be written to at this time. Folder: " & strUnpackFolder, LogEventType.DestNotFound)
                        QueueWorker.ReportProgress(PROGRESSSTATE_HIDEPROGRESSBAR, "")
                        Exit Sub
                    End If
                Catch exFolderExistence As Exception
                End Try

                ' Initialise background worked totals for files unpacked
                RAR = Nothing
                lRARTotalFilesInSet = 0
                lRARTotalFiles = 0

                ' Get a list of RAR passwords
                '  -- Check queue item list for passwords
                '  -- Follow by list of passwords in settings
                If g_Settings.m_bUseRARPasswordList OrElse qi.m_strRetryPassword.Length > 0 Then
                    ' Order of attempts: the retry password first, then the item's extra list,
                    ' then the global list from the settings.
                    RARPasswords = New ArrayList

                    ' Only test if password was specified in command switch
                    If qi.m_strRetryPassword.Length > 0 Then RARPasswords.Add(qi.m_strRetryPassword)

                    ' Only test if option was selected
                    If g_Settings.m_bUseRARPasswordList Then
                        If qi.m_ExtraRARPasswordList IsNot Nothing Then CopyArrayListEx(qi.m_ExtraRARPasswordList, RARPasswords, False, False)
                        CopyArrayListEx(g_Settings.m_RARPasswordList, RARPasswords, False, False)
                    End If

                    ' An empty list is turned back into Nothing, so later code needs only one
                    ' Nothing check.
                    If RARPasswords.Count = 0 Then RARPasswords = Nothing
                End If

                ' Unrar all primary archives
                For Each strPrimaryRAR As String In PrimaryArchives
                    Dim sRARPassword As String

                    ' Each archive has its own Try. Any failure marks the whole item as Error and
                    ' leaves the method, so later archives in PrimaryArchives are not unpacked.
                    Try
                        sRARPassword = ""
                        dtStartTime = Now

                        ' Instantiate decompressor
                        RAR = New Decompressor(String.Concat(qi.m_strSourceFolder, strPrimaryRAR))

                        ' Unpack archive
                        WorkerAddToLog(qi.SetDesc, "Unpacking """ & strPrimaryRAR & """ to """ & strUnpackFolder & """.", LogEventType.UnpackFile)
                        QueueWorker.ReportProgress(PROGRESSSTATE_STATUSTEXT, "Unpacking """ & strPrimaryRAR & """ to """ & strUnpackFolder & """...")
                        QueueWorker.ReportProgress(PROGRESSSTATE_SHOWPROGRESSBAR, qi.m_bNotify)
                        QueueWorker.ReportProgress(PROGRESSSTATE_STARTUNPACKING)
                        ' The handler is attached to each new decompressor and detached again on
                        ' both the success and the error path. This way only the current archive
                        ' drives the progress bar.
                        AddHandler RAR.Unpacking, AddressOf UnpackingProgress

                        Dim bUnpackedRAR As Boolean = False
                        ' The first attempt uses no password from the list. A "rar needs password"
                        ' message is the only error that is not rethrown immediately, and only
                        ' when a password list exists. Otherwise the error goes to the per-archive
                        ' catch.
                        Try
                            ' Set password based on detected password
                            If qi.m_bRARNeedsPassword AndAlso sRARPassword.Length > 0 Then
                                WorkerAddToLog(qi.SetDesc, "Using password to unpack archive """ & strPrimaryRAR & """...", LogEventType.Info)
                                RAR.SetPromptPassword(sRARPassword)
                            End If

                            ' Unpack archive
                            RAR.UnPackAll(strUnpackFolder)
                            bUnpackedRAR = True
                        Catch rex As Exception
                            If (rex.Message.ToLower.Contains("rar needs password")) Then
                                WorkerAddToLog(qi.SetDesc, "Archive unpack failed - Archive  """ & strPrimaryRAR & """ needs password...", LogEventType.Info)
                                ' The flag is stored on the queue item, so once set it stays True
                                ' for later archives of the same item.
                                qi.m_bRARNeedsPassword = True

                                ' One of the one of many known passwords - throw if password not supplied
                                If RARPasswords Is Nothing Then Throw rex
                            Else
                                Throw rex
                            End If
                        End Try

                        ' Unpack using passwords from the list
                        If Not bUnpackedRAR AndAlso qi.m_bRARNeedsPassword AndAlso RARPasswords IsNot Nothing Then
                            Dim strPassword As String = ""
                            ' Passwords are tried in list order. A "crc/password error" message
                            ' counts as a wrong password and moves on to the next entry, and any
                            ' other error is rethrown at once. Example: with three passwords,
                            ' failures at iLoop 0 and 1 continue, while a failure at iLoop 2
                            ' equals Count - 1 and rethrows.
                            For iLoop As Integer = 0 To RARPasswords.Count - 1
                                strPassword = RARPasswords.Item(iLoop)
                                Try
                                    ' Try to unpack rar with possible passwords
                                    WorkerAddToLog(qi.SetDesc, "Attempting to use password " & (iLoop + 1).ToString() & " for archive  """ & strPrimaryRAR & """...", LogEventType.Info)
                                    RAR.SetPromptPassword(strPassword)
                                    RAR.UnPackAll(strUnpackFolder)
                                    bUnpackedRAR = True

                                    sRARPassword = strPassword
                                    WorkerAddToLog(qi.SetDesc, "Password " & (iLoop + 1).ToString() & " seemed to match archive """ & strPrimaryRAR & """...", LogEventType.Info)
                                    QueueWorker.ReportProgress(PROGRESSSTATE_STATUSTEXT, "Password """ & strPassword & """ seemed to match archive """ & strPrimaryRAR & """...")
                                    Exit For
                                Catch rex As Exception
                                    ' Rethrow exception if error not password related
                                    If rex.Message.ToLower.Contains("crc/password error") Then
                                        QueueWorker.ReportProgress(PROGRESSSTATE_STATUSTEXT, "Password failed...")
                                        ' Throw if at end of loop - no passwords succeeded
                                        If iLoop = RARPasswords.Count - 1 Then
                                            WorkerAddToLog(qi.SetDesc, "No passwords were valid for archive """ & strPrimaryRAR & """", LogEventType.Error)
                                            Throw rex
                                        End If
                                    Else : Throw rex
                                    End If
                                End Try
                            Next
                        End If

                        ' See if we've unpacked to a sub-folder in the destination folder
                        If bUnpackedRAR AndAlso Not qi.m_bUnpackedSubFolder Then
                            ' An entry whose name contains a backslash means the archive created
                            ' subfolders. For example, "Sub\a.txt" sets the flag and "a.txt" does
                            ' not. The flag is only ever set to True here, and flattening depends
                            ' on it.
                            For Each strFile As Decompressor.RAREntry In RAR.RARFiles
                                If strFile.FileName.Contains("\") Then
                                    qi.m_bUnpackedSubFolder = True
                                End If
                            Next
                        End If

                        ' Get totals for reporting
                        lRARTotalFiles = RAR.RARTotalFiles
                        ' lRARTotalFiles holds the count for this archive alone, while
                        ' lRARTotalFilesInSet keeps a running total across all archives for the
                        ' final summary.
                        lRARTotalFilesInSet += lRARTotalFiles

                        ' Reset progress bar
                        QueueWorker.ReportProgress(PROGRESSSTATE_HIDEPROGRESSBAR, "")
                        QueueWorker.ReportProgress(PROGRESSSTATE_STOPPEDUNPACKING)

                        ' Done with this volume - dispose it and move on to next
                        RemoveHandler RAR.Unpacking, AddressOf UnpackingProgress
                        RAR = Nothing

                        ' Return time elapsed
                        Dim tsElapsed As TimeSpan = Now - dtStartTime

                        ' Done with the set
                        QueueWorker.ReportProgress(PROGRESSSTATE_HIDEPROGRESSBAR, "")
                        QueueWorker.ReportProgress(PROGRESSSTATE_STOPPEDUNPACKING)
                        WorkerAddToLog(qi.SetDesc, "Unpacking done. " & lRARTotalFiles.ToString() & " file(s) extracted. Elapsed time: " & tsElapsed.TotalSeconds.ToString("0.0000") & " second(s).", LogEventType.Info)
                        QueueWorker.ReportProgress(PROGRESSSTATE_STATUSTEXT, "Unpacking done. " & lRARTotalFiles.ToString() & " file(s) extracted.")
                    Catch ex As Exception
                        ' The handler removal has its own Try so that Close still runs even if the
                        ' removal fails.
                        If RAR IsNot Nothing Then
                            Try
                                RemoveHandler RAR.Unpacking, AddressOf UnpackingProgress
                            Catch exRE As Exception
                            End Try
                            RAR.Close()
                        End If
                        RAR = Nothing

                        ' Specific handling of error
                        qi.m_Result = clsQueueItem.QueueItemResult.Error
                        ' Leaving the method here skips the copy and delete stages, so the source
                        ' files stay in place after any unpack error.
                        qi.m_strResult = "Error unpacking RAR file """ & strPrimaryRAR & """. Please see details for more info."
                        qi.m_strErrorDetails = ex.Source & " : " & ex.Message
                        WorkerAddToLog(qi.SetDesc, "Error unpacking RAR file """ & strPrimaryRAR & """. " & ex.Source & " : " & ex.Message, LogEventType.Error)

                        ' Clean up progress bar
                        QueueWorker.ReportProgress(PROGRESSSTATE_HIDEPROGRESSBAR, "")
                        QueueWorker.ReportProgress(PROGRESSSTATE_STOPPEDUNPACKING)
                        Exit Sub
                    End Try
                Next

                ' Example: two archives extracting 10 and 5 files give "Complete. 15 file(s) in 2
                ' RAR set(s) extracted."
                qi.m_strResult = "Complete. " & lRARTotalFilesInSet.ToString & " file(s) in " & PrimaryArchives.Count.ToString() & " RAR set(s) extracted."

                '===========================
                ' Copy other related files
                '===========================
                If qi.DifferentLocations() Then
                    ' Copying runs only when qi.DifferentLocations() is true. Files that already
                    ' exist at the destination are never overwritten, both because of the
                    ' existence check and because File.Copy is called with overwrite set to False.
                    QueueWorker.ReportProgress(PROGRESSSTATE_STATUSTEXT, "Copying files...")

                    ' Copy set files that aren't PAR 2 or RAR files
                    For Each FileParInfo As clsParFileInfo In qi.m_PrimaryFiles.Files
                        ' PAR2 files and RAR volumes are skipped because the RAR content has just
                        ' been extracted. Only the other files of the set are copied.
                        If Not IsValidPAR2File(FileParInfo.m_strFilename) AndAlso Not IsRAR(qi.m_strSourceFolder, FileParInfo.m_strFilename) Then
                            Try
                                ' Copy other set files (should be none)
                                If Not System.IO.File.Exists(qi.m_strDestinationFolder & FileParInfo.m_strFilename) Then
                                    Try
                                        WorkerAddToLog(qi.SetDesc, "Copying set file """ & qi.m_strSourceFolder & FileParInfo.m_strFilename & """ to """ & qi.m_strDestinationFolder & """.", LogEventType.CopyFile)
                                        File.Copy(qi.m_strSourceFolder & FileParInfo.m_strFilename, qi.m_strDestinationFolder & FileParInfo.m_strFilename, False)
                                    Catch exCopy As Exception
                                        ' A copy failure is logged and the loop continues. The
                                        ' item's result is left as Complete.
                                        WorkerAddToLog(qi.SetDesc, "Error copying file: " & exCopy.Message, LogEventType.Error)
                                    End Try
                                End If
                            Catch exCopyOtherSetFile As Exception
                            End Try
                        End If
                    Next

                    ' Copy related files
                    For Each strFile As String In qi.m_RelatedFiles.Items
                        ' Related files follow the same rules: skip when the file already exists
                        ' at the destination, and log failures without stopping the loop.
                        Try
                            If Not System.IO.File.Exists(qi.m_strDestinationFolder & strFile) Then
                                Try
                                    WorkerAddToLog(qi.SetDesc, "Copying related file """ & qi.m_strSourceFolder & strFile & """ to """ & qi.m_strDestinationFolder & """.", LogEventType.CopyFile)
                                    File.Copy(qi.m_strSourceFolder & strFile, qi.m_strDestinationFolder & strFile, False)
                                Catch exCopyRF As Exception
                                    WorkerAddToLog(qi.SetDesc, "Error copying file: " & exCopyRF.Message, LogEventType.Error)
                                End Try
                            End If
                        Catch exCopyRelatedFile As Exception
                        End Try
                    Next
                End If

                '=============================
                ' Delete original input files
                '=============================
                If qi.m_bDeleteSourceFiles Then
                    ' Deletion is reached only after every archive has unpacked, because each
                    ' unpack error leaves the method earlier. The setting chooses between the
                    ' Recycle Bin and permanent deletion.
                    WorkerAddToLog(qi.SetDesc, "Deleting source files.", LogEventType.Info)
                    QueueWorker.ReportProgress(PROGRESSSTATE_STATUSTEXT, "Deleting source files...")
                    For Each FileParInfo As clsParFileInfo In qi.m_PrimaryFiles.Files
                        Try
                            If System.IO.File.Exists(qi.m_strSourceFolder & FileParInfo.m_strFilename) Then
                                Try
                                    If g_Settings.m_bUseRecycleBin Then
                                        WorkerAddToLog(qi.SetDesc, "Sending file """ & qi.m_strSourceFolder & FileParInfo.m_strFilename & """ to Recycle Bin.", LogEventType.DeleteFile)
                                        SendToRecycleBin(qi.m_strSourceFolder & FileParInfo.m_strFilename)
                                    Else
                                        WorkerAddToLog(qi.SetDesc, "Deleting file """ & qi.m_strSourceFolder & FileParInfo.m_strFilename & """.", LogEventType.DeleteFile)
                                        File.Delete(qi.m_strSourceFolder & FileParInfo.m_strFilename)
                                    End If
                                Catch exCopyDelete As Exception
                                    ' Delete failures are logged at Info level and do not change
                                    ' the item's result.
                                    WorkerAddToLog(qi.SetDesc, "Error deleting file: " & exCopyDelete.Message, LogEventType.Info)
                                End Try
                            End If
                        Catch exCopyDeleteOuterTry As Exception
                        End Try
                    Next

                    ' Delete related files
                    WorkerAddToLog(qi.SetDesc, "Deleting related files.", LogEventType.Info)
                    QueueWorker.ReportProgress(PROGRESSSTATE_STATUSTEXT, "Deleting related files...")
                    For Each strFile As String In qi.m_RelatedFiles.Items
                        Try
                            If System.IO.File.Exists(qi.m_strSourceFolder & strFile) Then
                                Try
                                    If g_Settings.m_bUseRecycleBin Then
                                        WorkerAddToLog(qi.SetDesc, "Sending file """ & qi.m_strSourceFolder & strFile & """ to Recycle Bin.", LogEventType.DeleteFile)
                                        SendToRecycleBin(qi.m_strSourceFolder & strFile)
                                    Else
                                        WorkerAddToLog(qi.SetDesc, "Deleting file """ & qi.m_strSourceFolder & strFile & """.", LogEventType.DeleteFile)
                                        File.Delete(qi.m_strSourceFolder & strFile)
                                    End If
                                Catch exDeleteRF As Exception
                                    WorkerAddToLog(qi.SetDesc, "Error deleting file: " & exDeleteRF.Message, LogEventType.Info)
                                End Try
                            End If
                        Catch exDeleteRelatedFile As Exception
                        End Try
                    Next
                End If

                PrimaryArchives = Nothing
            Catch exUnknown As Exception
                ' This catch handles failures outside the per-archive handling, for example from
                ' GetPrimaryArchives or while building the password list.
                qi.m_Result = clsQueueItem.QueueItemResult.Error
                qi.m_strResult = "Unexpected error occured unpacking files. Please see details."
                qi.m_strErrorDetails = exUnknown.Source & " : " & exUnknown.Message
                WorkerAddToLog(qi.SetDesc, "Unexpected error occured unpacking files: " & exUnknown.Message, LogEventType.Error)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Moves every file below a subfolder of the destination up to the destination root, then
    ''' deletes top-level folders that are left empty.
    ''' </summary>
    Private Sub Process_DoDestinationFlatten(ByRef qi As clsQueueItem)
        '=================================
        ' Perform folder flattening
        '=================================
        If qi.m_Result = clsQueueItem.QueueItemResult.Complete Then
            If qi.m_Actions <> clsQueueItem.QueueItemAction.CheckRepairUnpack Then Exit Sub
            If Not qi.m_bFlattenDestinationAfterUnpack Then Exit Sub
            If Not qi.m_bUnpackedSubFolder Then Exit Sub
            ' All four checks must pass. The CheckRepairUnpack and m_bUnpackedSubFolder checks tie
            ' this step to a successful run of Process_DoUnpacking.
            If Not qi.DifferentLocations() Then Exit Sub

            Dim strFiles As String() = Nothing
            Dim strFolders As String() = Nothing

            Try
                ' Flatten destination folder(s)
                If Directory.Exists(qi.m_strDestinationFolder) Then
                    Try
                        ' Grab a list of sub-folders
                        strFolders = Directory.GetDirectories(qi.m_strDestinationFolder, "*.*", SearchOption.TopDirectoryOnly)
                        ' With no subfolders there is nothing to flatten. Exit Sub inside the Try
                        ' still runs the Finally block.
                        If strFolders.Length = 0 Then Exit Sub

                        WorkerAddToLog(qi.SetDesc, "Flattening destination folder """ & qi.m_strDestinationFolder & """.", LogEventType.Info)
                        ' The listing is recursive and includes files already in the root. The
                        ' separator test below leaves those root files in place.
                        strFiles = Directory.GetFiles(qi.m_strDestinationFolder, "*.*", SearchOption.AllDirectories)

                        ' Move files
                        Dim lFilesMoved As Long = 0
                        For Each strFile As String In strFiles
                            ' The path is made relative to the destination. Example: destination
                            ' "D:\Out\" and file "D:\Out\Sub\a.txt" give "Sub\a.txt", which
                            ' contains a separator, so the file moves to "D:\Out\a.txt".
                            ' "D:\Out\b.txt" gives "b.txt" and stays where it is.
                            Dim strRootFile As String = strFile.Substring(qi.m_strDestinationFolder.Length)
                            If strRootFile.IndexOfAny(PathSeparators) >= 0 Then
                                strRootFile = OnlyFilename(strRootFile)

                                strRootFile = qi.m_strDestinationFolder & OnlyFilename(strRootFile)
                                ' A name clash with a file already in the root is resolved by
                                ' MakeSuffixFilename. If that call returns an empty string, the
                                ' length check leaves the file where it is.
                                If File.Exists(strRootFile) Then strRootFile = MakeSuffixFilename(strRootFile)

                                If strRootFile.Length > 0 Then
                                    WorkerAddToLog(qi.SetDesc, "Moving file """ & strFile & """ to """ & qi.m_strDestinationFolder & """.", LogEventType.MoveFile)
                                    ' If a move throws, control jumps to the exFlatten catch. The
                                    ' remaining moves and the folder cleanup are then abandoned.
                                    File.Move(strFile, strRootFile)
                                    lFilesMoved += 1
                                End If
                            End If
                        Next
                        strFiles = Nothing

                        ' The top-level folders are listed again after the moves. A folder that
                        ' still holds any file, for example one whose move was skipped, is kept
                        ' and a warning is logged.
                        strFolders = Directory.GetDirectories(qi.m_strDestinationFolder, "*.*", SearchOption.TopDirectoryOnly)
                        For Each strFolder As String In strFolders
                            ' Check if folder contains files - skip if so
                            strFiles = Directory.GetFiles(strFolder, "*.*", SearchOption.AllDirectories)
                            If strFiles.Length > 0 Then
                                WorkerAddToLog(qi.SetDesc, "WARNING: Folder """ & strFolder & """ still contains files - not deleted.", LogEventType.Warning)
                            Else
                                ' Delete folder
                                WorkerAddToLog(qi.SetDesc, "Deleting folder """ & strFolder & """.", LogEventType.DeleteFolder)
                                ' The recursive delete also removes any empty nested folders
                                ' inside this top-level folder.
                                Directory.Delete(strFolder, True)
                            End If
                        Next
                        strFolders = Nothing

                        WorkerAddToLog(qi.SetDesc, "Finished flattening destination folder. " & lFilesMoved.ToString() & " file(s) moved.", LogEventType.Info)
                    Catch exFlatten As Exception
                        ' A flattening failure is only logged as a warning. qi.m_Result stays
                        ' Complete.
                        WorkerAddToLog(qi.SetDesc, "WARNING: Error occured while flattening destination folder: " & _
                            qi.m_strDestinationFolder & "  ERROR: " & exFlatten.Message, LogEventType.Warning)
                        Exit Sub
                    End Try
                End If

            Finally
                strFiles = Nothing
                strFolders = Nothing
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Handler for the decompressor's Unpacking event. It turns byte counts into a whole percentage
    ''' for the progress bar.
    ''' </summary>
    Sub UnpackingProgress(ByVal fTotalSize As Long, ByVal fUnpackedSize As Long, ByRef Disposition As Decompressor.RarDisposition)
        Try
            ' Events with nothing unpacked yet are ignored.
            If fUnpackedSize = 0 Then Exit Sub
            ' With Option Strict Off the division produces a Double, which is rounded on
            ' conversion to Integer. Example: 1,500 of 4,000 bytes gives 37.5, which becomes 38. A
            ' zero total with a non-zero unpacked size overflows the conversion and ends up in the
            ' catch.
            Dim iPercentComplete As Integer = (fUnpackedSize / fTotalSize * 100)
            ' The result is clamped to 0-100 so the progress bar never receives an out-of-range
            ' value.
            If iPercentComplete < 0 Then iPercentComplete = 0
            If iPercentComplete > 100 Then iPercentComplete = 100
            QueueWorker.ReportProgress(PROGRESSSTATE_SETUNPACKINGPCT, iPercentComplete)
        Catch exProgress As Exception
            ' Any failure here is passed to SELROZAThrowException, tagged with this method's name.
            SELROZAThrowException("[UnpackingProgress]", "UnpackingProgress error.", "", exProgress)
        End Try
    End Sub

End Class
