''' <summary>
''' Groups a set's name, filename, path and two case-insensitive file lists.
''' </summary>
Public Class clsParSet

	Public m_strSetName As String = ""
	Public m_strFilename As String = ""
	Public m_strPath As String = ""
	Public m_SetFiles As New clsItemFileList
	Public m_PARFiles As New clsItemFileList

End Class
