' Holds the state of one set of PAR and target files found in a monitored folder as it moves from
' Monitoring towards one of the finished states. The Can functions decide which user actions the
' current state permits. The MakeDestination functions work out where the set's output goes, using
' the owning monitor's settings unless this set overrides them.
Option Strict On
Option Explicit On

Public Class clsParMonitorSet

    ''' <summary>
    ''' IsFinished treats the three Finished values as terminal; Processing blocks pausing,
    ''' destination changes and removal.
    ''' </summary>
    Enum SetState
        Monitoring = 0
        Ready = 1
        Processing = 2
        Retry = 3
        FinishedComplete = 4
        FinishedIncomplete = 5
        FinishedError = 6
    End Enum

    'Control properties
    Public m_strSetName As String = ""
    Public m_strAltDestination As String = ""
    Public m_strFolder As String = ""

    Public m_PARFiles As New clsParFilesArray
    Public m_TargetFiles As New clsParFilesArray

    Public m_dtLastFileChanges As Date = NullDate()
    Public m_dtLastCheck As Date = NullDate()
    Public m_dtDateTime As Date = NullDate()

    ''' <summary>
    ''' New sets start in Monitoring.
    ''' </summary>
    Public m_State As SetState = SetState.Monitoring

    'Misc properties
    Public m_Paused As Boolean = False

    'Retry properties
    Public m_bRetries As Integer = 0
    Public m_bRetryNow As Boolean = False
    Public m_dtLastTry As Date = NullDate()

    'Deleted property - so worker threads know when the parent monitor has been deleted
    Public m_bDeleted As Boolean = False

    'Temp vars for in-process sets
    Public m_strFinishedDestination As String = ""
    Public m_strNFOFilename As String = ""

    ''' <summary>
    ''' Stays Nothing until the set is queued, and GetResult then reports Unknown.
    ''' </summary>
    Public m_QueueItem As clsQueueItem = Nothing

    Public m_bAddedByWizard As Boolean = False
    Public m_strAltSubFolder As String = ""
    Public m_bDisableAutoClear As Boolean = False

    Public Function IsFinished() As Boolean
        If (m_State = SetState.FinishedComplete) Then Return True
        If (m_State = SetState.FinishedError) Then Return True
        If (m_State = SetState.FinishedIncomplete) Then Return True
        Return False
    End Function

    ''' <summary>
    ''' FinishedError and FinishedIncomplete sets can still be paused; only FinishedComplete and
    ''' Processing are refused.
    ''' </summary>
    Public Function CanTogglePause() As Boolean
        If (m_State = SetState.FinishedComplete) Then Return False
        If (m_State = SetState.Processing) Then Return False
        Return True
    End Function

    ''' <summary>
    ''' The job-action check comes first, so under any other action the set is refused whatever its
    ''' state.
    ''' </summary>
    Public Function CanSetDestination(ByRef mon As clsParMonitor) As Boolean
        'Only enabled for these actions
        If ((mon.m_Settings.m_Job_Actions = clsQueueItem.QueueItemAction.CheckRepairMove Or _
            mon.m_Settings.m_Job_Actions = clsQueueItem.QueueItemAction.CheckRepairUnpack) = False) Then Return False

        'Not for complete, error, or processing items
        If (m_State = SetState.FinishedComplete) Then Return False
        If (m_State = SetState.Processing) Then Return False
        Return True
    End Function

    ''' <summary>
    ''' A monitoring set qualifies once it has at least m_nMinPARsInSet PAR files, e.g. with a
    ''' minimum of 2 and one PAR file it is refused; otherwise only Ready, Retry, FinishedIncomplete
    ''' and FinishedError qualify.
    ''' </summary>
    Public Function CanRetry(ByRef mon As clsParMonitor) As Boolean
        'Allow if monitoring and at or above the set file limit
        If (m_State = SetState.Monitoring) Then
            If (m_PARFiles.Count() < mon.m_Settings.m_nMinPARsInSet) Then Return False
        Else
            If (m_State <> SetState.FinishedIncomplete) Then
                If (m_State <> SetState.FinishedError) Then
                    If (m_State <> SetState.Retry) Then
                        If (m_State <> SetState.Ready) Then Return False
                    End If
                End If
            End If
        End If
        Return True
    End Function

    Public Function CanRemove() As Boolean
        'Can generally remove whenever it's not processing
        If (m_State = SetState.Processing) Then Return False
        Return True
    End Function

    Public Sub CheckForNFO()
        'Only do this if we care about Monitoring and Retry states
        If (m_State <> SetState.Monitoring) Then
            If (m_State <> SetState.Retry) Then
                Exit Sub
            End If
        End If

        'Don't look for NFO if we already know about it
        If (m_strNFOFilename <> "") Then Exit Sub

        Try
            ' Looks only for a file named after the set with an .nfo extension in the set's
            ' folder, e.g. set name abc gives abc.nfo; on error the name stays empty, so a later
            ' call tries again.
            Dim strNFO As String = AddBackslash(m_strFolder) & m_strSetName & ".nfo"
            If (System.IO.File.Exists(strNFO) = True) Then m_strNFOFilename = strNFO

        Catch ex As Exception
            'Don't do/say anything
        End Try
    End Sub

    Public Function GetResult() As clsQueueItem.QueueItemResult
        If (m_QueueItem Is Nothing) Then Return (clsQueueItem.QueueItemResult.Unknown)
        Return (m_QueueItem.m_Result)
    End Function

    ''' <summary>
    ''' Builds an optional timestamp prefix plus the set name, optionally normalised, e.g. a
    ''' prefixed name looks like "yyyy-MM-dd HH.mm.ss abc".
    ''' </summary>
    Public Function MakeDestinationSubFolder(ByRef Mon As clsParMonitor) As String
        If (Mon.m_Settings.m_bCreateSubFolder = False) Then Return ("")

        Dim strSubFolder As String = ""

        If (Mon.m_Settings.m_bPrefixSubFolder = True) Then
            strSubFolder = Now.ToString("yyyy-MM-dd HH.mm.ss") & " "
        End If

        strSubFolder &= Me.m_strSetName
        If (Mon.m_Settings.m_bNormalizeFolderName = True) Then strSubFolder = NormalizeFolderName(strSubFolder, g_Settings.m_FolderNormalizerSuffixes, g_Settings.m_bFolderNormTrimCharsAfterNumber)

        ' The alternate subfolder replaces the prefix and normalisation, but only once subfolder
        ' creation is enabled.
        If (m_strAltSubFolder.Length > 0) Then strSubFolder = m_strAltSubFolder

        Return (strSubFolder)
    End Function

    ''' <summary>
    ''' Precedence is the set's alternate destination, then the monitor's destination, then the
    ''' set's own folder; a subfolder is appended only for CheckRepairMove or CheckRepairUnpack with
    ''' subfolder creation on.
    ''' </summary>
    Public Function MakeDestinationFolder(ByRef Mon As clsParMonitor, Optional ByVal strSubFolder As String = "") As String
        'If an alt. dest. was specified for this file set, use that instead
        If (m_strAltDestination.Length > 0) Then Return (AddBackslash(m_strAltDestination))

        Dim strFolder As String = AddBackslash(Mon.m_Settings.m_strDestination.Trim())
        ' When the monitor has no destination, output goes to the set's own folder.
        If (strFolder.Length = 0) Then strFolder = AddBackslash(Me.m_strFolder.Trim())

        If ((Mon.m_Settings.m_Job_Actions = clsQueueItem.QueueItemAction.CheckRepairMove) = False And _
            (Mon.m_Settings.m_Job_Actions = clsQueueItem.QueueItemAction.CheckRepairUnpack) = False) Then _
            Return (strFolder)
        If (Mon.m_Settings.m_bCreateSubFolder = False) Then Return (strFolder)

        ' A subfolder passed in is used as is, so a timestamped name computed once can be reused
        ' across calls.
        If (strSubFolder.Length = 0) Then strSubFolder = MakeDestinationSubFolder(Mon)
        strFolder = AddBackslash(strFolder & strSubFolder)
        Return (strFolder)
    End Function

End Class
