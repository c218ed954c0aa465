''' <summary>
''' Fills a flow layout panel at load with three folder browser items and three named monitor items,
''' then stretches every item to the panel's client width, both after loading and on each panel
''' resize.
''' </summary>
Public Class frmNewMainList

    Private Sub FlowLayoutPanel1_SizeChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FlowLayoutPanel1.SizeChanged
        'When the form is resized adjust our items
        ResizeItems()

    End Sub

    Private Sub ResizeItems()
        Dim i As Integer

        'Set the width of all the items in the layout panel to match
        i = FlowLayoutPanel1.ClientSize.Width

        For Each c As Control In FlowLayoutPanel1.Controls
            ' Subtracting 6 leaves a small margin, so a client width of 400 gives items 394 wide.
            c.Width = i - 6
        Next

    End Sub

    Private Sub frmNewMainList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim ucBrowser As ucFlowBrowser
        Dim ucMon As ucFlowMonitor

        ' Items show in the panel in the order they are added: the three browsers first, then the
        ' three monitors.
        ucBrowser = New ucFlowBrowser
        ucBrowser.Folder = "e:\!PAR IND\"

        FlowLayoutPanel1.Controls.Add(ucBrowser)

        ucBrowser = New ucFlowBrowser
        ucBrowser.Folder = "e:\Download\"

        FlowLayoutPanel1.Controls.Add(ucBrowser)

        ucBrowser = New ucFlowBrowser
        ucBrowser.Folder = "d:\FTP\Uploads\"

        FlowLayoutPanel1.Controls.Add(ucBrowser)

        ucMon = New ucFlowMonitor
        ucMon.MonitorName = "Lost - Season 6"

        FlowLayoutPanel1.Controls.Add(ucMon)

        ucMon = New ucFlowMonitor
        ucMon.MonitorName = "Caprica - Season 1"

        FlowLayoutPanel1.Controls.Add(ucMon)

        ucMon = New ucFlowMonitor
        ucMon.MonitorName = "Movies"

        FlowLayoutPanel1.Controls.Add(ucMon)

        ' Run once here so the newly added items take the panel width before any resize happens.
        ResizeItems()

    End Sub
End Class
