' The program's jobs (P1 to P16 of JOBS.md), driven through frmMain as the start makes it, and the
' rules they rest on: criteria, dates, skipped folders, archive names, merge prompt, logging.
Imports System.Text.RegularExpressions
Imports Settings = Ralvovex.My.MySettings

''' <summary>
''' Each Fact and each Theory data row runs on a new instance of this class. The constructor
''' therefore sets up a started main form before every test, and Dispose closes it afterwards.
''' Settings.Default is a single shared object, so any value a test writes there persists into later
''' tests unless the harness calls in the constructor reset it.
''' </summary>
Public Class ProgramTests
    Implements IDisposable

    ''' <summary>
    ''' P4 and P16 replace this field with a newly started form, so Dispose closes whichever form is
    ''' current at the end of the test.
    ''' </summary>
    Private frm As frmMain

    Public Sub New()
        Harness.Fresh()
        ' Stores are chosen before StartMain so that the form opens with them; P1 expects both
        ' stores in the grid right after start.
        ChooseStores()
        frm = StartMain()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Closing(frm)
    End Sub

    Private ReadOnly Property Out As String
        Get
            ' The setting is read on every access, so Out follows any change made by a test, such
            ' as P7 typing a new target folder.
            Return Settings.Default.strFolderTarget
        End Get
    End Property

    ''' <summary>Runs Start with the operation, answering prompts in turn; the hits found.</summary>
    Private Function Run(ByVal strOperation As String, ParamArray answers() As Object) As Long
        Tab(frm.tabSearch)
        ' IndexOf returns -1 for text that is not in the list, and setting SelectedIndex to -1
        ' leaves no operation selected rather than raising an error.
        frm.cboOperation.SelectedIndex = frm.cboOperation.Items.IndexOf(strOperation)
        ' The answers go to Answering in the order given, one for each prompt or dialog raised
        ' during the click.
        Answering(Sub() frm.btnStart.PerformClick(), answers)
        ' The count is read only after PerformClick returns, so it is the total for the whole run.
        ' In P11 a timer ticks during this same click, which shows that the run handles messages
        ' while it works.
        Return Field(Of Long)(frm, "flngCountFound")
    End Function

    ''' <summary>Shows the tab, as a user does before using its controls.</summary>
    Private Sub Tab(ByVal tab As TabPage)
        frm.TabControl1.SelectedTab = tab
        ' DoEvents lets the pending tab change be handled before the caller starts setting
        ' controls on that tab.
        Application.DoEvents()
    End Sub

    Private Function ItemLines() As Integer
        ' Multiline makes ^ match at the start of every line, so each item line such as "001:
        ' 2003-02-10 …" counts once. Rule_Logging compares this count with 6, 3 or 0.
        Return Regex.Matches(LogOf(frm), "^\d{3}: ", RegexOptions.Multiline).Count
    End Function

    <Fact>
    Public Sub P1_StartShowsTabsLogDefaultsStoresAndVersion()
        Assert.Equal({"tabSource", "tabResults", "tabCriteria", "tabSearch", "tabAbout"}, frm.TabControl1.TabPages.Cast(Of TabPage)().Select(Function(t) t.Name))
        Dim log As frmLog = Field(Of frmLog)(frm, "frmLog")
        Assert.True(log.Visible)
        ' The log window sits directly under the main form. For example, a form with Top 100 and
        ' Height 500 puts the log window's Top at 600.
        Assert.Equal(frm.Top + frm.Height, log.Top)
        Assert.EndsWith("Ready", log.LogText())
        Assert.Equal({"Outlook", "All", "Scan", "GB"}, {Settings.Default.strProfile, Settings.Default.strLogging, Settings.Default.strOperation, Settings.Default.strSplitScale})
        ' The defaults shown in the controls must agree with the saved settings they are bound to.
        Assert.Equal({"Outlook", "All", "Scan", "GB"}, {frm.strProfile.Text, frm.cboLogging.Text, frm.cboOperation.Text, frm.cboSizeScale.Text})
        Assert.Equal({"Personal Folders", "Work"}, frm.dgvStores.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells("PSTName").Value)))
        Assert.EndsWith(" v1.0", frm.Text)
    End Sub

    ''' <summary>Chooses the profile in frmProfiles, opened by its link, and OK.</summary>
    Private Sub Profile(ByVal strProfile As String)
        Answering(Sub() Click(frm.lnklblProfiles), New Action(Of Form)(
            Sub(f)
                ' The profile is picked by item value, so the name must exist in the dialog's
                ' list.
                CType(f, frmProfiles).lstProfiles.SelectedItem = strProfile
                CType(f, frmProfiles).btnOK.PerformClick()
            End Sub))
    End Sub

    <Fact>
    Public Sub P2_ProfileDialogKeepsOrReloads()
        Profile("Other")
        Assert.Equal("Other", Settings.Default.strProfile)
        Assert.EndsWith("Profile=Other", LogOf(frm))
        ' P6 shows that typing writes straight into the setting, so this text reaches
        ' Settings.Default before the dialog opens.
        frm.txtWordsSubject.Text = "not saved"
        Answering(Sub() Click(frm.lnklblProfiles), "Cancel")
        ' After Cancel, the profile chosen earlier with OK is still "Other", but the typed subject
        ' is gone from both the setting and the box. Cancel therefore reloads the saved settings
        ' and the form from them.
        Assert.Equal({"Other", "", "Other", ""}, {Settings.Default.strProfile, Settings.Default.strWordsSubject, frm.strProfile.Text, frm.txtWordsSubject.Text})
    End Sub

    <Fact>
    Public Sub P3_StoreDialogSavesTickedStores()
        Settings.Default.strProfile = "Nope"
        Answering(Sub() Click(frm.lnklblSelectStores), "OK")
        ' An unknown profile stops the dialog with this one message and leaves the two chosen
        ' stores untouched.
        Assert.Equal({"'Nope' is not a valid Outlook profile.  Use 'select profile' first."}, Prompts)
        Assert.Equal(2, Settings.Default.strsStores.Count)

        ' The ticks of each stores dialog as it opens; stores already chosen start ticked.
        Dim lstTicks As New List(Of String)
        ' The ticks are joined as text such as "True,False" so that each dialog opening becomes
        ' one comparable entry.
        Dim ticks As Func(Of Form, String) = Function(f) String.Join(",", CType(f, frmStores).TbStoresDataGridView.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CBool(r.Cells(0).Value)))
        Dim look As New Action(Of Form)(
            Sub(f)
                lstTicks.Add(ticks(f))
                f.Close()
            End Sub)
        Settings.Default.strProfile = "Outlook"
        Answering(Sub() Click(frm.lnklblSelectStores), look)

        ' As on a first start: no saved user settings.
        For Each strFile As String In Directory.GetFiles(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "user.config", SearchOption.AllDirectories)
            ' Only user.config files on a path containing the test assembly's name are deleted, so
            ' the settings of other programs stay as they are.
            If strFile.Contains("Ralvovex.Tests") Then File.Delete(strFile)
        Next
        Settings.Default.Reload()
        ' After a change of profile the dialog lists that profile's stores.
        Profile("Other")
        Answering(Sub() Click(frm.lnklblSelectStores), look)
        Profile("Outlook")
        Answering(Sub() frm.tsmi_Stores_SelectPSTs.PerformClick(), New Action(Of Form)(
            Sub(f)
                lstTicks.Add(ticks(f))
                CType(f, frmStores).TbStoresDataGridView.Rows(0).Cells(0).Value = True
                CType(f, frmStores).btnOK.PerformClick()
            End Sub))
        ' Tracing the three openings: both stores start ticked; the "Other" profile lists no
        ' stores; after the reset, "Outlook" lists its two stores unticked. Ticking row 0 and
        ' pressing OK then leaves one store, holding 5 items.
        Assert.Equal({"True,True", "", "False,False"}, lstTicks)
        Assert.Equal(1, frm.dgvStores.Rows.Count)
        Assert.Contains("Total 1 stores :5 items", LogOf(frm))
        ' Read back as the next start reads them.
        Settings.Default.Reload()
        ' Each saved store is one pipe-separated string: name, folder, file name and a fourth
        ' field.
        Assert.Equal({"Personal Folders|" & Dir & "|personal.pst|P1"}, Settings.Default.strsStores.Cast(Of String)())
    End Sub

    <Fact>
    Public Sub P4_CountStoresAndSkipABadOne()
        Click(frm.lnklblRefreshStore)
        Assert.Equal({5L, 1L}, frm.dgvStores.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CLng(r.Cells("intItems").Value)))
        ' The size column holds the store file's length as formatted by clsFileSize.FormatBytes,
        ' not the raw byte count.
        Assert.Equal(clsFileSize.FormatBytes(New FileInfo(Pst("work")).Length), frm.dgvStores.Rows(1).Cells("intSize").Value)
        Assert.Contains("Total 2 stores :6 items", LogOf(frm))

        ' A store whose file does not exist is inserted first, and the form is restarted so that
        ' its grid loads three rows.
        Settings.Default.strsStores.Insert(0, "Gone|" & Dir & "|gone.pst|G1")
        frm.Close()
        frm = StartMain()
        Answering(Sub() frm.tsmi_Stores_Refresh.PerformClick(), "Yes")
        Assert.Equal({"There was an error. Skip and continue?"}, Prompts)
        ' The skipped store still counts among the 3 stores but adds no items, so the total stays
        ' at 5 + 1 = 6.
        Assert.Contains("Total 3 stores :6 items", LogOf(frm))
    End Sub

    <Fact>
    Public Sub P5_OpenStoreFolderSelectsItsFile()
        frm.dgvStores.Rows(0).Selected = True
        Click(frm.lnklblOpenStore)
        ' "/select," followed by a path makes the Windows file explorer open the folder with that
        ' file highlighted.
        Assert.Equal("/select," & Dir & "\personal.pst", Explored())
    End Sub

    <Fact>
    Public Sub P6_CriteriaAreKeptResetAndChecked()
        Tab(frm.tabCriteria)
        frm.txtWordsSubject.Text = "invoice"
        frm.txtAddrSent.Text = "ann@"
        frm.chkIncludeDeleted.Checked = False
        Assert.Equal({"invoice", "ann@", "False"}, {Settings.Default.strWordsSubject, Settings.Default.strAddrSent, CStr(Settings.Default.bIncludeDeleted)})
        Click(frm.lnklblResetSearch)
        Assert.Equal({"", "", "True"}, {Settings.Default.strWordsSubject, Settings.Default.strAddrSent, CStr(Settings.Default.bIncludeDeleted)})

        Click(frm.lnklblDateExamples)
        ' The examples dialog shows the M/d/yyyy pattern, which is the form Rule_DateFilter uses
        ' successfully.
        Assert.Contains("M/d/yyyy", Application.OpenForms.OfType(Of dlgDates)().Single().txtExamples.Text)

        frm.chkFilterDates.Checked = True
        frm.rbDateRngRanges.Checked = True
        ' An ISO-style date in range mode is refused: the scan aborts with a prompt instead of
        ' running.
        frm.txtDateFilters.Text = "2003-05-01"
        Run("Scan", "OK")
        Assert.StartsWith("There was a problem with the dates specified", Prompts.Single())
        Assert.EndsWith("Problem with date ranges.  Aborted.", LogOf(frm))
    End Sub

    <Fact>
    Public Sub P7_SampleNameFollowsAndResetCreatesFolder()
        Tab(frm.tabResults)
        frm.chkSplitDate.Checked = True
        frm.cboDateScale.SelectedItem = "Quarter"
        ' The sample name is the base name followed by the date part; choosing Quarter gives
        ' ".YYYYQn".
        Assert.Equal("Archive.YYYYQn.pst", frm.lblPSTName.Text)
        frm.chkSplitSize.Checked = True
        frm.txtTargetBaseName.Text = "Mail"
        ' Splitting by size adds ".part1" after the date part, and the new base name "Mail"
        ' replaces "Archive".
        Assert.Equal("Mail.YYYYQn.part1.pst", frm.lblPSTName.Text)
        frm.ucFldTarget.Folderpath = Path.Combine(Dir, "typed")
        Assert.Equal(Path.Combine(Dir, "typed"), Settings.Default.strFolderTarget)

        Answering(Sub() Click(frm.lnklblResetResults), "Yes")
        Dim strDefault As String = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\Mailscavator Archives"
        Assert.Contains("Is it OK to create", Prompts.Single())
        Assert.True(Directory.Exists(strDefault))
        ' Reset answers Yes to creating the default folder under Documents. It also clears both
        ' splits, so the sample name falls back to "Archive.pst".
        Assert.Equal({strDefault, "Archive.pst"}, {frm.ucFldTarget.Folderpath, frm.lblPSTName.Text})
    End Sub

    <Fact>
    Public Sub P8_ScanCountsLogsStatisticsAndFiles()
        Tab(frm.tabCriteria)
        frm.txtWordsSubject.Text = "invoice"
        Tab(frm.tabSearch)
        frm.chkStatsAddresses.Checked = True
        ' Of the 6 items scanned, the subject word "invoice" matches 3.
        Assert.Equal(3, Run("Scan"))
        Dim strLog As String = LogOf(frm)
        Assert.DoesNotContain("\Found", strLog)
        Assert.Contains("Scanned Items: 6    Found Items:3", strLog)
        ' This is a regex, so the brackets are escaped. An item line holds an index, the date and
        ' time, the sender, the quoted subject, the matching criterion and the hit number.
        Assert.Matches("001: 2003-02-10 10:00 ann@x.com 'Invoice 42'\[Subject contains 'invoice'\] Hit 1", strLog)
        Assert.Equal("Done in", frm.lblTime.Text.Substring(0, 7))
        Assert.Equal(3, CType(frm.frmDsetApp.tbAddresses.Rows.Find("ann@x.com"), Ralvovex.dsetApp.tbAddressesRow).intCountSender)
        Assert.Equal(3, CInt(frm.lblDaysCount.Text))
        ' GetFiles returns files in no set order, so the names are sorted before comparing. Each
        ' file name is the archive name followed by a suffix.
        Assert.Equal({"Archive.pst_Addresses.xml", "Archive.pst_Days.xml", "Archive.pst_Log.txt"}, Directory.GetFiles(Out).Select(Function(p) Path.GetFileName(p)).OrderBy(Function(n) n))
        Assert.Contains("Hit 3", File.ReadAllText(Path.Combine(Out, "Archive.pst_Log.txt")))
        ' One tbAddresses element is written for each distinct address among the hits.
        Assert.Equal(3, XDocument.Load(Path.Combine(Out, "Archive.pst_Addresses.xml")).Root.Elements("tbAddresses").Count())
    End Sub

    <Fact>
    Public Sub P8_TargetFolderMissingOrBlank()
        Tab(frm.tabResults)
        frm.ucFldTarget.Folderpath = Path.Combine(Dir, "new")
        ' The missing folder raises one prompt, and the answer Yes creates the folder and logs
        ' that the user created it.
        Run("Scan", "Yes")
        Assert.StartsWith("Create the PST target folder?", Prompts.Single())
        Assert.True(Directory.Exists(Path.Combine(Dir, "new")))
        Assert.Contains("Folder created by user.", LogOf(frm))
        frm.ucFldTarget.Folderpath = ""
        Run("Scan")
        ' A blank target aborts the run before any scan, with the message as the last text in the
        ' log.
        Assert.EndsWith("You must use the 'Results go here' tab to select a target folder." & Environment.NewLine & "Aborted.", LogOf(frm))
    End Sub

    <Fact>
    Public Sub P9_CopyMirrorsFoldersIntoArchiveAndListsIt()
        Tab(frm.tabCriteria)
        frm.txtWordsSubject.Text = "invoice"
        Assert.Equal(3, Run("Copy"))
        Dim strArchive As String = Path.Combine(Out, "Archive.pst")
        ' Copy recreates each hit's folder path inside the archive: Inbox, Inbox\Old and Deleted
        ' Items each receive their own hit.
        Assert.Equal({"Invoice 42"}, Subjects(strArchive, "Inbox"))
        Assert.Equal({"Invoice 7"}, Subjects(strArchive, "Inbox", "Old"))
        Assert.Equal({"Invoice del"}, Subjects(strArchive, "Deleted Items"))
        ' The source Inbox still holds all 3 of its messages, since Copy leaves the source in
        ' place.
        Assert.Equal(3, Subjects(Pst("personal"), "Inbox").Length)
        Dim row As Ralvovex.dsetApp.tbPSTsRow = frm.frmDsetApp.tbPSTs.Single()
        Assert.Equal({"Archive.pst", "3"}, {row.strName, CStr(row.lngHits)})
        Assert.Equal(1, frm.dgvPSTFiles.Rows.Count)

        Tab(frm.tabResults)
        ' With one results folder chosen, all hits go into a single "Search Results" folder
        ' instead of mirrored folders.
        frm.rbFolderResultsOne.Checked = True
        Assert.Equal(3, Run("Copy", "Yes"))
        ' The archive from the first Copy already exists, so this run asks first, and the answer
        ' Yes adds to it.
        Assert.StartsWith("An existing PST file was found (Archive.pst)", Prompts.Single())
        Assert.Equal(3, Subjects(strArchive, "Search Results").Length)
    End Sub

    <Fact>
    Public Sub P10_MoveAsksThenMovesEveryHit()
        Run("Move", "No")
        ' Answering No to the move warning aborts the run.
        Assert.EndsWith("Aborted.", LogOf(frm))
        Assert.Equal(6, Run("Move", "Yes"))
        ' Prompts gathers the prompts of both runs, so index 1 is the warning from this second
        ' run.
        Assert.StartsWith("You have chosen to MOVE messages", Prompts(1))
        Assert.Empty(Subjects(Pst("personal"), "Inbox"))
        Assert.Empty(Subjects(Pst("personal"), "Inbox", "Old"))
        ' With no criteria every item is a hit. The archive Inbox receives the 4 Inbox messages in
        ' this order.
        Assert.Equal({"Invoice 42", "Lunch", "Hello", "Report"}, Subjects(Path.Combine(Out, "Archive.pst"), "Inbox"))
        Assert.Equal({"Invoice 42"}, Subjects(Pst("personal"), "Found"))
        Assert.DoesNotContain("Error", LogOf(frm))
    End Sub

    <Fact>
    Public Sub P11_StopEndsTheRunAfterTheCurrentItem()
        Dim xdoc As XDocument = XDocument.Load(Pst("work"))
        ' Cloning the first message 2000 times makes the scan long enough for the 300 ms timer to
        ' fire in the middle of it.
        For intAt As Integer = 1 To 2000
            xdoc.Root.Element("folder").Add(New XElement(xdoc.Root.Element("folder").Element("message")))
        Next
        xdoc.Save(Pst("work"))
        Dim tmr As New Timer() With {.Interval = 300}
        AddHandler tmr.Tick,
            Sub()
                tmr.Stop()
                Assert.Equal("Stop", frm.btnStart.Text)
                frm.btnStart.PerformClick()
            End Sub
        tmr.Start()
        Run("Scan")
        ' The store now holds well over 2000 items, so a searched count of at most 2000 shows the
        ' run ended early.
        Assert.InRange(Field(Of Long)(frm, "flngCountSearched"), 1, 2000)
        Assert.Contains("DONE.  (stopped by user)", LogOf(frm))
        Assert.Equal("Start", frm.btnStart.Text)
    End Sub

    <Fact>
    Public Sub P12_RefreshAndOpenResultFiles()
        Run("Copy")
        ' Clearing the stores and zeroing the count shows that Refresh recounts the archive file
        ' itself: it gets back to 6 items from what Copy wrote.
        Settings.Default.strsStores.Clear()
        frm.frmDsetApp.tbPSTs.Single().lngItems = 0
        Click(frm.lnklblRefreshPST)
        Dim row As Ralvovex.dsetApp.tbPSTsRow = frm.frmDsetApp.tbPSTs.Single()
        Assert.Equal(6, row.lngItems)
        Assert.Equal(clsFileSize.FormatBytes(New FileInfo(Path.Combine(Out, "Archive.pst")).Length), row.strSize)
        frm.dgvPSTFiles.Rows(0).Selected = True
        frm.tsmi_PSTs_Open.PerformClick()
        Assert.Equal("/select," & Out & "\Archive.pst", Explored())
    End Sub

    <Fact>
    Public Sub P13_FilterAddressStatistics()
        Tab(frm.tabSearch)
        frm.chkStatsAddresses.Checked = True
        Run("Scan")
        frm.TabControl2.SelectedTab = frm.TabPage6
        Dim shown = Function() frm.dgvAddresses.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(0).Value)).ToArray()
        ' A scan with no criteria gathers 7 distinct addresses.
        Assert.Equal(7, shown().Length)
        frm.txtFilterAddr.Text = "ann"
        ' The filter button is the form's AcceptButton, so pressing Enter in the filter box
        ' applies the filter.
        Assert.Same(frm.btnFilterAddr, frm.AcceptButton)
        frm.btnFilterAddr.PerformClick()
        Assert.Equal({"ann@x.com"}, shown())
        ' An apostrophe in the filter gives an empty list rather than an error.
        frm.txtFilterAddr.Text = "o'b"
        frm.btnFilterAddr.PerformClick()
        Assert.Empty(shown())
        ' An empty filter shows all 7 addresses again.
        frm.txtFilterAddr.Text = ""
        frm.btnFilterAddr.PerformClick()
        Assert.Equal(7, shown().Length)
    End Sub

    <Fact>
    Public Sub P14_ExploreLogsOpensTargetFolder()
        Click(frm.lnklblExploreLogs)
        Assert.Equal(Out, Explored())
    End Sub

    <Fact>
    Public Sub P15_AboutTabLinks()
        frm.TabControl1.SelectedTab = frm.tabAbout
        Assert.StartsWith("v1.0", frm.txtVersionHistory.Text)
        Click(frm.lnklblRalvovex)
        Assert.Equal("http://www.vendor.example", Explored())
        Answering(Sub() Click(frm.lnklblReadme), "OK")
        ' A missing readme is reported as a message, not raised as an exception.
        Assert.Equal({"Couldn't find file '\Ralvovex\MailScavator\Mailscavator Readme.pdf'"}, Prompts)
    End Sub

    <Fact>
    Public Sub P16_CloseLogsOffAndSavesSettings()
        ' The constructor's form is closed first so that the form started by the program's own
        ' Main is the only frmMain, which keeps Single valid.
        Closing(frm)
        Dim session As Redemption.RDOSession = Nothing
        Dim tmr As New Timer() With {.Interval = 200}
        AddHandler tmr.Tick,
            Sub()
                tmr.Stop()
                ' The timer fires only once Main's message loop is running, so the form found here
                ' is the one that Main started.
                frm = Application.OpenForms.OfType(Of frmMain)().Single()
                frm.TabControl1.SelectedTab = frm.tabCriteria
                frm.rbDateRngPrior.Checked = True
                frm.txtWordsBody.Text = "kept"
                session = Field(Of Redemption.RDOSession)(frm, "frdmSession")
                ' The form's private session is logged on so the test can check that closing the
                ' form logs it off.
                session.Logon("Outlook")
                frm.Close()
            End Sub
        tmr.Start()
        ' The start: the program's own Main, which runs My.Application.
        GetType(frmMain).Assembly.EntryPoint.Invoke(Nothing, {New String() {}})
        Assert.False(session.LoggedOn)
        ' The settings are overwritten in memory and then reloaded. The values from the session
        ' come back only if closing saved them, with the Prior option stored as 2.
        Settings.Default.intDateRng123 = 1
        Settings.Default.strWordsBody = ""
        Settings.Default.Reload()
        Assert.Equal({"2", "kept"}, {CStr(Settings.Default.intDateRng123), Settings.Default.strWordsBody})
    End Sub

    ' ---- The rules the jobs rest on ----

    <Theory>
    <InlineData("invoice", "paid", False, 1)>
    <InlineData("INVOICE", "paid", True, 4)>
    <InlineData("", "invoice", False, 2)>
    <InlineData("invoice", "", False, 3)>
    Public Sub Rule_SubjectAndBodyWords(ByVal strSubject As String, ByVal strBody As String, ByVal bOr As Boolean, ByVal lngHits As Long)
        Tab(frm.tabCriteria)
        frm.txtWordsSubject.Text = strSubject
        frm.txtWordsBody.Text = strBody
        frm.rbTextOr.Checked = bOr
        frm.rbTextAnd.Checked = Not bOr
        Assert.Equal(lngHits, Run("Scan"))
    End Sub

    <Theory>
    <InlineData("ann@", "bob@", False, 3, "To contains")>
    <InlineData("ann@", "bob@", True, 4, "Sender contains")>
    <InlineData("", "cat@", True, 1, "CC contains 'cat@'")>
    <InlineData("", "ann@", True, 1, "BCC contains 'ann@'")>
    <InlineData("zed@", "", True, 0, "Found Items:0")>
    Public Sub Rule_SenderAndRecipients(ByVal strSent As String, ByVal strRcvd As String, ByVal bOr As Boolean, ByVal lngHits As Long, ByVal strLogged As String)
        Tab(frm.tabCriteria)
        frm.txtAddrSent.Text = strSent
        frm.txtAddrRcvd.Text = strRcvd
        frm.rbAddressesOr.Checked = bOr
        frm.rbAddressesAnd.Checked = Not bOr
        Assert.Equal(lngHits, Run("Scan"))
        Assert.Contains(strLogged, LogOf(frm))
    End Sub

    <Theory>
    <InlineData("months", "", 6)>
    <InlineData("prior", "3/1/2003", 2)>
    <InlineData("ranges", "3/20/2003", 1)>
    <InlineData("ranges", "2/1/2003-5/15/2003,7/1/2004", 5)>
    <InlineData("modified", "7/2/2004", 1)>
    Public Sub Rule_DateFilter(ByVal strKind As String, ByVal strDates As String, ByVal lngHits As Long)
        Tab(frm.tabCriteria)
        frm.chkFilterDates.Checked = True
        Select Case strKind
            Case "months" : frm.rbDateRngMnths.Checked = True
            Case "prior" : frm.rbDateRngPrior.Checked = True : frm.txtDatePrior.Text = strDates
            ' "modified" also falls into this branch, so it filters by a single date, using the
            ' modified time set just below.
            Case Else : frm.rbDateRngRanges.Checked = True : frm.txtDateFilters.Text = strDates
        End Select
        ' Each row clears or sets the modified-date option, since options set in one row's form
        ' are not reused by the next.
        frm.rbDateTypeMod.Checked = (strKind = "modified")
        Assert.Equal(lngHits, Run("Scan"))
    End Sub

    <Fact>
    Public Sub Rule_SkippedFolders()
        Tab(frm.tabCriteria)
        frm.chkIncludeDeleted.Checked = False
        Run("Scan")
        ' Excluding deleted items skips the one Deleted Items message, so 5 of the 6 items are
        ' scanned.
        Assert.Contains("Scanned Items: 5", LogOf(frm))
        Assert.Equal(1, Regex.Matches(LogOf(frm), "\(special folder - skipped\)").Count)
        ' The skip line shows the folder's full store path and its item count before the marker.
        Assert.Contains("\\Personal Folders\Deleted Items (1 items)(special folder - skipped)", LogOf(frm))
        Assert.DoesNotContain("\Found", LogOf(frm))
    End Sub

    <Theory>
    <InlineData("Year", "Archive.2003.pst|Archive.2004.pst")>
    <InlineData("Quarter", "Archive.2003Q1.pst|Archive.2003Q2.pst|Archive.2004Q3.pst")>
    <InlineData("Month", "Archive.2003.01-Jan.pst|Archive.2003.02-Feb.pst|Archive.2003.03-Mar.pst|Archive.2003.04-Apr.pst|Archive.2003.05-May.pst|Archive.2004.07-Jul.pst")>
    Public Sub Rule_ArchiveNamesByDate(ByVal strScale As String, ByVal strFiles As String)
        Tab(frm.tabResults)
        frm.chkSplitDate.Checked = True
        frm.cboDateScale.SelectedItem = strScale
        Run("Copy")
        ' Ordinal ordering keeps the comparison independent of culture. The hits span 2003 and
        ' 2004, so Year gives two files, Quarter three and Month six.
        Assert.Equal(strFiles.Split("|"c), Directory.GetFiles(Out, "*.pst").Select(Function(p) Path.GetFileName(p)).OrderBy(Function(n) n, StringComparer.Ordinal))
    End Sub

    <Fact>
    Public Sub Rule_ArchiveNameBySize()
        Tab(frm.tabResults)
        ' The 1,100,000 filler characters make this part exceed 1 MB whether an MB is counted as
        ' 1,000,000 or 1,048,576 bytes. The run must therefore start the next part.
        File.WriteAllText(Path.Combine(Out, "Archive.part1.pst"), "<store name='full' entryid='F1'><!--" & New String("x"c, 1100000) & "--></store>")
        Settings.Default.intSplitVal = 1
        frm.cboSizeScale.SelectedIndex = frm.cboSizeScale.Items.IndexOf("MB")
        ' Turning off the merge prompt keeps the existing part1 from raising a question.
        Settings.Default.bMergeAsk = False
        frm.chkSplitSize.Checked = True
        Run("Copy")
        ' All 6 items land in part2, spread across its three mirrored folders.
        Assert.Equal(6, Subjects(Path.Combine(Out, "Archive.part2.pst"), "Inbox").Length + Subjects(Path.Combine(Out, "Archive.part2.pst"), "Deleted Items").Length + Subjects(Path.Combine(Out, "Archive.part2.pst"), "Inbox", "Old").Length)
    End Sub

    <Fact>
    Public Sub Rule_MergePrompt()
        Tab(frm.tabResults)
        File.WriteAllText(Path.Combine(Out, "Archive.pst"), "<store name='Archive.pst' entryid='A1'/>")
        ' Answering No ends the run once the first hit has been counted, and the existing archive
        ' stays empty.
        Assert.Equal(1, Run("Copy", "No"))
        Assert.Contains("(stopped by user)", LogOf(frm))
        Assert.Empty(XDocument.Load(Path.Combine(Out, "Archive.pst")).Root.Elements())
        frm.chkMergeAsk.Checked = False
        Prompts.Clear()
        Run("Copy")
        Assert.Empty(Prompts)
        ' With the prompt turned off, the copy merges into the existing archive and its Inbox
        ' receives 4 messages.
        Assert.Equal(4, Subjects(Path.Combine(Out, "Archive.pst"), "Inbox").Length)
    End Sub

    <Theory>
    <InlineData("All", 6)>
    <InlineData("Hits Only", 3)>
    <InlineData("None", 0)>
    Public Sub Rule_Logging(ByVal strLogging As String, ByVal intLines As Integer)
        Tab(frm.tabCriteria)
        frm.txtWordsSubject.Text = "invoice"
        Tab(frm.tabSearch)
        frm.cboLogging.SelectedIndex = frm.cboLogging.Items.IndexOf(strLogging)
        Run("Scan")
        ' All logs an item line for each of the 6 scanned items; Hits Only logs the 3 hits; None
        ' logs no item lines.
        Assert.Equal(intLines, ItemLines())
    End Sub
End Class
