''' <summary>
''' Queue jobs as the program runs them: AddToQueue, ProcessNextInQueue, the queue worker's steps
''' and its completion handler.
''' </summary>
Public Class QueueTests

    <Fact>
    Public Sub VerifyJobOfCompleteSetEndsCompleteAndIsLogged()
        Dim frm As frmMain = NewMainForm()
        g_Settings.m_strLogFolder = NewFolder()
        Dim strFolder As String = NewFolder()
        Dim strPar2 As String = MakeSet(strFolder, "Holiday", "a.bin=20000", "b.bin=15000")
        Dim qi As clsQueueItem = RunJob(frm, NewJob(strPar2, clsQueueItem.QueueItemAction.CheckOnly))
        Assert.Equal(clsQueueItem.QueueItemResult.Complete, qi.m_Result)
        ' A complete job should give one row in the completed list and a row in the Complete HTML
        ' log in the log folder.
        Assert.Equal(1, frm.lstComplete.Items.Count)
        ' The HTML log is written from the Default theme's templates.
        Dim strLog As String = File.ReadAllText(g_Settings.m_strLogFolder & "PARBuddy_Log_Complete.htm")
        Assert.Contains("<td>Holiday</td>", strLog)
        Assert.Contains("</html>", strLog)
        Assert.DoesNotContain("{PARBUDDY_", strLog)
    End Sub

    <Fact>
    Public Sub RemovedJobLeavesTheQueueAndItsCount()
        Dim frm As frmMain = NewMainForm()
        For Each strSet As String In {"Holiday", "Work"}
            ' Each job gets its own new folder; item 1 is Work, the one added second.
            CallPrivate(frm, "AddToQueue", NewJob(NewFolder() & strSet & ".par2", clsQueueItem.QueueItemAction.CheckOnly), False)
        Next
        Assert.NotEqual(IntPtr.Zero, frm.lstQueue.Handle)
        frm.lstQueue.Items(1).Selected = True
        ' The "Remove Job" confirmation is answered Yes; afterwards the tab title's count must
        ' drop to 1.
        Dim titles As List(Of String) = AnswerMessageBoxes(DialogResult.Yes)
        CallPrivate(frm, "tbRemoveFromQueue_Click", Nothing, EventArgs.Empty)
        Assert.Equal({"Remove Job"}, titles.ToArray())
        Assert.Equal("Holiday", Assert.Single(frm.lstQueue.Items.Cast(Of ListViewItem)).Text)
        Assert.Equal("Job Queue (1)", frm.TabPage_Queue.Text)
    End Sub

    ''' <summary>Breaks one byte in the middle of a file.</summary>
    Private Shared Sub Damage(ByVal strFile As String)
        ' XOR with 255 flips all eight bits of the middle byte, so the byte always changes; for a
        ' 20000-byte file that is index 10000. An empty file throws on data(0).
        Dim data() As Byte = File.ReadAllBytes(strFile)
        data(data.Length \ 2) = data(data.Length \ 2) Xor CByte(255)
        File.WriteAllBytes(strFile, data)
    End Sub

    <Theory>
    <InlineData(False)>
    <InlineData(True)>
    Public Sub DamagedSetIsRepairedInBothPARModes(ByVal bOldMode As Boolean)
        Dim frm As frmMain = NewMainForm()
        ' Runs once for each processing mode: the check alone must report Incomplete with repair
        ' possible, and CheckRepair must then restore the exact original bytes.
        g_Settings.m_bUseOldPARProcessing = bOldMode
        Dim strFolder As String = NewFolder()
        Dim strPar2 As String = MakeSet(strFolder, "Holiday", "a.bin=20000", "b.bin=15000")
        Dim original() As Byte = File.ReadAllBytes(strFolder & "a.bin")
        Damage(strFolder & "a.bin")

        Dim qi As clsQueueItem = RunJob(frm, NewJob(strPar2, clsQueueItem.QueueItemAction.CheckOnly))
        Assert.Equal(clsQueueItem.QueueItemResult.Incomplete, qi.m_Result)
        Assert.True(qi.m_bRepairPossible, qi.m_strResult & " " & qi.m_strPAROutput & qi.m_strErrorDetails)

        qi = RunJob(frm, NewJob(strPar2, clsQueueItem.QueueItemAction.CheckRepair))
        Assert.True(qi.m_Result = clsQueueItem.QueueItemResult.Complete, qi.m_strResult & " " & qi.m_strPAROutput)
        Assert.Equal(original, File.ReadAllBytes(strFolder & "a.bin"))
        Assert.Contains("Repair complete", qi.m_strPAROutput)
    End Sub
End Class
