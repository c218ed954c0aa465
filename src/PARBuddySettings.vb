' Holds the application's user settings as public fields that XmlSerializer maps to named
' elements, and moves them between memory, an XML file and an older registry store. On load,
' LoadFromFile reads PARBuddySettings.xml from g_strUserDataPath and passes the text to FromXML,
' which deserializes it and runs Validate to fill empty lists and clamp ranges. SaveToFile runs
' the other way: it makes a monthly backup copy, then writes the ToXML output. For migration,
' HasRegistrySettings looks for the HKCU key and ReadFromRegistry builds an object from its
' values; calling SetConvertFlag(1) makes HasRegistrySettings report False from then on.
Option Explicit On
Imports System.Xml.Serialization
Imports Microsoft.Win32
Imports System.Collections
Imports System.IO

''' <summary>
''' Each public field is one setting, and its initializer is the default used when an element is
''' absent. XmlSerializer creates the object with the parameterless constructor first and then
''' overwrites only the elements present in the XML.
''' </summary>
<System.Serializable()> Public Class PARBuddySettings

    'Related files
    <XmlArray("RecentDestinations"), XmlArrayItem("Folder", GetType(String))> Public m_Destinations As New System.Collections.ArrayList                'list of recent destinations in queue add window
    ''' <summary>
    ''' Validate puts six generic patterns in this list when it is empty, so an emptied list comes
    ''' back with its defaults on the next validated load.
    ''' </summary>
    <XmlArray("RelatedWildcards"), XmlArrayItem("Wildcard", GetType(String))> Public m_RelatedWildcards As New System.Collections.ArrayList          'list of wildcards for related files
    <XmlElement("RelatedAggressive")> Public m_bRelatedAggressive As Boolean = True                                                 'do aggressive wildcard check for related files
    <XmlElement("RelatedLookInSFV")> Public m_bRelatedLookInSFV As Boolean = False

    'Cleanup settings
    <XmlArray("CleanupWildcards"), XmlArrayItem("Wildcard", GetType(String))> Public m_UnwantedWildcards As New System.Collections.ArrayList     'set of wildcards for unwanted files in a release
    <XmlElement("CleanupAggressive")> Public m_bUnwantedAggressive As Boolean = False
    ''' <summary>
    ''' The XML element name and the registry value name are the same here, so the registry import
    ''' maps it directly.
    ''' </summary>
    <XmlElement("DoFullCleanupInSource")> Public m_bUnwantedDoFullDeleteInSource As Boolean = False                                 'if aggressive, remove all non-media files
    <XmlElement("DoFullCleanupInDestination")> Public m_bUnwantedDoFullDeleteInDestination As Boolean = False                          'if aggressive, remove all non-media files

    'Anti-spam
    <XmlArray("AntiSpamWildcards"), XmlArrayItem("Wildcard", GetType(String))> Public m_AntiSpamWildcards As New System.Collections.ArrayList
    <XmlElement("AntiSpamRAR")> Public m_bAntiSpamRAR As Boolean = True

    'Unarc/join
    <XmlElement("KeepJoinedFilesOnFailure")> Public m_bKeepJoinedFilesOnFailure As Boolean = False            'keep the joined files if unrar/unace fails

    'Show Settings
    <XmlElement("bMinimizeToTray")> Public m_bMinimizeToTray As Boolean = True                                                       'should we minimize to tray or taskbar if minimized
    <XmlElement("AutoSelectQueue")> Public m_bAutoSelectQueue As Boolean = True                                                     'should auto select the queue MDI when switching from browser
    <XmlElement("UseRecycleBin")> Public m_bUseRecycleBin As Boolean = False                                                        'should app use recycle bin to delete files
    <XmlElement("AskBeforeClose")> Public m_bAskBeforeClose As Boolean = False                                                      'should app ask before closing
    <XmlElement("DisableTestWrite")> Public m_bDisableTestWrite As Boolean = False                                                  'should test write permissions before collecting sources

    'PAR
    <XmlElement("PARApp")> Public m_strPARApplication As String = "par2.exe"                                  'which par app to use
    <XmlElement("UseOldPARProcessing")> Public m_bUseOldPARProcessing As Boolean = False
    ''' <summary>
    ''' The field type is an enumeration, so the XML holds the member name rather than a number.
    ''' </summary>
    <XmlElement("PARPriority")> Public m_PARPriority As PARProcessPriority = PARProcessPriority.Default        'priority with which par was created

    'Folder normalizer
    <XmlArray("FolderNormSuffixes"), XmlArrayItem("Suffix", GetType(String))> Public m_FolderNormalizerSuffixes As New System.Collections.ArrayList      'list of suffixes for folder normalizer
    ''' <summary>
    ''' Validate never fills this list's partner m_FolderNormalizerSuffixes with anything but the
    ''' fixed -cd, _part, .a style set, and this flag is a separate switch that Validate leaves
    ''' untouched.
    ''' </summary>
    <XmlElement("FolderNormTrimCharsAfterNumber")> Public m_bFolderNormTrimCharsAfterNumber As Boolean = False                           'should we trim any characters after a 1-9 char

    'Utils
    <XmlElement("AutoMinimize")> Public m_bAutoMinimize As Boolean = True
    <XmlElement("QuickPAR")> Public m_strQuickPAR As String = ""
    ''' <summary>
    ''' Empty means GetFilemanager falls back to Explorer.exe; any other value is returned wrapped
    ''' in double quotes.
    ''' </summary>
    <XmlElement("Filemanager")> Public m_strFilemanager As String = ""                                                              'app path for file manager (explorer if blank)
    <XmlElement("FilemanagerCmdline")> Public m_strFilemanagerCmdline As String = ""
    ''' <summary>
    ''' LoadFromFile forces m_bInternalNFOViewer to True whenever this path is empty.
    ''' </summary>
    <XmlElement("NFOViewer")> Public m_strNFOViewer As String = ""                                                                  'app pat for nfo viewer (notepad if blank)
    <XmlElement("InternalNFOViewer")> Public m_bInternalNFOViewer As Boolean = False                                                'should we use internal nforeader

    'Joiner
    <XmlElement("Ignore000")> Public m_bIgnore000 As Boolean = False  'don't ingore 000/001/etc. files
    <XmlElement("UseR01")> Public m_bUseR01 As Boolean = True        'pass on to external unraring apps
    <XmlElement("CheckRARs")> Public m_bCheckRARs As Boolean = False        'should we test if "rar" archives are really rar archives...incredible waste of time

    <XmlElement("UseRARPasswordList")> Public m_bUseRARPasswordList As Boolean = False
    ''' <summary>
    ''' The passwords are serialized as plain string elements named Password, like every other list
    ''' in the file.
    ''' </summary>
    <XmlArray("RARPasswordList"), XmlArrayItem("Password", GetType(String))> Public m_RARPasswordList As New ArrayList

    'folder covers
    <XmlElement("FolderCoverFilename")> Public m_strFolderCoverFilename As String = "folder"
    ''' <summary>
    ''' Comma-separated extensions without dots. Validate resets an empty value to jpg,jpeg, and the
    ''' registry import trims it before storing.
    ''' </summary>
    <XmlElement("FolderCoverFileTypes")> Public m_strFolderCoverFileTypes As String = "jpg,jpeg"
    <XmlArray("FolderCoverWildcards"), XmlArrayItem("Wildcard", GetType(String))> Public m_FolderCoverWildcards As New System.Collections.ArrayList    'set of wildcards to find folder covers
    <XmlElement("FolderCoverUseAny")> Public m_bFolderCoverUseAny As Boolean = True

    'Notifications
    <XmlElement("StartNotifyPopup")> Public m_bStartNotifyPopup As Boolean = False
    <XmlElement("ProgressNotifyPopup")> Public m_bProgressNotifyPopup As Boolean = False
    <XmlElement("CompleteNotifyPopup")> Public m_bCompleteNotifyPopup As Boolean = True
    <XmlElement("IncompleteNotifyPopup")> Public m_bIncompleteNotifyPopup As Boolean = True
    <XmlElement("ErrorNotifyPopup")> Public m_bErrorNotifyPopup As Boolean = True
    <XmlElement("ColorCodeNotifications")> Public m_bColorCodeNotifications As Boolean = True

    <XmlElement("StartNotifySound")> Public m_strStartNotifySound As String = ""
    <XmlElement("CompleteNotifySound")> Public m_strCompleteNotifySound As String = ""
    <XmlElement("IncompleteNotifySound")> Public m_strIncompleteNotifySound As String = ""
    <XmlElement("ErrorNotifySound")> Public m_strErrorNotifySound As String = ""

    'window pos
    <XmlElement("WindowX")> Public m_nWindowX As Integer = -1                 'left
    <XmlElement("WindowY")> Public m_nWindowY As Integer = -1                 'top
    <XmlElement("WindowH")> Public m_nWindowH As Integer = -1                 'height
    <XmlElement("WindowW")> Public m_nWindowW As Integer = -1                 'width

    <XmlElement("MonitorHeight")> Public m_nMonitorHeight As Integer = -1     'monitor height
    ''' <summary>
    ''' These column strings are stored and returned unchanged; nothing here parses or checks them.
    ''' ActivityColumns and BrowserColumns are not read by the registry import and keep their empty
    ''' defaults there.
    ''' </summary>
    <XmlElement("MonitorColumns")> Public m_strMonitorColumns As String = ""  'monitor columns
    <XmlElement("MonitorSetColumns")> Public m_strMonitorSetColumns As String = ""  'monitor columns
    <XmlElement("QueueColumns")> Public m_strQueueColumns As String = ""      'queue columns
    <XmlElement("CompleteColumns")> Public m_strCompleteColumns As String = ""    'complete columns
    <XmlElement("IncompleteColumns")> Public m_strIncompleteColumns As String = ""  'incomplete columns
    <XmlElement("ErrorColumns")> Public m_strErrorColumns As String = ""      'error columns
    <XmlElement("ActivityColumns")> Public m_strActivityColumns As String = ""            'activity columns
    <XmlElement("BrowserColumns")> Public m_strBrowserColumns As String = ""  'browser columns

    <XmlElement("MonitorCoverPanel")> Public m_bMonitorCoverPanel As Boolean = False
    <XmlElement("MonitorPartsPanel")> Public m_bMonitorPartsPanel As Boolean = False

    ''' <summary>
    ''' Validate clamps this to the range 10 to 100. For example, a stored 5 becomes 10 and a stored
    ''' 150 becomes 100.
    ''' </summary>
    <XmlElement("Opacity")> Public m_nOpacity As Double = 100.0

    'browser
    <XmlElement("BrowserFolder")> Public m_strBrowserFolder As String = ""
    <XmlElement("BrowserAutoCheck")> Public m_bBrowserAutoCheck As Boolean = False
    ''' <summary>
    ''' Stored as a Long count of minutes with a default of 3. Validate does not range-check it, so
    ''' zero or negative values from the XML pass through.
    ''' </summary>
    <XmlElement("BrowserAutoCheckMin")> Public m_nBrowserAutoCheckMinutes As Long = 3
    <XmlElement("BrowserSubFolders")> Public m_bBrowserSubFolders As Boolean = False

    'logging
    <XmlElement("LogTheme")> Public m_strLogTheme As String = "Default"      'theme for html logging
    <XmlElement("LogFolder")> Public m_strLogFolder As String = ""            'local folder for writing logs
    <XmlElement("LogComplete")> Public m_bLogComplete As Boolean = True              'should default task log complete shows
    <XmlElement("LogIncomplete")> Public m_bLogIncomplete As Boolean = True      'should default task log incomplete shows
    <XmlElement("LogErrors")> Public m_bLogErrors As Boolean = True          'should log error shows
    ''' <summary>
    ''' Only the default of 100 is set here; neither Validate nor the registry import changes it.
    ''' </summary>
    <XmlElement("MaxLogItems")> Public m_nMaxLogItems As Long = 100

    ' Extra settings
    <XmlIgnore()> Private m_bUseRegistry As Boolean = True  'should registry be used for read/write of settings

    ''' <summary>
    ''' Serializes the whole object to an indented UTF-8 XML string through an in-memory stream. A
    ''' Nothing argument returns an empty string without serializing. ByRef is not needed, since the
    ''' argument is never reassigned.
    ''' </summary>
    Public Shared Function ToXML(ByRef oSettings As PARBuddySettings) As String
        If oSettings Is Nothing Then Return ""
        Dim Memory As MemoryStream
        Dim StrmReader As StreamReader
        Dim Serializer As Xml.Serialization.XmlSerializer
        Dim Writer As Xml.XmlTextWriter
        Try
            Memory = New MemoryStream
            ' The writer writes into Memory, so nothing reaches disk; the encoding controls the
            ' declaration written into the XML text.
            Writer = New Xml.XmlTextWriter(Memory, System.Text.Encoding.UTF8)
            Writer.Formatting = Xml.Formatting.Indented
            Serializer = New Xml.Serialization.XmlSerializer(GetType(PARBuddySettings))
            Serializer.Serialize(Writer, oSettings)
            ' The serializer leaves the stream at its end, so the position is rewound to 0.
            ' Without this, ReadToEnd would return an empty string.
            Memory.Seek(0, SeekOrigin.Begin)
            StrmReader = New StreamReader(Memory)
            Dim strBuf As String = StrmReader.ReadToEnd()
            ' The writer is closed only after the text has been read. Closing it first would also
            ' close Memory and make the read fail.
            Writer.Close()
            StrmReader.Close()
            Return strBuf
        Catch ex As Exception
            ' Error reporting is handed to SELROZAThrowException. If that call returns instead of
            ' throwing, execution falls through to the empty-string return below.
            SELROZAThrowException("[PARBuddySettings][ToXML]", "Error getting XML from PARBuddySettings object!", "", ex)
        Finally
            Memory = Nothing
            Writer = Nothing
            StrmReader = Nothing
            Serializer = Nothing
        End Try
        Return ""
    End Function

    ''' <summary>
    ''' Builds a settings object from XML text. Whitespace-only input gives a fresh object with
    ''' field defaults, and that object is not validated, so its lists stay empty and window values
    ''' stay at -1. Parsed input is always validated before it is returned.
    ''' </summary>
    Public Shared Function FromXML(ByVal strXML As String) As PARBuddySettings
        Dim Settings As PARBuddySettings
        Try
            ' A Nothing argument fails on Trim and ends up in the Catch block rather than
            ' producing defaults.
            If strXML.Trim = "" Then
                Settings = New PARBuddySettings
                Return Settings
            End If

            ' This constructor overload treats strXML as the document content itself, not as a
            ' file path or URL. That is why the text can be passed in directly without wrapping it
            ' in a reader.
            Dim reader As New Xml.XmlTextReader(strXML, Xml.XmlNodeType.Document, Nothing)
            Dim serializer As New Xml.Serialization.XmlSerializer(GetType(PARBuddySettings))
            ' Elements missing from the XML keep the values of the field initializers, because the
            ' serializer only overwrites the members it finds. This keeps older settings files
            ' loadable after new fields are added.
            Settings = CType(serializer.Deserialize(reader), PARBuddySettings)
            ' Validation runs after deserialization, so hand-edited or older files with empty
            ' lists or out-of-range numbers are corrected on every load.
            Settings.Validate()
            Return Settings
        Catch ex As Exception
            SELROZAThrowException("[PARBuddySettings][FromXML]", "Error making object from XML.", "", ex)
        End Try
        ' Reached only when the exception handler returns, so callers can receive Nothing here.
        Return Nothing
    End Function

    'Registry stuff
    'checks
    Public Shared Function HasRegistrySettings() As Boolean
        Dim objKey As RegistryKey
        Dim objSuBKey As RegistryKey = Nothing
        Try
            objKey = Registry.CurrentUser
            ' The key is opened read-only (False), which is enough to test for existence and read
            ' the flag.
            objSuBKey = objKey.OpenSubKey("Software\PARBuddy\PARBuddy", False)
            If objSuBKey Is Nothing Then Return False
            ' A _SettingsExported value of 1 means the registry data has already been migrated, so
            ' the registry is treated as having nothing left to import. A missing value defaults
            ' to 0 and counts as not exported.
            If CType(objSuBKey.GetValue("_SettingsExported", 0), Integer) = 1 Then Return False
            Return True
        Catch ex As Exception
            SELROZAThrowException("[PARBuddySettings][HasRegistrySettings]", "Error checking registry settings.", "", ex)
        Finally
            ' The subkey is closed in Finally so the handle is released on the early returns as
            ' well as on errors.
            If Not objSuBKey Is Nothing Then objSuBKey.Close()
            objSuBKey = Nothing
            objKey = Nothing
        End Try
        ' Reached only when the exception handler returns, in which case the registry is reported
        ' as still having settings.
        Return True
    End Function

    ''' <summary>
    ''' Writes the migration marker read by HasRegistrySettings; passing 1 hides the registry
    ''' settings from later checks. It does nothing if the key does not exist, and never creates the
    ''' key.
    ''' </summary>
    Public Shared Sub SetConvertFlag(ByVal nFlag As Long)
        Dim objKey As RegistryKey
        Dim objSubKey As RegistryKey
        Try
            'Retrieve parent reg key
            objKey = Registry.CurrentUser
            ' The key must be opened writable (True), otherwise SetValue would throw.
            objSubKey = objKey.OpenSubKey("Software\PARBuddy\PARBuddy", True)
            'Exit early if no reg key
            If objSubKey Is Nothing Then Exit Sub
            ' nFlag is a Long, and HasRegistrySettings reads it back through CType to Integer and
            ' compares it with 1.
            objSubKey.SetValue("_SettingsExported", nFlag)
            objSubKey.Close()
        Catch ex As Exception
            SELROZAThrowException("[PARBuddySettings][SetConvertFlag]", "Error writing to registry.", "", ex)
        Finally
            objSubKey = Nothing
            objKey = Nothing
        End Try
    End Sub

    'for converting from registry to XML
    Public Shared Function ReadFromRegistry() As PARBuddySettings
        ' Converts the old registry values into a new settings object, starting from the field
        ' defaults and overwriting only the values read here. Fields not read, such as the
        ' anti-spam list, PAR application, browser and logging options, keep their declared
        ' defaults.
        Dim objKey As RegistryKey
        Dim objSubKey As RegistryKey
        Try
            Dim Settings As New PARBuddySettings

            'try to open subkey
            objKey = Registry.CurrentUser
            ' If the key is missing, it is created. Every GetValue call then returns its supplied
            ' default, so the result is a validated object built from those defaults.
            objSubKey = objKey.OpenSubKey("Software\PARBuddy\PARBuddy", False)
            'Create if doesn't exists
            If objSubKey Is Nothing Then objSubKey = objKey.CreateSubKey("Software\PARBuddy\PARBuddy")

            ' This guard matters only if CreateSubKey also returns Nothing. In that case the
            ' object is returned without Validate.
            If Not objSubKey Is Nothing Then

                'related file settings
                String2ArrayList(CStr(objSubKey.GetValue("Destinations", "")).Trim, Settings.m_Destinations)
                String2ArrayList(CStr(objSubKey.GetValue("RelatedWildcards", "")).Trim, Settings.m_RelatedWildcards)
                String2ArrayList(CStr(objSubKey.GetValue("CleanupWildcards", "")).Trim, Settings.m_UnwantedWildcards)
                String2ArrayList(CStr(objSubKey.GetValue("FolderCoverWildcards", "")).Trim, Settings.m_FolderCoverWildcards)
                Settings.m_strQuickPAR = CStr(objSubKey.GetValue("QuickPAR", ""))
                Settings.m_strFilemanager = CStr(objSubKey.GetValue("FileManager", ""))
                Settings.m_strFilemanagerCmdline = CStr(objSubKey.GetValue("FileManagerCmdline", ""))
                Settings.m_strNFOViewer = CStr(objSubKey.GetValue("NFOViewer", ""))

                ' Flags are stored as integers and converted with CInt then CBool, so 0 gives
                ' False and any other number gives True.
                Settings.m_bMinimizeToTray = CBool(CInt(objSubKey.GetValue("MinimizeToTray", 1)))
                Settings.m_bAutoSelectQueue = CBool(CInt(objSubKey.GetValue("AutoSelectQueue", 1)))
                Settings.m_bUseRecycleBin = CBool(CInt(objSubKey.GetValue("UseRecycleBin", 0)))
                Settings.m_bAskBeforeClose = CBool(CInt(objSubKey.GetValue("AskBeforeClose", 0)))
                Settings.m_bDisableTestWrite = CBool(CInt(objSubKey.GetValue("DisableTestWrite", 0)))
                Settings.m_bAutoMinimize = CBool(CInt(objSubKey.GetValue("AutoMinimize", 1)))
                Settings.m_bIgnore000 = CBool(CInt(objSubKey.GetValue("Ignore000", 0)))
                Settings.m_bUseR01 = CBool(CInt(objSubKey.GetValue("UseR01", 1)))
                Settings.m_bCheckRARs = CBool(CInt(objSubKey.GetValue("CheckRARs", 0)))
                Settings.m_bRelatedAggressive = CBool(CInt(objSubKey.GetValue("RelatedAggressive", 1)))
                Settings.m_bRelatedLookInSFV = CBool(CInt(objSubKey.GetValue("RelatedLookInSFV", 0)))
                Settings.m_bUnwantedAggressive = CBool(CInt(objSubKey.GetValue("CleanupAggressive", 0)))
                Settings.m_bUnwantedDoFullDeleteInSource = CBool(CInt(objSubKey.GetValue("DoFullCleanupInSource", 0)))
                Settings.m_bUnwantedDoFullDeleteInDestination = CBool(CInt(objSubKey.GetValue("DoFullCleanupInDestination", 0)))
                ' The registry value name KeepJoinedFilesOnFail differs from the XML element name
                ' KeepJoinedFilesOnFailure, so the two stores cannot be matched by name.
                Settings.m_bKeepJoinedFilesOnFailure = CBool(CInt(objSubKey.GetValue("KeepJoinedFilesOnFail", 0)))
                Settings.m_strFolderCoverFilename = CStr(objSubKey.GetValue("FolderCoverFilename", "folder")).Trim
                Settings.m_strFolderCoverFileTypes = CStr(objSubKey.GetValue("FolderCoverFileTypes", "jpg,jpeg")).Trim
                ' The registry default here is 0 (False), while the field default is True. A
                ' registry without this value therefore imports as False.
                Settings.m_bFolderCoverUseAny = CBool(CInt(objSubKey.GetValue("FolderCoverUseAny", 0)))

                'notifications - early
                Settings.m_bStartNotifyPopup = CBool(CInt(objSubKey.GetValue("StartNotifyPopup", 0)))
                Settings.m_bProgressNotifyPopup = CBool(CInt(objSubKey.GetValue("ProgressNotifyPopup", 0)))
                Settings.m_bCompleteNotifyPopup = CBool(CInt(objSubKey.GetValue("CompleteNotifyPopup", 1)))
                Settings.m_bErrorNotifyPopup = CBool(CInt(objSubKey.GetValue("ErrorNotifyPopup", 1)))
                Settings.m_bIncompleteNotifyPopup = CBool(CInt(objSubKey.GetValue("IncompleteNotifyPopup", 1)))
                Settings.m_strStartNotifySound = CStr(objSubKey.GetValue("StartNotifySound", ""))
                ' These sound defaults are non-empty file names, while the field defaults are
                ' empty strings. An import from a key lacking these values therefore turns the
                ' sounds on, which a fresh object would not.
                Settings.m_strCompleteNotifySound = CStr(objSubKey.GetValue("CompleteNotifySound", "complete.wav"))
                Settings.m_strIncompleteNotifySound = CStr(objSubKey.GetValue("IncompleteNotifySound", "incomplete.wav"))
                Settings.m_strErrorNotifySound = CStr(objSubKey.GetValue("ErrorNotifySound", "error.wav"))
                Settings.m_bColorCodeNotifications = CBool(CInt(objSubKey.GetValue("ColorCodeNotifications", 1)))
                ' The opacity is read as a Double. Validate below clamps it into 10 to 100, so a
                ' missing value becomes 100.
                Settings.m_nOpacity = CDbl(objSubKey.GetValue("Opacity", 100))

                'window pos
                Settings.m_nWindowX = CInt(objSubKey.GetValue("WindowX", (-1)))
                Settings.m_nWindowY = CInt(objSubKey.GetValue("WindowY", (-1)))
                Settings.m_nWindowW = CInt(objSubKey.GetValue("WindowW", (-1)))
                Settings.m_nWindowH = CInt(objSubKey.GetValue("WindowH", (-1)))

                Settings.m_nMonitorHeight = CInt(objSubKey.GetValue("MonitorHeight", (-1)))
                Settings.m_strMonitorColumns = CStr(objSubKey.GetValue("MonitorColumns", ""))
                Settings.m_strMonitorSetColumns = CStr(objSubKey.GetValue("MonitorSetColumns", ""))
                Settings.m_strQueueColumns = CStr(objSubKey.GetValue("QueueColumns", ""))
                Settings.m_strCompleteColumns = CStr(objSubKey.GetValue("CompleteColumns", ""))
                Settings.m_strIncompleteColumns = CStr(objSubKey.GetValue("IncompleteColumns", ""))
                Settings.m_strErrorColumns = CStr(objSubKey.GetValue("ErrorColumns", ""))

                Settings.m_bMonitorCoverPanel = CBool(CInt(objSubKey.GetValue("MonitorCoverPanel", 0)))
                Settings.m_bMonitorPartsPanel = CBool(CInt(objSubKey.GetValue("MonitorPartsPanel", 0)))

                ' Validate fills the lists that the registry left empty and replaces the -1 window
                ' values with the minimum position and size.
                Settings.Validate()

                objSubKey.Close()
            End If

            objSubKey = Nothing
            objKey.Close()
            objKey = Nothing

            ' The returned object is not written anywhere here; persisting it is a separate
            ' SaveToFile call.
            Return Settings
        Catch ex As Exception
            SELROZAThrowException("[PARBuddySettings][ReadFromToRegistry]", "Error reading settings from registry.", "", ex)
        Finally
            objSubKey = Nothing
            objKey = Nothing
        End Try
        Return Nothing
    End Function

    'file write stuff
    Public Shared Function LoadFromFile() As PARBuddySettings
        Dim strXML As String
        Dim Settings As PARBuddySettings
        Try
            ' A missing file yields a default object that skips Validate and the NFO viewer rule
            ' below. Its lists stay empty until FromXML or Validate runs on it.
            If Not File.Exists(g_strUserDataPath & "PARBuddySettings.xml") Then
                Return New PARBuddySettings
            End If
            strXML = File2String(g_strUserDataPath & "PARBuddySettings.xml", True, True)
            Settings = PARBuddySettings.FromXML(strXML)

            ' An empty external viewer path always switches on the internal viewer. This overrides
            ' a saved False, because there is no external program to fall back to.
            If Settings.m_strNFOViewer.Length = 0 Then
                Settings.m_bInternalNFOViewer = True
            End If

            Return Settings
        Catch ex As Exception
            SELROZAThrowException("[PARBuddySettings][LoadFromFile]", "Error loading settings from XML file.", "", ex)
        End Try
        Return Nothing
    End Function

    'Try to find a PARBS file
    Public Shared Function HasFile() As Boolean
        'func vars
        Dim strPARSettings As String

        Try
            'compile path
            strPARSettings = g_strUserDataPath & "PARBuddySettings.xml"
            ' The path is built by plain concatenation, so g_strUserDataPath is expected to end in
            ' a separator; the same holds in LoadFromFile and SaveToFile.
            Return File.Exists(strPARSettings)
        Catch ex As Exception
            Return False
        End Try
    End Function

    'write stuff
    Public Shared Sub SaveToFile(ByRef Settings As PARBuddySettings)
        Try
            'Save to file
            Dim strXMLFile As String = g_strUserDataPath & "PARBuddySettings.xml"
            ' The suffix is the current four-digit year followed by the two-digit month, so at
            ' most one backup file exists per month.
            Dim strXMLBackup As String = g_strUserDataPath & "PARBuddySettings.xml.Backup_" & Now.ToString("yyyyMM")
            'Make monthly backup
            Try
                ' The existing file is copied only if this month's backup is not there yet. The
                ' first save of a month therefore keeps the previous state, and later saves that
                ' month leave it alone. Copy errors are swallowed so that a failed backup never
                ' stops the save itself.
                If File.Exists(strXMLFile) Then
                    If Not File.Exists(strXMLBackup) Then File.Copy(strXMLFile, strXMLBackup)
                End If
            Catch ex As Exception
            End Try
            'get clean XML string
            Dim strXML As String = ToXML(Settings)
            'save to file
            String2File(strXMLFile, strXML, True)

        Catch ex As Exception
            ' Failures from serializing or from String2File are reported here. A backup failure
            ' never reaches this point.
            SELROZAThrowException("[PARBuddySettings][SaveToFile]", "Error saving settings to XML file.", "", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Normalizes settings in place and can be run more than once. Empty cover name and types get
    ''' defaults, opacity and window geometry are clamped, and each empty wildcard or suffix list
    ''' gets its default set. Lists that already have any entry are left exactly as they are.
    ''' </summary>
    Public Sub Validate()
        'if file types is an empty string
        If m_strFolderCoverFilename.Length = 0 Then
            m_strFolderCoverFilename = "folder"
        End If
        If m_strFolderCoverFileTypes.Length = 0 Then
            m_strFolderCoverFileTypes = "jpg,jpeg"
        End If
        ' The lower bound of 10 keeps the window from becoming fully transparent, and the upper
        ' bound of 100 is full opacity.
        If m_nOpacity < 10 Then m_nOpacity = 10
        If m_nOpacity > 100 Then m_nOpacity = 100
        ' Only negative coordinates are raised to 0. There is no upper bound, so a position beyond
        ' the current screen is kept.
        If m_nWindowX < 0 Then m_nWindowX = 0
        If m_nWindowY < 0 Then m_nWindowY = 0
        ' These minimums are also the replacement for the -1 default. A stored width of 500
        ' becomes 684, while 800 is kept.
        If m_nWindowW < 684 Then m_nWindowW = 684
        If m_nWindowH < 557 Then m_nWindowH = 557

        'If no related wildcards then add generic ones
        If m_RelatedWildcards.Count = 0 Then
            ' The list is known to be empty at this point; the six patterns below become the
            ' related-file defaults.
            m_RelatedWildcards.Clear()
            m_RelatedWildcards.Add("*.doc")
            m_RelatedWildcards.Add("*.nfo")
            m_RelatedWildcards.Add("*.txt")
            m_RelatedWildcards.Add("*.jpg")
            m_RelatedWildcards.Add("*descrip*")
            m_RelatedWildcards.Add("*sample*")
        End If
        'anti spam
        If m_AntiSpamWildcards.Count = 0 Then
            ' These two entries are exact file names, not patterns, unlike the other default
            ' lists.
            m_AntiSpamWildcards.Add("click here for password.url")
            m_AntiSpamWildcards.Add("password.exe")
        End If
        'If no unwanted wildcards then add generic ones
        If m_UnwantedWildcards.Count = 0 Then
            m_UnwantedWildcards.Clear()
            m_UnwantedWildcards.Add("*.1")
            m_UnwantedWildcards.Add("*.tmp")
            m_UnwantedWildcards.Add("*.temp")
            m_UnwantedWildcards.Add("*.sfv")
        End If
        'Folder cover wildcards to find cover files
        If m_FolderCoverWildcards.Count = 0 Then
            m_FolderCoverWildcards.Clear()
            m_FolderCoverWildcards.Add("*-front")
            m_FolderCoverWildcards.Add("*_front")
            m_FolderCoverWildcards.Add("*.front")
            m_FolderCoverWildcards.Add("*-f")
            m_FolderCoverWildcards.Add("*_f")
            m_FolderCoverWildcards.Add("*.f")
            m_FolderCoverWildcards.Add("*-fc")
            m_FolderCoverWildcards.Add("*_fc")
            m_FolderCoverWildcards.Add("*.fc")
            m_FolderCoverWildcards.Add("*cover")
        End If
        'Folder normalizer suffixes
        If m_FolderNormalizerSuffixes.Count = 0 Then
            ' The suffixes combine three separators (-, _ and .) with four endings each: cd1 to
            ' cd4, 1 to 4, part1 to part4, and a to d. That gives 48 entries in all.
            m_FolderNormalizerSuffixes.Add("-cd1")
            m_FolderNormalizerSuffixes.Add("-cd2")
            m_FolderNormalizerSuffixes.Add("-cd3")
            m_FolderNormalizerSuffixes.Add("-cd4")
            m_FolderNormalizerSuffixes.Add("_cd1")
            m_FolderNormalizerSuffixes.Add("_cd2")
            m_FolderNormalizerSuffixes.Add("_cd3")
            m_FolderNormalizerSuffixes.Add("_cd4")
            m_FolderNormalizerSuffixes.Add(".cd1")
            m_FolderNormalizerSuffixes.Add(".cd2")
            m_FolderNormalizerSuffixes.Add(".cd3")
            m_FolderNormalizerSuffixes.Add(".cd4")
            m_FolderNormalizerSuffixes.Add("-1")
            m_FolderNormalizerSuffixes.Add("-2")
            m_FolderNormalizerSuffixes.Add("-3")
            m_FolderNormalizerSuffixes.Add("-4")
            m_FolderNormalizerSuffixes.Add("_1")
            m_FolderNormalizerSuffixes.Add("_2")
            m_FolderNormalizerSuffixes.Add("_3")
            m_FolderNormalizerSuffixes.Add("_4")
            m_FolderNormalizerSuffixes.Add(".1")
            m_FolderNormalizerSuffixes.Add(".2")
            m_FolderNormalizerSuffixes.Add(".3")
            m_FolderNormalizerSuffixes.Add(".4")
            m_FolderNormalizerSuffixes.Add("-part1")
            m_FolderNormalizerSuffixes.Add("-part2")
            m_FolderNormalizerSuffixes.Add("-part3")
            m_FolderNormalizerSuffixes.Add("-part4")
            m_FolderNormalizerSuffixes.Add("_part1")
            m_FolderNormalizerSuffixes.Add("_part2")
            m_FolderNormalizerSuffixes.Add("_part3")
            m_FolderNormalizerSuffixes.Add("_part4")
            m_FolderNormalizerSuffixes.Add(".part1")
            m_FolderNormalizerSuffixes.Add(".part2")
            m_FolderNormalizerSuffixes.Add(".part3")
            m_FolderNormalizerSuffixes.Add(".part4")
            m_FolderNormalizerSuffixes.Add("-a")
            m_FolderNormalizerSuffixes.Add("-b")
            m_FolderNormalizerSuffixes.Add("-c")
            m_FolderNormalizerSuffixes.Add("-d")
            m_FolderNormalizerSuffixes.Add("_a")
            m_FolderNormalizerSuffixes.Add("_b")
            m_FolderNormalizerSuffixes.Add("_c")
            m_FolderNormalizerSuffixes.Add("_d")
            m_FolderNormalizerSuffixes.Add(".a")
            m_FolderNormalizerSuffixes.Add(".b")
            m_FolderNormalizerSuffixes.Add(".c")
            m_FolderNormalizerSuffixes.Add(".d")
        End If
    End Sub

    ''' <summary>
    ''' Returns a string meant for launching the file manager. Quoting a custom path keeps paths
    ''' with spaces as one token; the Explorer.exe fallback is returned without quotes.
    ''' </summary>
    Public Function GetFilemanager() As String
        If m_strFilemanager.Length = 0 Then
            Return "Explorer.exe"
        End If
        ' The doubled quote inside a string literal is one quote character. For example,
        ' C:\Tools\fm.exe becomes "C:\Tools\fm.exe".
        Return """" & m_strFilemanager & """"
    End Function

End Class
