Public Class frmViewNFO

    Private m_strFilename As String = ""

    Public Sub New(ByVal strFilename As String)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        m_strFilename = strFilename
    End Sub

    Private Sub frmViewNFO_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim strData As String = File2String(m_strFilename, False, True)
            ' CRLF becomes CR first, then every CR becomes CRLF. So "a\r\nb\rc" becomes
            ' "a\r\nb\r\nc" without doubling; lone LF stays as is.
            strData = strData.Replace(vbCrLf, vbCr).Replace(vbCr, vbCrLf)
            TextBox1.Text = strData
            'make sure first line is displayed when dialog opens
            TextBox1.Select(0, 0)
        Catch ex As Exception
            MsgBox("Error opening file:" & ControlChars.Cr & ControlChars.Cr & ex.Message)
            ' A file that cannot be read closes the window after the message.
            Me.Close()
        End Try
    End Sub
End Class
