''' <summary>
''' Shows a read-only summary of one finished queue job. The constructor stores the item, and Load
''' copies its fields into text boxes and drops the error and PAR tabs when they have nothing to
''' show. Each folder button checks that its folder still exists. If it does, the button puts the
''' path in the public m_strOpenFolder field and closes the dialog with OK, so the code that showed
''' the dialog can read which folder was picked.
''' </summary>
Public Class frmDetails

    Private m_QueueItem As clsQueueItem = Nothing
    ''' <summary>
    ''' Stays empty unless a folder button succeeds, so the caller should read it only when the
    ''' dialog returns OK.
    ''' </summary>
    Public m_strOpenFolder As String = ""

    Public Sub New(ByRef qi As clsQueueItem)
        InitializeComponent()

        Me.m_QueueItem = qi
    End Sub

    Private Sub frmDetails_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Finished minus started, so a job run from 10:00:00 to 10:02:30 gives two minutes thirty
        ' seconds.
        Dim timespan As System.TimeSpan

        'calculate job duration
        timespan = m_QueueItem.m_dtFinished - m_QueueItem.m_dtStarted

        'display result    
        txtFile.Text = m_QueueItem.m_strFilename
        txtResult.Text = m_QueueItem.m_strResult

        ' A value of -1 marks a count as unknown, so the box is filled only when both counts are
        ' known, for example "95/100".
        If (m_QueueItem.m_nTotalBlocks > -1 AndAlso m_QueueItem.m_nHasBlocks > -1) Then
            txtBlocks.Text = m_QueueItem.m_nHasBlocks.ToString() + "/" + m_QueueItem.m_nTotalBlocks.ToString()
        End If

        txtSourceFolder.Text = m_QueueItem.m_strSourceFolder
        txtDestinationFolder.Text = m_QueueItem.m_strDestinationFolder
        txtStarted.Text = m_QueueItem.m_dtStarted.ToShortDateString() + " " + m_QueueItem.m_dtStarted.ToLongTimeString()
        txtEnded.Text = m_QueueItem.m_dtFinished.ToShortDateString() + " " + m_QueueItem.m_dtFinished.ToLongTimeString()
        txtTime.Text = DurationText(timespan)

        'display what actions were performed
        Select Case m_QueueItem.m_Actions
            ' There is no Case Else, so any other action value leaves this box unchanged.
            Case clsQueueItem.QueueItemAction.CheckOnly
                txtActions.Text = "Check"
            Case clsQueueItem.QueueItemAction.CheckRepair
                txtActions.Text = "Check and repair"
            Case clsQueueItem.QueueItemAction.CheckRepairMove
                txtActions.Text = "Check, repair and move"
            Case clsQueueItem.QueueItemAction.CheckRepairUnpack
                txtActions.Text = "Check, repair and unpack"
        End Select

        'display/hide error details
        If (m_QueueItem.m_strErrorDetails.Length = 0) Then
            TabControl1.TabPages.Remove(TabPage_Details)
        Else
            ' Each bare carriage return becomes a CR+LF pair so the multiline box breaks lines.
            txtErrorDetails.Text = m_QueueItem.m_strErrorDetails.Replace(vbCr, vbCrLf)
        End If

        'display/hide PAR output
        If (m_QueueItem.m_strPAROutput.Length = 0) Then
            TabControl1.TabPages.Remove(TabPage_PAROutput)
        Else
            txtPAROutput.Text = "Output from " & m_QueueItem.m_strPARApp & ":" & vbCrLf & vbCrLf & m_QueueItem.m_strPAROutput.Replace(vbCr, vbCrLf)
        End If

        'source/destination folder open button enabled
        butOpenSourceFolder.Enabled = (m_QueueItem.m_strSourceFolder.Length > 0)
        butOpenDestinationFolder.Enabled = (m_QueueItem.m_strDestinationFolder.Length > 0)
    End Sub

    Private Sub butOpenSourceFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butOpenSourceFolder.Click
        ' A missing folder shows a message and returns, so the dialog stays open.
        If (System.IO.Directory.Exists(m_QueueItem.m_strSourceFolder) = False) Then
            MsgBox("Source folder does not exist:" & vbCr & vbCr & m_QueueItem.m_strSourceFolder, MsgBoxStyle.OkOnly, "Open Source Folder")
            Return
        End If

        'close dialog, let user open source folder
        m_strOpenFolder = m_QueueItem.m_strSourceFolder
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub butOpenDestinationFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butOpenDestinationFolder.Click
        If (System.IO.Directory.Exists(m_QueueItem.m_strDestinationFolder) = False) Then
            MsgBox("Destination folder does not exist:" & vbCr & vbCr & m_QueueItem.m_strDestinationFolder, MsgBoxStyle.OkOnly, "Open Destination Folder")
            Return
        End If

        'close dialog, let user open destination folder
        m_strOpenFolder = m_QueueItem.m_strDestinationFolder
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
End Class
