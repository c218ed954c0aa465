' Holds the related-file wildcard list and two flags, with XML names for serialization. CopyFrom
' replaces this object's values with another's, copying the wildcards one by one rather than
' sharing the list.
Imports System.Xml
Imports System.Xml.Serialization

<Serializable()> _
Public Class clsRelatedFilesSettings
    <XmlArrayItem("Wildcard", GetType(String)), XmlArray("RelatedWildcards")> Public m_Wildcards As New ArrayList 'of string
    <XmlElement("Aggressive")> Public m_bAggressive As Boolean = True
    ''' <summary>
    ''' Saved XML uses the element name LookInSVF for this field.
    ''' </summary>
    <XmlElement("LookInSVF")> Public m_bLookInSFV As Boolean = False

    Public Sub CopyFrom(ByRef oFrom As clsRelatedFilesSettings)
        Dim strItem As String
        m_Wildcards.Clear()
        For Each strItem In oFrom.m_Wildcards
            m_Wildcards.Add(strItem)
        Next
        m_bAggressive = oFrom.m_bAggressive
        m_bLookInSFV = oFrom.m_bLookInSFV
    End Sub
End Class
