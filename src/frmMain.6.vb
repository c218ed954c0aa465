' Runs two stages on a finished queue item from the background worker: one collects related files
' by filename prefix and SFV listings, the other flags spam by matching filenames and RAR contents
' against wildcards. Both stages exit unless m_Result is Complete, and any failure sets it to
' Error, so a stage that fails makes the later gated stages skip. The spam check also scans
' m_RelatedFiles, so it sees related files only if the related-file search has already filled that
' list. GetRelatedFromSFV reads an SFV file and uses IsInsideFolder to check each entry, and
' GetPrimaryArchives keeps one opening archive per RAR set.
Imports System.IO

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "BackgroundWorker"
    ' ******************************************************************************
    Private Sub Process_FindRelatedFiles(ByRef qi As clsQueueItem)
        ' ******************************************************************************
        If qi.m_Result <> clsQueueItem.QueueItemResult.Complete Then Exit Sub
        ' Related-file collection is opt-in per queue item.
        If qi.m_bRelatedFiles = False Then Exit Sub
        ' Set names shorter than four characters are skipped, so a very short prefix never drives
        ' the directory search.
        If qi.m_strSetName.Length < 4 Then Exit Sub

        Dim alWildcards As ArrayList = Nothing

        Try
            ' Add files to list
            alWildcards = New ArrayList

            Dim bAggresive As Boolean = False
            Dim bLookInSFV As Boolean = False

            ' Use queue item settings, or general settings
            If qi.m_RelatedSettings Is Nothing Then
                ' Per-item related settings, when present, replace the wildcards and both flags
                ' together; the two sources are never mixed.
                Call CopyArrayList(g_Settings.m_RelatedWildcards, alWildcards)
                bAggresive = g_Settings.m_bRelatedAggressive
                bLookInSFV = g_Settings.m_bRelatedLookInSFV
            Else
                Call CopyArrayList(qi.m_RelatedSettings.m_Wildcards, alWildcards)
                bAggresive = qi.m_RelatedSettings.m_bAggressive
                bLookInSFV = qi.m_RelatedSettings.m_bLookInSFV
            End If

            ' With no wildcards nothing could qualify, so the whole stage is skipped, including
            ' the SFV lookup.
            If alWildcards.Count = 0 Then Exit Sub

            ' Add log entry
            Call WorkerAddToLog(qi.SetDesc, "Looking for related files.", frmMain.LogEventType.Info)
            ' Add status update
            Me.QueueWorker.ReportProgress(PROGRESSSTATE_STATUSTEXT, "Looking for related files...")

            Dim strFilename As String
            Dim bInWildcards As Boolean

            ' Get anything likely to be related
            Dim strMask As String = qi.m_strSetName
            If bAggresive Then
                ' In aggressive mode the prefix is replaced by whatever MakeAggresivePath returns
                ' before searching.
                strMask = MakeAggresivePath(strMask)
            End If
            Call WorkerAddToLog(qi.SetDesc, "Search for: " & strMask & "*.*", frmMain.LogEventType.Info)
            ' The mask is the prefix plus "*.*", searched in the source folder only; for set
            ' "Movie" it is "Movie*.*", which matches "Movie.nfo" and "Movie.part01.rar".
            Dim strFiles() As String = Directory.GetFiles(qi.m_strSourceFolder, strMask & "*.*", SearchOption.TopDirectoryOnly)

            For Each strFilename In strFiles
                bInWildcards = False
                ' Full paths are reduced to bare names because the primary and related lists are
                ' compared and filled by name.
                strFilename = GetFilenameOnly(strFilename)
                If strFilename <> "" Then

                    ' Check it's not already flagged as primary file
                    bInWildcards = CheckWildcards(strFilename, alWildcards)
                    ' A file counts as related only if it matches a wildcard, is not already a
                    ' primary file and is not yet in the related list.
                    If bInWildcards = True Then
                        If qi.m_PrimaryFiles.HasFile(strFilename) = False Then
                            ' Check it's not already added
                            If qi.m_RelatedFiles.HasFile(strFilename) = False Then
                                qi.m_RelatedFiles.Add(strFilename)
                            End If
                        End If
                    End If


                End If

            Next
            strFiles = Nothing

            ' Get files mentions in SFV
            If (bLookInSFV) Then
                ' The SFV path is built by plain concatenation, so m_strSourceFolder must already
                ' end with a separator.
                GetRelatedFromSFV(qi, qi.m_strSourceFolder & qi.m_strSetName & ".sfv")

                ' Check other related files
                For Each strFilename In qi.m_RelatedFiles.Items
                    If strFilename.ToLower.EndsWith(".sfv") Then
                        GetRelatedFromSFV(qi, qi.m_strSourceFolder & strFilename)
                    End If
                Next
                ' Check primary files
                For Each pfi As clsParFileInfo In qi.m_PrimaryFiles.Files
                    If pfi.m_strFilename.ToLower.EndsWith(".sfv") Then
                        GetRelatedFromSFV(qi, qi.m_strSourceFolder & pfi.m_strFilename)
                    End If
                Next
            End If

            Return
        Catch ex As Exception
            ' Marking the item as Error stops later stages that require a Complete result.
            qi.m_Result = clsQueueItem.QueueItemResult.Error
            qi.m_strResult = "Unexpected error occured checking for related files. Please see details."
            qi.m_strErrorDetails = ex.Source & " : " & ex.Message
            Call WorkerAddToLog(qi.SetDesc, "Unexpected error occured checking for related files: " & ex.Message, frmMain.LogEventType.Error)
        Finally
            alWildcards = Nothing
        End Try

    End Sub

    ' ******************************************************************************
    Private Sub GetRelatedFromSFV(ByRef qi As clsQueueItem, ByVal strFilename As String)
        ' ******************************************************************************
        Try
            If File.Exists(strFilename) = False Then Exit Sub

            ' The whole SFV is read into one string and then split into lines.
            Dim strSFV As String = File2String(strFilename, False, True)

            ' Remove blank lines (need unix style for linefeeds)
            strSFV = strSFV.Replace(vbCrLf, vbCr)

            Dim strLines() As String = Split(strSFV, vbCr)
            If strLines Is Nothing Then Exit Sub
            If strLines.Length = 0 Then Exit Sub

            Dim strLine As String
            For Each strLine In strLines
                strLine = strLine.Trim
                ' Ignore comments
                If strLine.StartsWith(";") = False Then

                    ' Trim off the crcsum (if one exists)
                    If strLine.Length > 9 AndAlso strLine.ToLower.EndsWith(".sfv") = False Then
                        strLine = strLine.Substring(0, strLine.Length - 9).Trim
                        ' Check the file exists, isn't already added and isn't a primary file
                        If File.Exists(qi.m_strSourceFolder & strLine) AndAlso IsInsideFolder(qi.m_strSourceFolder, qi.m_strSourceFolder & strLine) Then
                            If qi.m_PrimaryFiles.HasFile(strLine) = False Then
                                If qi.m_RelatedFiles.HasFile(strLine) = False Then
                                    qi.m_RelatedFiles.Add(strLine)

                                End If
                            End If
                        End If
                    End If
                End If

            Next
            strLines = Nothing

        Catch ex As Exception
        End Try
    End Sub

    ' ******************************************************************************
    Private Function IsInsideFolder(ByVal strFolder As String, ByVal strPath As String) As Boolean
        ' ******************************************************************************
        Try
            ' An empty folder resolves to the current directory, and both paths are made absolute
            ' before they are compared.
            Dim strBase As String = Path.GetFullPath(If(String.IsNullOrEmpty(strFolder), ".", strFolder))
            If Not strBase.EndsWith(Path.DirectorySeparatorChar.ToString()) Then
                ' The trailing separator stops "C:\data" from matching a sibling such as
                ' "C:\data2\x".
                strBase &= Path.DirectorySeparatorChar
            End If
            Dim strFull As String = Path.GetFullPath(strPath)
            ' The comparison ignores case, in line with file paths on Windows.
            Return strFull.StartsWith(strBase, StringComparison.OrdinalIgnoreCase)
        Catch ex As Exception
            ' A path that cannot be resolved is treated as outside the folder.
            Return False
        End Try
    End Function

    ' ******************************************************************************
    Private Sub Process_LookForSpam(ByRef qi As clsQueueItem)
        ' ******************************************************************************
        If qi.m_Result <> clsQueueItem.QueueItemResult.Complete Then Exit Sub
        ' Spam checking is opt-in per queue item.
        If qi.m_bAntiSpam = False Then Exit Sub

        Dim strError As String = ""
        Dim bSpamFound As Boolean

        Try
            bSpamFound = False
            ' The found list is cleared first, so running the check again does not pile up old
            ' hits.
            qi.m_SpamFilesFound.Clear()

            If qi.m_bIgnoreSpam Then
                ' Ignore any spam
                Call WorkerAddToLog(qi.SetDesc, "Ignoring spam.", frmMain.LogEventType.Info)
                ' When spam is ignored, the result and m_bContainsSpam stay untouched.
                Exit Sub
            End If

            ' Look for spam matching wildcards
            Call WorkerAddToLog(qi.SetDesc, "Looking for spam files...", frmMain.LogEventType.Info)

            For Each pfi As clsParFileInfo In qi.m_PrimaryFiles.Files
                If CheckWildcards(pfi.m_strFilename, g_Settings.m_AntiSpamWildcards) Then
                    Call WorkerAddToLog(qi.SetDesc, "Spam file detected: '" & pfi.m_strFilename & "'", frmMain.LogEventType.Spam)
                    ' Each hit adds one CR-terminated line, and these lines later become the error
                    ' details.
                    strError &= "'" & pfi.m_strFilename & "'" & vbCr
                    qi.m_SpamFilesFound.Add(pfi.m_strFilename)
                    bSpamFound = True
                End If
            Next

            For Each strFilename As String In qi.m_RelatedFiles.Items
                If CheckWildcards(strFilename, g_Settings.m_AntiSpamWildcards) Then
                    Call WorkerAddToLog(qi.SetDesc, "Spam file detected: '" & strFilename & "'", frmMain.LogEventType.Spam)
                    strError &= "'" & strFilename & "'" & vbCr
                    qi.m_SpamFilesFound.Add(strFilename)
                    bSpamFound = True
                End If
            Next

            ' Look into compressed content
            If g_Settings.m_bAntiSpamRAR Then
                ' Only one opening volume per RAR set is opened, so each multi-volume set is
                ' listed once.
                Dim alMainRARs As ArrayList = GetPrimaryArchives(qi)
                Dim rf As Decompressor = Nothing

                'Decompress RAR file and see what's inside
                For Each strArchive As String In alMainRARs
                    Try
                        rf = New Decompressor(qi.m_strSourceFolder & strArchive)
                        ' Check for spam in RAR list
                        Dim filename As String
                        For Each newfile As Decompressor.RAREntry In rf.RARFiles
                            filename = newfile.FileName
                            ' Entries stored with folder paths are cut to their names, so the
                            ' wildcards test names only.
                            If newfile.FileName.Contains("\") Then
                                filename = GetFilenameOnly(filename)
                            End If
                            If filename.Length > 0 Then
                                If CheckWildcards(filename, g_Settings.m_AntiSpamWildcards) Then
                                    Call WorkerAddToLog(qi.SetDesc, "Spam file detected in archive: '" & filename & "' in '" & strArchive & "'", frmMain.LogEventType.Spam)
                                    strError &= "'" & filename & "' in '" & strArchive & "'" & vbCr
                                    ' Hits inside archives are stored with the archive name in
                                    ' brackets, to set them apart from loose files.
                                    qi.m_SpamFilesFound.Add(filename & " (" & strArchive & ")")
                                    bSpamFound = True
                                End If
                            End If
                        Next
                        rf = Nothing
                    Catch ex As Exception
                        ' An archive that cannot be read is logged as a warning only; the other
                        ' archives are still checked and the item does not fail.
                        Call WorkerAddToLog(qi.SetDesc, "Error opening RAR file for anti-spam detection.", frmMain.LogEventType.Warning)
                    Finally
                        Try

                        Catch ex2 As Exception

                        End Try
                        rf = Nothing
                    End Try
                Next
                alMainRARs = Nothing
            End If

            If bSpamFound = True Then
                qi.m_bContainsSpam = True
                ' Any single hit, loose or inside an archive, fails the whole item.
                qi.m_Result = clsQueueItem.QueueItemResult.Error
                qi.m_strResult = "Spam file(s) detected in set or archive."
                qi.m_strErrorDetails = "Spam files detected:" & vbCr & vbCr & strError
                Call WorkerAddToLog(qi.SetDesc, "Spam file(s) detected in set or archive.", frmMain.LogEventType.Info)
            End If

        Catch ex As Exception
            ' Errors outside the per-archive handler fail the item and record the exception source
            ' and message.
            qi.m_Result = clsQueueItem.QueueItemResult.Error
            qi.m_strResult = "Unexpected error occured unpacking files. Please see details."
            qi.m_strErrorDetails = ex.Source & " : " & ex.Message
            Call WorkerAddToLog(qi.SetDesc, "Unexpected error occured unpacking files: " & ex.Message, frmMain.LogEventType.Error)
        End Try
    End Sub

    ' ******************************************************************************
    Private Function GetPrimaryArchives(ByRef qi As clsQueueItem) As ArrayList
        ' ******************************************************************************
        Dim alMainRARs As New ArrayList
        Dim bGood As Boolean = False
        For Each qifi As clsParFileInfo In qi.m_PrimaryFiles.Files
            ' Each primary file is tested with IsMainRAR against the source folder.
            bGood = IsMainRAR(qi.m_strSourceFolder, qifi.m_strFilename)
            If bGood Then
                ' Check a main RAR hasn't already been found
                If qifi.m_strFilename.EndsWith(".r01") Then
                    Dim strShort As String = qifi.m_strFilename.Substring(0, qifi.m_strFilename.Length - 4)
                    If qi.m_PrimaryFiles.HasFile(strShort & ".r00") OrElse _
                       qi.m_PrimaryFiles.HasFile(strShort & ".rar") Then
                        bGood = False
                    End If
                End If
            End If
            If bGood Then alMainRARs.Add(qifi.m_strFilename)
        Next
        ' The list may be empty, and the spam loop then opens no archive.
        GetPrimaryArchives = alMainRARs

    End Function

#End Region


End Class
