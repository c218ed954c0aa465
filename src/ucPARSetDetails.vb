''' <summary>
''' Shows each target file of a PAR set as a colored box in a list, with a status line in a label
''' for the selected box and a tooltip for the box under the mouse. Both SetData overloads clear the
''' control, then fill the list from a file collection while skipping None and PAR entries, then
''' size the columns so the boxes share the list's width. The owner-draw handler paints each box by
''' status, and the column width is recomputed on every resize. UpdateTooltip keeps the last text
''' and mouse position in three fields, and Clear resets them together with the list.
''' </summary>
Public Class ucPARSetDetails

    ''' <summary>
    ''' These hold the last text and position passed to UpdateTooltip; each call compares against
    ''' them and calls SetToolTip only when something changed.
    ''' </summary>
    Private m_strTooltip As String = ""
    Private m_nTooltipX As Integer = 0
    Private m_nTooltipY As Integer = 0

    Public Sub Clear()

        lblFilename.Text = ""
        lstParts.Items.Clear()
        ' Empty text hides the tooltip and stores "" at (0,0) as the last state.
        UpdateTooltip("", 0, 0)
        lstParts.ScrollAlwaysVisible = False
    End Sub

    Public Sub SetData(ByRef pfa As clsParFilesArray)

        Clear()
        ' The scrollbar is shown whenever the source holds any file, counting the None and PAR
        ' entries that the loop below skips.
        lstParts.ScrollAlwaysVisible = (pfa.Files.Count > 0)
        Dim fileinfo As clsParFileInfo

        For Each fileinfo In pfa.Files
            'Status checking is a bit redundant, but covers against adding None and PAR files
            If (fileinfo.m_Status <> clsParFileInfo.FileStatus.None) And (fileinfo.m_Status <> clsParFileInfo.FileStatus.PAR) Then
                lstParts.Items.Add(fileinfo)
            End If
        Next

        ' Column width depends on the item count, so it must be computed after the items are
        ' added; an empty list leaves the width as it was.
        SetItemWidth()
    End Sub
    Public Sub SetData(ByRef qi As clsQueueItem)

        Clear()
        ' Same as the other overload, but reads the queue item's primary files.
        lstParts.ScrollAlwaysVisible = (qi.m_PrimaryFiles.Files.Count > 0)
        Dim fileinfo As clsParFileInfo

        For Each fileinfo In qi.m_PrimaryFiles.Files
            'Status checking is a bit redundant, but covers against adding None and PAR files
            If (fileinfo.m_Status <> clsParFileInfo.FileStatus.None) And (fileinfo.m_Status <> clsParFileInfo.FileStatus.PAR) Then
                lstParts.Items.Add(fileinfo)
            End If
        Next

        SetItemWidth()
    End Sub

    Private Sub lstParts_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles lstParts.DrawItem
        ' An index of -1 arrives when there is no item to paint, and nothing is drawn for it.
        If e.Index < 0 Then Exit Sub

        Dim fileinfo As clsParFileInfo = CType(lstParts.Items(e.Index), clsParFileInfo)
        e.DrawBackground()
        Dim oRect As Rectangle = e.Bounds
        ' The box is shrunk 2px on each side for the black outline, then 1px more so the fill sits
        ' inside it; e.g. 20x16 bounds give an outline drawn 15x11 and a 14x10 fill.
        oRect.Inflate(-2, -2)
        e.Graphics.DrawRectangle(Pens.Black, oRect.Left, oRect.Top, oRect.Width - 1, oRect.Height - 1)
        oRect.Inflate(-1, -1)
        ' Statuses without a case here, such as None or PAR, get only the background and the
        ' outline.
        Select Case fileinfo.m_Status
            Case clsParFileInfo.FileStatus.TargetComplete
                e.Graphics.FillRectangle(Brushes.Green, oRect)
            Case clsParFileInfo.FileStatus.TargetCompleteRepaired
                e.Graphics.FillRectangle(Brushes.SpringGreen, oRect)
            Case clsParFileInfo.FileStatus.TargetIncomplete
                e.Graphics.FillRectangle(Brushes.Yellow, oRect)
            Case clsParFileInfo.FileStatus.TargetMissing
                e.Graphics.FillRectangle(Brushes.Red, oRect)
            Case clsParFileInfo.FileStatus.TargetUnknown
                e.Graphics.FillRectangle(Brushes.LightGray, oRect)
            Case clsParFileInfo.FileStatus.TargetUnchecked
                e.Graphics.FillRectangle(Brushes.LightGray, oRect)
        End Select

    End Sub

    Private Sub lstParts_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstParts.SelectedIndexChanged
        ' With no selection the index is -1, and GetItemText's range check turns it into empty
        ' text.
        lblFilename.Text = GetItemText(lstParts.SelectedIndex)
    End Sub

    Private Function GetItemText(ByVal nIndex As Integer) As String

        ' Any index outside the list, including -1, gives an empty string.
        If (nIndex < 0) OrElse (nIndex > lstParts.Items.Count - 1) Then Return ""

        Dim fileinfo As clsParFileInfo = CType(lstParts.Items(nIndex), clsParFileInfo)
        Dim strText As String = ""
        Select Case fileinfo.m_Status
            Case clsParFileInfo.FileStatus.TargetComplete
                strText = "Complete: " & fileinfo.m_strFilename
                If fileinfo.m_bIsJoined Then
                    strText &= " (joined)"
                End If
            Case clsParFileInfo.FileStatus.TargetCompleteRepaired
                strText = "Complete/repaired: " & fileinfo.m_strFilename
                If fileinfo.m_bIsJoined Then
                    strText &= " (joined)"
                End If
            Case clsParFileInfo.FileStatus.TargetIncomplete
                strText = "Incomplete: " & fileinfo.m_strFilename
            Case clsParFileInfo.FileStatus.TargetMissing
                strText = "Missing: " & fileinfo.m_strFilename
            Case clsParFileInfo.FileStatus.TargetUnchecked
                strText = "Unchecked: " & fileinfo.m_strFilename
            ' Statuses without a prefix, e.g. TargetUnknown, show only the file name.
            Case Else
                strText = fileinfo.m_strFilename
        End Select
        Return strText
    End Function

    Private Function GetItemTextEx(ByVal nIndex As Integer) As String

        If (nIndex < 0) OrElse (nIndex > lstParts.Items.Count - 1) Then Return ""

        Dim fileinfo As clsParFileInfo = CType(lstParts.Items(nIndex), clsParFileInfo)
        Dim strText As String = ""
        'Return Text for Hovver
        strText = "File: " & fileinfo.m_strFilename & vbCr
        Select Case fileinfo.m_Status
            Case clsParFileInfo.FileStatus.TargetComplete
                strText &= "Status: Complete"
                If fileinfo.m_bIsJoined Then
                    strText &= " (joined)"
                End If
            Case clsParFileInfo.FileStatus.TargetCompleteRepaired
                strText &= "Status: Complete/Repaired"
                If fileinfo.m_bIsJoined Then
                    strText &= " (joined)"
                End If
            Case clsParFileInfo.FileStatus.TargetIncomplete
                strText &= "Status: Incomplete"
            Case clsParFileInfo.FileStatus.TargetMissing
                strText &= "Status: Missing"
            Case clsParFileInfo.FileStatus.TargetUnchecked
                strText &= "Status: Unchecked"
        End Select
        Return strText
    End Function

    Private Sub SetItemWidth()

        Dim nCount As Integer = lstParts.Items.Count
        If nCount = 0 Then Return

        ' The client width is split evenly among the items; e.g. 300px with 10 items gives 30px
        ' columns, and 100 items give 3px, which is raised to the 12px minimum, so the columns
        ' then run past the visible width.
        Dim nWidth As Integer = CInt(Math.Truncate(CDbl(lstParts.ClientRectangle.Width) / CDbl(nCount)))
        If nWidth < 12 Then nWidth = 12
        ' The list is repainted only when the width actually changes, not on every resize.
        If lstParts.ColumnWidth <> nWidth Then
            lstParts.ColumnWidth = nWidth
            lstParts.Refresh()
        End If
    End Sub

    Private Sub lstParts_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstParts.SizeChanged
        SetItemWidth()
    End Sub

    Private Sub lstParts_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstParts.MouseMove
        Try
            ' IndexFromPoint returns a negative value when the pointer is over no item, and the
            ' tooltip is then hidden.
            Dim nIndex As Integer = lstParts.IndexFromPoint(e.X, e.Y)
            If nIndex < 0 Then
                UpdateTooltip("", 0, 0)
                Exit Sub
            End If
            UpdateTooltip(GetItemTextEx(nIndex), e.X, e.Y)

        Catch ex As Exception
        End Try
    End Sub

    Private Sub UpdateTooltip(ByVal strTooltip As String, ByVal nX As Integer, ByVal nY As Integer)

        If strTooltip.Length = 0 Then
            ToolTip1.Active = False
            ToolTip1.Hide(lstParts)

        Else
            ' The position is compared too, so every mouse move over an item resets the tooltip
            ' text.
            If (m_strTooltip <> strTooltip) OrElse (nX <> m_nTooltipX) OrElse (nY <> m_nTooltipY) Then 'Changed
                ToolTip1.SetToolTip(lstParts, strTooltip)
            End If
            ' Active is set even when nothing changed, which re-enables the tooltip after it was
            ' hidden.
            ToolTip1.Active = True
        End If

        ' The values are stored after either branch, so the next call compares against this one.
        m_strTooltip = strTooltip
        m_nTooltipX = nX
        m_nTooltipY = nY

    End Sub

    Private Sub lstParts_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstParts.MouseLeave
        Try
            UpdateTooltip("", 0, 0)
        Catch ex As Exception
        End Try
    End Sub

End Class
