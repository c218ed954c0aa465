Imports System.Runtime.InteropServices

''' <summary>
''' The program as a user starts it (start.sh), and the settings and monitors that its load and
''' close read and write.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub SettingsAndMonitorsAreSavedAndReadBack()
        ' Reset points g_strUserDataPath at a new empty folder, so the save and load calls below
        ' work on files that no other test wrote.
        Reset()
        g_Settings.m_strBrowserFolder = "/data/incoming/"
        g_Settings.m_RARPasswordList.Add("secret")
        Dim mon As New PARBuddyMonitorSettings
        mon.m_strDescription = "Movies"
        mon.m_Folders.Add("/data/movies/")
        g_Monitors.m_Monitors.Add(mon)
        PARBuddySettings.SaveToFile(g_Settings)
        PARBuddyMonitors.SaveToFile(g_Monitors)

        ' The loaded objects are compared with the values set above, so a field that SaveToFile
        ' skips or LoadFromFile misreads fails one of these asserts.
        Dim settings As PARBuddySettings = PARBuddySettings.LoadFromFile()
        Dim monitors As PARBuddyMonitors = PARBuddyMonitors.LoadFromFile()
        Assert.Equal("/data/incoming/", settings.m_strBrowserFolder)
        Assert.Equal("secret", settings.m_RARPasswordList(0))
        Dim monRead As PARBuddyMonitorSettings = monitors.m_Monitors(0)
        Assert.Equal("Movies", monRead.m_strDescription)
        Assert.Equal("/data/movies/", monRead.m_Folders(0))
    End Sub

    <StructLayout(LayoutKind.Sequential)>
    Private Structure XClientMessageEvent
        Public type As Integer
        Public serial As IntPtr
        Public send_event As Integer
        Public display As IntPtr
        Public window As IntPtr
        Public message_type As IntPtr
        Public format As Integer
        ''' <summary>
        ''' The marshaller needs this array to hold exactly 15 elements, so every instance must be
        ''' created with upper bound 14, as CloseWindow does.
        ''' </summary>
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=15)> Public data() As IntPtr
    End Structure

    <DllImport("libX11.so.6")> Private Shared Function XOpenDisplay(ByVal name As IntPtr) As IntPtr
    End Function
    <DllImport("libX11.so.6")> Private Shared Function XInternAtom(ByVal display As IntPtr, ByVal name As String, ByVal onlyIfExists As Boolean) As IntPtr
    End Function
    <DllImport("libX11.so.6")> Private Shared Function XSendEvent(ByVal display As IntPtr, ByVal window As IntPtr, ByVal propagate As Boolean, ByVal mask As IntPtr, ByRef ev As XClientMessageEvent) As Integer
    End Function
    <DllImport("libX11.so.6")> Private Shared Function XCloseDisplay(ByVal display As IntPtr) As Integer
    End Function

    ''' <summary>Asks a window to close as a window manager does (WM_DELETE_WINDOW).</summary>
    Private Shared Sub CloseWindow(ByVal window As IntPtr)
        Dim display As IntPtr = XOpenDisplay(IntPtr.Zero)
        ' New IntPtr(14) {} gives 15 elements (0 to 14), which matches SizeConst; only data(0) is
        ' filled below.
        Dim ev As New XClientMessageEvent With {.type = 33, .window = window, .format = 32, .data = New IntPtr(14) {}}
        ev.message_type = XInternAtom(display, "WM_PROTOCOLS", False)
        ev.data(0) = XInternAtom(display, "WM_DELETE_WINDOW", False)
        XSendEvent(display, window, False, IntPtr.Zero, ev)
        ' The display opened above is closed here, so each call opens and closes its own
        ' connection to the X server.
        XCloseDisplay(display)
    End Sub

    ''' <summary>Titles of the program's top-level windows, by their X window ids.</summary>
    Private Shared Function Windows() As Dictionary(Of String, String)
        Dim result As New Dictionary(Of String, String)
        ' xdotool prints one decimal window id per line; the pattern "." matches every visible
        ' top-level window with a non-empty name.
        Dim psi As New ProcessStartInfo("xdotool", "search --maxdepth 1 --onlyvisible --name .") With {.UseShellExecute = False, .RedirectStandardOutput = True}
        Using p As Process = Process.Start(psi)
            For Each strId As String In p.StandardOutput.ReadToEnd().Split({vbLf}, StringSplitOptions.RemoveEmptyEntries)
                Dim psiName As New ProcessStartInfo("xdotool", "getwindowname " & strId) With {.UseShellExecute = False, .RedirectStandardOutput = True}
                Using pName As Process = Process.Start(psiName)
                    ' Each id needs a second xdotool call for its title; keying by id means a
                    ' window listed twice still gives one entry.
                    result(strId) = pName.StandardOutput.ReadToEnd().Trim()
                End Using
            Next
        End Using
        Return result
    End Function

    <Fact>
    Public Sub StartOpensMainWindowAndCloseSavesSettings()
        ' A new HOME: no settings and no Mono registry that other tests or earlier runs left.
        Dim strHome As String = NewFolder()
        Dim strConfig As String = strHome & ".config/"
        Dim strStart As String = Path.GetFullPath(Path.Combine(RootPath, "../../../../../start.sh"))
        Dim psi As New ProcessStartInfo("sh", """" & strStart & """") With {.UseShellExecute = False}
        psi.EnvironmentVariables("HOME") = strHome
        psi.EnvironmentVariables.Remove("XDG_CONFIG_HOME")
        Dim strSettings As String = strConfig & "PAR Buddy/PARBuddySettings.xml"
        ' Windows that were already open before the start are recorded here, so the checks below
        ' see only windows the new process opened.
        Dim before As New List(Of String)(Windows().Keys)
        Using p As Process = Process.Start(psi)
            Try
                Dim strMain As String = Nothing
                Dim dtEnd As DateTime = Now.AddSeconds(120)
                ' The loop polls every 500 ms for up to 120 s and stops early if the program
                ' exits, so a crash at start fails at once instead of waiting out the timeout.
                Do While strMain Is Nothing AndAlso Now < dtEnd AndAlso Not p.HasExited
                    Threading.Thread.Sleep(500)
                    For Each kv In Windows().Where(Function(w) Not before.Contains(w.Key))
                        If kv.Value.StartsWith("PAR Buddy v") Then strMain = kv.Key
                    Next
                Loop
                ' The failure message lists every visible title and whether the process exited, to
                ' show what appeared instead of the main window.
                Assert.True(strMain IsNot Nothing, String.Join("|", Windows().Values) & " exited=" & p.HasExited)
                Threading.Thread.Sleep(3000)
                ' Load ended without a message box: the main window is the program's only visible window.
                Assert.Equal({"PAR Buddy v" & GetType(frmMain).Assembly.GetName().Version.ToString(3)}, Windows().Where(Function(w) Not before.Contains(w.Key)).Select(Function(w) w.Value).ToArray())
                Assert.True(Directory.Exists(strConfig & "PAR Buddy"))
                ' Load creates the config folder but writes no settings file; the file should
                ' appear only after the window closes.
                Assert.False(File.Exists(strSettings))

                ' xdotool prints ids in decimal, so CLng turns the stored key back into the X
                ' window id.
                CloseWindow(New IntPtr(CLng(strMain)))
                Assert.True(p.WaitForExit(30000))
                Assert.True(File.Exists(strSettings))
                ' The stand-ins beside the program can be run (the old PAR mode runs parbuddy.cmd).
                RunTool("test", "-x parbuddy.cmd -a -x par2.exe", Path.GetFullPath(Path.Combine(RootPath, "../../../../../src/bin/Debug/net48")))
            Finally
                ' If an assert fails while the program is still running, it is killed here so it
                ' does not outlive the test.
                If Not p.HasExited Then p.Kill()
            End Try
        End Using
    End Sub
End Class
