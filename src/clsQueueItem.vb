''' <summary>
''' Carries one queued job: its requested actions and options, OrgSetting_ fields that mirror many
''' of those options, file lists, block counts and result fields. DifferentLocations compares the
''' source and destination folders ignoring case, and SetDesc falls back to the bare filename when
''' the set name is empty. The two shared methods map a result to an icon number and to a text in
''' parallel, and a Nothing item gets the supplied default. An Error result checks the destination,
''' spam and password flags in that order, so an item with both spam and password flags gets 26 and
''' the spam text. Incomplete gives icon 3 when repair is possible and 4 otherwise.
''' </summary>
Public Class clsQueueItem

	Public Enum QueueItemAction As Integer
		CheckOnly
		CheckRepair
		CheckRepairMove
		CheckRepairUnpack
	End Enum
	Public Enum QueueItemResult As Integer
		Unknown
		Complete
		Incomplete
		[Error]
	End Enum
	Public Sub New()
	End Sub
	Public m_dtStarted As Date = Nothing
	Public m_dtFinished As Date = Nothing
	Public m_Actions As QueueItemAction = QueueItemAction.CheckOnly
	Public m_strSourceFolder As String = ""
	Public m_strDestinationFolder As String = ""
	Public m_bRelatedFiles As Boolean = False
	Public m_bAntiSpam As Boolean = False
	Public m_bFlattenDestinationAfterUnpack As Boolean = False
	Public m_bCleanupFiles As Boolean = False
	Public m_bMakeFolderCover As Boolean = False
	Public m_bJoinFiles As Boolean = False
	Public m_bDeleteSourceFiles As Boolean = False
	Public m_bMoveIfUnpackNotPossible As Boolean = False
	Public m_strSetName As String = ""
	Public m_strFilename As String = ""
	Public m_strNFOFilename As String = ""
	Public m_bNotify As Boolean = False
	Public m_strCompleteSound As String = ""
	Public m_bCanRetry As Boolean = False
	Public m_bDeleteEmptySourceFolder As Boolean = False
	Public m_MonitorSet As clsParMonitorSet = Nothing
	Public m_PrimaryFiles As New clsParFilesArray
	Public m_SpamFilesFound As New ArrayList
	Public m_SplitSrcFiles As New ArrayList
	Public m_SplitDstFiles As New ArrayList
	Public m_RelatedFiles As New clsItemFileList
	Public m_Result As QueueItemResult = QueueItemResult.Unknown
	Public m_strResult As String = ""
	Public m_strErrorDetails As String = ""
	Public m_strPARApp As String = ""
	Public m_strPAROutput As String = ""
	Public m_bDestNotFound As Boolean = False
	Public m_bContainsSpam As Boolean = False
	Public m_bIgnoreSpam As Boolean = False
	Public m_bRARNeedsPassword As Boolean = False
	Public m_strRetryPassword As String = ""
	Public m_ExtraRARPasswordList As ArrayList = Nothing
	Public m_bDestNotEnoughSpace As Boolean = False
	Public m_strFolderCover As String = ""
	Public m_bRepairPossible As Boolean = False
	Public m_nBlocksNeeded As Long = -1
	Public m_nHasBlocks As Long = -1
	Public m_nTotalBlocks As Long = -1
	Public m_bPaused As Boolean = False
	Public m_dtStartAt As Date = Nothing
	Public m_bDestinationFolderCreated As Boolean = False
	Public m_bUnpackedSubFolder As Boolean = False
	Public m_bCheckRARs As Boolean = False
	Public m_RelatedSettings As clsRelatedFilesSettings = Nothing
	Public m_UnwantedSettings As clsUnwantedFilesSettings = Nothing
	Public m_OrgSetting_Actions As QueueItemAction = QueueItemAction.CheckOnly
	Public m_OrgSetting_bUseDest As Boolean = False
	Public m_OrgSetting_bUseSub As Boolean = False
	Public m_OrgSetting_strDest As String = ""
	Public m_OrgSetting_strSub As String = ""
	Public m_OrgSetting_bJoinFiles As Boolean = False
	Public m_OrgSetting_bRelatedFiles As Boolean = False
	Public m_OrgSetting_bCleanupFiles As Boolean = False
	Public m_OrgSetting_bFlattenDestinationAfterUnpack As Boolean = False
	Public m_OrgSetting_bMakeFolderCover As Boolean = False
	Public m_OrgSetting_bDeleteSourceFiles As Boolean = False
	Public m_OrgSetting_bMoveIfUnpackNotPossible As Boolean = False
	Public m_OrgSetting_bNotify As Boolean = False
	Public m_OrgSetting_bAntiSpam As Boolean = False
	Public m_OrgSetting_bUseDelay As Boolean = False
	Public m_OrgSetting_nDelay As Long = 5
	Public m_OrgSetting_RelatedSettings As clsRelatedFilesSettings = Nothing
	Public m_OrgSetting_UnwantedSettings As clsUnwantedFilesSettings = Nothing

	Public Function DifferentLocations() As Boolean
		Return Not (m_strDestinationFolder.ToLower() = m_strSourceFolder.ToLower())
	End Function
	
	Public Function SetDesc() As String
		If (m_strSetName.Length > 0) Then Return (m_strSetName)
		Return (GetFilenameOnly(m_strFilename))
	End Function

	Public Shared Function GetResultIconNo(ByRef qi As clsQueueItem, Optional ByVal nDefault As Integer = 5) As Integer
		If (qi Is Nothing) Then Return (nDefault)
		Select Case (qi.m_Result)
			Case QueueItemResult.Unknown
				Return (5)
			Case QueueItemResult.Complete
				Return (2)
			Case QueueItemResult.Incomplete
				If (qi.m_bRepairPossible = True) Then Return (3)
				Return (4)
			Case QueueItemResult.Error
				If (qi.m_bDestNotFound) Then Return (28)
				If (qi.m_bContainsSpam) Then Return (26)
				If (qi.m_bRARNeedsPassword) Then Return (29)
				Return (5)
			Case Else
				Return (5)
		End Select
	End Function
	Public Shared Function GetResultDescription(ByRef qi As clsQueueItem, Optional ByVal strDefault As String = "???") As String
		If (qi Is Nothing) Then Return (strDefault)
		Select Case (qi.m_Result)
			Case QueueItemResult.Unknown
				Return ("???")
			Case QueueItemResult.Complete
				Return ("Finished - Complete")
			Case QueueItemResult.Incomplete
				Return ("Finished - Incomplete")
			Case QueueItemResult.Error
				If (qi.m_bDestNotFound) Then Return ("Finished - Error (dest. not found)")
				If (qi.m_bContainsSpam) Then Return ("Finished - Error (spam)")
				If (qi.m_bRARNeedsPassword) Then Return ("Finished - Error (need password)")
				Return ("Finished - Error")
			Case Else
				Return (strDefault)
		End Select
	End Function
	
End Class
