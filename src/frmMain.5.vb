' Runs the external PAR application on a queued PAR2 file, turns its text output into a result for
' the queue item, and joins split target parts so a set can be checked again. Process_PAR checks
' that the tool and the PAR2 file exist. It then runs the tool in one of two modes: a helper
' script that writes to a temp file, or a hidden process with redirected output. It parses the
' output into per-file statuses, block counts and an overall result. Process_DoJoin runs after a
' repair pass and rebuilds missing targets from numbered parts. A True result tells the caller the
' set must be processed again. The two routines share the queue item's file list and the form's
' m_strPar* fields with the worker's progress reporting.
Option Strict On
Option Explicit On

Imports PARBuddy.clsQueueItem
Imports System.IO
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form


    'PAR status

    Private Sub Process_PAR(ByRef qi As clsQueueItem)
        ' Stays empty unless the temp-file mode builds a name, so the Finally block can tell
        ' whether there is an output file to delete.
        Dim strPARTempFile As String = ""
        Dim procPAR As Process = Nothing
        Dim nExitCode As Integer = 0

        ' These form-level fields are shared with progress reporting and the output handler, so
        ' they are cleared at the start and again in Finally. This keeps values from an earlier
        ' item from leaking into this one.
        m_strParStatus = ""
        m_strParAction = ""
        m_strParSetname = ""
        m_strParOutput = ""
        ' Both values are reset even on early return, so a failed item never carries tool output
        ' from a previous run.
        qi.m_strPARApp = ""
        qi.m_strPAROutput = ""
        procPAR = Nothing
        ' The mode is read once, so the launch branch, the temp-file setup and the error handler
        ' all agree even if the setting changes while the tool runs.
        Dim bUseStaticPARFiles As Boolean = g_Settings.m_bUseOldPARProcessing
        Try

            'Check PAR app
            qi.m_strPARApp = g_Settings.m_strPARApplication
            ' An empty setting falls back to the default executable name. The name is always
            ' resolved relative to g_strRootPath, so the setting is a file name, not a full path.
            If qi.m_strPARApp.Length = 0 Then
                qi.m_strPARApp = "par2.exe"
            End If

            Try
                If Not File.Exists(g_strRootPath & qi.m_strPARApp) Then
                    qi.m_Result = QueueItemResult.Error
                    qi.m_strResult = "PAR application not found. See details"
                    qi.m_strErrorDetails = "PAR application was now found: " & vbCrLf & g_strRootPath & qi.m_strPARApp
                    WorkerAddToLog(qi.SetDesc, "PAR application was now found: " & vbCrLf & g_strRootPath & qi.m_strPARApp, LogEventType.Error)
                    Return
                End If
            Catch ex As Exception
                qi.m_Result = QueueItemResult.Error
                qi.m_strResult = "Error checking for PAR application. See details."
                qi.m_strErrorDetails = ex.Message
                WorkerAddToLog(qi.SetDesc, "Error checking for PAR application. Please see details for further info.", LogEventType.Error)
            End Try

            'Update status
            Dim strActionText As String = ""
            ' Anything other than CheckOnly counts as check-and-repair, both here and when the
            ' tool argument is chosen below.
            If qi.m_Actions = QueueItemAction.CheckOnly Then
                strActionText = "Checking"
            Else
                strActionText = "Checking and repairing"
            End If
            WorkerAddToLog(qi.SetDesc, strActionText & " """ & qi.SetDesc() & """.", LogEventType.PAR)
            m_strParStatus = strActionText & " """ & qi.SetDesc() & """"

            'Report progress
            QueueWorker.ReportProgress(PROGRESSSTATE_STATUSTEXT, m_strParStatus & "...")

            If bUseStaticPARFiles Then

                'Use temp files
                Try
                    ' AddBackslash makes sure the folder ends in a separator, so the file name can
                    ' be appended directly.
                    Dim strTempFolder As String = AddBackslash(Environment.GetEnvironmentVariable("TEMP"))
                    If Not Directory.Exists(strTempFolder) Then
                        WorkerAddToLog(qi.SetDesc, "Creating temp folder: " & strTempFolder, LogEventType.CreateFolder)
                        Directory.CreateDirectory(strTempFolder)
                    End If
                    ' The timestamp goes down to ten-thousandths of a second, so runs started
                    ' close together get separate output files.
                    strPARTempFile = strTempFolder & "PAR2_Output_" + Now.ToString("yyyyMMddHHmmssffff") + ".out"
                Catch ex As Exception
                    qi.m_Result = QueueItemResult.Error
                    qi.m_strResult = "Error checking or creating temp folder. See details."
                    qi.m_strErrorDetails = "Error getting temp files." + vbCrLf + vbCrLf + "PAR Buddy may have insufficient permissions to create or access the temp folder." _
                        + vbCrLf + vbCrLf + "Details: " & ex.Message
                    WorkerAddToLog(qi.SetDesc, "Error getting temp files. Please see details for further info.", LogEventType.Error)
                    Return
                End Try

            End If

            'Check PAR file exists still
            Try
                ' The file may have been moved or deleted while the item sat in the queue, so it
                ' is checked again just before the tool runs.
                If Not File.Exists(qi.m_strFilename) Then
                    qi.m_Result = QueueItemResult.Error
                    qi.m_strResult = "PAR2 file does no long exist or have been moved/renamed: " & qi.m_strFilename
                    WorkerAddToLog(qi.SetDesc, "PAR2 file does no long exist or have been moved/renamed: " & qi.m_strFilename, LogEventType.Error)
                    Return
                End If
            Catch ex As Exception
                qi.m_Result = QueueItemResult.Error
                qi.m_strResult = "Unexpected error checking for PAR2 file: " & ex.Message
                WorkerAddToLog(qi.SetDesc, "Unexpected error checking for PAR2 file: " & ex.Message, LogEventType.Error)
                Return
            End Try

            'Get actions into text
            Dim strPARActions As String = ""
            ' Only one letter goes to the tool as its first argument: "v" to verify for CheckOnly,
            ' otherwise "r" to repair.
            If qi.m_Actions = QueueItemAction.CheckOnly Then
                strPARActions = "v"
            Else
                strPARActions = "r"
            End If

            'Start PAR process
            Dim lPARExitCode As Integer = 0
            If bUseStaticPARFiles Then

                'File instead of events 
                Try
                    ' Removes any leftover file with the same name. Failure is ignored because the
                    ' file usually does not exist.
                    File.Delete(strPARTempFile)
                Catch
                End Try
                ' The helper script gets four quoted arguments: the tool path, the action letter,
                ' the PAR2 file and the temp output path. The tool's output is later read back
                ' from that temp path.
                Dim strPARFullCommand As String = """" & g_strRootPath & "parbuddy.cmd"" """ & g_strRootPath & qi.m_strPARApp & """ " & strPARActions & " """ & _
                    qi.m_strFilename & """ """ & strPARTempFile & """"
                WorkerAddToLog(qi.SetDesc, "Starting PAR application """ & qi.m_strPARApp & """ (old method).", LogEventType.Info)
                Dim dtPARStart As Date = Now
                ' Shell is called with Wait set to True, so the worker thread blocks here until
                ' the script finishes. The window is hidden.
                lPARExitCode = Microsoft.VisualBasic.Shell(strPARFullCommand, vbHide, True)
                Dim ts As TimeSpan = (Now - dtPARStart)
                Me.WorkerAddToLog(qi.SetDesc, "PAR application finished. Elapsed time: " & ts.TotalSeconds.ToString("0.0000") & " second(s).", LogEventType.Info)
                m_strParAction = ""

                QueueWorker.ReportProgress(PROGRESSSTATE_STATUSTEXT, m_strParStatus & "...")

                'Get output
                qi.m_strPAROutput = File2String(strPARTempFile, True, True).Replace(vbLf, "")
                Try
                    File.Delete(strPARTempFile)
                    ' Clearing the name after a successful delete stops Finally from trying to
                    ' delete the file a second time.
                    strPARTempFile = ""
                Catch ex2 As Exception

                End Try

            Else

                'Events
                QueueWorker.ReportProgress(PROGRESSSTATE_SHOWPROGRESSBAR, qi.m_bNotify)
                ' m_strParOutput is cleared before the process starts and read after it exits.
                ' Whatever collects in it in between is taken as this run's output.
                m_strParOutput = ""
                m_strParSetname = qi.m_strSetName
                WorkerAddToLog(qi.SetDesc, "Starting PAR application """ & qi.m_strPARApp & """.", LogEventType.Info)
                Dim dtPARStart As Date = Now
                procPAR = New Process
                ' Redirecting standard output requires UseShellExecute to be False. The working
                ' directory is set to the tool's folder.
                procPAR.StartInfo.UseShellExecute = False
                procPAR.StartInfo.FileName = g_strRootPath & qi.m_strPARApp
                procPAR.StartInfo.Arguments = strPARActions & " """ & qi.m_strFilename & """"
                procPAR.StartInfo.RedirectStandardOutput = True
                procPAR.StartInfo.WindowStyle = ProcessWindowStyle.Hidden
                procPAR.StartInfo.CreateNoWindow = True
                procPAR.StartInfo.WorkingDirectory = g_strRootPath
                procPAR.EnableRaisingEvents = True
                ' The handler is attached before Start so that no early output line is missed.
                AddHandler procPAR.OutputDataReceived, AddressOf ParProcess_OutputDataReceived
                ' PriorityClass can only be set on a running process, so the priority is applied
                ' after Start. The Default option leaves it untouched.
                procPAR.Start()

                'Set process priority
                Select Case g_Settings.m_PARPriority
                    Case PARProcessPriority.Default
                        'no change

                    Case PARProcessPriority.High
                        procPAR.PriorityClass = ProcessPriorityClass.High

                    Case PARProcessPriority.BelowNormal
                        procPAR.PriorityClass = ProcessPriorityClass.BelowNormal

                    Case PARProcessPriority.AboveNormal
                        procPAR.PriorityClass = ProcessPriorityClass.AboveNormal

                    Case PARProcessPriority.Normal
                        procPAR.PriorityClass = ProcessPriorityClass.Normal

                End Select
                ' Asynchronous line reading starts only after Start. Each line is then delivered
                ' through OutputDataReceived.
                procPAR.BeginOutputReadLine()
                ' When output is read asynchronously, the parameterless WaitForExit also waits for
                ' the redirected stream to finish. This means the collected output is complete
                ' when it is copied below.
                procPAR.WaitForExit()
                nExitCode = procPAR.ExitCode
                ' The handler is detached and the process released before the output is used. The
                ' catch block repeats the detach in case an exception is thrown earlier.
                procPAR.EnableRaisingEvents = False
                RemoveHandler procPAR.OutputDataReceived, AddressOf ParProcess_OutputDataReceived
                procPAR.Dispose()
                procPAR = Nothing
                Dim ts As TimeSpan = (Now - dtPARStart)
                Me.WorkerAddToLog(qi.SetDesc, "PAR application finished. Elapsed time: " & ts.TotalSeconds.ToString("0.0000") & " second(s).", LogEventType.Info)
                m_strParAction = ""
                m_strParSetname = ""

                'Report progress
                QueueWorker.ReportProgress(PROGRESSSTATE_STATUSTEXT, m_strParStatus & "...")

                'Remove progress field
                QueueWorker.ReportProgress(PROGRESSSTATE_HIDEPROGRESSBAR, qi.m_bNotify)

                ' The output is moved into the queue item and the shared field is cleared, so the
                ' next item starts empty.
                qi.m_strPAROutput = m_strParOutput
                m_strParOutput = ""

            End If

            'Check for Errors
            If qi.m_strPAROutput = "" Then
                qi.m_Result = QueueItemResult.Error
                qi.m_strResult = "PAR result was not created or file could not be opened!"
                WorkerAddToLog(qi.SetDesc, "PAR result was not created or file could not be opened!", LogEventType.Error)
                Return
            Else

                'Start processing output
                qi.m_Result = QueueItemResult.Unknown
                qi.m_strResult = ""
                Dim strBlocks As String = ""
                Dim strBlocks2 As String = ""
                Dim strExcerpt As String = ""
                Dim astrLine() As String = Split(qi.m_strPAROutput, vbCr)

                'Get range of the last output lines
                Dim i As Integer
                Dim nIndexStart As Integer
                Dim nIndexEnd As Integer
                Dim IMax As Integer = astrLine.Length - 1
                Dim IMin As Integer = IMax - 20
                If IMin < 0 Then
                    IMin = 0
                End If

                Dim strFileName As String
                Dim fileStatus As clsParFileInfo.FileStatus

                'Add PAR files of the set
                If qi.m_strSetName.Length >= 4 Then
                    Try
                        strFileName = qi.m_strSourceFolder & qi.m_strSetName & ".par2"
                        If File.Exists(strFileName) Then
                            qi.m_PrimaryFiles.Add(qi.m_strSetName & ".par2", clsParFileInfo.FileStatus.PAR, False)
                        End If
                    Catch ex As Exception

                    End Try
                End If
                ' The queued PAR2 file itself is always added as a PAR member by its bare name.
                strFileName = GetFilenameOnly(qi.m_strFilename)
                qi.m_PrimaryFiles.Add(strFileName, clsParFileInfo.FileStatus.PAR, False)

                'Loop through output lines
                For Each strLine As String In astrLine

                    'Trim line - remove spaces, and CR/IF, if any
                    strLine = strLine.Trim()

                    'Loading
                    If strLine.ToLower().StartsWith("loading """) AndAlso strLine.ToLower.EndsWith(""".") Then
                        ' The file name is the text between the first two quotes. For Loading
                        ' "a.par2". the quotes are at 8 and 15, so Substring(9, 6) gives a.par2.
                        nIndexStart = strLine.IndexOf("""")
                        nIndexEnd = strLine.IndexOf("""", nIndexStart + 1)
                        strFileName = strLine.Substring(nIndexStart + 1, nIndexEnd - nIndexStart - 1).Trim
                        qi.m_PrimaryFiles.Add(strFileName, clsParFileInfo.FileStatus.PAR, False)
                    End If

                    'File status
                    If strLine.ToLower.StartsWith("target: """) Then
                        ' The status starts as TargetUnknown. The later checks override it in
                        ' order, so a damaged or no-data-found suffix wins over found or missing.
                        fileStatus = clsParFileInfo.FileStatus.TargetUnknown
                        nIndexStart = strLine.IndexOf("""")
                        nIndexEnd = strLine.IndexOf("""", nIndexStart + 1)
                        strFileName = strLine.Substring(nIndexStart + 1, nIndexEnd - nIndexStart - 1).Trim

                        If strLine.ToLower.EndsWith("- found.") Then
                            fileStatus = clsParFileInfo.FileStatus.TargetComplete

                            'Check if it was missing or incomplete previously
                            If qi.m_Actions <> QueueItemAction.CheckOnly Then
                                ' In repair mode a target can appear twice: once before repair and
                                ' once after. A found file whose earlier entry was incomplete or
                                ' missing is therefore marked as repaired.
                                Dim fileCheck As clsParFileInfo = qi.m_PrimaryFiles.GetFile(strFileName)
                                If fileCheck IsNot Nothing Then
                                    If fileCheck.m_Status = clsParFileInfo.FileStatus.TargetIncomplete Or fileCheck.m_Status = clsParFileInfo.FileStatus.TargetMissing Then
                                        fileStatus = clsParFileInfo.FileStatus.TargetCompleteRepaired
                                    End If
                                End If
                            End If
                        End If

                        If strLine.ToLower.EndsWith("- missing.") Then
                            fileStatus = clsParFileInfo.FileStatus.TargetMissing
                        End If

                        If strLine.ToLower.Contains(""" - damaged.") OrElse strLine.ToLower.EndsWith(""" - no data found.") Then '- Damaged and additional info
                            fileStatus = clsParFileInfo.FileStatus.TargetIncomplete
                        End If
                        ' The same name may be added several times during the scan. The status
                        ' passed on the last matching line is the newest one.
                        qi.m_PrimaryFiles.Add(strFileName, fileStatus, False)
                    End If

                    'Other file info
                    'File: "FILENAME.r29" - no data found.
                    If strLine.ToLower.StartsWith("file: """) AndAlso strLine.ToLower.EndsWith("""" & " - no data found.") Then
                        nIndexStart = strLine.IndexOf("""")
                        nIndexEnd = strLine.IndexOf("""", nIndexStart + 1)
                        strFileName = strLine.Substring(nIndexStart + 1, nIndexEnd - nIndexStart - 1).Trim
                        fileStatus = clsParFileInfo.FileStatus.TargetIncomplete
                        qi.m_PrimaryFiles.Add(strFileName, fileStatus, False)
                    End If

                    ' This total is stored as both the available and the total count. If a "you
                    ' have ... out of ..." line follows, it replaces the available count.
                    If strLine.ToLower.StartsWith("there are a total of ") And strLine.ToLower.EndsWith(" data blocks.") Then
                        Try
                            ' The prefix "there are a total of " is 21 characters long. For "There
                            ' are a total of 1200 data blocks." this leaves "1200 data blocks.",
                            ' which is cut down to 1200.
                            strBlocks = strLine.Substring(21)
                            strBlocks = strBlocks.Substring(0, strBlocks.IndexOf(" data blocks.")).Trim
                            If IsNumeric(strBlocks) Then
                                qi.m_nHasBlocks = CLng(strBlocks)
                                qi.m_nTotalBlocks = CLng(strBlocks)
                            End If
                        Catch ex As Exception

                        End Try
                        ' Each matched summary line is placed in front of the excerpt. The excerpt
                        ' is appended to the result text only when the item ends Incomplete.
                        strExcerpt = strLine & " " & strExcerpt
                    End If

                    If strLine.ToLower.StartsWith("you have ") AndAlso strLine.ToLower.EndsWith(" data blocks available.") Then
                        Try
                            ' Substring(8) keeps the space after "you have", and Trim removes it.
                            ' For "You have 950 out of 1000 data blocks available." strBlocks
                            ' becomes 950.
                            strBlocks = strLine.Substring(8)
                            strBlocks = strBlocks.Substring(0, strBlocks.IndexOf(" out of ")).Trim
                            strBlocks2 = strLine.Substring(strLine.IndexOf(" out of "))
                            ' The second part starts at " out of ", which is 8 characters long,
                            ' and ends before "data blocks available". In the example above, index
                            ' 13 minus 8 gives "1000 ", which is trimmed to 1000.
                            strBlocks2 = strBlocks2.Substring(8, strBlocks2.IndexOf("data blocks available") - 8).Trim
                            ' Both counts are stored only when both parse as numbers. Any parse
                            ' problem is swallowed, so missing or odd lines leave earlier values
                            ' untouched.
                            If IsNumeric(strBlocks) AndAlso IsNumeric(strBlocks2) Then
                                qi.m_nHasBlocks = CLng(strBlocks)
                                qi.m_nTotalBlocks = CLng(strBlocks2)
                            End If
                        Catch ex As Exception

                        End Try
                    End If

                    If strLine.ToLower.StartsWith("you need ") And strLine.ToLower.EndsWith(" more recovery blocks to be able to repair.") Then
                        Try
                            ' As with "you have", Substring(8) keeps the leading space. "You need
                            ' 50 more recovery blocks to be able to repair." yields 50 blocks
                            ' needed.
                            strBlocks = strLine.Substring(8)
                            strBlocks = strBlocks.Substring(0, strBlocks.IndexOf(" more recovery block")).Trim
                            If IsNumeric(strBlocks) Then
                                qi.m_nBlocksNeeded = CLng(strBlocks)
                            End If
                        Catch ex As Exception

                        End Try
                        strExcerpt = strLine & " " & strExcerpt
                    End If

                Next

                '################## 
                'Old method
                '##################
                For i = IMax To IMin Step -1

                    Dim strLine As String = astrLine(i).Trim

                    If strLine <> "" Then

                        If strLine.ToLower.StartsWith("all files are correct, repair is not required") Then
                            qi.m_Result = QueueItemResult.Complete
                            qi.m_strResult = "Complete."
                            Exit For
                        End If
                        If strLine.ToLower = "repair complete." Then
                            qi.m_Result = QueueItemResult.Complete
                            qi.m_strResult = "Complete - repaired."
                            Exit For
                        End If
                        If strLine.ToLower = "repair is required." Then
                            qi.m_Result = QueueItemResult.Incomplete
                            qi.m_strResult = "Incomplete - repair required."
                        End If
                        If strLine.ToLower.StartsWith("no new packets found") Then
                            qi.m_Result = QueueItemResult.Incomplete
                            qi.m_strResult = "Incomplete - " & strLine
                        End If
                        If strLine.ToLower = "repair is possible." Then
                            strExcerpt = strLine & " " & strExcerpt
                            ' This flag is only ever set here, never cleared, so it reflects
                            ' whether such a line appears anywhere in the scanned window.
                            qi.m_bRepairPossible = True

                        End If
                        If strLine.ToLower.EndsWith(" file(s) are missing.") Then
                            strExcerpt = strLine & " " & strExcerpt
                        End If
                        If strLine.ToLower.EndsWith(" file(s) are ok.") Then
                            strExcerpt = strLine & " " & strExcerpt
                        End If
                        If strLine.ToLower.EndsWith(" file(s) exist but are damaged.") Then
                            strExcerpt = strLine & " " & strExcerpt
                        End If

                        'Blocks
                        If strLine.ToLower.StartsWith("you have an excess of ") And strLine.ToLower.EndsWith(" recovery blocks.") Then
                            strExcerpt = strLine & " " & strExcerpt
                        End If
                        If strLine.ToLower.EndsWith(" recovery blocks will be used to repair.") Then
                            strExcerpt = strLine & " " & strExcerpt
                        End If
                    End If
                Next

                ' The fallback runs only when no verdict line matched. A set with no target
                ' entries is an error. Otherwise the item is Complete unless some file is
                ' incomplete or missing.
                If qi.m_Result = QueueItemResult.Unknown Then
                    If qi.m_PrimaryFiles.CountTargetFiles = 0 Then
                        qi.m_Result = QueueItemResult.Error
                        qi.m_strResult = "Invalid set - no target files found."
                    Else
                        qi.m_strResult = "All files complete (?)"
                        qi.m_Result = QueueItemResult.Complete
                        For Each fileInfo As clsParFileInfo In qi.m_PrimaryFiles.Files
                            If fileInfo.m_Status = clsParFileInfo.FileStatus.TargetIncomplete Or fileInfo.m_Status = clsParFileInfo.FileStatus.TargetMissing Then
                                qi.m_Result = QueueItemResult.Incomplete
                                qi.m_strResult = "Incomplete/missing file(s)."
                                Exit For
                            End If
                        Next
                    End If
                End If

                'Update result
                If qi.m_Result = QueueItemResult.Incomplete Then
                    ' Summary lines such as file counts and block counts are added only to
                    ' incomplete results, to explain what is wrong.
                    qi.m_strResult = qi.m_strResult & " " & strExcerpt
                End If
                If qi.m_Result = QueueItemResult.Complete Then
                    ' A complete set is treated as having every block, whatever block count was
                    ' parsed.
                    qi.m_nHasBlocks = qi.m_nTotalBlocks
                End If
                astrLine = Nothing
            End If
            WorkerAddToLog(qi.SetDesc, "PAR processing Finished.", LogEventType.Info)


            'Exit when error occurs
        Catch ex As Exception
            ' Only the process mode shows a progress bar and attaches a handler, so only that mode
            ' needs them hidden and detached here.
            If Not bUseStaticPARFiles Then
                QueueWorker.ReportProgress(PROGRESSSTATE_HIDEPROGRESSBAR, qi.m_bNotify)
                Try
                    If procPAR IsNot Nothing Then
                        RemoveHandler procPAR.OutputDataReceived, AddressOf ParProcess_OutputDataReceived
                        procPAR = Nothing
                    End If
                Catch
                End Try
            End If
            qi.m_strResult = "Unexpected error/exception checking/repairing files. Please see details."
            qi.m_strErrorDetails = ex.Message
            qi.m_Result = QueueItemResult.Error
            WorkerAddToLog(qi.SetDesc, "Unexpected error/exception checking/repairing files: " & ex.Message, LogEventType.Error)

        Finally
            'Cleanup and end
            procPAR = Nothing
            m_strParStatus = ""
            m_strParAction = ""
            m_strParSetname = ""
            m_strParOutput = ""
            ' The temp file is still named here only if the normal path did not delete it, for
            ' example after an exception. Delete errors are ignored.
            If strPARTempFile.Length > 0 Then
                Try
                    File.Delete(strPARTempFile)
                    strPARTempFile = ""
                Catch ex As Exception

                End Try
            End If

        End Try

    End Sub

    ''' <summary>
    ''' Returns True only when at least one missing target was rebuilt from its numbered parts, so
    ''' the caller knows to check the set again. Any other outcome returns False, and an unexpected
    ''' error also marks the item as Error.
    ''' </summary>
    Private Function Process_DoJoin(ByRef qi As clsQueueItem) As Boolean

        'Check join enabled and actions
        If qi.m_Actions = QueueItemAction.CheckOnly Then
            Return False
        End If
        If qi.m_Result <> QueueItemResult.Incomplete Then
            Return False
        End If
        If qi.m_bJoinFiles = False Then
            Return False
        End If

        Try
            WorkerAddToLog(qi.SetDesc, "Looking for files to join.", LogEventType.Info)
            QueueWorker.ReportProgress(PROGRESSSTATE_STATUSTEXT, "Looking for files to join...")

            'Loop through sources/targets and look for .001, .002, etc.
            For Each Data As clsParFileInfo In qi.m_PrimaryFiles.Files
                ' A missing target qualifies only if it does not exist itself and has no .000
                ' part, while both .001 and .002 exist. At least two parts are needed to join
                ' anything.
                If Data.m_Status = clsParFileInfo.FileStatus.TargetMissing Then
                    Dim strTargetFile As String = qi.m_strSourceFolder & Data.m_strFilename
                    If Not File.Exists(strTargetFile) AndAlso _
                        Not File.Exists(qi.m_strSourceFolder & Data.m_strFilename & ".000") AndAlso _
                        File.Exists(qi.m_strSourceFolder & Data.m_strFilename & ".001") AndAlso _
                        File.Exists(qi.m_strSourceFolder & Data.m_strFilename & ".002") Then

                        'Found split file so far
                        Dim strSrc As String
                        Data.m_SplitFiles = New System.Collections.ArrayList
                        Dim bContinue As Boolean = True
                        Dim lFileSize As Long
                        Dim nCount As Long = 1
                        Dim lTotalFileSize As Long = 0

                        ' Parts are collected in order from .001 upwards until a number is missing
                        ' or the file is already a member of the set. Example: .001 to .003 exist
                        ' and .004 does not, so three parts are collected and the loop stops when
                        ' nCount is 4.
                        While bContinue
                            strSrc = Data.m_strFilename & "." & nCount.ToString("000")
                            bContinue = File.Exists(qi.m_strSourceFolder & strSrc) AndAlso Not qi.m_PrimaryFiles.HasFile(strSrc)
                            If bContinue Then

                                'Found .00x file
                                lFileSize = FileLength(qi.m_strSourceFolder & strSrc)
                                ' Empty parts are skipped but the numbering continues, so a
                                ' zero-length part does not end the sequence.
                                If lFileSize > 0 Then
                                    Data.m_SplitFiles.Add(strSrc)
                                    lTotalFileSize += lFileSize
                                End If
                            End If
                            nCount += 1
                        End While

                        'Check if file can be joined
                        If Data.m_SplitFiles.Count < 2 Then
                            Data.m_SplitFiles = Nothing
                        End If
                    End If
                End If

            Next

            'Loop through the .001, .002, etc. setup and join if needed
            Dim arBytes(50000) As Byte
            Dim streamWrite As FileStream
            Dim streamRead As FileStream
            Dim nReadLength As Integer = 0
            Dim nFilesJoinedCount As Long = 0
            streamWrite = Nothing
            streamRead = Nothing

            For Each data As clsParFileInfo In qi.m_PrimaryFiles.Files
                If data.m_Status = clsParFileInfo.FileStatus.TargetMissing AndAlso Not IsNothing(data.m_SplitFiles) Then
                    WorkerAddToLog(qi.SetDesc, "Joining file """ & data.m_strFilename & """ from " & data.m_SplitFiles.Count.ToString & " parts.", LogEventType.Info)
                    QueueWorker.ReportProgress(PROGRESSSTATE_STATUSTEXT, "Joining file """ & data.m_strFilename & """ from " & data.m_SplitFiles.Count.ToString & " parts...")
                    Dim strSrc As String
                    Try
                        'Create new file as output
                        streamWrite = New FileStream(qi.m_strSourceFolder & data.m_strFilename, IO.FileMode.CreateNew)

                        'For each split file
                        For Each strSrc In data.m_SplitFiles
                            ' The parts are copied in list order, which is their numeric order, in
                            ' chunks of 10240 bytes until Read returns 0.
                            streamRead = New FileStream(qi.m_strSourceFolder & strSrc, IO.FileMode.Open)

                            'Keep reading and writing byte array data
                            nReadLength = streamRead.Read(arBytes, 0, 10240)
                            While nReadLength > 0
                                streamWrite.Write(arBytes, 0, nReadLength)
                                nReadLength = streamRead.Read(arBytes, 0, 10240)
                            End While
                            streamRead.Close()
                            streamRead = Nothing

                            'Add to processed list
                            If Not qi.m_SplitSrcFiles.Contains(strSrc) Then
                                qi.m_SplitSrcFiles.Add(strSrc)
                            End If
                        Next
                        streamWrite.Close()
                        streamWrite = Nothing

                        'Mark file as joined
                        data.m_bIsJoined = True
                        nFilesJoinedCount += 1
                        If Not qi.m_SplitDstFiles.Contains(data.m_strFilename) Then
                            qi.m_SplitDstFiles.Add(data.m_strFilename)
                        End If

                    Catch ex As Exception
                        ' On any error during a join, the partial output file is closed and
                        ' deleted. The target stays unjoined and the next target is still tried.
                        data.m_bIsJoined = False
                        Me.WorkerAddToLog(qi.SetDesc, "Error joining file """ & data.m_strFilename & """ from " & data.m_SplitFiles.Count.ToString & " parts. Error: " & ex.Message, LogEventType.Error)
                        data.m_SplitFiles.Clear()
                        Try
                            If streamWrite IsNot Nothing Then
                                streamWrite.Close()
                                File.Delete(qi.m_strSourceFolder & data.m_strFilename)
                            End If
                            streamWrite = Nothing
                            If streamRead IsNot Nothing Then
                                streamRead.Close()
                            End If
                            streamRead = Nothing
                        Catch
                        End Try
                    End Try
                End If
                ' The part list is cleared for every file after this pass, whether or not it was
                ' joined.
                data.m_SplitFiles = Nothing
            Next

            'Check if any new files joined
            If nFilesJoinedCount > 0 Then
                WorkerAddToLog(qi.SetDesc, nFilesJoinedCount.ToString & " file(s) joined, the PAR set will be checked/repaired again.", LogEventType.Info)
                Return True
            End If

            'Error joining
        Catch ex As Exception
            qi.m_Result = QueueItemResult.Error
            qi.m_strResult = "Unexpected error occured joining files. Please see details."
            qi.m_strErrorDetails = ex.Source & " : " & ex.Message
            WorkerAddToLog(qi.SetDesc, "Unexpected error occured joining files: " & ex.Message, LogEventType.Error)
        End Try

        'No joining done
        Return False
    End Function

    ''' <summary>
    ''' Resets the per-item flags and stored tool output before an item is processed, so nothing
    ''' from an earlier run is carried over.
    ''' </summary>
    Private Sub Process_Init(ByRef qi As clsQueueItem)
        qi.m_bDestinationFolderCreated = False
        qi.m_bUnpackedSubFolder = False
        qi.m_strPAROutput = ""
        qi.m_strPARApp = ""
    End Sub

End Class
