''' <summary>
''' Keeps a list of filename strings without duplicates, with names compared ignoring case. Add
''' drops empty names and any name HasFile already finds, and Items returns the live list itself.
''' </summary>
Public Class clsItemFileList

	Private m_Items As New ArrayList
	Public Sub New()

	End Sub

	Public Function HasFile(ByVal strFile As String) As Boolean

		If (strFile.Length = 0) Then Return False

		Dim strFilename As String = strFile.ToLower()
		For Each strTest As String In m_Items
			If (strTest.ToLower() = strFilename) Then
				Return (True)
			End If
		Next

		Return (False)
		
	End Function

	Public Sub Clear()
		m_Items.Clear()
	End Sub
	
	Public Sub Add(ByVal strFilename As String)

		If (strFilename.Length = 0) Then Exit Sub
		If (Me.HasFile(strFilename)) Then Exit Sub

		m_Items.Add(strFilename)

	End Sub

	Public ReadOnly Property Items() As ArrayList
		Get
			Return (m_Items)
		End Get
	End Property
	
End Class
