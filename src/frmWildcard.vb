' Dialog for entering one text value, such as a wildcard. The caller sets the three public fields
' before showing it, and Load copies them into the label, caption, text box and examples panel. OK
' refuses empty input and copies the text back into m_strWildcard, so the caller should read that
' field only after an OK result.
Partial Public Class frmWildcard
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Public m_strWildcard As String = ""
    Public m_strElementName As String = "Wildcard"
    Public m_bShowExamples As Boolean = True

    Private Sub frmWildcard_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Label1.Text = m_strElementName
        Me.Text = m_strElementName
        Me.txtWildcard.Text = m_strWildcard

        Me.panExamples.Visible = m_bShowExamples
    End Sub

    Private Sub butOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butOK.Click
        ' Resetting to None first keeps the dialog open when the check below fails.
        DialogResult = System.Windows.Forms.DialogResult.None
        If Me.txtWildcard.Text = "" Then
            MsgBox("Please enter a " & m_strElementName & ".")
            Exit Sub
        End If
        m_strWildcard = Me.txtWildcard.Text
        DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub txtwildcard_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWildcard.LostFocus
        ' On leaving the box, the trimmed text is passed to modUtils.RemoveChars with the
        ' characters / \ : |.
        txtWildcard.Text = modUtils.RemoveChars(txtWildcard.Text.Trim, "/\:|")
    End Sub
End Class
