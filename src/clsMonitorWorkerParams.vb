''' <summary>
''' Bundles the process and active monitor lists for a worker.
''' </summary>
Public Class clsMonitorWorkerParams
    Public m_arrProcessMonitors As New ArrayList
    Public m_arrActiveMonitors As New ArrayList
End Class
