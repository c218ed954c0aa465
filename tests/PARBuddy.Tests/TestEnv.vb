Imports System.Reflection
Imports System.ComponentModel

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Shared helpers: a fresh program state per test, sets and archives made with par2 and
''' mkrar.py, and calls into the main form's private steps as the program makes them.
''' </summary>
Public Module TestEnv

    Public ReadOnly RootPath As String = AppDomain.CurrentDomain.BaseDirectory.TrimEnd(Path.DirectorySeparatorChar) & Path.DirectorySeparatorChar

    Public Function NewFolder() As String
        Dim strFolder As String = Path.Combine(Path.GetTempPath(), "pbtest_" & Guid.NewGuid().ToString("N").Substring(0, 8)) & Path.DirectorySeparatorChar
        Directory.CreateDirectory(strFolder)
        Return strFolder
    End Function

    ''' <summary>The program's globals as frmMain_Load leaves them, with a new data folder.</summary>
    Public Sub Reset()
        If m_MessageBoxTimer IsNot Nothing Then m_MessageBoxTimer.Stop()
        ' The stand-ins go beside the program, as start.sh puts them.
        For Each strStub As String In {"par2.exe", "parbuddy.cmd"}
            File.Copy(Path.GetFullPath(Path.Combine(RootPath, "../../../../../stubs/" & strStub)), RootPath & strStub, True)
        Next
        g_strRootPath = RootPath
        g_strUserDataPath = NewFolder()
        g_Settings = New PARBuddySettings
        g_Monitors = New PARBuddyMonitors
    End Sub

    ''' <summary>A main form set up as frmMain_Load does, without its start-up checks.</summary>
    Public Function NewMainForm() As frmMain
        Reset()
        Dim frm As New frmMain
        g_MainForm = frm
        CallPrivate(frm, "InitLogData")
        CallPrivate(frm, "ReadLogTemplate", g_Settings.m_strLogTheme)
        Return frm
    End Function

    Public Function CallPrivate(ByVal obj As Object, ByVal strName As String, ByVal ParamArray args() As Object) As Object
        Dim mi As MethodInfo = obj.GetType().GetMethod(strName, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public)
        Try
            Return mi.Invoke(obj, args)
        Catch ex As TargetInvocationException
            Throw ex.InnerException
        End Try
    End Function

    Public Sub RunTool(ByVal strFile As String, ByVal strArgs As String, ByVal strFolder As String)
        Dim psi As New ProcessStartInfo(strFile, strArgs) With {.UseShellExecute = False, .WorkingDirectory = strFolder, .RedirectStandardOutput = True}
        Using p As Process = Process.Start(psi)
            p.StandardOutput.ReadToEnd()
            p.WaitForExit()
            If p.ExitCode <> 0 Then Throw New Exception(strFile & " " & strArgs & " failed: " & p.ExitCode)
        End Using
    End Sub

    ''' <summary>Writes files of the given sizes (name=bytes) and a par2 set named strSet over them.</summary>
    Public Function MakeSet(ByVal strFolder As String, ByVal strSet As String, ByVal ParamArray files() As String) As String
        Dim names As New List(Of String)
        Dim rnd As New Random(files.Length)
        For Each f As String In files
            Dim parts() As String = f.Split("="c)
            If parts.Length = 2 Then
                Dim data(CInt(parts(1)) - 1) As Byte
                rnd.NextBytes(data)
                File.WriteAllBytes(strFolder & parts(0), data)
            End If
            names.Add("""" & parts(0) & """")
        Next
        RunTool("par2", "create -q -r10 """ & strSet & ".par2"" " & String.Join(" ", names), strFolder)
        Return strFolder & strSet & ".par2"
    End Function

    ''' <summary>Runs ../shared/mkrar.py (the project's archive writer for test input).</summary>
    Public Sub MakeRar(ByVal strFolder As String, ByVal strArgs As String)
        Dim strScript As String = Path.GetFullPath(Path.Combine(RootPath, "../../../../../../shared/mkrar.py"))
        RunTool("python3", """" & strScript & """ " & strArgs.Replace("\", "\\"), strFolder)
    End Sub

    ''' <summary>A queue job as the monitor or wizard builds it.</summary>
    Public Function NewJob(ByVal strPar2 As String, ByVal Actions As clsQueueItem.QueueItemAction, Optional ByVal strDest As String = "") As clsQueueItem
        Dim qi As New clsQueueItem
        qi.m_Actions = Actions
        qi.m_OrgSetting_Actions = Actions
        qi.m_strFilename = strPar2
        qi.m_strSourceFolder = GetPathOnly(strPar2)
        qi.m_strSetName = Path.GetFileNameWithoutExtension(strPar2)
        qi.m_strDestinationFolder = strDest
        Return qi
    End Function

    ''' <summary>Answers the next dialog of type T that opens, as a user would.</summary>
    Public Sub AnswerDialog(Of T As Form)(ByVal answer As Action(Of T))
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   For Each f As Form In Application.OpenForms
                                       If TypeOf f Is T AndAlso f.Visible Then
                                           timer.Stop()
                                           answer(CType(f, T))
                                           Exit For
                                       End If
                                   Next
                               End Sub
        timer.Start()
    End Sub

    Private m_MessageBoxTimer As Timer

    ''' <summary>Answers every message box that opens until the next Reset, and lists their titles.</summary>
    Public Function AnswerMessageBoxes(ByVal result As DialogResult) As List(Of String)
        Dim titles As New List(Of String)
        m_MessageBoxTimer = New Timer With {.Interval = 100}
        AddHandler m_MessageBoxTimer.Tick, Sub()
                                               For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray()
                                                   If f.GetType().Name.Contains("MessageBox") AndAlso f.Visible AndAlso f.DialogResult = DialogResult.None Then
                                                       titles.Add(f.Text)
                                                       f.DialogResult = result
                                                   End If
                                               Next
                                           End Sub
        m_MessageBoxTimer.Start()
        Return titles
    End Function

    ''' <summary>Queues the job and lets the program run it: AddToQueue, ProcessNextInQueue, the worker, its completion.</summary>
    Public Function RunJob(ByVal frm As frmMain, ByVal qi As clsQueueItem) As clsQueueItem
        CallPrivate(frm, "AddToQueue", qi, False)
        Return FinishQueue(frm, qi)
    End Function

    ''' <summary>Starts the queue as the program's timer does and waits until it is empty.</summary>
    Public Function FinishQueue(ByVal frm As frmMain, ByVal qi As clsQueueItem) As clsQueueItem
        CallPrivate(frm, "ProcessNextInQueue")
        Dim worker As BackgroundWorker = frm.QueueWorker
        Dim dtEnd As DateTime = Now.AddSeconds(60)
        Do While (worker.IsBusy OrElse frm.lstQueue.Items.Count > 0) AndAlso Now < dtEnd
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
        Assert.Equal(0, frm.lstQueue.Items.Count)
        Return qi
    End Function
End Module
