' Scans folders for files accepted by IsValidPAR2File, groups them into sets keyed by set name and
' folder, and moves each set towards the Ready state. Run drives one pass in a fixed order: new
' and reappeared files are picked up, each set checks its own NFO, sets whose PAR files have
' vanished are pruned, and quiet sets with enough files are marked Ready. Several monitors can be
' active at once. A file is claimed here only if no other active monitor already holds its set and
' no higher-priority monitor's rules match it. The folder list is built once, cached in
' m_arrCheckFolders and reused until Cleanup drops it.
Option Strict On
Option Explicit On 

Imports System
Imports System.IO
Imports System.Collections

Public Class clsParMonitor
    ''' <summary>
    ''' Run resets this at the start of each pass, and each step that catches an exception with a
    ''' message overwrites it, so only the last failing step's text survives; GetFolders and
    ''' _GetSubFolders swallow their errors without setting it.
    ''' </summary>
    Public m_strLastError As String = ""
    Public m_Settings As PARBuddyMonitorSettings = New PARBuddyMonitorSettings
    Public m_Sets As ArrayList = New ArrayList
    ''' <summary>
    ''' Run sets this both before and after a pass, so during a pass it holds the start time and
    ''' afterwards the finish time.
    ''' </summary>
    Public m_dtLastCheck As Date = NullDate()
    ''' <summary>
    ''' Cleared at the end of every Run; nothing else in this class reads it.
    ''' </summary>
    Public m_bManualCheck As Boolean = False

    ''' <summary>
    ''' Each entry ends with a backslash from AddBackslash. Nothing means the list is not built yet:
    ''' GetFolders fills it on first use, and Cleanup resets it so the next build uses the current
    ''' settings.
    ''' </summary>
    Private m_arrCheckFolders As ArrayList = Nothing

    ''' <summary>
    ''' The order matters. RemoveDeletedFiles runs after discovery, so a set created in this pass
    ''' survives only if its files still exist. CheckForReadySets runs last, so it sees the file
    ''' counts and change times updated by the earlier steps.
    ''' </summary>
    Public Sub Run(ByRef arrActiveMonitors As ArrayList)
        m_strLastError = ""

        m_dtLastCheck = Now()

        'check for new files
        CheckForNewFiles(arrActiveMonitors)

        'check for nfo
        CheckForNFO()

        'check for deleted files
        RemoveDeletedFiles()

        'check for ready sets
        CheckForReadySets()

        m_bManualCheck = False

        m_dtLastCheck = Now()
    End Sub

    ''' <summary>
    ''' Another monitor takes the set if it already tracks a set with this name and folder, whatever
    ''' its priority, or if its priority is strictly higher and its name and folder rules accept the
    ''' set. With equal priority, matching rules alone do not hand the set over. Example: this
    ''' monitor has priority 1 and another has priority 2 with matching wildcards and folder, so the
    ''' result is True and the file is skipped here.
    ''' </summary>
    Private Function HasOtherMatchingMonitor(ByRef arrActiveMonitors As ArrayList, ByVal strSetName As String, ByVal strPath As String) As Boolean
        Dim oMon As clsParMonitor
        For Each oMon In arrActiveMonitors
            If (Not oMon Is Me) Then
                If oMon.HasSet(strSetName, strPath) Then Return True
                If (oMon.m_Settings.m_nPriority > m_Settings.m_nPriority) Then
                    If (oMon.MatchMonitorRules(strSetName, strPath, True)) Then Return True
                End If
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' Rules are applied in order. A name shorter than the minimum fails outright. A hit on an
    ''' exclude wildcard rejects the name, and exclude beats include. If include wildcards exist,
    ''' the name must hit one; otherwise any name that is not excluded passes. Example: with a
    ''' minimum length of 3, the name "ab" returns False before any wildcard is checked.
    ''' </summary>
    Public Function MatchMonitorRules(ByVal strSetName As String, ByVal strPath As String, ByVal bCheckFolders As Boolean) As Boolean
        If (strSetName.Length < m_Settings.m_nMinSetNameLength) Then Return False

        Dim bMatch As Boolean = True

        If (m_Settings.m_FileExcludeWildcards.Count > 0) Then
            If (CheckWildcards(strSetName, m_Settings.m_FileExcludeWildcards)) Then bMatch = False
        End If
        If (bMatch) Then
            If (m_Settings.m_FileIncludeWildcards.Count > 0) Then
                bMatch = CheckWildcards(strSetName, m_Settings.m_FileIncludeWildcards)
            End If
        End If

        If (bMatch And bCheckFolders) Then
            GetFolders()
            ' ArrayList.Contains compares the strings exactly and is case-sensitive, so strPath
            ' must have the same form as the backslash-terminated cached entries.
            If (Not m_arrCheckFolders.Contains(strPath)) Then bMatch = False
        End If

        Return bMatch
    End Function

    ''' <summary>
    ''' After this, the next GetFolders call rescans the disk and rereads the folder settings.
    ''' </summary>
    Public Sub Cleanup()
        m_arrCheckFolders = Nothing
    End Sub

    ''' <summary>
    ''' Runs three phases: it refreshes sets added by the wizard from their own folders, scans the
    ''' monitored folders for new or changed files, and revives target files that have reappeared.
    ''' Any exception ends the rest of the pass for this step.
    ''' </summary>
    Private Sub CheckForNewFiles(ByRef arrActiveMonitors As ArrayList)
        Try
            Dim strFiles() As String
            'first look in sets added by the wizard
            Dim oSet As clsParMonitorSet
            Dim strPath As String
            Dim strFile As String
            Dim strShortFilename As String
            Dim strSetName As String
            Dim strMask As String
            Dim bMatch As Boolean

            bMatch = False
            ' Wizard sets ignore the monitor's folder rules and the auto-check setting. Paused and
            ' FinishedComplete sets are skipped. A file is added only when its set name equals the
            ' set's name, ignoring case.
            For Each oSet In m_Sets
                If (oSet.m_bAddedByWizard) Then
                    If (Not oSet.m_Paused) Then
                        If (oSet.m_State <> clsParMonitorSet.SetState.FinishedComplete) Then
                            strPath = oSet.m_strFolder
                            strMask = "*"

                            If (System.IO.Directory.Exists(strPath)) Then
                                strFiles = System.IO.Directory.GetFiles(strPath, strMask)
                                For Each strFile In strFiles
                                    If (IsValidPAR2File(strFile)) Then
                                        strShortFilename = GetFilenameOnly(strFile)
                                        strSetName = GetSetName(strShortFilename)
                                        If (strSetName.Length >= m_Settings.m_nMinSetNameLength) Then
                                            If (strSetName.ToUpper = oSet.m_strSetName.ToUpper) Then
                                                _AddFileToSet(oSet, strFile)
                                            End If
                                        End If
                                    End If
                                Next
                                strFiles = Nothing
                            End If
                        End If
                    End If
                End If
            Next

            ' Builds the folder list on first use; after that it is reused from the cache.
            GetFolders()

            For Each strPath In m_arrCheckFolders
                ' AddBackslash is applied again here so that entries always end in a separator
                ' before files are listed.
                strPath = AddBackslash(strPath.Trim)
                If (strPath <> "") Then
                    If (System.IO.Directory.Exists(strPath)) Then
                        Dim strParentPath As String
                        'check for par2 files
                        strFiles = System.IO.Directory.GetFiles(strPath, "*")
                        For Each strFile In strFiles
                            If (IsValidPAR2File(strFile)) Then
                                'get path part
                                strParentPath = GetPathOnly(strFile)

                                strShortFilename = GetFilenameOnly(strFile)
                                strSetName = GetSetName(strShortFilename)

                                'check if this is not part of an existing set
                                bMatch = True
                                ' A file whose set is already tracked here skips the rule and
                                ' ownership checks, so an existing set keeps collecting files even
                                ' if the rules would now reject it.
                                If (Not HasSet(strSetName, strParentPath)) Then
                                    bMatch = MatchMonitorRules(strSetName, strParentPath, False)
                                    If (bMatch) Then
                                        'check if there is another monitor that might be suitable
                                        If (HasOtherMatchingMonitor(arrActiveMonitors, strSetName, strParentPath)) Then
                                            bMatch = False
                                        End If
                                    End If
                                End If

                                ' When auto-check is off, GetSet returns Nothing for unknown sets
                                ' and the file is ignored; only existing sets receive it.
                                If (bMatch) Then
                                    'get set
                                    oSet = GetSet(strSetName, strParentPath)

                                    'if not in auto check mode and no set exists, return
                                    If (oSet Is Nothing) Then
                                        'check if auto check is on, else, return
                                        If (m_Settings.m_bAutoCheck) Then
                                            'create new set
                                            oSet = New clsParMonitorSet
                                            ' A new set starts in Monitoring, and its first file
                                            ' below sets m_dtLastFileChanges, which starts the
                                            ' quiet-time wait in CheckForReadySets.
                                            oSet.m_State = clsParMonitorSet.SetState.Monitoring
                                            oSet.m_strSetName = strSetName
                                            ' The folder stored is the scanned folder, while later
                                            ' lookups compare against the file's parent path.
                                            ' GetSet therefore finds this set again only when the
                                            ' two strings agree, ignoring case.
                                            oSet.m_strFolder = strPath
                                            m_Sets.Add(oSet)
                                        End If
                                    End If

                                    ' oSet is still Nothing here when auto-check is off and no set
                                    ' existed.
                                    If (Not oSet Is Nothing) Then
                                        If (Not oSet.m_Paused) Then
                                            _AddFileToSet(oSet, strFile)
                                        End If
                                    End If

                                End If
                            End If
                        Next
                        strFiles = Nothing
                    End If
                End If
            Next

            'now check for removed files
            Dim oFile As clsParFileInfo
            ' Revives target files in the states that can still change. When a file marked
            ' TargetMissing exists again, it goes back to TargetUnchecked. The set returns to
            ' Monitoring with its retries and last-try time cleared, and the wait restarts from
            ' the new change time.
            For Each oSet In m_Sets
                If (Not oSet.m_Paused) Then
                    If (oSet.m_State = clsParMonitorSet.SetState.Monitoring Or _
                        oSet.m_State = clsParMonitorSet.SetState.FinishedError Or _
                        oSet.m_State = clsParMonitorSet.SetState.FinishedIncomplete Or _
                        oSet.m_State = clsParMonitorSet.SetState.Retry) Then

                        For Each oFile In oSet.m_TargetFiles.Files
                            If oFile.m_strFilename.Length > 0 Then
                                If (oFile.m_Status = clsParFileInfo.FileStatus.TargetMissing) Then
                                    'check if file reappeared
                                    Try
                                        ' The folder is joined to the filename with no separator,
                                        ' so this relies on m_strFolder already ending in a
                                        ' backslash.
                                        If (System.IO.File.Exists(oSet.m_strFolder & oFile.m_strFilename)) Then
                                            oFile.m_Status = clsParFileInfo.FileStatus.TargetUnchecked
                                            oSet.m_dtLastFileChanges = Now()

                                            'if set was complete incomplete, put back to monitoring
                                            oSet.m_State = clsParMonitorSet.SetState.Monitoring
                                            oSet.m_dtLastTry = NullDate()
                                            oSet.m_bRetries = 0
                                        End If
                                    Catch ex As Exception
                                        Dim nTemp As Long = 0
                                    End Try
                                End If
                            End If
                        Next
                    End If
                End If
            Next

        Catch ex As Exception
            ' The message is stored, not rethrown, so the later steps of Run still execute.
            m_strLastError = "CheckForNewFiles Error: " & ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Records one PAR file in the set, or refreshes it, by size and last write time; any
    ''' difference counts as file activity. A set in Processing only has its m_dtLastCheck touched.
    ''' </summary>
    Private Sub _AddFileToSet(ByVal oSet As clsParMonitorSet, ByVal strFullFilename As String)
        oSet.m_dtLastCheck = Now()

        If (oSet.m_State = clsParMonitorSet.SetState.Processing) Then Exit Sub

        Dim oFileInfo As System.IO.FileInfo
        Dim strShortFilename As String = GetFilenameOnly(strFullFilename)
        Dim oPARFile As clsParFileInfo = oSet.m_PARFiles.GetFile(strShortFilename)
        Dim bChanges As Boolean = False
        Dim dtFile As Date = NullDate()
        Dim nSize As Long = -1
        Dim ex As Exception

        'get file date
        Try
            oFileInfo = New System.IO.FileInfo(strFullFilename)
            dtFile = oFileInfo.LastWriteTime
            nSize = oFileInfo.Length
        Catch ex
            ' If the file cannot be read, its size becomes -1, so an unreadable file differs from
            ' its stored size and counts as a change.
            dtFile = Nothing
            nSize = -1
        Finally
            oFileInfo = Nothing
        End Try

        If (Not IsNullDate(dtFile)) Then
            ' m_dtDateTime keeps the newest write time seen for any file in the set; IsTooOld
            ' measures age from it.
            If (IsNullDate(oSet.m_dtDateTime) = True OrElse dtFile > oSet.m_dtDateTime) Then
                oSet.m_dtDateTime = dtFile
            End If
        End If

        If (oPARFile Is Nothing) Then
            oPARFile = oSet.m_PARFiles.Add(strShortFilename, clsParFileInfo.FileStatus.PAR, False)
            oPARFile.m_Size = nSize
            oPARFile.m_DateTime = dtFile
            bChanges = True
        Else
            ' Checking both size and time catches files still being written: a file that grows
            ' between passes keeps moving m_dtLastFileChanges forward, which delays Ready.
            If (oPARFile.m_Size <> nSize OrElse oPARFile.m_DateTime <> dtFile) Then
                oPARFile.m_Size = nSize
                oPARFile.m_DateTime = dtFile
                bChanges = True
            End If
        End If

        ' Only a FinishedIncomplete set, or a Retry set that has already retried, is reopened.
        ' FinishedError and FinishedComplete sets keep their state even when files change.
        ' Clearing the retries and last-try time starts the retry cycle afresh.
        If (bChanges) Then
            oSet.m_dtLastFileChanges = Now()

            'if set was complete incomplete, put back to monitoring
            If ((oSet.m_bRetries > 0 AndAlso oSet.m_State = clsParMonitorSet.SetState.Retry) OrElse oSet.m_State = clsParMonitorSet.SetState.FinishedIncomplete) Then
                oSet.m_State = clsParMonitorSet.SetState.Monitoring
                oSet.m_dtLastTry = NullDate()
                oSet.m_bRetries = 0
            End If
        End If
    End Sub

    ''' <summary>
    ''' Each set handles its own NFO check; an exception from one set stops the remaining sets for
    ''' this pass.
    ''' </summary>
    Private Sub CheckForNFO()
        Try
            Dim oSet As clsParMonitorSet
            For Each oSet In m_Sets
                oSet.CheckForNFO()
            Next
        Catch ex As Exception
            m_strLastError = "CheckForNFO Error: " & ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Builds the folder list once. Root folders are trimmed, given a backslash, deduplicated and,
    ''' if enabled, expanded with subfolders. Folder wildcards then filter only entries that are not
    ''' roots, judging each one by its last folder name. On an exception the partly built list stays
    ''' cached until Cleanup.
    ''' </summary>
    Private Sub GetFolders()
        If (m_arrCheckFolders Is Nothing = False) Then Exit Sub

        Try
            m_arrCheckFolders = New ArrayList
            Dim strFolder As String = ""
            For Each strFolder In m_Settings.m_Folders
                strFolder = AddBackslash(strFolder.Trim)
                If (strFolder <> "") Then
                    If (m_arrCheckFolders.Contains(strFolder) = False) Then
                        m_arrCheckFolders.Add(strFolder)
                        If (m_Settings.m_bSubFolders) Then
                            _GetSubFolders(strFolder, m_arrCheckFolders, 0)
                        End If
                    End If
                End If
            Next

            'check wildcards
            If (m_Settings.m_FolderExcludeWildcards.Count > 0 OrElse m_Settings.m_FolderIncludeWildcards.Count > 0) Then
                ' Example: root "D:\News\" with subfolder "D:\News\tmp\" and exclude wildcard
                ' "tmp". The subfolder is removed, and the root is kept even if its own name
                ' matched. Removing a folder does not remove its subfolders, because each entry is
                ' judged on its own name.
                Dim bMatchParent As Boolean = False
                Dim n As Integer
                Dim bMatch As Boolean

                ' The loop runs backwards so that RemoveAt does not shift entries that have not
                ' been visited yet.
                For n = m_arrCheckFolders.Count - 1 To 0 Step -1
                    strFolder = CStr(m_arrCheckFolders(n))
                    bMatchParent = m_Settings.m_Folders.Contains(strFolder)
                    If (bMatchParent = False) Then
                        'extract last folder part only
                        strFolder = RemoveBackslash(strFolder)
                        Dim nPos As Integer = strFolder.LastIndexOfAny(PathSeparators)
                        ' An entry with no separator past the first character keeps nPos at zero
                        ' or below, so it is kept unfiltered.
                        If (nPos > 0) Then
                            strFolder = strFolder.Substring(nPos + 1).Trim
                            If (strFolder.Length > 0) Then
                                bMatch = True
                                If (m_Settings.m_FolderExcludeWildcards.Count > 0) Then
                                    If (CheckWildcards(strFolder, m_Settings.m_FolderExcludeWildcards)) Then bMatch = False
                                End If
                                If (bMatch) Then
                                    If (m_Settings.m_FolderIncludeWildcards.Count > 0) Then
                                        bMatch = CheckWildcards(strFolder, m_Settings.m_FolderIncludeWildcards)
                                    End If
                                End If
                                If (bMatch = False) Then
                                    m_arrCheckFolders.RemoveAt(n)
                                End If
                            End If
                        End If
                    End If
                Next
            End If
        Catch ex As Exception
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Depth is counted per call: GetFolders passes 0, so a root's children are level 1. A limit of
    ''' 0 or less means no limit. Example: with a limit of 2, children and grandchildren are added,
    ''' and the next call sees level 3 and exits.
    ''' </summary>
    Private Sub _GetSubFolders(ByVal strParentFolder As String, ByRef arrFolders As ArrayList, ByVal nLevel As Long)
        nLevel += 1
        If (m_Settings.m_nSubFolderLevels > 0 AndAlso nLevel > m_Settings.m_nSubFolderLevels) Then
            Exit Sub
        End If
        Dim strFolders() As String
        Dim strFolder As String = ""
        Try
            If (System.IO.Directory.Exists(strParentFolder) = False) Then Exit Sub
            strFolders = System.IO.Directory.GetDirectories(strParentFolder)
            For Each strFolder In strFolders
                strFolder = AddBackslash(strFolder.Trim)
                If (strFolder <> "") Then
                    ' The Contains check also stops recursion into a folder that is already
                    ' listed.
                    If (arrFolders.Contains(strFolder) = False) Then
                        arrFolders.Add(strFolder)
                        _GetSubFolders(strFolder, arrFolders, nLevel)
                    End If
                End If
            Next
        Catch ex As Exception
        Finally
            strFolders = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Only Monitoring sets with a known newest file time and a configured positive limit can be
    ''' too old. Example: with Hours set to 24 and the newest file 30 hours old, TotalHours is 30,
    ''' which is at least 24, so the result is True. An age type not handled below returns False.
    ''' The set's state is left unchanged.
    ''' </summary>
    Public Function IsTooOld(ByRef MonSet As clsParMonitorSet) As Boolean
        If (MonSet.m_State <> clsParMonitorSet.SetState.Monitoring OrElse IsNullDate(MonSet.m_dtDateTime) OrElse m_Settings.m_nMaxAgeValue <= 0 OrElse m_Settings.m_MaxAgeType = PARBuddyMonitorSettings.AgeType.None) Then Return False

        Dim oSpan As System.TimeSpan = Now() - MonSet.m_dtDateTime
        Select Case m_Settings.m_MaxAgeType
            Case PARBuddyMonitorSettings.AgeType.Minutes
                Return (oSpan.TotalMinutes >= m_Settings.m_nMaxAgeValue)
            Case PARBuddyMonitorSettings.AgeType.Hours
                Return (oSpan.TotalHours >= m_Settings.m_nMaxAgeValue)
            Case PARBuddyMonitorSettings.AgeType.Days
                Return (oSpan.TotalDays >= m_Settings.m_nMaxAgeValue)
        End Select
        Return False
    End Function

    ''' <summary>
    ''' Runs two passes. First it drops PAR entries whose file or folder is gone, or whose existence
    ''' check throws, in sets whose state can still change. Then any unpaused set left with no PAR
    ''' files is flagged deleted and removed, whatever its state.
    ''' </summary>
    Private Sub RemoveDeletedFiles()
        Try
            Dim oPARFile As clsParFileInfo
            Dim nIndex As Integer
            Dim oSet As clsParMonitorSet

            For Each oSet In m_Sets
                If (Not oSet.m_Paused) Then
                    If (oSet.m_State = clsParMonitorSet.SetState.Monitoring OrElse _
                        oSet.m_State = clsParMonitorSet.SetState.FinishedIncomplete OrElse _
                        oSet.m_State = clsParMonitorSet.SetState.FinishedError OrElse _
                        oSet.m_State = clsParMonitorSet.SetState.Retry) Then

                        If (oSet.m_PARFiles.Files.Count > 0) Then

                            ' The index counts down so that RemoveAt leaves the entries still to
                            ' visit in place.
                            nIndex = oSet.m_PARFiles.Count - 1
                            Do While nIndex >= 0
                                oPARFile = oSet.m_PARFiles.GetAt(nIndex)
                                Try
                                    If (System.IO.Directory.Exists(oSet.m_strFolder) = False Or _
                                        System.IO.File.Exists(oSet.m_strFolder & oPARFile.m_strFilename) = False) Then
                                        oSet.m_PARFiles.RemoveAt(nIndex)
                                        oSet.m_dtLastFileChanges = Now()
                                    End If
                                Catch ex As Exception
                                    ' A file whose existence cannot be checked is treated as
                                    ' deleted.
                                    oSet.m_PARFiles.RemoveAt(nIndex)
                                    oSet.m_dtLastFileChanges = Now()
                                End Try
                                nIndex -= 1
                            Loop
                        End If
                    End If
                End If
            Next

            ' This pass has no state check, so Processing and finished sets are also removed when
            ' their PAR list is empty; the m_bDeleted flag tells anyone still holding the object.
            For nIndex = m_Sets.Count - 1 To 0 Step -1
                oSet = CType(m_Sets(nIndex), clsParMonitorSet)
                If (Not oSet.m_Paused) Then
                    If (oSet.m_PARFiles.Count = 0) Then
                        oSet.m_bDeleted = True
                        m_Sets.RemoveAt(nIndex)
                    End If
                End If
            Next
        Catch ex As Exception
            m_strLastError = "RemoveDeletedFiles Error: " & ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' A set becomes Ready when it is Monitoring, unpaused, not too old, has enough PAR files and
    ''' has been quiet long enough since its last file change.
    ''' </summary>
    Private Sub CheckForReadySets()
        Try
            Dim oSet As clsParMonitorSet

            For Each oSet In m_Sets
                If (Not oSet.m_Paused) Then
                    If (IsTooOld(oSet) = False) Then
                        If (oSet.m_State = clsParMonitorSet.SetState.Monitoring) Then
                            If (oSet.m_PARFiles.Count >= m_Settings.m_nMinPARsInSet) Then
                                Dim oSpan As System.TimeSpan = Now() - oSet.m_dtLastFileChanges
                                ' Example: with a minimum of 2 PARs and a 5-minute wait, a set
                                ' with 3 PARs last changed 6 minutes ago becomes Ready. If it
                                ' changed 4 minutes ago, it stays Monitoring and is checked again
                                ' on the next Run.
                                If (oSpan.TotalMinutes >= m_Settings.m_nStartJobAfterMin) Then
                                    oSet.m_State = clsParMonitorSet.SetState.Ready
                                End If
                            End If
                        End If
                    End If
                End If
            Next
        Catch ex As Exception
            m_strLastError = "CheckForReadySets Error: " & ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Every set is flagged deleted before the list is emptied, whatever its state or pause flag.
    ''' </summary>
    Public Sub ClearSets()
        Dim oSet As clsParMonitorSet
        For Each oSet In m_Sets
            oSet.m_bDeleted = True
        Next
        m_Sets.Clear()
    End Sub

    ''' <summary>
    ''' Removes every set that is neither FinishedComplete nor FinishedError, including paused and
    ''' Processing sets. The loop runs backwards to keep RemoveAt indexes valid.
    ''' </summary>
    Public Sub ClearMonitoredSet()
        Dim n As Integer
        For n = m_Sets.Count - 1 To 0 Step -1
            Dim oSet As clsParMonitorSet = CType(m_Sets(n), clsParMonitorSet)
            'only delete active sets
            If (oSet.m_State <> clsParMonitorSet.SetState.FinishedComplete AndAlso oSet.m_State <> clsParMonitorSet.SetState.FinishedError) Then
                oSet.m_bDeleted = True
                m_Sets.RemoveAt(n)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Paused sets are counted, but sets judged too old by IsTooOld are not.
    ''' </summary>
    Public Function CountMonitoredSets() As Integer
        Dim nCount As Integer = 0
        Dim oSet As clsParMonitorSet
        For Each oSet In m_Sets
            If (IsTooOld(oSet) = False) Then
                If (oSet.m_State <> clsParMonitorSet.SetState.FinishedComplete AndAlso oSet.m_State <> clsParMonitorSet.SetState.FinishedError) Then
                    nCount += 1
                End If
            End If
        Next
        Return nCount
    End Function

    ''' <summary>
    ''' Counts both finished outcomes; CountCompleteSets counts only the successful one.
    ''' </summary>
    Public Function CountFinishedSets() As Integer
        Dim nCount As Integer = 0
        Dim oSet As clsParMonitorSet
        For Each oSet In m_Sets
            If (oSet.m_State = clsParMonitorSet.SetState.FinishedComplete Or oSet.m_State = clsParMonitorSet.SetState.FinishedError) Then
                nCount += 1
            End If
        Next
        Return nCount
    End Function

    Public Function CountCompleteSets() As Integer
        Dim nCount As Integer = 0
        Dim oSet As clsParMonitorSet
        For Each oSet In m_Sets
            If (oSet.m_State = clsParMonitorSet.SetState.FinishedComplete) Then
                nCount += 1
            End If
        Next
        Return nCount
    End Function

    ''' <summary>
    ''' With auto-check on, the monitor is always active. Otherwise it is active only when wizard
    ''' use is allowed and at least one set is still monitored.
    ''' </summary>
    Public Function IsActive() As Boolean
        If (m_Settings.m_bAutoCheck = False) Then
            If (m_Settings.m_bAllowInWizard = False OrElse CountMonitoredSets() <= 0) Then Return False
        End If
        Return True
    End Function

    Public Function HasActiveSets() As Boolean
        Return (m_Sets.Count > 0)
    End Function

    ''' <summary>
    ''' Chooses among three fixed indexes: one when inactive, one when active with monitored sets,
    ''' and one when active with none.
    ''' </summary>
    Public Function GetImageIndex() As Integer
        If (IsActive() = False) Then
            Return 13
        ElseIf (CountMonitoredSets() > 0) Then
            Return 14
        Else
            Return 12
        End If
    End Function

    ''' <summary>
    ''' Unlike CountMonitoredSets, FinishedError wizard sets count as active here; only
    ''' FinishedComplete and paused sets are excluded.
    ''' </summary>
    Public Function HasActiveWizardSets() As Boolean
        Dim oSet As clsParMonitorSet
        Dim nCount As Integer = 0
        For Each oSet In m_Sets
            If (oSet.m_State <> clsParMonitorSet.SetState.FinishedComplete AndAlso oSet.m_bAddedByWizard AndAlso Not oSet.m_Paused) Then Return True
        Next
        Return False
    End Function

    Public Function HasSet(ByVal strSetName As String, ByVal strPath As String) As Boolean
        Return (GetSet(strSetName, strPath) Is Nothing = False)
    End Function

    ''' <summary>
    ''' Name and folder are both compared ignoring case, and the first match wins. Paths are
    ''' compared as whole strings, so "D:\a\" and "D:\a" differ.
    ''' </summary>
    Public Function GetSet(ByVal strSetName As String, ByVal strPath As String) As clsParMonitorSet
        Dim oSet As clsParMonitorSet

        For Each oSet In m_Sets
            If (oSet.m_strSetName.ToLower = strSetName.ToLower AndAlso oSet.m_strFolder.ToLower = strPath.ToLower) Then
                Return oSet
            End If
        Next

        Return Nothing
    End Function

    ''' <summary>
    ''' Returns the number of sets removed. Only FinishedComplete sets with a queue item are
    ''' considered. In manual mode all of them are cleared; in auto mode each must pass the age
    ''' check and the optional file check below.
    ''' </summary>
    Public Function ClearFinishedCompleteSets(ByVal bAutoMode As Boolean, ByVal bOnlyIfSetFileDeleted As Boolean) As Long
        Dim nClearedCount As Integer = 0
        Dim i As Integer = 0
        Dim oSet As clsParMonitorSet
        Dim bClear As Boolean
        Dim ex As Exception

        bClear = False

        ' The loop runs backwards because matching sets are removed in place.
        For i = m_Sets.Count - 1 To 0 Step -1
            bClear = False
            oSet = CType(m_Sets(i), clsParMonitorSet)
            If oSet.m_State = clsParMonitorSet.SetState.FinishedComplete AndAlso oSet.m_QueueItem Is Nothing = False Then
                If (bAutoMode = False) Then
                    bClear = True
                Else
                    'check if not disabled for set
                    If (oSet.m_bDisableAutoClear = False AndAlso m_Settings.m_nAutoClearValue > 0 AndAlso m_Settings.m_AutoClearAgeType <> PARBuddyMonitorSettings.AgeType.None) Then
                        'check autoclear
                        Dim oSpan As System.TimeSpan = Now() - oSet.m_QueueItem.m_dtFinished
                        ' Age is measured from the queue item's finish time. Example: with Days
                        ' set to 3 and a finish 4 days ago, TotalDays is 4, which is at least 3,
                        ' so the set is cleared.
                        Select Case m_Settings.m_AutoClearAgeType
                            Case PARBuddyMonitorSettings.AgeType.Minutes
                                bClear = (oSpan.TotalMinutes >= m_Settings.m_nAutoClearValue)
                            Case PARBuddyMonitorSettings.AgeType.Hours
                                bClear = (oSpan.TotalHours >= m_Settings.m_nAutoClearValue)
                            Case PARBuddyMonitorSettings.AgeType.Days
                                bClear = (oSpan.TotalDays >= m_Settings.m_nAutoClearValue)
                        End Select
                    End If
                    'double check not to clear, if overwrite param is ignored
                    If (bClear And bOnlyIfSetFileDeleted) Then
                        ' If the set's top PAR file still exists, the set is kept and marked so
                        ' that later auto passes skip it. If the check throws, bClear stays True
                        ' and the set is cleared.
                        Try
                            If (System.IO.File.Exists(oSet.m_strFolder & oSet.m_PARFiles.FindTopFile)) Then
                                bClear = False
                                oSet.m_bDisableAutoClear = True
                            End If
                        Catch ex
                            Dim t As String = ""
                        End Try
                    End If

                End If
                If (bClear) Then
                    oSet.m_bDeleted = True
                    m_Sets.RemoveAt(i)
                    nClearedCount += 1
                End If
            End If
        Next

        Return nClearedCount
    End Function

End Class
