''' <summary>
''' Edits the monitor dialog's own lists of sub-folder wildcards; they are written back on OK only.
''' </summary>
Public Class frmFolderFilters

    Public m_arrInclude As ArrayList
    Public m_arrExclude As ArrayList

    Private Sub frmFolderFilters_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        IncludeWildcards.SetElements(m_arrInclude)
        ExcludeWildcards.SetElements(m_arrExclude)
    End Sub

    Private Sub butOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butOK.Click
        IncludeWildcards.GetElements(m_arrInclude)
        ExcludeWildcards.GetElements(m_arrExclude)
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub
End Class
