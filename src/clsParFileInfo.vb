''' <summary>
''' Holds clsParFileInfo records, each a filename with a status, size and last-write time, and finds
''' them by a linear scan that compares names ignoring case. Add on a name already present only
''' updates that record's status and returns Nothing. Otherwise it appends a new record and, if
''' asked, reads size and time from disk, leaving size -1 when that read throws. CopyFrom rebuilds
''' the list from fresh copies of another array's records, optionally stripping paths, but leaves
''' out the split and joined fields. CountTargetFiles counts every status but None and PAR, and
''' FindTopFile returns the name that sorts first.
''' </summary>
Public Class clsParFilesArray

	Private m_Files As New ArrayList
	Public Sub New()

	End Sub

	Public Sub CopyFrom(ByRef oFrom As clsParFilesArray, Optional ByVal bRemovePath As Boolean = False)

		Dim [of] As clsParFileInfo
		Dim ot As clsParFileInfo

		m_Files.Clear()
		For Each [of] In oFrom.m_Files
			ot = New clsParFileInfo
			If (bRemovePath = True) Then
				ot.m_strFilename = OnlyFilename(([of].m_strFilename))
			Else
				ot.m_strFilename = [of].m_strFilename
			End If
			ot.m_DateTime = [of].m_DateTime
			ot.m_Size = [of].m_Size
			ot.m_Status = [of].m_Status
			m_Files.Add(ot)
		Next

	End Sub
	
	Public Sub SetStatus(ByVal strFile As String, ByVal Status As clsParFileInfo.FileStatus)

		Dim p As clsParFileInfo
		Dim strFilename As String

		If (strFile.Length = 0) Then Exit Sub
		strFilename = strFile.ToLower()

		For Each p In m_Files
			If (p.m_strFilename.ToLower() = strFilename) Then
				p.m_Status = Status
				Exit Sub
			End If
		Next

	End Sub
	
	Public Function HasFile(ByVal strFile As String) As Boolean

		Dim p As clsParFileInfo
		Dim strFilename As String

		If (strFile.Length = 0) Then Return False
		strFilename = strFile.ToLower()

		For Each p In m_Files
			If (p.m_strFilename.ToLower() = strFilename) Then
				Return (True)
			End If
		Next

		Return (False)

	End Function

	Public Function GetFile(ByVal strFile As String) As clsParFileInfo

		Dim p As clsParFileInfo
		Dim strFilename As String

		If (strFile.Length = 0) Then Return Nothing
		strFilename = strFile.ToLower()

		For Each p In m_Files
			If (p.m_strFilename.ToLower() = strFilename) Then
				Return (p)
			End If
		Next

		Return (Nothing)

	End Function
	
	Public Sub Clear()
		m_Files.Clear()
	End Sub
	
	Public Function Add(ByVal strFilename As String, ByVal Status As clsParFileInfo.FileStatus, ByVal bGetFileInfo As Boolean) As clsParFileInfo

		If (strFilename.Length = 0) Then Return Nothing

		' Already in list ?
		If (Me.HasFile(strFilename) = True) Then
			SetStatus(strFilename, Status)
			Return Nothing
		End If

		Dim p As New clsParFileInfo
		p.m_strFilename = strFilename
		p.m_Status = Status

		If (bGetFileInfo = True) Then
			Dim dt As Date = NullDate()
			Dim l As Long = -1
			Dim finfo As System.IO.FileInfo
			Try
				finfo = New System.IO.FileInfo(strFilename)
				dt = finfo.LastWriteTime
				l = finfo.Length
			Catch ex As Exception
				dt = Nothing
				l = -1
			Finally
				finfo = Nothing
			End Try
			p.m_DateTime = dt
			p.m_Size = l
		End If
		
		m_Files.Add(p)

		Return (p)
		
	End Function
	
	Public Function GetAt(ByVal nIndex As Integer) As clsParFileInfo

		Return (CType(m_Files(nIndex), clsParFileInfo))

	End Function

	Public Sub RemoveAt(ByVal nIndex As Integer)
		m_Files.RemoveAt(nIndex)
	End Sub
	
	Public Function Count() As Integer
		Return (m_Files.Count)
	End Function
	
	Public Function CountTargetFiles() As Long

		Dim p As clsParFileInfo
		Dim c As Long = 0

		For Each p In m_Files
			If (p.m_Status = clsParFileInfo.FileStatus.TargetComplete Or _
				 p.m_Status = clsParFileInfo.FileStatus.TargetCompleteRepaired Or _
				 p.m_Status = clsParFileInfo.FileStatus.TargetUnchecked Or _
				 p.m_Status = clsParFileInfo.FileStatus.TargetIncomplete Or _
				 p.m_Status = clsParFileInfo.FileStatus.TargetMissing Or _
				 p.m_Status = clsParFileInfo.FileStatus.TargetUnknown) Then
				c = c + 1
			End If
		Next

		Return (c)
		
	End Function

	Public ReadOnly Property Files() As ArrayList
		Get
			Return (m_Files)
		End Get
	End Property

	Public Function FindTopFile() As String

		If (m_Files.Count = 0) Then Return ("")
		If (m_Files.Count = 1) Then Return (CType(m_Files(0), clsParFileInfo).m_strFilename)

		Dim s As New ArrayList
		Dim i As clsParFileInfo

		For Each i In m_Files
			s.Add(i.m_strFilename)
		Next

		s.Sort()

		Dim strTop As String = CStr(s(0))
		s = Nothing

		Return (strTop)

	End Function

	Public Function GetLastFileDateTime() As Date

		Dim ret As Date = NullDate()
		Dim i As clsParFileInfo

		For Each i In m_Files
			If (Not IsNullDate(i.m_DateTime)) Then
				If (IsNullDate(ret) OrElse (i.m_DateTime > ret)) Then
					ret = i.m_DateTime
				End If
			End If
		Next

		Return (ret)

	End Function

End Class

Public Class clsParFileInfo
	
	Public Enum FileStatus As Integer
		None
		PAR
		TargetUnknown
		TargetComplete
		TargetCompleteRepaired
		TargetIncomplete
		TargetMissing
		TargetUnchecked
	End Enum

	Public Sub New()
	End Sub

	Public m_strFilename As String = ""
	Public m_Status As FileStatus = FileStatus.None
	Public m_Size As Long = 0
	Public m_DateTime As Date = Nothing
	Public m_SplitFiles As ArrayList = Nothing
	Public m_bIsJoined As Boolean = False

End Class
