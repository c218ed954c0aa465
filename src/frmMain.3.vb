' Starts and shuts down the main window. Loading runs in a fixed order: it finds the program
' folder from the command line, checks for the PAR2 executable there, and picks the user data
' folder (the roaming default or an override from parbuddy.ini). It then converts old registry
' data to files once, loads and validates settings and monitors, restores window geometry and list
' columns, and starts the queue timer. Closing asks for confirmation when needed, copies list
' geometry back into g_Settings and saves it. The global fields g_strRootPath, g_strUserDataPath,
' g_Settings and g_Monitors are shared by all of these steps.
Imports System.IO

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim sCmdLine As String
        Dim nPos As Integer
        Dim sSettingsErr As String
        Dim bConvertRegistrySettings As Boolean
        Dim bCtrlKey As Boolean

        m_Notify.Visible = False 'make sure Notify window is not visible.
        g_bDebugMode = False

        g_MainForm = Me

        Me.Text = "PAR Buddy v" & Application.ProductVersion

        'Main program init code...
        sCmdLine = Environment.CommandLine.Trim(Chr(34))
        ' The command line is stripped of quotes and searched in lower case, so the root path keeps
        ' its real case. With "C:\Tools\PARBuddy.exe" the match is at 8, and nPos + 1 keeps the
        ' trailing separator, giving "C:\Tools\".
        nPos = sCmdLine.ToLower.IndexOf(Path.DirectorySeparatorChar & "parbuddy.exe")
        ' Second lookup for the executable name used when running under the Visual Studio hosting
        ' process.
        If nPos < 0 Then nPos = sCmdLine.ToLower.IndexOf(Path.DirectorySeparatorChar & "parbuddy.vshost.exe")
        ' Only a match after the first character sets the root path; otherwise g_strRootPath keeps
        ' its prior value, and the check below closes the form if that is empty.
        If nPos > 0 Then
            g_strRootPath = sCmdLine.Substring(0, nPos + 1)
        End If
        If g_strRootPath = "" Then
            MsgBox("Could not detect PAR Buddy root folder!")
            Me.Close()
            Exit Sub
        End If

        'See if PAR2.exe is available
        Try
            m_bPAR2Exists = File.Exists(g_strRootPath & g_Settings.m_strPARApplication)
        Catch ex As Exception
            MsgBox("Error checking for PAR2.EXE !" & vbCr & vbCr & ex.Message, MsgBoxStyle.OkOnly, "PAR Buddy")
        End Try
        ShowPAR2Warning()


        ' Begin from the roaming ApplicationData folder; DetectSettingsFolder may replace it and
        ' set g_bCustomUserDataPath, and the "PAR Buddy\" subfolder is appended only when no
        ' override was applied.
        g_strUserDataPath = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)
        'Override default user data path?
        Call DetectSettingsFolder()

        'Make sure Windows user data folder exists.
        Try
            ' Runs after the override, so this tests either the ini-chosen folder or the base
            ' roaming folder; an exception from the test itself is ignored and startup continues.
            If Directory.Exists(g_strUserDataPath) = False Then
                MsgBox("User application folder does not exist:" & vbCr & g_strUserDataPath)
                Close()
                Exit Sub
            End If
        Catch ex As Exception
        End Try

        If g_bCustomUserDataPath = False Then
            '"C:\Documents and Settings\<user>\Application Data" (XP)
            '"C:\Users\<user>\AppData\Roaming" (Vista)

            g_strUserDataPath = AddBackslash(g_strUserDataPath) & "PAR Buddy\"

            Try
                'Make sure settings folder exists.
                If Directory.Exists(g_strUserDataPath) = False Then
                    ' Only the default location is created here; a custom folder was already
                    ' required to exist by DetectSettingsFolder.
                    Directory.CreateDirectory(g_strUserDataPath)
                End If
            Catch ex As Exception
                MsgBox("Could not create application data folder for PAR Buddy:" & vbCr & g_strUserDataPath & vbCr & vbCr & "Error: " & ex.Message)
                Me.Close()
                Exit Sub
            End Try
        End If

        bConvertRegistrySettings = False
        Try
            ' Conversion is attempted only when neither the settings file nor the monitors file
            ' exists and old registry settings are present, so after the files are written later
            ' starts skip it.
            If PARBuddySettings.HasFile = False And PARBuddyMonitors.HasFile = False Then
                bConvertRegistrySettings = PARBuddySettings.HasRegistrySettings
            End If
        Catch ex As Exception
            MsgBox("Error checking registry!" & vbCr & vbCr & ex.Message)
        End Try

        If bConvertRegistrySettings Then
            Try
                ' The flag reaches 1 only after both files are saved, so a failure partway leaves
                ' it at the value set here, and the form closes.
                PARBuddySettings.SetConvertFlag(9)
                PARBuddySettings.SetConvertFlag(0)

                Dim SettingsReg As PARBuddySettings = PARBuddySettings.ReadFromRegistry()
                Dim MonitorsReg As PARBuddyMonitors = PARBuddyMonitors.ReadFromRegistry()
                PARBuddySettings.SaveToFile(SettingsReg)
                PARBuddyMonitors.SaveToFile(MonitorsReg)
                PARBuddySettings.SetConvertFlag(1)

                MsgBox("PAR Buddy now use a new setting/monitor data format and the old" & vbCr & _
                    "setting/monitor data have been converted." & vbCr & vbCr & _
                    "The new data files are placed here:" & vbCr & vbCr & _
                    g_strUserDataPath & vbCr & vbCr & _
                    "Please make sure to back up all files in this folder on a regular basis.", MsgBoxStyle.Information, "PAR Buddy - Old Settings Converted")

            Catch ex As Exception
                MsgBox("Error converting old PAR Buddy settings/monitors to new format." & vbCr & vbCr & _
                    "Error: " & ex.Message)
                Me.Close()
                Exit Sub
            End Try
        End If

        'Read PARBuddy settings from XML file. Validate content.
        Try
            ' A load or validation failure does not stop startup: the error is shown and settings
            ' fall back to a new default object. Monitors are handled the same way below.
            g_Settings = PARBuddySettings.LoadFromFile()
            g_Settings.Validate()
        Catch ex As Exception
            sSettingsErr = ex.Message
            MsgBox("Error reading PAR Buddy settings from XML file!" & vbCr & vbCr & sSettingsErr & vbCr & vbCr & "Settings has been reset.")
            g_Settings = New PARBuddySettings
        End Try

        'Read Monitors from XML file. Validate content.
        Try
            g_Monitors = PARBuddyMonitors.LoadFromFile()
            g_Monitors.Validate()
        Catch ex As Exception
            sSettingsErr = ex.Message
            MsgBox("Error reading PAR Buddy monitors from XML file!" & vbCr & vbCr & sSettingsErr & vbCr & vbCr & "Monitors has been reset.")
            g_Monitors = New PARBuddyMonitors
        End Try

        ' FormClosing saves settings only while this flag is True, and it is set here once
        ' settings and monitors are loaded.
        m_bSaveSettingsOnClose = True
        'Set defaults for Notify window.
        Dim nPosX As Integer = Screen.PrimaryScreen.WorkingArea.Right - m_Notify.Width
        Dim nPosY As Integer = Screen.PrimaryScreen.WorkingArea.Bottom - m_Notify.Height
        m_Notify.Location = New Point(nPosX, nPosY)
        m_Notify.Left = nPosX : m_Notify.Top = nPosY
        ' The setting is a percentage; 80 / 100 gives 0.8.
        m_Notify.m_nDefaultOpacity = g_Settings.m_nOpacity / 100
        m_Notify.m_bColorCodeWindow = g_Settings.m_bColorCodeNotifications

        'Reset form geometry if Control key is pressed.
        bCtrlKey = (Control.ModifierKeys And Keys.Control) = Keys.Control
        ' Holding Ctrl at startup sets all four geometry values to -1, which fails the check
        ' below, so the designer's start position and size are used.
        If bCtrlKey = True Then
            g_Settings.m_nWindowX = -1
            g_Settings.m_nWindowY = -1
            g_Settings.m_nWindowW = -1
            g_Settings.m_nWindowH = -1
        End If

        'Get form size from settings.
        If g_Settings.m_nWindowH >= 557 AndAlso g_Settings.m_nWindowW >= 684 AndAlso g_Settings.m_nWindowX >= 0 AndAlso g_Settings.m_nWindowY >= 0 Then
            ' Saved geometry is applied only when height is at least 557, width at least 684 and
            ' both coordinates are non-negative; for example 700 x 500 is refused because 500 <
            ' 557. The monitor list height is restored only when it is above 50.
            Me.StartPosition = FormStartPosition.Manual
            Dim pt As New Point(g_Settings.m_nWindowX, g_Settings.m_nWindowY)
            Dim sz As New Size(g_Settings.m_nWindowW, g_Settings.m_nWindowH)
            Me.Location = pt
            Me.Size = sz
            If g_Settings.m_nMonitorHeight > 50 Then lstMonitors.Height = g_Settings.m_nMonitorHeight
        End If

        'Do this stuff after geometry read (colors)
        InitLogData()
        ReadLogTemplate(g_Settings.m_strLogTheme)

        'Set list column widths
        SetColumnWidths(lstMonitors, g_Settings.m_strMonitorColumns)
        ' Widths come from stored strings, and FormClosing writes the same eight lists back with
        ' GetColumnWidths, so each list must stay paired with its own setting in both places.
        SetColumnWidths(lstMonitorDetails, g_Settings.m_strMonitorSetColumns)
        SetColumnWidths(lstQueue, g_Settings.m_strQueueColumns)
        SetColumnWidths(lstComplete, g_Settings.m_strCompleteColumns)
        SetColumnWidths(lstIncomplete, g_Settings.m_strIncompleteColumns)
        SetColumnWidths(lstError, g_Settings.m_strErrorColumns)
        SetColumnWidths(lstActivity, g_Settings.m_strActivityColumns)
        SetColumnWidths(lstBrowser, g_Settings.m_strBrowserColumns)

        If g_Settings.m_bMonitorCoverPanel Then
            ' The cover side panel, its splitter and the toolbar check state are restored
            ' together, so the button matches what is shown.
            Splitter2.Visible = True : panMonitorSidepanel.Visible = True
            tbMonitorDetails_ViewFolderCover.Checked = True
        End If

        If g_Settings.m_bMonitorPartsPanel Then
            MonSetParts.Visible = True
            tbMonitorDetails_ViewParts.Checked = True
        End If

        'Show version number.
        ShowStatus(Nothing)

        'Show defined monitors.
        ListMonitors()

        Enabler()
        UpdateTabCaptions()
        txtBrowserFolder.Text = g_Settings.m_strBrowserFolder
        tbBrowserAutoScan.Checked = g_Settings.m_bBrowserAutoCheck
        tbBrowserScanSubFolders.Checked = g_Settings.m_bBrowserSubFolders

        'Start up timer for queue control.
        Timer1.Enabled = True
        m_bProcessNow = True

        'Is a filename provided from the command line?
        If Environment.GetCommandLineArgs.Length > 1 Then
            ' Only the first command-line argument is queued and any further ones are ignored;
            ' without an argument the browser folder is scanned instead.
            AddFile(Environment.GetCommandLineArgs(1), False, Nothing, True, False, True, Nothing)
        Else
            BrowserScan()
        End If

    End Sub

    ''' <summary>
    ''' Reads parbuddy.ini beside the executable. The last line starting with "settingsfolder="
    ''' (case-insensitive, after trimming) decides the folder, and if the file is missing, empty or
    ''' unreadable the default folder stays.
    ''' </summary>
    Private Sub DetectSettingsFolder()
        'Check "parbuddy.ini" if a settings folder has been defined.
        Dim strIni As String
        Dim strLine As String
        Dim strSettingsFolder As String
        Dim strTemp() As String

        Try
            If File.Exists(g_strRootPath & "parbuddy.ini") = False Then
                'Do not redirect user folder
                Exit Sub
            End If

            strIni = modUtils.File2String(g_strRootPath & "parbuddy.ini", False, True)
            If strIni.Length = 0 Then Exit Sub

            ' CRLF, bare CR and bare LF line endings are all split on CR.
            strIni = strIni.Replace(vbCrLf, vbCr).Replace(vbLf, vbCr)

            strTemp = Split(strIni, vbCr)
            strSettingsFolder = ""
            For Each strLine In strTemp
                strLine = strLine.Trim
                If strLine.ToLower.StartsWith("settingsfolder=") Then
                    ' 15 is the length of "settingsfolder=", so "SettingsFolder=D:\PB" yields
                    ' "D:\PB".
                    strSettingsFolder = strLine.Substring(15)
                End If
            Next

            ' DEFAULT and APPPATH are compared case-insensitively, and both clear
            ' strSettingsFolder so the generic path branch below is skipped.
            If strSettingsFolder.ToUpper = "DEFAULT" Then
                strSettingsFolder = ""
                g_bCustomUserDataPath = False
            End If

            If strSettingsFolder.ToUpper = "APPPATH" Then
                strSettingsFolder = ""
                ' APPPATH uses the "Settings" subfolder of the program folder only if it already
                ' exists; otherwise the default location stays in effect.
                If Directory.Exists(modUtils.AddBackslash(g_strRootPath) & "Settings") = True Then
                    g_strUserDataPath = modUtils.AddBackslash(modUtils.AddBackslash(g_strRootPath) & "Settings")
                    g_bCustomUserDataPath = True
                End If
            End If

            If strSettingsFolder.Length > 0 Then
                'Settings folder specified in "parbuddy.ini" file
                If Directory.Exists(modUtils.AddBackslash(strSettingsFolder)) = True Then
                    g_strUserDataPath = modUtils.AddBackslash(strSettingsFolder)
                    g_bCustomUserDataPath = True
                End If
            End If

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Does nothing when PAR2 was found. Otherwise it offers to open the help page in the default
    ''' browser through Process.Start, and reports an error if no browser could be started.
    ''' </summary>
    Public Sub ShowPAR2Warning()
        If m_bPAR2Exists = True Then Exit Sub
        If MsgBox("par2cmdline (PAR2.exe) is required but was not found!" & vbCr & vbCr & _
        "The PAR2.exe file must be placed in the same folder as " & vbCr & _
        "PARBuddy.exe to make this program function correctly." & vbCr & vbCr & _
        "Goto the PAR Buddy web site now for details how to do this?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.Question, "PAR Buddy") = MsgBoxResult.Yes Then
            Try
                System.Diagnostics.Process.Start("http://www.par2help.example/par2cmdline.htm")
            Catch ex As Exception
                MsgBox("Error opening web browser." & vbCr & vbCr & ex.Message)
            End Try
        End If
    End Sub

    Private Sub frmMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Prompts appear only for user or Task Manager closes; other reasons such as a Windows
        ' shutdown skip them and go straight to saving.
        If e.CloseReason = CloseReason.UserClosing Or e.CloseReason = CloseReason.TaskManagerClosing Then
            ' A non-empty queue warning takes precedence over the m_bAskBeforeClose prompt, so at
            ' most one question is asked, and answering No cancels the close and skips saving.
            If lstQueue.Items.Count > 0 Then
                If MsgBox("Warning: There are still files in the queue." & vbCr & vbCr & _
                "Close PAR Buddy anyway?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.Question, "Close PAR Buddy") <> MsgBoxResult.Yes Then
                    e.Cancel = True
                    Exit Sub
                End If
            ElseIf g_Settings.m_bAskBeforeClose Then
                'Prompt user before closing PAR Buddy.
                If MsgBox("Are you sure you want to close PAR Buddy?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.Question, "Close PAR Buddy") <> MsgBoxResult.Yes Then
                    e.Cancel = True
                    Exit Sub
                End If
            End If
        End If

        ' The inner Try reports a failed save separately, and the outer one catches errors while
        ' reading control geometry.
        Try
            'Time to save settings?
            If m_bSaveSettingsOnClose = True Then
                ' Captures the current monitor list height and the column widths of the same lists
                ' restored on load, so the next start reproduces this layout.
                g_Settings.m_nMonitorHeight = lstMonitors.Height
                g_Settings.m_strMonitorColumns = GetColumnWidths(lstMonitors)
                g_Settings.m_strMonitorSetColumns = GetColumnWidths(lstMonitorDetails)
                g_Settings.m_strQueueColumns = GetColumnWidths(lstQueue)
                g_Settings.m_strCompleteColumns = GetColumnWidths(lstComplete)
                g_Settings.m_strIncompleteColumns = GetColumnWidths(lstIncomplete)
                g_Settings.m_strErrorColumns = GetColumnWidths(lstError)
                g_Settings.m_strActivityColumns = GetColumnWidths(lstActivity)
                g_Settings.m_strBrowserColumns = GetColumnWidths(lstBrowser)
                Try
                    PARBuddySettings.SaveToFile(g_Settings)
                Catch ex As Exception
                    MsgBox("Error saving settings to file." & vbCr & vbCr & ex.Message)
                End Try
            End If
        Catch ex As Exception
            MsgBox("Unexpected error : " & ex.Message, , "FormClosing Error")
        End Try

    End Sub

End Class
