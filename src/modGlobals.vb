' Program-wide shared state: settings and monitor objects, user data and root paths, one shared
' sound player, a debug flag and the main form reference.
Option Explicit On
Option Strict On

Module modGlobals

    Public g_Settings As New PARBuddySettings()
    Public g_Monitors As New PARBuddyMonitors()

    Public g_strUserDataPath As String = ""
    Public g_bCustomUserDataPath As Boolean = False

    Public g_strRootPath As String = "" 'Base path of parbuddy.exe
    Public g_SoundPlayer As New System.Media.SoundPlayer

    Public g_bDebugMode As Boolean = False
    Public g_MainForm As frmMain = Nothing

End Module
