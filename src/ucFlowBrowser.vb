''' <summary>
''' One browser row of frmNewMainList: shows the folder it stands for.
''' </summary>
Public Class ucFlowBrowser
    Inherits System.Windows.Forms.UserControl

    Private lblFolder As New Label With {.Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleLeft}

    Public Sub New()
        Me.Height = 24
        Me.Controls.Add(lblFolder)
    End Sub

    Public Property Folder() As String
        Get
            Return lblFolder.Text
        End Get
        Set(ByVal Value As String)
            lblFolder.Text = Value
        End Set
    End Property
End Class
