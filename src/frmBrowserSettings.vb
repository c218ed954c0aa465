''' <summary>
''' Minutes between automatic browser scans: 1 and up, since BrowserAutoRefresh cannot take less.
''' </summary>
Public Class frmBrowserSettings

    Public m_nMinutes As Long = 1

    Private Sub frmBrowserSettings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        numMinutes.Value = Math.Min(Math.Max(m_nMinutes, CLng(numMinutes.Minimum)), CLng(numMinutes.Maximum))
    End Sub

    Private Sub butOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butOK.Click
        m_nMinutes = CLng(numMinutes.Value)
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub
End Class
