' Part of the settings form: it fills four sound lists with a "(none)" entry plus the name of each
' .wav file in the Sounds folder under the root path, and shows one tab page at a time for the
' tree node selected by key. It also lets the user pick or clear an NFO viewer executable and
' choose a log folder. After confirmation, it deletes log data by clearing the main form's three
' log tables, the HTML logs in the log folder, and the data and schema files in the user data
' folder.
Partial Public Class frmSettings
    Inherits System.Windows.Forms.Form

    Private Sub ListSounds()

        ' Clearing first means calling this again replaces the entries instead of duplicating
        ' them.
        lstStartSound.Items.Clear()
        lstCompleteSound.Items.Clear()
        lstIncompleteSound.Items.Clear()
        lstErrorSound.Items.Clear()

        ' "(none)" is always item 0 of each list, so sound names start at index 1.
        lstStartSound.Items.Add("(none)")
        lstCompleteSound.Items.Add("(none)")
        lstIncompleteSound.Items.Add("(none)")
        lstErrorSound.Items.Add("(none)")

        Try
            Dim strFiles() As String 'string array of filenames with *.wav file extension
            ' The search covers only the top level of the folder, and plain concatenation means
            ' g_strRootPath must already end with a path separator.
            strFiles = System.IO.Directory.GetFiles(g_strRootPath & "Sounds", "*.wav")

            Dim strFile As String 'returned filename(s)
            Dim strName As String

            ' Every name goes into all four lists, so the lists keep identical item order.
            For Each strFile In strFiles
                strName = GetFilenameOnly(strFile)
                lstStartSound.Items.Add(strName)
                lstCompleteSound.Items.Add(strName)
                lstIncompleteSound.Items.Add(strName)
                lstErrorSound.Items.Add(strName)
            Next strFile

            strFiles = Nothing

        Catch ex As Exception
            ' An exception stops the filling; items added before it stay in the lists.
            MsgBox("Error listing sound effects." & ControlChars.Cr & ControlChars.Cr & ex.Message)
        End Try

    End Sub

    Private Sub butBrowseNFOViewer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butBrowseNFOViewer.Click
        Dim OpenFileDlg As New OpenFileDialog
        OpenFileDlg.Title = "Locate NFO Viewer"
        OpenFileDlg.Filter = "Executeable (*.exe)|*.exe||"
        ' Turning off the existence check lets the user accept a typed path that does not exist.
        OpenFileDlg.CheckFileExists = False
        ' Cancelling leaves the current viewer path untouched.
        If OpenFileDlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txtNFOViewer.Text = OpenFileDlg.FileName
        End If
        OpenFileDlg = Nothing
    End Sub

    Private Sub butClearNFOViewer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butClearNFOViewer.Click
        txtNFOViewer.Text = ""
    End Sub


    Private Sub ShowTab()
        ' Removing every page first leaves only the selected node's page, or an empty control when
        ' nothing is selected.
        TabControl1.TabPages.Clear()
        If TreeView1.SelectedNode Is Nothing Then Exit Sub

        ' Pages are matched on the node's Name key, not its display text, and an unmatched key
        ' leaves the control empty.
        Select Case TreeView1.SelectedNode.Name
            Case "GENERAL"
                TabControl1.TabPages.Add(TabPage_General)
            Case "RELATEDFILES"
                TabControl1.TabPages.Add(TabPage_RelatedFiles)
            Case "UNWANTEDFILES"
                TabControl1.TabPages.Add(TabPage_UnwantedFiles)
            Case "SPAMDETECTION"
                TabControl1.TabPages.Add(TabPage_SpamDetection)
            Case "FILEJOINING"
                TabControl1.TabPages.Add(TabPage_FileJoining)
            Case "FOLDERCOVER"
                TabControl1.TabPages.Add(TabPage_FolderCover)
            Case "PAR"
                TabControl1.TabPages.Add(TabPage_PAR)
            Case "RARFILES"
                TabControl1.TabPages.Add(TabPage_RARFiles)
            Case "NOTIFICATIONS"
                TabControl1.TabPages.Add(TabPage_Notifications)
            Case "LOGFILES"
                TabControl1.TabPages.Add(TabPage_LogFiles)
            Case "QUICKPAR"
                TabControl1.TabPages.Add(TabPage_QuickPAR)
            Case "FILEMANAGER"
                TabControl1.TabPages.Add(TabPage_FileManager)
            Case "NFOVIEWER"
                TabControl1.TabPages.Add(TabPage_NFOViewer)
            Case "ADVANCED"
                TabControl1.TabPages.Add(TabPage_Advanced)
            Case "MISC"
                TabControl1.TabPages.Add(TabPage_Misc)
            Case "FOLDERNORMALIZER"
                TabControl1.TabPages.Add(TabPage_FolderNormalizer)
        End Select
    End Sub

    Private Sub TreeView1_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect
        ShowTab()
    End Sub

    Private Sub butDeleteLogFiles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butDeleteLogFiles.Click

        ' Any answer other than Yes returns before anything is cleared or deleted.
        If MsgBox("Delete log data now?" & ControlChars.Cr & ControlChars.Cr & "Note: This will delete all existing log files and data.", MsgBoxStyle.YesNo, "Delete Log Data") <> MsgBoxResult.Yes Then Exit Sub

        ' The folder comes from the text box as currently edited, not from a stored setting.
        Dim strPath As String = AddBackslash(txtLogPath.Text.Trim)

        ' The main form's in-memory log rows are cleared too, so they are not kept after the files
        ' are gone.
        g_MainForm.m_dtLogComplete.Rows.Clear()
        g_MainForm.m_dtLogIncomplete.Rows.Clear()
        g_MainForm.m_dtLogErrors.Rows.Clear()

        DeleteFile(strPath & "PARBuddy_Log_Complete.htm")
        DeleteFile(strPath & "PARBuddy_Log_Incomplete.htm")
        DeleteFile(strPath & "PARBuddy_Log_Errors.htm")

        ' Each log kind has a .data and .schema pair in the user data folder.
        DeleteFile(g_strUserDataPath & "LogData_Complete.data")
        DeleteFile(g_strUserDataPath & "LogData_Complete.schema")

        DeleteFile(g_strUserDataPath & "LogData_Errors.data")
        DeleteFile(g_strUserDataPath & "LogData_Errors.schema")

        DeleteFile(g_strUserDataPath & "LogData_Incomplete.data")
        DeleteFile(g_strUserDataPath & "LogData_Incomplete.schema")

        MsgBox("Finished.")
    End Sub

    Private Sub butLogPath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butLogPath.Click
        Dim strPath As String = txtLogPath.Text
        Try
            ' When the typed text is not an existing folder, the enclosing path is tried so the
            ' dialog opens near it.
            If Not System.IO.Directory.Exists(strPath) Then
                strPath = RemoveBackslash(strPath)
                strPath = AddBackslash(GetPathOnly(strPath))
            End If
        Catch ex As Exception
        End Try

        FolderDlg.Description = "Select Log File Folder"
        FolderDlg.SelectedPath = strPath

        If FolderDlg.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' A trailing backslash is added because file names are appended directly to this path
            ' when logs are deleted.
            txtLogPath.Text = AddBackslash(FolderDlg.SelectedPath)
        End If
    End Sub
End Class
