''' <summary>The settings dialog's pages and its log data button, and the log files they act on.</summary>
Public Class SettingsTests

    <Fact>
    Public Sub SelectedNodeShowsItsPage()
        Reset()
        Using frm As New frmSettings(g_Settings)
            frm.Show()
            frm.TreeView1.SelectedNode = frm.TreeView1.Nodes.Find("SPAMDETECTION", True)(0)
            ' Only the selected node's page stays in TabControl1, so the page list holds exactly
            ' one tab.
            Assert.Equal({frm.TabPage_SpamDetection}, frm.TabControl1.TabPages.Cast(Of TabPage).ToArray())
        End Using
    End Sub

    <Fact>
    Public Sub DeleteLogDataEmptiesTheThreeLogs()
        Dim frmMain As frmMain = NewMainForm()
        Dim strLogs As String = NewFolder()
        Dim files As New List(Of String)
        ' Each of the three logs has an HTML file in the log folder and a .data file in
        ' g_strUserDataPath, giving six files; each table also gets one row.
        For Each strName As String In {"Complete", "Incomplete", "Errors"}
            files.Add(strLogs & "PARBuddy_Log_" & strName & ".htm")
            files.Add(g_strUserDataPath & "LogData_" & strName & ".data")
        Next
        For Each dt As DataTable In {frmMain.m_dtLogComplete, frmMain.m_dtLogIncomplete, frmMain.m_dtLogErrors}
            dt.Rows.Add(dt.NewRow())
        Next
        For Each strFile As String In files
            File.WriteAllText(strFile, "log")
        Next
        g_Settings.m_strLogFolder = strLogs
        Using frm As New frmSettings(g_Settings)
            frm.Show()
            frm.TreeView1.SelectedNode = frm.TreeView1.Nodes.Find("LOGFILES", True)(0)
            Dim titles As List(Of String) = AnswerMessageBoxes(DialogResult.Yes)
            frm.butDeleteLogFiles.PerformClick()
            Assert.Equal("Delete Log Data", titles(0))
        End Using
        ' After Yes to "Delete Log Data", all three tables must be empty and all six files gone.
        Assert.Equal(0, frmMain.m_dtLogComplete.Rows.Count + frmMain.m_dtLogIncomplete.Rows.Count + frmMain.m_dtLogErrors.Rows.Count)
        Assert.Empty(files.Where(Function(f) File.Exists(f)))
    End Sub

    <Fact>
    Public Sub IniWithLinuxLineEndsMovesTheDataFolder()
        Dim frm As frmMain = NewMainForm()
        Dim strFolder As String = NewFolder()
        ' The ini uses LF line ends only and names the folder without its trailing separator; the
        ' check expects g_strUserDataPath to equal strFolder with the separator included.
        File.WriteAllText(RootPath & "parbuddy.ini", "[PAR Buddy]" & vbLf & "SettingsFolder=" & strFolder.TrimEnd(Path.DirectorySeparatorChar) & vbLf)
        Try
            CallPrivate(frm, "DetectSettingsFolder")
        Finally
            File.Delete(RootPath & "parbuddy.ini")
        End Try
        Assert.Equal(strFolder, g_strUserDataPath)
    End Sub

    <Fact>
    Public Sub ErrorsLogIsFoundUnderItsName()
        Dim frm As frmMain = NewMainForm()
        g_Settings.m_strLogFolder = NewFolder()
        Dim strLog As String = g_Settings.m_strLogFolder & "PARBuddy_Log_Errors.htm"
        ' With 3 the file created is PARBuddy_Log_Errors.htm; the second call must leave the
        ' existing file's text unchanged.
        CallPrivate(frm, "EnsureLogFile", 3L)
        Assert.True(File.Exists(strLog))
        File.WriteAllText(strLog, "kept")
        CallPrivate(frm, "EnsureLogFile", 3L)
        Assert.Equal("kept", File.ReadAllText(strLog))
    End Sub

    <Fact>
    Public Sub AssociateRegistersThePar2FileType()
        Reset()
        Using frm As New frmSettings(g_Settings)
            frm.Show()
            frm.TreeView1.SelectedNode = frm.TreeView1.Nodes.Find("MISC", True)(0)
            Dim titles As List(Of String) = AnswerMessageBoxes(DialogResult.Yes)
            frm.butAssosiate.PerformClick()
            Assert.Equal("Associate PAR2 Files", titles(0))
        End Using
        Using keyExt As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(".par2")
            ' TypeName joins the executable's name without its extension to the file extension:
            ' "PARBuddy.exe" gives "PARBuddy" & ".par2".
            Assert.Equal("PARBuddy.par2", keyExt.GetValue(""))
            Assert.Equal("application/PARBuddy", keyExt.GetValue("Content Type"))
        End Using
        Using keyType As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey("PARBuddy.par2")
            Assert.Equal("PAR Buddy", keyType.GetValue(""))
            ' DefaultIcon holds the icon path, a comma and index 0; the open command quotes both
            ' the program and %1, so a path with spaces is passed as one argument.
            Assert.Equal(RootPath & "PARBuddy.exe,0", keyType.OpenSubKey("DefaultIcon").GetValue(""))
            Assert.Equal("""" & RootPath & "PARBuddy.exe"" ""%1""", keyType.OpenSubKey("shell\open\command").GetValue(""))
        End Using
    End Sub
End Class
