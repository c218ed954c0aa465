Imports System.Threading
Imports System.globalization

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Main Form"

    'Public enums
    Public Enum LogEventType
        Info = 0
        Warning = 1
        [Error] = 2
        CopyFile = 3
        MoveFile = 4
        DeleteFile = 5
        UnpackFile = 6
        CreateFolder = 7
        DeleteFolder = 8
        Spam = 9
        Complete = 10
        Incomplete = 11
        StartJob = 12
        DestNotFound = 13
        PAR = 14
    End Enum


    'Public members

    'Private members

#End Region

#Region "Form Handlers and Control Events"

    'set visible/invisible the failed monitor sets with destination not found errors
    Private Sub UpdateRetryDestNoFoundSets()
        Dim iCnt As Long = CountFailedWithDestNotFound()
        If iCnt = 0 Then
            Me.tbRetryDestNotFoundSets.Visible = False
            Me.miTrayMenu_RetryDestNotFound.Visible = False
            ' Resetting the text when the count is zero stops a stale count from showing later.
            Me.tbRetryDestNotFoundSets.ToolTipText = "Retry monitor sets with ""destination not found"""
            Me.miTrayMenu_RetryDestNotFound.Text = "Retry ""dest. not found"" monitor sets"
        Else
            Me.tbRetryDestNotFoundSets.ToolTipText = "Retry " & iCnt.ToString & " monitor set(s) with ""destination not found"""
            Me.miTrayMenu_RetryDestNotFound.Text = "Retry " & iCnt.ToString & " ""dest. not found"" monitor set(s)"
            Me.tbRetryDestNotFoundSets.Visible = True
            Me.miTrayMenu_RetryDestNotFound.Visible = True
        End If
    End Sub

    'count the failed monitor sets with destination not found errors
    Private Function CountFailedWithDestNotFound() As Long
        Dim lvItem As ListViewItem
        Dim monitor As clsParMonitor
        Dim set1 As clsParMonitorSet

        Dim iCount As Long = 0
        ' Each entry is a ListViewItem whose Tag must be a clsParMonitor, otherwise CType throws.
        For Each lvItem In Me.m_Monitors
            monitor = CType(lvItem.Tag, clsParMonitor)
            For Each set1 In monitor.m_Sets
                ' AndAlso guarantees m_QueueItem exists before m_Result is read. This condition
                ' must stay identical to the one in tbRetryDestNotFoundSets_Click, or the shown
                ' count won't match what gets retried.
                If Not (set1.m_QueueItem Is Nothing) AndAlso set1.m_State = clsParMonitorSet.SetState.FinishedError AndAlso set1.m_QueueItem.m_Result = clsQueueItem.QueueItemResult.Error Then
                    If set1.m_QueueItem.m_bDestNotFound OrElse set1.m_QueueItem.m_bDestNotEnoughSpace Then
                        iCount = iCount + 1
                    End If
                End If
            Next
        Next

        Return iCount
    End Function

    'Handle events when the retry destination not found sets toolbar button is clicked:
    '  -reverse the queue item to retry from the dest not found error state
    Private Sub tbRetryDestNotFoundSets_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbRetryDestNotFoundSets.Click

        Try
            ' Hidden at once so it can't be clicked again while the sets are reset.
            Me.tbRetryDestNotFoundSets.Visible = False

            Dim lvItem As ListViewItem
            Dim monitor As clsParMonitor
            Dim set1 As clsParMonitorSet
            Dim bRet As Boolean = False

            For Each lvItem In Me.m_Monitors
                monitor = CType(lvItem.Tag, clsParMonitor)
                For Each set1 In monitor.m_Sets
                    If Not (set1.m_QueueItem Is Nothing) AndAlso set1.m_State = clsParMonitorSet.SetState.FinishedError AndAlso set1.m_QueueItem.m_Result = clsQueueItem.QueueItemResult.Error Then
                        If set1.m_QueueItem.m_bDestNotFound OrElse set1.m_QueueItem.m_bDestNotEnoughSpace Then
                            'reverse the lock
                            set1.m_Paused = False
                            set1.m_State = clsParMonitorSet.SetState.Retry
                            'set retry flag to force execution via queue processor even though no file sizes/dates have changed
                            set1.m_bRetryNow = True
                            bRet = True
                        End If
                    End If
                Next
            Next

            If bRet Then
                Me.TabControl1.SelectedIndex = 0
                Me.UpdateMonitorList()
                Me.UpdateMonitorDetails()
                Me.UpdateBrowserList()
                Me.Enabler()
                ' Set only when at least one set was changed, so a click with nothing to retry
                ' starts no processing.
                Me.m_bProcessNow = True
            End If

        Catch ex As Exception
            MsgBox("Error retrying sets." & ControlChars.Cr & ControlChars.Cr & ex.Message)
        End Try
    End Sub

#End Region

