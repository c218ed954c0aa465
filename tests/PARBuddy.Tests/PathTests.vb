''' <summary>
''' Jobs that take paths apart: monitors, the browser, the PAR wizard, and the related- and
''' unwanted-files steps, on folders whose paths use the platform's separator.
''' </summary>
Public Class PathTests

    ''' <summary>Runs the monitors as the monitor worker does.</summary>
    Private Shared Sub RunMonitors(ByVal frm As frmMain, ByVal ParamArray monitors() As clsParMonitor)
        ' Both lists get the same monitors, and DoWork runs on the test thread with the form's
        ' worker as sender, so the scan has finished by the time the caller asserts.
        Dim args As New clsMonitorWorkerParams
        args.m_arrProcessMonitors.AddRange(monitors)
        args.m_arrActiveMonitors.AddRange(monitors)
        CallPrivate(frm, "MonitorWorker_DoWork", frm.MonitorWorker, New ComponentModel.DoWorkEventArgs(args))
    End Sub

    <Fact>
    Public Sub MonitorScanFindsAndNamesASet()
        Dim frm As frmMain = NewMainForm()
        Dim strFolder As String = NewFolder()
        MakeSet(strFolder, "Holiday.Pics", "a.bin=20000", "b.bin=15000")
        Dim mon As New clsParMonitor
        mon.m_Settings.m_Folders.Add(strFolder)
        RunMonitors(frm, mon)
        ' The error string is checked first so that a failing scan reports its message rather than
        ' just an empty set list.
        Assert.Equal("", mon.m_strLastError)
        Dim monSet As clsParMonitorSet = Assert.Single(mon.m_Sets.Cast(Of clsParMonitorSet))
        ' The set name must keep its inner dot: "Holiday.Pics", not "Holiday".
        Assert.Equal("Holiday.Pics", monSet.m_strSetName)
        ' The path from NewFolder ends with a separator, as the names appended to it elsewhere
        ' show, and the set's folder must match it exactly.
        Assert.Equal(strFolder, monSet.m_strFolder)
    End Sub

    <Fact>
    Public Sub MonitorSubFolderFiltersMatchTheFolderName()
        Dim frm As frmMain = NewMainForm()
        Dim strFolder As String = NewFolder()
        For Each strSub As String In {"Keep", "Skip"}
            Directory.CreateDirectory(strFolder & strSub)
            ' Each sub-folder path is given a trailing separator because the set's file names are
            ' appended to it directly.
            MakeSet(strFolder & strSub & Path.DirectorySeparatorChar, strSub & "Set", "a.bin=5000")
        Next
        Dim mon As New clsParMonitor
        mon.m_Settings.m_Folders.Add(strFolder)
        mon.m_Settings.m_bSubFolders = True
        ' "Sk*" matches only when it is tested against the sub-folder name "Skip" and not the full
        ' path, so only KeepSet should remain.
        mon.m_Settings.m_FolderExcludeWildcards.Add("Sk*")
        RunMonitors(frm, mon)
        Assert.Equal({"KeepSet"}, mon.m_Sets.Cast(Of clsParMonitorSet).Select(Function(s) s.m_strSetName).ToArray())
    End Sub

    <Fact>
    Public Sub BrowserAndMonitorsFindPar2FilesInEitherCase()
        Dim frm As frmMain = NewMainForm()
        Dim strFolder As String = NewFolder()
        MakeSet(strFolder, "Holiday", "a.bin=20000")
        MakeSet(strFolder, "Work", "b.bin=15000")
        For Each strFile As String In Directory.GetFiles(strFolder, "Work*.par2")
            ' Only the files of Work get the upper-case extension, so both scans must find .par2
            ' and .PAR2 alike on file systems that tell case apart.
            File.Move(strFile, Path.ChangeExtension(strFile, ".PAR2"))
        Next
        g_Settings.m_strBrowserFolder = strFolder
        CallPrivate(frm, "BrowserScan")
        Assert.Equal({"Holiday", "Work"}, frm.lstBrowser.Items.Cast(Of ListViewItem).Select(Function(i) i.Text).OrderBy(Function(s) s).ToArray())

        Dim mon As New clsParMonitor
        mon.m_Settings.m_Folders.Add(strFolder)
        RunMonitors(frm, mon)
        Assert.Equal({"Holiday", "Work"}, mon.m_Sets.Cast(Of clsParMonitorSet).Select(Function(s) s.m_strSetName).OrderBy(Function(s) s).ToArray())

        ' QuickAdd of the .PAR2 set to a monitor without folders: its pass finds the set's files.
        g_Monitors.m_Monitors.Add(New PARBuddyMonitorSettings)
        CallPrivate(frm, "ListMonitors")
        Dim quick As clsParMonitor = CType(frm.lstMonitors.Items(0).Tag, clsParMonitor)
        Assert.NotEqual(IntPtr.Zero, frm.lstBrowser.Handle)
        frm.lstBrowser.Items.Cast(Of ListViewItem).Single(Function(i) i.Text = "Work").Selected = True
        ' The clicked item carries the quick monitor in its Tag, and the selected browser row
        ' names Work as the set to add.
        CallPrivate(frm, "miBrowser_AddToMonitorQuick_DropDownItemClicked", frm.miBrowser_AddToMonitorQuick, New ToolStripItemClickedEventArgs(New ToolStripMenuItem With {.Tag = quick}))
        RunMonitors(frm, quick)
        Dim quickSet As clsParMonitorSet = Assert.Single(quick.m_Sets.Cast(Of clsParMonitorSet))
        ' The PAR file is looked up under its renamed upper-case name.
        Assert.NotNull(quickSet.m_PARFiles.GetFile("Work.PAR2"))
    End Sub

    <Fact>
    Public Sub WizardTakesSetNameAndFolderFromTheFile()
        Dim frm As frmMain = NewMainForm()
        Dim strFolder As String = NewFolder()
        Dim strPar2 As String = MakeSet(strFolder, "Holiday", "a.bin=20000")
        Dim strSubFolder As String = Nothing
        ' The answer records the sub-folder the wizard proposes and then moves on with Next;
        ' AddFile should then queue exactly one job.
        AnswerDialog(Of frmPARWizard)(Sub(dlg)
                                          strSubFolder = dlg.txtSubFolder.Text
                                          dlg.butNext.PerformClick()
                                      End Sub)
        frm.AddFile(strPar2, False, Nothing, False, False, False, Nothing)
        Assert.Equal("Holiday", strSubFolder)
        Dim qi As clsQueueItem = CType(Assert.Single(frm.lstQueue.Items.Cast(Of ListViewItem)).Tag, clsQueueItem)
        ' The set name and source folder both come from the PAR2 path: Holiday.par2 in strFolder
        ' gives "Holiday" and strFolder.
        Assert.Equal("Holiday", qi.m_strSetName)
        Assert.Equal(strFolder, qi.m_strSourceFolder)
    End Sub

    <Fact>
    Public Sub RelatedFilesAreMovedAndUnwantedFilesDeleted()
        Dim frm As frmMain = NewMainForm()
        g_Settings.m_RelatedWildcards.Add("*.nfo")
        g_Settings.m_UnwantedWildcards.Add("*.sfv")
        ' With the recycle bin turned off, the .sfv file is expected to be gone outright from the
        ' source folder.
        g_Settings.m_bUseRecycleBin = False
        Dim strFolder As String = NewFolder()
        Dim strDest As String = NewFolder()
        Dim strPar2 As String = MakeSet(strFolder, "Holiday", "a.bin=20000")
        File.WriteAllText(strFolder & "Holiday.nfo", "info")
        File.WriteAllText(strFolder & "Holiday.sfv", "crc")
        ' Other.nfo matches *.nfo but not the set's name, so it stays behind and is not counted
        ' among the related files.
        File.WriteAllText(strFolder & "Other.nfo", "not related")
        ' Covers of two configured types: the first type gives the folder its one cover.
        g_Settings.m_FolderCoverWildcards.Add("cover")
        File.WriteAllText(strDest & "cover.jpg", "jpg")
        File.WriteAllText(strDest & "cover.jpeg", "jpeg")
        Dim qi As clsQueueItem = NewJob(strPar2, clsQueueItem.QueueItemAction.CheckRepairMove, strDest)
        qi.m_bRelatedFiles = True
        qi.m_bCleanupFiles = True
        qi.m_bMakeFolderCover = True
        RunJob(frm, qi)
        ' cover.jpg becomes folder.jpg, and no folder.jpeg is made from the second cover type.
        Assert.Equal(strDest & "folder.jpg", qi.m_strFolderCover)
        Assert.False(File.Exists(strDest & "folder.jpeg"))
        Assert.True(qi.m_Result = clsQueueItem.QueueItemResult.Complete, qi.m_strResult)
        Assert.Equal({"Holiday.nfo"}, qi.m_RelatedFiles.Items.Cast(Of String).ToArray())
        Assert.True(File.Exists(strDest & "Holiday.nfo"))
        Assert.True(File.Exists(strDest & "a.bin"))
        Assert.False(File.Exists(strFolder & "Holiday.sfv"))
        Assert.True(File.Exists(strFolder & "Other.nfo"))
    End Sub
End Class
