' Lets the user choose a destination as the default, a sub-folder name, or a specific full folder.
' The caller fills the four public fields before showing the form, and Load turns them into the
' matching option and prefilled text. On success, OK writes the choice back into m_strFullFolder
' and m_strSubFolder, where both empty means the default. Enabler keeps only the controls of the
' checked option editable and runs on load and on every option change.
Option Explicit On

Imports VB = Microsoft.VisualBasic

Public Class frmChangeSetDestination

    ''' <summary>
    ''' Non-empty after OK means a specific folder was chosen; on load it takes precedence over
    ''' m_strSubFolder. The two Default fields only prefill the controls and are never written here.
    ''' </summary>
    Public m_strFullFolder As String = ""
    Public m_strDefaultFullFolder As String = ""
    Public m_strSubFolder As String = ""
    Public m_strDefaultSubFolder As String = ""

    Private Sub frmDestination_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim l_strFolder As String
        Dim l_strSelectedFolder As String

        l_strSelectedFolder = lstDestination.Text

        lstDestination.Items.Clear()

        ' Each configured destination is listed with a trailing backslash, matching the form that
        ' OK stores.
        For Each l_strFolder In g_Settings.m_Destinations
            lstDestination.Items.Add(AddBackslash(l_strFolder))
        Next l_strFolder

        ' Precedence is full folder, then sub-folder, then default. For example, with
        ' m_strFullFolder "D:\Out\" and m_strSubFolder "x", the specific option is checked and "x"
        ' is not shown.
        If m_strFullFolder.Length > 0 Then
            chkSpecific.Checked = True
            lstDestination.Text = m_strFullFolder
            txtSubFolder.Text = m_strDefaultSubFolder
        ElseIf m_strSubFolder.Length > 0 Then
            chkSpecificSubFolder.Checked = True
            lstDestination.Text = m_strDefaultFullFolder
            txtSubFolder.Text = m_strSubFolder
        Else
            chkDefault.Checked = True
            lstDestination.Text = m_strDefaultFullFolder
            txtSubFolder.Text = m_strDefaultSubFolder
        End If

        Enabler()

    End Sub

    Private Sub butBrowseFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butBrowseFolder.Click
        Dim l_FolderBrowserDlg As FolderBrowserDialog
        Dim l_strDir As String

        l_strDir = lstDestination.Text
        Try
            ' When the typed path does not exist, it is reduced with RemoveBackslash and
            ' GetPathOnly so the browser starts from a containing path. Any exception leaves the
            ' typed text as the start path.
            If IO.Directory.Exists(l_strDir) = False Then
                l_strDir = RemoveBackslash(l_strDir)
                l_strDir = AddBackslash(GetPathOnly(l_strDir))
            End If
        Catch ex As Exception

        End Try

        l_FolderBrowserDlg = New FolderBrowserDialog
        l_FolderBrowserDlg.SelectedPath = l_strDir
        If l_FolderBrowserDlg.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            lstDestination.Text = l_FolderBrowserDlg.SelectedPath
        End If
        l_FolderBrowserDlg = Nothing
    End Sub

    Private Sub butOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butOK.Click
        Dim l_bCtrl As Boolean
        Dim l_dialogresult As MsgBoxResult

        ' Reset first so that every early Exit Sub below keeps the dialog open; only the success
        ' paths set OK.
        DialogResult = System.Windows.Forms.DialogResult.None

        'Ensure a trailing backslash
        lstDestination.Text = AddBackslash(lstDestination.Text.Trim)

        ' Default is stored as both fields empty.
        If chkDefault.Checked = True Then
            m_strFullFolder = ""
            m_strSubFolder = ""
            DialogResult = System.Windows.Forms.DialogResult.OK
            Exit Sub
        End If

        'Check if using sub-folder
        If chkSpecificSubFolder.Checked = True Then
            ' Trimming before the length check makes whitespace-only input count as empty.
            txtSubFolder.Text = txtSubFolder.Text.Trim
            'Replace invalid chars with underscore
            txtSubFolder.Text = txtSubFolder.Text.Replace(":", "_")
            ' Path separators are replaced so the value stays one folder name, e.g. "a/b:c"
            ' becomes "a_b_c".
            txtSubFolder.Text = txtSubFolder.Text.Replace("/", "_")
            txtSubFolder.Text = txtSubFolder.Text.Replace("\", "_")
            txtSubFolder.Text = txtSubFolder.Text.Replace("?", "_")
            If txtSubFolder.Text.Length = 0 Then
                MsgBox("No sub-folder entered.")
                Exit Sub
            End If

            m_strFullFolder = ""
            m_strSubFolder = txtSubFolder.Text
            DialogResult = System.Windows.Forms.DialogResult.OK
            Exit Sub
        End If

        ' The remaining case is the specific folder.
        If lstDestination.Text.Length = 0 Then
            MsgBox("No folder entered.")
            Exit Sub
        End If

        'Check if destination exists
        Try
            l_bCtrl = ((System.Windows.Forms.Control.ModifierKeys And System.Windows.Forms.Keys.Control) <> 0)
            'Warn user if folder does not exist
            'Check if ctrl key is pressed while clicking on OK and skip the warning
            If l_bCtrl = False Then
                Me.Cursor = Cursors.WaitCursor
                ' The wait cursor is cleared before the prompt. Yes creates the folder, No accepts
                ' it as missing, and Cancel keeps the dialog open.
                If IO.Directory.Exists(lstDestination.Text) = False Then
                    Me.Cursor = Cursors.Default
                    l_dialogresult = MsgBox("Entered destination folder does not exist." & vbCr & vbCr & "Create folder now (recommended)?", MsgBoxStyle.YesNoCancel, "Create Folder")
                    Select Case l_dialogresult
                        Case MsgBoxResult.Yes
                            Try
                                IO.Directory.CreateDirectory(lstDestination.Text)
                            Catch ex As Exception
                                MsgBox("Error creating destination folder." & vbCr & vbCr & "Error: " & ex.Message)
                                Exit Sub
                            End Try
                        Case MsgBoxResult.No
                            'Allow user to proceed without creating folder
                        Case MsgBoxResult.Cancel
                            'Don't do anything
                            Exit Sub
                    End Select
                End If
                Me.Cursor = Cursors.Default
            End If
        Catch ex As Exception
            ' The cursor is restored here too, because the exception may skip the reset inside the
            ' block.
            Me.Cursor = Cursors.Default
            MsgBox("Error checking for existing folder." & vbCr & vbCr & ex.Message)
            Exit Sub
        End Try

        ' Only one of the two result fields is ever non-empty after OK.
        m_strFullFolder = lstDestination.Text
        m_strSubFolder = ""
        DialogResult = System.Windows.Forms.DialogResult.OK

    End Sub

    Private Sub Enabler()

        ' The list and browse button belong to the specific option; the sub-folder box belongs to
        ' the sub-folder option.
        lstDestination.Enabled = chkSpecific.Checked
        butBrowseFolder.Enabled = chkSpecific.Checked
        txtSubFolder.Enabled = chkSpecificSubFolder.Checked

    End Sub

    ''' <summary>
    ''' One handler for all three options, so the enabled state follows whichever one changed.
    ''' </summary>
    Private Sub chk_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkDefault.CheckedChanged, chkSpecificSubFolder.CheckedChanged, chkSpecific.CheckedChanged
        Enabler()

    End Sub

End Class