#Region "PAR Program Handlers"

    'handle events when the PAR program outputs to its stdout (= stderr)
    Private Sub ParProcess_OutputDataReceived(ByVal sender As Object, ByVal e As System.Diagnostics.DataReceivedEventArgs)

        'abort
        If e.Data Is Nothing Then
            ' Nothing data marks the end of the output stream.
            Exit Sub
        End If

        Dim strOutputLine As String = e.Data
        Dim strFile As String = ""
        Dim dPct As Double = -1
        Dim strMode As String = ""

        'set the output
        Me.m_strParOutput = Me.m_strParOutput & strOutputLine & ControlChars.Cr

        'handle output from the par program itself
        strOutputLine = strOutputLine.ToLower

        If strOutputLine.StartsWith("scanning:") AndAlso strOutputLine.EndsWith("%") Then

            'verify process
            'Example:	 Scanning: "Test4.rar": 5%
            strFile = Me.GetPARLineFilename(strOutputLine)
            ' Skips the three characters of the closing quote, colon and space, so "scanning:
            ' "test4.rar": 5%" leaves "5%". Without a quoted filename there is no percentage to
            ' read.
            Dim iPos As Integer = strOutputLine.IndexOf("""" & ": ")
            If iPos > 0 Then
                strOutputLine = strOutputLine.Substring(iPos + 3).Trim
                ' Length > 1 requires at least one character before the "%".
                If strOutputLine.EndsWith("%") AndAlso strOutputLine.Length > 1 Then
                    strOutputLine = strOutputLine.Substring(0, strOutputLine.Length - 1)
                    'try parse the % value
                    If Double.TryParse(strOutputLine, NumberStyles.Float, CultureInfo.InvariantCulture, dPct) Then
                        strMode = "verifying"
                        ' Clamps to 0..100 before CInt, which rounds to nearest even, so 99.5
                        ' reports 100.
                        If dPct > 100 Then dPct = 100
                        If dPct < 0 Then dPct = 0
                        ' State 10 marks a verify percentage and 11 a repair percentage. The
                        ' UserState is the whole-number percent.
                        Me.QueueWorker.ReportProgress(PROGRESSSTATE_SETPARSCANNINGPCT, CInt(dPct))
                    End If
                End If
            End If


        ElseIf strOutputLine.StartsWith("repairing:") OrElse strOutputLine.StartsWith("solving:") OrElse strOutputLine.StartsWith("constructing:") Then
            'example:               repairing: "testxxx": 10%
            'OR: OLD:  solving missing file "testxxx": 10%         or solving file " ": 10%
            'OR: NEW:  solving:  earth_eu_03.jpg  0%
            'OR extract: 	 constructing: 0%			
            If strOutputLine.EndsWith("%") Then
                strFile = Me.GetPARLineFilename(strOutputLine)
                If strOutputLine.StartsWith("repairing:") Then
                    strMode = "repairing"
                    ' 10, 8 and 13 are the lengths of "repairing:", "solving:" and
                    ' "constructing:". Changing a prefix needs the matching length changed too.
                    strOutputLine = strOutputLine.Substring(10).Trim
                    ' "*" stands for "no single file", so the progress text reads "file(s)"
                    ' instead of a quoted name.
                    If strFile.Length = 0 Then strFile = "*"
                ElseIf strOutputLine.StartsWith("solving:") Then
                    strMode = ""
                    strOutputLine = strOutputLine.Substring(8).Trim
                ElseIf strOutputLine.StartsWith("constructing:") Then
                    strMode = "constructing"
                    strOutputLine = strOutputLine.Substring(13).Trim
                End If
                ' Drops the trailing "%", which the EndsWith check above guarantees is present.
                strOutputLine = strOutputLine.Substring(0, strOutputLine.Length - 1)
                ' Keeps only the text after the last space, so a filename before the value is dropped.
                strOutputLine = strOutputLine.Substring(strOutputLine.LastIndexOf(" ") + 1)
                'try parse the % value
                If Double.TryParse(strOutputLine, NumberStyles.Float, CultureInfo.InvariantCulture, dPct) Then
                    If dPct > 100 Then dPct = 100
                    If dPct < 0 Then dPct = 0
                    Me.QueueWorker.ReportProgress(PROGRESSSTATE_SETPARREPAIRINGPCT, CInt(dPct))
                End If
            End If
        End If

        'report progress
        Dim strProgress As String = Me.m_strParStatus

        'handle output lines
        If strMode.Length > 0 Then
            strProgress &= " : " & strMode
            If strFile.Length > 0 AndAlso strFile <> "*" Then
                strProgress &= " """ & strFile & """"
            Else
                strProgress &= " file(s)"
            End If
        End If
        ' Percent 1 carries the status text and is sent for every line, including ones not
        ' recognised above.
        Me.QueueWorker.ReportProgress(PROGRESSSTATE_STATUSTEXT, strProgress & "...")

        'add to log if mode changed (but don't if it starts empty, this happens at the start but we do not want "PAR foo file(s)")
        If strMode.Length > 0 AndAlso strMode <> Me.m_strParAction Then
            Me.m_strParAction = strMode
            strProgress = "PAR " & strMode & " file(s)..."
            Me.WorkerAddToLog(Me.m_strParSetname, strProgress, frmMain.LogEventType.PAR)
        End If
    End Sub

    'Get the filename after the "" from a PAR output line containing "%
    Private Function GetPARLineFilename(ByVal strLine As String) As String

        If Not strLine.EndsWith("%") Then Return ""
        ' Returns "" unless the line has a quoted name followed by quote, colon, space. The
        ' unquoted "solving:  earth_eu_03.jpg  0%" form therefore yields no filename. Example:
        ' "repairing: "test.rar": 10%" gives "test.rar".
        Dim iPos As Integer = strLine.IndexOf(": """)
        If iPos > 0 Then
            ' Plus 3 skips the colon, space and opening quote.
            strLine = strLine.Substring(iPos + 3)
            iPos = strLine.IndexOf("""" & ": ")
            If iPos > 0 Then
                strLine = strLine.Substring(0, iPos)
                Return strLine
            End If
        End If
        Return ""
    End Function

#End Region

End Class
