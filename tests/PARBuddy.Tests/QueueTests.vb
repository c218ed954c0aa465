''' <summary>
''' Queue jobs as the program runs them: AddToQueue, ProcessNextInQueue, the queue worker's steps
''' and its completion handler.
''' </summary>
Public Class QueueTests

    <Fact>
    Public Sub VerifyJobOfCompleteSetEndsComplete()
        Dim frm As frmMain = NewMainForm()
        Dim strFolder As String = NewFolder()
        Dim strPar2 As String = MakeSet(strFolder, "Holiday", "a.bin=20000", "b.bin=15000")
        Dim qi As clsQueueItem = RunJob(frm, NewJob(strPar2, clsQueueItem.QueueItemAction.CheckOnly))
        Assert.Equal(clsQueueItem.QueueItemResult.Complete, qi.m_Result)
        Assert.Equal(1, frm.lstComplete.Items.Count)
    End Sub
End Class
