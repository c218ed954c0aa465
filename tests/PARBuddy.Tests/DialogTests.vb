''' <summary>The dialogs that the program's menus and buttons open, answered as a user would.</summary>
Public Class DialogTests

    ''' <summary>
    ''' Adds a password through the RAR page of frmSettings and then edits it, checking that Edit
    ''' shows the current entry and that OK stores only the edited value.
    ''' </summary>
    <Fact>
    Public Sub PasswordIsAddedAndEditedInTheSettingsList()
        Reset()
        Using frm As New frmSettings(g_Settings)
            frm.Show()
            ' Find searches the whole tree and (0) takes the first match; selecting this node
            ' brings up the page that holds RARPasswordList.
            frm.TreeView1.SelectedNode = frm.TreeView1.Nodes.Find("RARFILES", True)(0)
            Dim list As ucPasswords = frm.RARPasswordList
            ' The frmPassword answer is set up before butAdd is clicked, because the click is what
            ' opens that dialog.
            AnswerDialog(Of frmPassword)(Sub(dlg)
                                             dlg.txtPassword.Text = "first"
                                             dlg.butOK.PerformClick()
                                         End Sub)
            list.butAdd.PerformClick()
            Dim strShown As String = Nothing
            ' Records the text the edit dialog starts with before overwriting it; frmPassword_Load
            ' copies m_strPassword into txtPassword, so seeing "first" shows that Edit preset the
            ' selected entry.
            AnswerDialog(Of frmPassword)(Sub(dlg)
                                             strShown = dlg.txtPassword.Text
                                             dlg.txtPassword.Text = "second"
                                             dlg.butOK.PerformClick()
                                         End Sub)
            list.butEdit.PerformClick()
            Assert.Equal("first", strShown)
            ' The list reaches g_Settings only through the settings form's OK; the check after the
            ' Using expects {"second"}, so the entry was replaced rather than added beside
            ' "first".
            frm.butOK.PerformClick()
        End Using
        Assert.Equal({"second"}, g_Settings.m_RARPasswordList.Cast(Of String).ToArray())
    End Sub

    <Fact>
    Public Sub EmptyPasswordIsRefusedWhenRequired()
        Reset()
        Using dlg As New frmPassword
            dlg.Show()
            ' Collects the title of each message box and answers it with OK; the empty-password
            ' MsgBox should add exactly one title.
            Dim titles As List(Of String) = AnswerMessageBoxes(DialogResult.OK)
            dlg.butOK.PerformClick()
            Assert.Single(titles)
            ' butOK_Click leaves through Exit Sub before it sets DialogResult, so the result stays
            ' None and the form would stay open.
            Assert.Equal(DialogResult.None, dlg.DialogResult)
            dlg.m_bRequired = False
            dlg.butOK.PerformClick()
            Assert.Equal(DialogResult.OK, dlg.DialogResult)
        End Using
    End Sub

    <Fact>
    Public Sub GlobalPasswordListIsEditedFromTheToolbar()
        Dim frm As frmMain = NewMainForm()
        ' The frmPassword answer is set up inside the outer one, because that dialog opens only
        ' from the Add button of the global list while frmGlobalPasswordList is showing.
        AnswerDialog(Of frmGlobalPasswordList)(Sub(dlg)
                                                   dlg.chkUseRARPasswordList.Checked = True
                                                   AnswerDialog(Of frmPassword)(Sub(pw)
                                                                                    pw.txtPassword.Text = "secret"
                                                                                    pw.butOK.PerformClick()
                                                                                End Sub)
                                                   dlg.RARPasswordList.butAdd.PerformClick()
                                                   dlg.butOK.PerformClick()
                                               End Sub)
        ' The toolbar handler is private and is called by reflection; the asserts show that the
        ' dialog wrote into g_Settings itself when OK was clicked.
        CallPrivate(frm, "tbGlobalPasswordList_Click", Nothing, EventArgs.Empty)
        Assert.True(g_Settings.m_bUseRARPasswordList)
        Assert.Equal({"secret"}, g_Settings.m_RARPasswordList.Cast(Of String).ToArray())
    End Sub

    <Fact>
    Public Sub AboutShowsTheVersion()
        Dim frm As frmMain = NewMainForm()
        Dim strVersion As String = Nothing
        AnswerDialog(Of frmAbout)(Sub(dlg)
                                      strVersion = dlg.lblVersion.Text
                                      dlg.butOK.PerformClick()
                                  End Sub)
        CallPrivate(frm, "tbAbout_Click", Nothing, EventArgs.Empty)
        ' Application.ProductVersion reports the informational version attribute, so the label
        ' must match it; Single throws if the attribute is missing.
        Assert.Equal("Version " & GetType(frmMain).Assembly.GetCustomAttributes(GetType(Reflection.AssemblyInformationalVersionAttribute), False).Cast(Of Reflection.AssemblyInformationalVersionAttribute).Single().InformationalVersion, strVersion)
    End Sub

    <Fact>
    Public Sub SetFilesListsTheTargetFilesOfAMonitoredSet()
        Dim frm As frmMain = NewMainForm()
        Dim strFolder As String = NewFolder()
        MakeSet(strFolder, "Holiday", "a.bin=20000", "b.bin=15000")
        Dim sett As New PARBuddyMonitorSettings
        sett.m_Folders.Add(strFolder)
        ' The monitor goes into g_Monitors so that ListMonitors builds its row, whose Tag carries
        ' the clsParMonitor used below.
        g_Monitors.m_Monitors.Add(sett)
        CallPrivate(frm, "ListMonitors")
        Dim mon As clsParMonitor = CType(frm.lstMonitors.Items(0).Tag, clsParMonitor)
        mon.Run(New ArrayList({mon}))
        ' A finished job of the set fills its target files, as the queue's completion does.
        Dim qi As clsQueueItem = NewJob(strFolder & "Holiday.par2", clsQueueItem.QueueItemAction.CheckOnly)
        qi.m_MonitorSet = CType(mon.m_Sets(0), clsParMonitorSet)
        RunJob(frm, qi)
        ' Reading Handle makes both list views create their windows before items are selected,
        ' even though the form is never shown.
        Assert.NotEqual(IntPtr.Zero, frm.lstMonitors.Handle)
        Assert.NotEqual(IntPtr.Zero, frm.lstMonitorDetails.Handle)
        frm.lstMonitors.Items(0).Selected = True
        CallPrivate(frm, "UpdateMonitorDetails")
        frm.lstMonitorDetails.Items(0).Selected = True
        Dim rows As String() = Nothing
        AnswerDialog(Of frmSetFiles)(Sub(dlg)
                                         rows = dlg.lstFiles.Items.Cast(Of ListViewItem).Select(Function(i) i.Text & ":" & i.SubItems(1).Text).ToArray()
                                         dlg.butOK.PerformClick()
                                     End Sub)
        CallPrivate(frm, "miMonitorDetailFiles_Click", Nothing, EventArgs.Empty)
        ' The rows are sorted because list order is not being tested; only the two targets appear,
        ' since Load skips the set's PAR files, and each reads Complete through StatusText.
        Assert.Equal({"a.bin:Complete", "b.bin:Complete"}, rows.OrderBy(Function(s) s).ToArray())
    End Sub

    <Fact>
    Public Sub BrowserAutoCheckMinutesAreSetAndNeverBelowOne()
        Dim frm As frmMain = NewMainForm()
        ' Zero is below the spin box's minimum; Load computes Math.Min(Math.Max(0, Minimum),
        ' Maximum), so the dialog shows 1, and OK then stores the 30 typed in.
        g_Settings.m_nBrowserAutoCheckMinutes = 0
        Dim nShown As Decimal
        AnswerDialog(Of frmBrowserSettings)(Sub(dlg)
                                                nShown = dlg.numMinutes.Value
                                                dlg.numMinutes.Value = 30
                                                dlg.butOK.PerformClick()
                                            End Sub)
        CallPrivate(frm, "tbBrowserSettings_Click", Nothing, EventArgs.Empty)
        Assert.Equal(1D, nShown)
        Assert.Equal(30L, g_Settings.m_nBrowserAutoCheckMinutes)
    End Sub

    <Fact>
    Public Sub FolderFiltersAreWrittenBackOnOkOnly()
        Reset()
        Dim sett As New PARBuddyMonitorSettings
        sett.m_FolderIncludeWildcards.Add("TV*")
        sett.m_bSubFolders = True
        Using frm As New frmMonitor(False, sett)
            frm.Show()
            frm.TabControl1.SelectedTab = frm.TabPage2
            ' First round: Sample* is added to the exclude list through frmWildcard, and OK copies
            ' both lists back, leaving the include list at its preset TV*.
            AnswerDialog(Of frmFolderFilters)(Sub(dlg)
                                                  AnswerDialog(Of frmWildcard)(Sub(wc)
                                                                                   wc.txtWildcard.Text = "Sample*"
                                                                                   wc.butOK.PerformClick()
                                                                               End Sub)
                                                  dlg.ExcludeWildcards.butAdd.PerformClick()
                                                  dlg.butOK.PerformClick()
                                              End Sub)
            frm.butFolderFilters.PerformClick()
            Assert.Equal({"Sample*"}, frm.m_FolderExclude.Cast(Of String).ToArray())
            Assert.Equal({"TV*"}, frm.m_FolderInclude.Cast(Of String).ToArray())

            ' Second round clears the include list and cancels; GetElements runs only in
            ' butOK_Click, so m_FolderInclude stays {"TV*"}.
            AnswerDialog(Of frmFolderFilters)(Sub(dlg)
                                                  dlg.IncludeWildcards.lstWildcards.Items.Clear()
                                                  dlg.butCancel.PerformClick()
                                              End Sub)
            frm.butFolderFilters.PerformClick()
            Assert.Equal({"TV*"}, frm.m_FolderInclude.Cast(Of String).ToArray())
        End Using
    End Sub
End Class
