''' <summary>
''' One monitor row of frmNewMainList: shows the name of its monitor.
''' </summary>
Public Class ucFlowMonitor
    Inherits System.Windows.Forms.UserControl

    Private lblName As New Label With {.Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleLeft}

    Public Sub New()
        Me.Height = 24
        Me.Controls.Add(lblName)
    End Sub

    Public Property MonitorName() As String
        Get
            Return lblName.Text
        End Get
        Set(ByVal Value As String)
            lblName.Text = Value
        End Set
    End Property
End Class
