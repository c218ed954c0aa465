''' <summary>
''' Lists the target files of a set with their status.
''' </summary>
Public Class frmSetFiles

    ''' <summary>
    ''' Keeps the caller's files of the set; the list is built from it only when the form loads.
    ''' </summary>
    Private m_Files As clsParFilesArray

    Public Sub New(ByRef Files As clsParFilesArray)
        InitializeComponent()
        m_Files = Files
    End Sub

    ''' <summary>
    ''' Clears the list first so a repeated Load does not add rows twice; each kept file gives one
    ''' row, with its name and then its status.
    ''' </summary>
    Private Sub frmSetFiles_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lstFiles.Items.Clear()
        For Each fileinfo As clsParFileInfo In m_Files.Files
            ' The set's own PAR files are not target files.
            If fileinfo.m_Status = clsParFileInfo.FileStatus.None OrElse fileinfo.m_Status = clsParFileInfo.FileStatus.PAR Then Continue For
            ' The file name becomes the row text and the status text goes in the second column,
            ' which is read back as SubItems(1).
            Dim lvi As ListViewItem = lstFiles.Items.Add(fileinfo.m_strFilename)
            lvi.SubItems.Add(StatusText(fileinfo.m_Status))
        Next
    End Sub

    ''' <summary>
    ''' Statuses not named here, None and PAR among them, give an empty string, though Load skips
    ''' those two before it calls this.
    ''' </summary>
    Private Function StatusText(ByVal Status As clsParFileInfo.FileStatus) As String
        Select Case Status
            Case clsParFileInfo.FileStatus.TargetComplete
                Return "Complete"
            Case clsParFileInfo.FileStatus.TargetCompleteRepaired
                Return "Complete/Repaired"
            Case clsParFileInfo.FileStatus.TargetIncomplete
                Return "Incomplete"
            Case clsParFileInfo.FileStatus.TargetMissing
                Return "Missing"
            Case clsParFileInfo.FileStatus.TargetUnchecked
                Return "Unchecked"
            Case Else
                Return ""
        End Select
    End Function
End Class
