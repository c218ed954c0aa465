' Holds the unwanted-file wildcard list, an aggressive flag and separate full-cleanup flags for
' source and destination, with XML names for serialization. CopyFrom overwrites every member from
' another instance.
Imports System.Xml
Imports System.Xml.Serialization

<Serializable()> _
Public Class clsUnwantedFilesSettings
    <XmlArrayItem("Wildcard", GetType(String)), XmlArray("UnwantedWildcards")> Public m_Wildcards As New ArrayList 'of string
    <XmlElement("Aggressive")> Public m_bAggressive As Boolean = True
    <XmlElement("DoFullCleanupInSource")> Public m_bDoFullDeleteInSource As Boolean = False
    <XmlElement("DoFullCleanupInDestination")> Public m_bDoFullDeleteInDestination As Boolean = False

    Public Sub CopyFrom(ByRef oFrom As clsUnwantedFilesSettings)
        Dim strItem As String
        ' Cleared first, so copying from an empty list leaves this one empty and never duplicates
        ' entries.
        m_Wildcards.Clear()
        For Each strItem In oFrom.m_Wildcards
            m_Wildcards.Add(strItem)
        Next
        m_bAggressive = oFrom.m_bAggressive
        m_bDoFullDeleteInSource = oFrom.m_bDoFullDeleteInSource
        m_bDoFullDeleteInDestination = oFrom.m_bDoFullDeleteInDestination
    End Sub
End Class
