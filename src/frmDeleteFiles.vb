''' <summary>
''' A dialog for deleting files chosen from a caller-supplied list. The constructor stores the list,
''' Load shows every entry pre-checked, and butDelete_Click deletes the checked files, counts them
''' in m_nDeleted, lists any failures, then closes with OK.
''' </summary>
Public Class frmDeleteFiles
    Private m_arrFiles As ArrayList = Nothing
    ''' <summary>
    ''' Counts only files actually deleted; the caller reads it after the dialog closes.
    ''' </summary>
    Public m_nDeleted As Long = 0

    Public Sub New(ByRef arrFiles As ArrayList)
        InitializeComponent()

        m_arrFiles = arrFiles
    End Sub

    Private Sub frmDeleteFiles_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim strFileName As String
        For Each strFileName In m_arrFiles
            lstFiles.Items.Add(strFileName, True)
        Next
    End Sub

    Private Sub butDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butDelete.Click
        ' Reset to None so an early exit keeps the dialog open; only the final assignment closes
        ' it.
        Me.DialogResult = Windows.Forms.DialogResult.None

        If lstFiles.CheckedItems.Count = 0 Then
            MsgBox("No files selected for delete.", MsgBoxStyle.OkOnly)
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor

        Dim arrFailFiles As New ArrayList
        Dim objItem As Object
        Dim strFileName As String

        For Each objItem In lstFiles.CheckedItems
            strFileName = CType(objItem, String)
            ' Paths that no longer exist are skipped silently, neither counted nor reported.
            If System.IO.File.Exists(strFileName) Then
                Try
                    System.IO.File.Delete(strFileName)
                    m_nDeleted += 1
                Catch excep As Exception
                    arrFailFiles.Add(strFileName)
                End Try
            End If
        Next

        Me.Cursor = Cursors.Default

        ' Failures are reported, but the dialog still closes with OK.
        If arrFailFiles.Count > 0 Then
            Dim strMsg As String = "The following file(s) could not be deleted:" & ControlChars.Cr & ControlChars.Cr
            For Each strFileName In arrFailFiles
                strMsg = strMsg & strFileName & ControlChars.Cr
            Next
            MsgBox(strMsg, MsgBoxStyle.OkOnly)
        End If

        arrFailFiles = Nothing

        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
End Class
