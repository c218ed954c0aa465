''' <summary>
''' Unpack jobs through the queue (Process_DoUnpacking and Process_LookForSpam with Decompressor),
''' on RAR archives written by ../shared/mkrar.py and covered by a par2 set.
''' </summary>
Public Class UnpackTests

    Private m_strSource As String
    Private m_strDest As String

    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test starts with its own empty source
    ''' and destination folders.
    ''' </summary>
    Public Sub New()
        m_strSource = NewFolder()
        m_strDest = NewFolder()
        ' movie.txt holds more than 4000 bytes so that a 1500-byte volume size splits the archive;
        ' the multi-volume test expects at least a Movie.part3.rar.
        File.WriteAllText(m_strSource & "movie.txt", "movie data " & New String("x"c, 4000))
        File.WriteAllText(m_strSource & "readme.txt", "hello")
    End Sub

    ''' <summary>Archives the two files (mkrar.py arguments before them), covers the archives with par2 and runs the job.</summary>
    Private Function Unpack(ByVal frm As frmMain, ByVal strRarArgs As String, Optional ByVal qiSetup As Action(Of clsQueueItem) = Nothing) As clsQueueItem
        ' strRarArgs supplies the archive name and any options; the two file names are always
        ' added last.
        MakeRar(m_strSource, strRarArgs & " movie.txt readme.txt")
        ' Removing the originals leaves only archives in the source folder, so the files checked
        ' later can only have come from unpacking.
        File.Delete(m_strSource & "movie.txt")
        File.Delete(m_strSource & "readme.txt")
        Dim rars As String() = Directory.GetFiles(m_strSource, "*.rar").Select(Function(f) Path.GetFileName(f)).ToArray()
        ' The rar names contain no "=", so MakeSet writes no data and only passes them to par2 as
        ' the files the set covers.
        Dim strPar2 As String = MakeSet(m_strSource, "Movie", rars)
        Dim qi As clsQueueItem = NewJob(strPar2, clsQueueItem.QueueItemAction.CheckRepairUnpack, m_strDest)
        ' qiSetup changes the job after NewJob fills its defaults and before it is queued.
        If qiSetup IsNot Nothing Then qiSetup(qi)
        Return RunJob(frm, qi)
    End Function

    Private Sub AssertUnpacked(ByVal qi As clsQueueItem, ByVal strSub As String)
        ' The failure message carries the job's result text and error details, which shows why an
        ' unpack did not complete.
        Assert.True(qi.m_Result = clsQueueItem.QueueItemResult.Complete, qi.m_strResult & " " & qi.m_strErrorDetails)
        Assert.Equal("hello", File.ReadAllText(m_strDest & strSub & "readme.txt"))
        ' Only the start of movie.txt is checked, because its content differs between tests: 4000
        ' extra characters here, plain "movie data" in the later cases.
        Assert.StartsWith("movie data", File.ReadAllText(m_strDest & strSub & "movie.txt"))
    End Sub

    <Fact>
    Public Sub SingleArchiveIsUnpackedIntoDestination()
        Dim qi As clsQueueItem = Unpack(NewMainForm(), "Movie.rar")
        AssertUnpacked(qi, "")
        Assert.Contains("2 file(s) in 1 RAR set(s)", qi.m_strResult)
    End Sub

    <Fact>
    Public Sub MultiVolumeSetIsUnpackedFromItsFirstVolume()
        Dim qi As clsQueueItem = Unpack(NewMainForm(), "--volume-size 1500 Movie")
        Assert.True(File.Exists(m_strSource & "Movie.part3.rar"))
        AssertUnpacked(qi, "")
        Assert.Contains("in 1 RAR set(s)", qi.m_strResult)
    End Sub

    <Fact>
    Public Sub NumberedSplitVolumesAreUnpackedFromTheFirst()
        MakeRar(m_strSource, "--volume-size 1500 Movie movie.txt readme.txt")
        Dim parts As New List(Of String)
        ' Each partN.rar is renamed to Movie.00N, for example Movie.part2.rar to Movie.002; the
        ' "00" prefix gives three-digit names only while there are fewer than ten volumes.
        For n As Integer = 1 To Directory.GetFiles(m_strSource, "Movie.part*.rar").Length
            parts.Add("Movie.00" & n)
            File.Move(m_strSource & "Movie.part" & n & ".rar", m_strSource & parts.Last())
        Next
        ' The par2 set covers only the renamed files, so the job has to find the set from
        ' Movie.001 without any .rar names.
        Dim qi As clsQueueItem = RunJob(NewMainForm(), NewJob(MakeSet(m_strSource, "Movie", parts.ToArray()), clsQueueItem.QueueItemAction.CheckRepairUnpack, m_strDest))
        AssertUnpacked(qi, "")
        Assert.Contains("in 1 RAR set(s)", qi.m_strResult)
    End Sub

    <Fact>
    Public Sub SubFoldersAreKeptOrFlattened()
        Dim frm As frmMain = NewMainForm()
        ' The name=file form stores each file under sub\ inside the archive, so the unpack without
        ' flattening should recreate the sub folder in the destination.
        Dim qi As clsQueueItem = Unpack(frm, "Movie.rar sub\movie.txt=movie.txt sub\readme.txt=readme.txt")
        AssertUnpacked(qi, "sub" & Path.DirectorySeparatorChar)
        Assert.True(qi.m_bUnpackedSubFolder)

        ' The first run deleted the source files, so each further case needs new folders and the
        ' two files written again before Unpack builds another archive.
        m_strSource = NewFolder() : m_strDest = NewFolder()
        File.WriteAllText(m_strSource & "movie.txt", "movie data") : File.WriteAllText(m_strSource & "readme.txt", "hello")
        qi = Unpack(frm, "Movie.rar sub\movie.txt=movie.txt sub\readme.txt=readme.txt", Sub(q) q.m_bFlattenDestinationAfterUnpack = True)
        AssertUnpacked(qi, "")
        Assert.False(Directory.Exists(m_strDest & "sub"))

        ' An archive opened with a password from the list is flattened too.
        m_strSource = NewFolder() : m_strDest = NewFolder()
        File.WriteAllText(m_strSource & "movie.txt", "movie data") : File.WriteAllText(m_strSource & "readme.txt", "hello")
        ' The same form is reused, so these global settings stay in force only until the next
        ' Reset, which NewMainForm calls.
        g_Settings.m_bUseRARPasswordList = True
        g_Settings.m_RARPasswordList.Add("secret")
        qi = Unpack(frm, "--password secret Movie.rar sub\movie.txt=movie.txt sub\readme.txt=readme.txt", Sub(q) q.m_bFlattenDestinationAfterUnpack = True)
        AssertUnpacked(qi, "")
        Assert.False(Directory.Exists(m_strDest & "sub"))
    End Sub

    <Fact>
    Public Sub PasswordFromGlobalListIsTriedAfterAWrongOne()
        Dim frm As frmMain = NewMainForm()
        g_Settings.m_bUseRARPasswordList = True
        ' "wrong" comes first, so the unpack only succeeds if a failed password moves on to the
        ' next entry in the list.
        g_Settings.m_RARPasswordList.AddRange({"wrong", "secret"})
        Dim qi As clsQueueItem = Unpack(frm, "--password secret Movie.rar")
        AssertUnpacked(qi, "")
        ' The flag shows the job detected the archive as encrypted, even though a password from
        ' the list then opened it.
        Assert.True(qi.m_bRARNeedsPassword)
    End Sub

    <Fact>
    Public Sub PasswordFromMonitorListIsUsed()
        Dim frm As frmMain = NewMainForm()
        g_Settings.m_bUseRARPasswordList = True
        g_Settings.m_RARPasswordList.Add("wrong")
        ' The global list holds only a wrong password, so success here depends on the job's own
        ' extra list being tried as well.
        Dim qi As clsQueueItem = Unpack(frm, "--password secret Movie.rar", Sub(q) q.m_ExtraRARPasswordList = New ArrayList({"secret"}))
        AssertUnpacked(qi, "")
    End Sub

    <Fact>
    Public Sub WithoutAFittingPasswordTheJobFails()
        ' No password list is enabled here, so the job should stop with a missing-password error
        ' and write nothing to the destination.
        Dim qi As clsQueueItem = Unpack(NewMainForm(), "--password secret Movie.rar")
        Assert.Equal(clsQueueItem.QueueItemResult.Error, qi.m_Result)
        Assert.Contains("RAR needs password", qi.m_strErrorDetails)
        Assert.False(File.Exists(m_strDest & "movie.txt"))

        ' NewMainForm resets the settings, but the par2 set and archive from the first job are
        ' still in m_strSource, so the new job reuses qi.m_strFilename.
        Dim frm As frmMain = NewMainForm()
        g_Settings.m_bUseRARPasswordList = True
        g_Settings.m_RARPasswordList.AddRange({"wrong", "other"})
        qi = RunJob(frm, NewJob(qi.m_strFilename, clsQueueItem.QueueItemAction.CheckRepairUnpack, m_strDest))
        Assert.Equal(clsQueueItem.QueueItemResult.Error, qi.m_Result)
        ' When passwords are tried and none fits, a different error is expected than when no
        ' password is available at all.
        Assert.Contains("CRC/password error", qi.m_strErrorDetails)
        Assert.False(File.Exists(m_strDest & "movie.txt"))
    End Sub

    <Fact>
    Public Sub RetryWithPasswordUnpacksTheFailedSet()
        Dim frm As frmMain = NewMainForm()
        Dim qi As clsQueueItem = Unpack(frm, "--password secret Movie.rar")
        Assert.Equal(clsQueueItem.QueueItemResult.Error, qi.m_Result)
        frm.TabControl1.SelectedTab = frm.TabPage_Error
        ' Reading Handle creates the list view's window, so selecting the item below takes effect
        ' on a form that was never shown.
        Assert.NotEqual(IntPtr.Zero, frm.lstError.Handle)
        frm.lstError.Items(0).Selected = True
        ' The answer is set up before the click because the retry handler opens frmPassword as a
        ' modal dialog and blocks until it closes; the timer fires inside that dialog's message
        ' loop.
        AnswerDialog(Of frmPassword)(Sub(dlg)
                                         dlg.txtPassword.Text = "secret"
                                         dlg.butOK.PerformClick()
                                     End Sub)
        CallPrivate(frm, "miFinished_RetryWithPassword_Click", Nothing, EventArgs.Empty)
        ' The retry job is taken from the queue list, where the handler puts it without starting
        ' it; FinishQueue then runs it.
        Dim qiRetry As clsQueueItem = CType(frm.lstQueue.Items(0).Tag, clsQueueItem)
        Assert.Equal("secret", qiRetry.m_strRetryPassword)
        AssertUnpacked(FinishQueue(frm, qiRetry), "")
    End Sub

    <Fact>
    Public Sub AntiSpamFindsNamesInsideArchives()
        Dim frm As frmMain = NewMainForm()
        g_Settings.m_bAntiSpamRAR = True
        g_Settings.m_AntiSpamWildcards.Add("*.exe")
        File.WriteAllText(m_strSource & "setup.exe", "spam")
        ' The archive holds setup.exe under sub\, which matches the *.exe wildcard, while the par2
        ' set covers only Movie.rar.
        Dim qi As clsQueueItem = Unpack(frm, "Movie.rar sub\setup.exe=setup.exe", Sub(q) q.m_bAntiSpam = True)
        Assert.Equal(clsQueueItem.QueueItemResult.Error, qi.m_Result)
        Assert.True(qi.m_bContainsSpam)
        ' A spam entry records the matched name followed by the archive it was found in, in
        ' parentheses.
        Assert.Contains("setup.exe (Movie.rar)", qi.m_SpamFilesFound.Cast(Of String))
    End Sub
End Class
