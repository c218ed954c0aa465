''' <summary>
''' Edits the RAR password list of a settings object, as the RAR page of frmSettings does. The
''' object is written only on OK.
''' </summary>
Public Class frmGlobalPasswordList

    Private m_Settings As PARBuddySettings

    Public Sub New(ByRef Settings As PARBuddySettings)
        InitializeComponent()
        m_Settings = Settings
    End Sub

    Private Sub frmGlobalPasswordList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        chkUseRARPasswordList.Checked = m_Settings.m_bUseRARPasswordList
        RARPasswordList.SetPasswords(m_Settings.m_RARPasswordList)
    End Sub

    Private Sub butOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butOK.Click
        m_Settings.m_bUseRARPasswordList = chkUseRARPasswordList.Checked
        RARPasswordList.GetPasswords(m_Settings.m_RARPasswordList)
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub
End Class
