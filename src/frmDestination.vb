''' <summary>
''' Lets the user choose a destination folder for a queue item, either from the folders stored in
''' the settings or through a folder browser. On load it fills the list and shows the item's current
''' folder. On OK it normalizes the text and confirms that the folder exists, offering to create it
''' if not. Only then does it write the folder back to the queue item and set DialogResult to OK;
''' every failure path leaves the item unchanged.
''' </summary>
Public Class frmDestination

    Private m_Settings As PARBuddySettings
    ''' <summary>
    ''' The queue item's m_strDestinationFolder is read on load and overwritten only after the OK
    ''' handler validates the folder.
    ''' </summary>
    Private m_QueueItem As clsQueueItem


    Public Sub New(ByRef s As PARBuddySettings, ByRef qi As clsQueueItem)
        InitializeComponent()

        m_Settings = s
        m_QueueItem = qi
    End Sub

    Private Sub frmDestination_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim curDest As String
        Dim sCurrent As String

        sCurrent = lstDestination.Text

        'Fill Destination list with previously used folders
        lstDestination.Items.Clear()
        For Each curDest In m_Settings.m_Destinations
            ' Each entry goes through the same AddBackslash that the OK handler applies, so stored
            ' and typed folders appear in one form.
            lstDestination.Items.Add(AddBackslash(curDest))
        Next

        ' This is set after the list is filled, so the item's own folder shows even when it is not
        ' among the stored entries.
        lstDestination.Text = m_QueueItem.m_strDestinationFolder

    End Sub

    Private Sub butBrowseFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butBrowseFolder.Click
        Dim FolderDialog As FolderBrowserDialog

        FolderDialog = New FolderBrowserDialog()
        If FolderDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            lstDestination.Text = FolderDialog.SelectedPath
        End If

        FolderDialog = Nothing
    End Sub

    Private Sub butOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butOK.Click
        ' Resetting to None first means each early Exit Sub returns with no OK result and no
        ' change to the queue item.
        Me.DialogResult = Windows.Forms.DialogResult.None

        'Check That All Required Information Has Been Entered
        lstDestination.Text = AddBackslash(lstDestination.Text.Trim())
        If lstDestination.Text.Length = 0 Then
            MsgBox("No folder entered.", MsgBoxStyle.OkOnly)
            Exit Sub
        End If

        Try
            Cursor = Cursors.WaitCursor
            If Not System.IO.Directory.Exists(lstDestination.Text) Then
                ' The wait cursor is dropped before the prompt so the user is not shown a busy
                ' cursor while answering.
                Cursor = Cursors.Default
                If MsgBox("Selected folder does not exist." & vbCr & vbCr & " Create folder now?", MsgBoxStyle.YesNo, "Create Folder") = MsgBoxResult.Yes Then
                    Try
                        System.IO.Directory.CreateDirectory(lstDestination.Text)
                    Catch ex As Exception
                        MsgBox("Error creating folder." & vbCr & vbCr & "The selected folder can not be used untill is has been created.", MsgBoxStyle.OkOnly)
                        Exit Sub
                    End Try
                Else
                    Exit Sub
                End If
            End If
            Cursor = Cursors.Default

        Catch ex As Exception
            Cursor = Cursors.Default
            MsgBox("Error checking for existing folder." & vbCr & vbCr & ex.Message, MsgBoxStyle.OkOnly)
            Exit Sub
        End Try

        m_QueueItem.m_strDestinationFolder = lstDestination.Text

        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

End Class
