''' <summary>
''' A dialog of clear options: butOK_Click copies each checkbox into its matching public flag, and
''' the caller reads the flags after the dialog closes. Flags stay False unless OK is clicked.
''' </summary>
Public Class frmClear
    ''' <summary>
    ''' Every flag starts False and changes only in butOK_Click.
    ''' </summary>
    Public m_bMonitorComplete As Boolean = False
    Public m_bMonitorIncomplete As Boolean = False
    Public m_bMonitorError As Boolean = False
    Public m_bLogComplete As Boolean = False
    Public m_bLogIncomplete As Boolean = False
    Public m_bLogError As Boolean = False
    Public m_bAlsoLogFiles As Boolean = False
    Public m_bActivityLog As Boolean = False

    Private Sub butOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butOK.Click
        Me.m_bMonitorComplete = Me.chkMonitorComplete.Checked
        Me.m_bMonitorIncomplete = Me.chkMonitorIncomplete.Checked
        Me.m_bMonitorError = Me.chkMonitorError.Checked
        Me.m_bLogComplete = Me.chkLogComplete.Checked
        Me.m_bLogIncomplete = Me.chkLogIncomplete.Checked
        Me.m_bLogError = Me.chkLogErrors.Checked
        Me.m_bAlsoLogFiles = chkLogFiles.Checked
        Me.m_bActivityLog = Me.chkActivityLog.Checked
    End Sub

End Class
