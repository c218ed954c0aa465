''' <summary>
''' Asks for one RAR password. The caller may preset m_strPassword, which is shown for editing, and
''' reads it back after OK.
''' </summary>
Public Class frmPassword

    Public m_strPassword As String = ""
    Public m_bRequired As Boolean = True

    Private Sub frmPassword_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtPassword.Text = m_strPassword
    End Sub

    Private Sub butOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butOK.Click
        If m_bRequired AndAlso txtPassword.Text = "" Then
            MsgBox("Please enter a password.")
            Exit Sub
        End If
        m_strPassword = txtPassword.Text
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub
End Class
