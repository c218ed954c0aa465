' Keeps the list of folder-monitor settings and moves it between an XML file in the user data
' folder, an XML string, and per-monitor registry subkeys under the current user. LoadFromFile
' reads the file text and passes it to FromXML. SaveToFile copies the current file to a monthly
' backup and then writes the output of ToXML. Each PARBuddyMonitorSettings holds one monitor's
' scan, retry, filter and job options, and its Validate clamps them and assigns an ID when it is
' blank. ReadFromRegistry and CopyFrom call Validate on each setting they build, and the
' container's Validate covers the whole list. Failures in loading, saving and conversion are
' passed to SELROZAThrowException.
Option Strict On
Option Explicit On 

Imports System.Xml.Serialization
Imports System.IO
Imports System.Text
Imports System.Xml
Imports Microsoft.Win32
Imports VB = Microsoft.VisualBasic

''' <summary>
''' Root object for XML serialization; by XmlSerializer's default naming its class name becomes the
''' document's root element.
''' </summary>
<Serializable()> Public Class PARBuddyMonitors

	''' <summary>
	''' The ArrayList is untyped, so the XmlArrayItem type tells the serializer that each entry is a
	''' PARBuddyMonitorSettings written as a Monitor element inside Monitors. An entry of any other
	''' type cannot be serialized.
	''' </summary>
	<XmlArrayItem("Monitor", GetType(PARBuddyMonitorSettings)), _
	XmlArray("Monitors")> _
	Public m_Monitors As New ArrayList

	Public Sub Validate()

		' The typed For Each casts each entry, so any item that is not a PARBuddyMonitorSettings
		' raises an InvalidCastException here.
		For Each setting As PARBuddyMonitorSettings In m_Monitors
			setting.Validate()
		Next
    End Sub

	''' <summary>
	''' A missing file gives an empty container rather than Nothing. A blank file also gives an
	''' empty container through FromXML. Nothing comes back only when the exception handler returns
	''' instead of propagating.
	''' </summary>
	Public Shared Function LoadFromFile() As PARBuddyMonitors

		Try
			If (Not File.Exists(g_strUserDataPath & "PARBuddyMonitors.xml")) Then
				Return New PARBuddyMonitors
			Else
				Return FromXML(File2String(g_strUserDataPath & "PARBuddyMonitors.xml", False, True))
			End If
		Catch ex As Exception
			SELROZAThrowException("[PARBuddyMonitors][LoadFromFile]", "Error loading monitors from XML file.", "", ex)
		End Try
		Return Nothing

	End Function

	''' <summary>
	''' Any exception during the check, such as one from a malformed path, is reported as False.
	''' </summary>
	Public Shared Function HasFile() As Boolean

		Try
			Dim strPath As String = g_strUserDataPath & "PARBuddyMonitors.xml"
			Return File.Exists(strPath)
		Catch ex As Exception
			Return False
		End Try

	End Function

	Public Shared Sub SaveToFile(ByRef Monitors As PARBuddyMonitors)

		Dim strPath As String
		Dim strPathBackup As String
		Dim strXML As String
		Try
			strPath = g_strUserDataPath & "PARBuddyMonitors.xml"
			' The suffix is a six-digit year and month, so there is at most one backup per
			' calendar month. The first save in a month copies the file as it was before that
			' save, and later saves in the same month leave that backup unchanged.
			strPathBackup = g_strUserDataPath & "PARBuddyMonitors.xml.Backup_" & Now.ToString("yyyyMM")
			' Backup failures are swallowed on purpose here so the main save still goes ahead.
			Try
				If (File.Exists(strPath)) AndAlso (Not File.Exists(strPathBackup)) Then
					File.Copy(strPath, strPathBackup)
				End If
			Catch ex As Exception
			End Try
			strXML = ToXML(Monitors)
			String2File(strPath, strXML, False)
		Catch ex As Exception
			SELROZAThrowException("[PARBuddyMonitors][SaveToFile]", "Error saving monitors to XML file.", "", ex)
		End Try

	End Sub

	''' <summary>
	''' Builds monitors from subkeys named "Monitor 1" through "Monitor N", where N is the Count
	''' value. The key is opened writable and created if it is absent, so even a first call leaves
	''' an empty Monitors key behind.
	''' </summary>
	Public Shared Function ReadFromRegistry() As PARBuddyMonitors

		Dim MonitorsToReturn As New PARBuddyMonitors
		Dim DataKey As RegistryKey
		Dim rkMain As RegistryKey, rkQueue As RegistryKey = Nothing
		Dim nActions As Integer

		Try
			DataKey = Registry.CurrentUser
			rkMain = DataKey.OpenSubKey("Software\PARBuddy\PARBuddy\Monitors", True)
			If (rkMain Is Nothing) Then
				rkMain = DataKey.CreateSubKey("Software\PARBuddy\PARBuddy\Monitors")
			End If

			If (Not rkMain Is Nothing) Then
				Dim nMonitor As Integer = 0
				' If Count is absent or 0 the loop is skipped and an empty container is returned.
				Dim nCount As Integer = CInt(rkMain.GetValue("Count", 0))
				If (nCount > 0) Then
					For nMonitor = 1 To nCount
						' Each monitor has its own Try. When a subkey is missing, OpenSubKey
						' returns Nothing and the next GetValue throws; an unconvertible value
						' also throws. In both cases that monitor is skipped silently and the
						' remaining ones still load.
						Try
							rkQueue = rkMain.OpenSubKey("Monitor " & nMonitor.ToString())
							Dim setting As New PARBuddyMonitorSettings
							setting.m_strDescription = CStr(rkQueue.GetValue("Description", ""))
							' The stored number maps 0, 1, 2 and 3 to CheckOnly, CheckRepair,
							' CheckRepairMove and CheckRepairUnpack. Any other number, such as 7,
							' keeps CheckRepair. Note that CheckRepair differs from the class
							' default, CheckRepairMove.
							nActions = CInt(rkQueue.GetValue("Actions", 1))
							setting.m_Job_Actions = clsQueueItem.QueueItemAction.CheckRepair
							If (nActions = 0) Then
								setting.m_Job_Actions = clsQueueItem.QueueItemAction.CheckOnly
							End If
							If (nActions = 1) Then
								setting.m_Job_Actions = clsQueueItem.QueueItemAction.CheckRepair
							End If
							If (nActions = 2) Then
								setting.m_Job_Actions = clsQueueItem.QueueItemAction.CheckRepairMove
							End If
							If (nActions = 3) Then
								setting.m_Job_Actions = clsQueueItem.QueueItemAction.CheckRepairUnpack
							End If

							setting.m_strDestination = CStr(rkQueue.GetValue("Destination", ""))
							String2ArrayList(CStr(rkQueue.GetValue("Folders", "")), setting.m_Folders)
							setting.m_bSubFolders = (CInt(rkQueue.GetValue("SubFolders", 0)) <> 0)
							setting.m_nSubFolderLevels = CInt(rkQueue.GetValue("SubFolderLevels", 0))
							setting.m_bCreateSubFolder = (CInt(rkQueue.GetValue("CreateSubFolder", 1)) <> 0)
							setting.m_bPrefixSubFolder = (CInt(rkQueue.GetValue("PrefixSubFolder", 0)) <> 0)
							' The registry defaults are not all the same as the field
							' initializers. RetryDelayMin falls back to 15 here but starts at 10
							' in the class, and MaxRetries falls back to 3 here against 1 in the
							' class.
							setting.m_nCheckEveryMin = CInt(rkQueue.GetValue("CheckEveryMin", 15))
							setting.m_nStartJobAfterMin = CInt(rkQueue.GetValue("StartJobAfterMin", 5))
							setting.m_nRetryDelayMin = CInt(rkQueue.GetValue("RetryDelayMin", 15))
							setting.m_nMaxRetries = CInt(rkQueue.GetValue("MaxRetries", 3))
							setting.m_nMinDisplayPARsInSet = CInt(rkQueue.GetValue("MinDisplayPARsInSet", 1))
							setting.m_nMinPARsInSet = CInt(rkQueue.GetValue("MinPARsInSet", 3))
							setting.m_nMinSetNameLength = CInt(rkQueue.GetValue("MinSetNameLength", 2))
							String2ArrayList(CStr(rkQueue.GetValue("Include", "")), setting.m_FileIncludeWildcards)
							String2ArrayList(CStr(rkQueue.GetValue("Exclude", "")), setting.m_FileExcludeWildcards)
							String2ArrayList(CStr(rkQueue.GetValue("FolderInclude", "")), setting.m_FolderIncludeWildcards)
							String2ArrayList(CStr(rkQueue.GetValue("FolderExclude", "")), setting.m_FolderExcludeWildcards)
							setting.m_Job_bCleanupFiles = (CInt(rkQueue.GetValue("CleanupFiles", 0)) <> 0)
							setting.m_Job_bDeleteSourceFiles = (CInt(rkQueue.GetValue("DeleteSourceFilesAfterUnpack", 0)) <> 0)
							setting.m_Job_bMoveIfUnpackNotPossible = (CInt(rkQueue.GetValue("MoveIfUnpackNotPossible", 0)) <> 0)
							setting.m_Job_bJoinFiles = (CInt(rkQueue.GetValue("JoinFiles", 0)) <> 0)
							setting.m_Job_bRelatedFiles = (CInt(rkQueue.GetValue("RelatedFiles", 1)) <> 0)
							setting.m_Job_bMakeFolderCover = (CInt(rkQueue.GetValue("MakeFolderCover", 0)) <> 0)
							' A missing Notify value gives False, while a monitor created in code
							' or loaded from XML without this element has Notify set to True.
							setting.m_bNotify = (CInt(rkQueue.GetValue("Notify", 0)) <> 0)
							' The logic is inverted: AutoCheck is False only when Disabled is
							' exactly 1, so a stored value of 2 still leaves the monitor active.
							setting.m_bAutoCheck = (CInt(rkQueue.GetValue("Disabled", 0)) <> 1)	' Note!
							setting.m_bAllowInWizard = True
							setting.m_strCompleteSound = CStr(rkQueue.GetValue("CompleteSound", ""))
							setting.m_nMaxAgeValue = CInt(rkQueue.GetValue("MaxAge", 0))
							' The number is cast to AgeType without a range check, so a stored 9
							' produces an enum value with no named member.
							setting.m_MaxAgeType = CType(CInt(rkQueue.GetValue("MaxAgeType", 0)), PARBuddyMonitorSettings.AgeType)
							setting.m_bDeleteEmptySourceFolder = (CInt(rkQueue.GetValue("DelEmptySrcFolder", CInt(0))) <> 0)
							' Fields that have no registry value, such as Priority and ID, keep
							' their class defaults. Validate then generates a new GUID for each
							' imported monitor.
							setting.Validate()
							MonitorsToReturn.m_Monitors.Add(setting)
						Catch ex As Exception
						Finally
							' The Finally block closes the subkey even when that monitor's read
							' failed.
							If (Not rkQueue Is Nothing) Then rkQueue.Close()
						End Try
					Next
				End If
				rkMain.Close()
			End If
			rkQueue = Nothing
			rkMain = Nothing
			DataKey.Close()
			DataKey = Nothing

		Catch ex As Exception
			SELROZAThrowException("[PARBuddyMonitors][ReadFromRegistry]", "Error loading monitor settings from registry.", "", ex)
		End Try

		Return MonitorsToReturn

	End Function

	''' <summary>
	''' An input that is empty or only whitespace gives an empty container instead of a parse error.
	''' </summary>
	Public Shared Function FromXML(ByRef strXML As String) As PARBuddyMonitors

		Dim x As XmlSerializer
		Dim reader As XmlTextReader

		Try
			If (strXML.Trim() = "") Then
				Return New PARBuddyMonitors
			End If
			reader = New XmlTextReader(strXML, XmlNodeType.Document, Nothing)
			' With no resolver, no external DTDs or entities are fetched while parsing.
			reader.XmlResolver = Nothing
			x = New XmlSerializer(GetType(PARBuddyMonitors))
			' XmlSerializer creates each object with New before filling it, so any element missing
			' from the file keeps the field initializer's value.
			Return CType(x.Deserialize(reader), PARBuddyMonitors)
		Catch ex As Exception
			SELROZAThrowException("[PARBuddyMonitors][FromXML]", "Error making object from XML.", "", ex)
		End Try
		Return Nothing

	End Function

	''' <summary>
	''' Nothing produces an empty string; FromXML in turn treats an empty string as an empty
	''' container.
	''' </summary>
	Public Shared Function ToXML(ByRef pbm As PARBuddyMonitors) As String

		If (pbm Is Nothing) Then Return ""

		Dim stream As MemoryStream
		Dim writer As XmlTextWriter
		Dim oSrl As XmlSerializer
		Dim sr As StreamReader

		Try
			stream = New MemoryStream
			' Encoding.UTF8 writes a byte order mark. The StreamReader below detects and drops it,
			' so the returned text starts at the XML declaration.
			writer = New XmlTextWriter(stream, Encoding.UTF8)
			writer.Formatting = Formatting.Indented
			oSrl = New XmlSerializer(GetType(PARBuddyMonitors))
			oSrl.Serialize(writer, pbm)
			' The stream must be rewound after writing, or ReadToEnd would start at the end and
			' return nothing.
			stream.Seek(0, SeekOrigin.Begin)
			sr = New StreamReader(stream)
			Dim strToReturn As String = sr.ReadToEnd()
			writer.Close()
			sr.Close()
			Return strToReturn
		Catch ex As Exception
			SELROZAThrowException("[PARBuddyMonitors][ToXML]", "Error getting XML from PARBuddyMonitors object!", "", ex)
		Finally
			stream = Nothing
			writer = Nothing
			sr = Nothing
			oSrl = Nothing
		End Try

		Return ""

	End Function

End Class

''' <summary>
''' Settings for a single monitor. The XmlElement and XmlArray names form the file format, so
''' renaming one makes existing files load that field with its default.
''' </summary>
<Serializable()> Public Class PARBuddyMonitorSettings

	''' <summary>
	''' Starts blank; Validate fills it with a GUID string the first time it runs.
	''' </summary>
	<XmlElement("ID")> Public m_strID As String = ""
	<XmlElement("Description")> Public m_strDescription As String = ""
	''' <summary>
	''' The interval fields are in minutes, as their names and the registry keys show.
	''' </summary>
	<XmlElement("CheckEveryMin")> Public m_nCheckEveryMin As Long = 15
	<XmlElement("Priority")> Public m_nPriority As Long = 3
	<XmlElement("StartJobAfterMin")> Public m_nStartJobAfterMin As Long = 5
	<XmlElement("RetryDelayMin")> Public m_nRetryDelayMin As Long = 10
	<XmlElement("MaxRetries")> Public m_nMaxRetries As Integer = 1
	<XmlElement("MinSetNameLength")> Public m_nMinSetNameLength As Integer = 2
	<XmlElement("MinDisplayPARsInSet")> Public m_nMinDisplayPARsInSet As Integer = 1
	<XmlElement("MinPARsInSet")> Public m_nMinPARsInSet As Integer = 3

	<XmlArrayItem("Folder", GetType(String)), _
	XmlArray("Folders")> _
	Public m_Folders As New ArrayList
	<XmlElement("SubFolders")> Public m_bSubFolders As Boolean = False
	<XmlElement("SubFolderLevels")> Public m_nSubFolderLevels As Long = 0
	<XmlElement("Destination")> Public m_strDestination As String = ""
	<XmlElement("CreateSubFolder")> Public m_bCreateSubFolder As Boolean = True
	<XmlElement("PrefixSubFolder")> Public m_bPrefixSubFolder As Boolean = False
	<XmlElement("NormalizeFolder")> Public m_bNormalizeFolderName As Boolean = False
	<XmlElement("Notify")> Public m_bNotify As Boolean = True
	<XmlElement("AntiSpam")> Public m_bAntiSpam As Boolean = False

	<XmlArrayItem("Wildcard", GetType(String)), _
	XmlArray("FileIncludeWildcards")> _
	Public m_FileIncludeWildcards As New ArrayList
	<XmlArray("FileExcludeWildcards"), _
	XmlArrayItem("Wildcard", GetType(String))> _
	Public m_FileExcludeWildcards As New ArrayList

	<XmlArrayItem("Wildcard", GetType(String)), _
	XmlArray("FolderIncludeWildcards")> _
	Public m_FolderIncludeWildcards As New ArrayList
	<XmlArray("FolderExcludeWildcards"), _
	XmlArrayItem("Wildcard", GetType(String))> _
	Public m_FolderExcludeWildcards As New ArrayList

    <XmlArray("RARPasswordList"), XmlArrayItem("Password", GetType(String))> Public m_ExtraRARPasswordList As New ArrayList
    <XmlElement("CompleteSound")> Public m_strCompleteSound As String = ""
    'Remove monitored files where PAR header set date is older than X
    <XmlElement("MaxAge")> Public m_nMaxAgeValue As Long = 0
    <XmlElement("MaxAgeType")> Public m_MaxAgeType As AgeType = AgeType.None
    'Remove deferred jobs where last modified is older than X
    <XmlElement("AutoClearValue")> Public m_nAutoClearValue As Long = 12
    <XmlElement("AutoClearAgeType")> Public m_AutoClearAgeType As AgeType = AgeType.Hours
    <XmlElement("DeleteEmptySourceFolder")> Public m_bDeleteEmptySourceFolder As Boolean = False

    <XmlElement("AutoCheck")> Public m_bAutoCheck As Boolean = True
    <XmlElement("AllowInWizard")> Public m_bAllowInWizard As Boolean = True
    <XmlElement("AllowHide")> Public m_bAllowHide As Boolean = False
    <XmlElement("JobActions")> Public m_Job_Actions As clsQueueItem.QueueItemAction = clsQueueItem.QueueItemAction.CheckRepairMove
    <XmlElement("JobJoinFiles")> Public m_Job_bJoinFiles As Boolean = False
    <XmlElement("JobRelatedFiles")> Public m_Job_bRelatedFiles As Boolean = True
    <XmlElement("JobCleanupFiles")> Public m_Job_bCleanupFiles As Boolean = False
    <XmlElement("JobDeleteSourceFiles")> Public m_Job_bDeleteSourceFiles As Boolean = False
    <XmlElement("JobMoveIfUnpackNotPossible")> Public m_Job_bMoveIfUnpackNotPossible As Boolean = False
    <XmlElement("JobFlattenDestAfterUnpack")> Public m_Job_bFlattenDestAfterUnpack As Boolean = False
	<XmlElement("JobMakeFolderCover")> Public m_Job_bMakeFolderCover As Boolean = False

    <XmlElement("OverrideRelatedFilesSettings")> Public m_bOverrideRelatedFilesSettings As Boolean = False 
    <XmlElement("RelatedFilesSettings")> Public m_RelatedFilesSettings As New clsRelatedFilesSettings
    <XmlElement("OverrideUnwantedFilesSettings")> Public m_bOverrideUnwantedFilesSettings As Boolean = False
    <XmlElement("UnwantedFilesSettings")> Public m_UnwantedFilesSettings As New clsUnwantedFilesSettings

	''' <summary>
	''' These numeric values are the ones stored in the registry's MaxAgeType value and read by
	''' ReadFromRegistry.
	''' </summary>
	Enum AgeType
		None = 0
		Minutes = 1
		Hours = 2
		Days = 3
	End Enum

	''' <summary>
	''' Changes the fields in place and can be run again with no further effect. For example,
	''' Priority 0 becomes 1 and 9 becomes 5. The minimum for MinPARsInSet is applied before
	''' MinDisplayPARsInSet is capped, so with a display value of 5 and a set value of 0 both end up
	''' as 1.
	''' </summary>
	Sub Validate()
		If (m_strID = "") Then m_strID = Guid.NewGuid().ToString().Trim()
		If (m_nPriority < 1) Then m_nPriority = 1
		If (m_nPriority > 5) Then m_nPriority = 5
		If (m_nCheckEveryMin < 1) Then m_nCheckEveryMin = 1
		If (m_nStartJobAfterMin < 1) Then m_nStartJobAfterMin = 1
		If (m_nRetryDelayMin < 1) Then m_nRetryDelayMin = 1
		If (m_nMaxRetries < 0) Then m_nMaxRetries = 0
		If (m_nMinPARsInSet < 1) Then m_nMinPARsInSet = 1
		If (m_nMinDisplayPARsInSet < 1) Then m_nMinDisplayPARsInSet = 1
		If (m_nMinDisplayPARsInSet > m_nMinPARsInSet) Then m_nMinDisplayPARsInSet = m_nMinPARsInSet
		If (m_nMinSetNameLength < 1) Then m_nMinSetNameLength = 1
		If (m_nMaxAgeValue < 0) Then m_nMaxAgeValue = 0
		If (m_nAutoClearValue < 0) Then m_nAutoClearValue = 0
	End Sub

	''' <summary>
	''' The lists are copied through CopyArrayList rather than shared by reference, so later edits
	''' to the source's lists are not seen by this object.
	''' </summary>
	Sub CopyFrom(ByRef oFrom As PARBuddyMonitorSettings)

		' Blanking the ID makes the closing Validate call assign a new GUID, so the copy is a
		' separate monitor and not a second entry with the source's ID.
		m_strID = ""	' Always zero out, otherwise not copy!
		m_strDescription = oFrom.m_strDescription
		m_nCheckEveryMin = oFrom.m_nCheckEveryMin
		m_nPriority = oFrom.m_nPriority
		m_nStartJobAfterMin = oFrom.m_nStartJobAfterMin
		m_nRetryDelayMin = oFrom.m_nRetryDelayMin
		m_nMaxRetries = oFrom.m_nMaxRetries
		m_nMinSetNameLength = oFrom.m_nMinSetNameLength
		m_nMinDisplayPARsInSet = oFrom.m_nMinDisplayPARsInSet
		m_nMinPARsInSet = oFrom.m_nMinPARsInSet
		CopyArrayList(oFrom.m_Folders, m_Folders)
		m_bSubFolders = oFrom.m_bSubFolders
		m_nSubFolderLevels = oFrom.m_nSubFolderLevels
		m_strDestination = oFrom.m_strDestination
		m_bCreateSubFolder = oFrom.m_bCreateSubFolder
		m_bPrefixSubFolder = oFrom.m_bPrefixSubFolder
		m_bNormalizeFolderName = oFrom.m_bNormalizeFolderName
		m_bNotify = oFrom.m_bNotify
		m_bAntiSpam = oFrom.m_bAntiSpam
		CopyArrayList(oFrom.m_FileIncludeWildcards, m_FileIncludeWildcards)
		CopyArrayList(oFrom.m_FileExcludeWildcards, m_FileExcludeWildcards)
		CopyArrayList(oFrom.m_FolderIncludeWildcards, m_FolderIncludeWildcards)
		CopyArrayList(oFrom.m_FolderExcludeWildcards, m_FolderExcludeWildcards)
		CopyArrayList(oFrom.m_ExtraRARPasswordList, m_ExtraRARPasswordList)
		m_strCompleteSound = oFrom.m_strCompleteSound
		m_nMaxAgeValue = oFrom.m_nMaxAgeValue
		m_MaxAgeType = oFrom.m_MaxAgeType
		m_nAutoClearValue = oFrom.m_nAutoClearValue
		m_AutoClearAgeType = oFrom.m_AutoClearAgeType
		m_bDeleteEmptySourceFolder = oFrom.m_bDeleteEmptySourceFolder
		m_bAutoCheck = oFrom.m_bAutoCheck
		m_bAllowInWizard = oFrom.m_bAllowInWizard
		m_bAllowHide = oFrom.m_bAllowHide
		m_Job_Actions = oFrom.m_Job_Actions
		m_Job_bJoinFiles = oFrom.m_Job_bJoinFiles
		m_Job_bRelatedFiles = oFrom.m_Job_bRelatedFiles
		m_Job_bCleanupFiles = oFrom.m_Job_bCleanupFiles
		m_Job_bDeleteSourceFiles = oFrom.m_Job_bDeleteSourceFiles
		m_Job_bMoveIfUnpackNotPossible = oFrom.m_Job_bMoveIfUnpackNotPossible
		m_Job_bFlattenDestAfterUnpack = oFrom.m_Job_bFlattenDestAfterUnpack
		m_Job_bMakeFolderCover = oFrom.m_Job_bMakeFolderCover
		' Also brings copied values that are out of range back within the limits Validate
		' enforces.
		Validate()
		
	End Sub


End Class
