' Runs the main form's startup and its search launch. On load it creates a Redemption RDO session,
' fills in missing settings, opens a log window that stays docked under the form, and fills the
' store grid from entries kept in settings. A settings change is pushed back into the bound
' controls by walking the control tree. The Start button also works as Stop: a run checks the
' profile, confirms a move, logs the criteria, fixes the date ranges, makes sure a target folder
' exists, then logs on and calls SearchFolder for each store row before logging off and showing
' the counts.
Option Explicit On


Imports System.IO

Imports Ralvovex.rdm

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Separate log window created with this form; LogPosition keeps it under the main form with
    ''' the same left edge and width.
    ''' </summary>
    Private frmLog As New frmLog
    ''' <summary>
    ''' Declared WithEvents so fSettings_PropertyChanged receives changes; setting it to Nothing on
    ''' close detaches that handler.
    ''' </summary>
    Private WithEvents fSettings As My.MySettings = My.Settings


    'Redemption
    Dim fstrPSTTargetFolder As String = ""
    ''' <summary>
    ''' Both are set in btnStart_Click, the folder from ucFldTarget and the file template from
    ''' CalcPSTname, before any store is searched.
    ''' </summary>
    Dim fstrPSTTargetFileTemplate As String = ""

    ''' <summary>
    ''' Refilled by DateRangesFromString at each start that filters by date, so one run always works
    ''' with the same ranges.
    ''' </summary>
    Dim fdtRanges As New ArrayList 'of struct{date from, date to}

    Dim fintRefreshSecs As Integer = 2

    ''' <summary>
    ''' Reset to False at the start of every run.
    ''' </summary>
    Dim bErrcontinue As Boolean = False

    Public Sub New()
        InitializeComponent()
    End Sub


    ''' <summary>
    ''' The handler is detached before DateRangeSettingsWrite runs, so settings written during
    ''' shutdown no longer reach BindingsRead.
    ''' </summary>
    Private Sub frmMain_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        fSettings = Nothing
        ' Logoff is called only when the session is logged on, because the form can be closed
        ' without a search ever having connected.
        If frdmSession.LoggedOn Then
            frdmSession.Logoff()
        End If
        DateRangeSettingsWrite()
    End Sub


    Private Sub frmMain_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        picLogoStart.Image = My.Resources.Excavator.ToBitmap
        picLogoSearch.Image = My.Resources.Excavator.ToBitmap
        picLogoAbout.Image = My.Resources.Excavator.ToBitmap

        picLogoRalvovex.Image = My.Resources.Ralvovex.ToBitmap

        lblCountAddr.Text = "0"
        lblDaysCount.Text = "0"
        lblTime.Text = ""
        lblStatus.Text = ""
        txtFilterAddr.Text = ""

        ' With this set, settings changed during the session are saved when the application exits,
        ' even if Save is not called again.
        My.Application.SaveMySettingsOnExit = True

        ' Upgrade runs only while bSettingsUpgraded is False; setting and saving the flag keeps it
        ' from running on later starts.
        If Not My.Settings.bSettingsUpgraded Then
            My.Settings.Upgrade()
            My.Settings.bSettingsUpgraded = True
            My.Settings.Save()
        End If

        'Redemption
        frdmSession = CreateObject("Redemption.RDOSession")
        ' The session created just above must exist here, because DefaultSettings reads the
        ' default profile name from it; a profile stored as "(default)" resets all four settings.
        If My.Settings.strProfile = "(default)" Then
            Call DefaultSettings()
        End If


        '-------------------------------------------LOG------
        frmLog.Icon = Icon
        ' The log is shown and set up before ShowStores and the later LogAppend calls write to it.
        frmLog.Show()
        frmLog.Height = 200
        frmLog.LogInit()
        frmLog.LogFont(New System.Drawing.Font("Courier New", 8))
        frmLog.ShowInTaskbar = False

        Call ShowStores()

        ' Fills only the settings that are still empty, so values the user chose are kept.
        Call DefaultSettings(OnlyIfBlank:=True)

        frmLog.LogAppend("Ready", True, True)

        ' Adds a shortened product version to the title, and lblProduct then shows that same text.
        Text = Text + " v" + clsStringUtils.StringBefore(Application.ProductVersion, ".", True, 2)
        lblProduct.Text = Text

        'Only explicit pos (design: Manual).
        'The problem is that the location cannot be saved for a normal state.
        Me.Top = 50
        ' Changing the position raises Move, so LogPosition docks the log window under the form
        ' right after load.
        Me.Left = 50

    End Sub

    ''' <summary>
    ''' Places the log directly below the form: with Top 50 and Height 600 the log's Top becomes
    ''' 650, and its Left and Width copy the form's.
    ''' </summary>
    Private Sub LogPosition()

        frmLog.Top = Me.Top + Me.Height
        frmLog.Left = Me.Left
        frmLog.Width = Me.Width

    End Sub

    ''' <summary>
    ''' Move and SizeChanged both redock the log, so it follows the form when the form is dragged or
    ''' resized.
    ''' </summary>
    Private Sub frmMain_Move(sender As Object, e As EventArgs) Handles MyBase.Move

        Call LogPosition()

    End Sub

    Private Sub frmMain_SizeChanged(sender As Object, e As EventArgs) Handles MyBase.SizeChanged

        Call LogPosition()

    End Sub

    ''' <summary>
    ''' With OnlyIfBlank False every setting below is overwritten with its default; with True only
    ''' empty ones are filled. Save runs in both cases.
    ''' </summary>
    Private Sub DefaultSettings(Optional OnlyIfBlank As Boolean = False)

        If My.Settings.strProfile = "" Or OnlyIfBlank = False Then
            ' The default profile name comes from the Redemption session, so frdmSession must
            ' already be created.
            My.Settings.strProfile = frdmSession.Profiles.DefaultProfileName
        End If

        If My.Settings.strLogging = "" Or OnlyIfBlank = False Then
            My.Settings.strLogging = "All"
        End If

        If My.Settings.strOperation = "" Or OnlyIfBlank = False Then
            My.Settings.strOperation = "Scan"
        End If

        If My.Settings.strSplitScale = "" Or OnlyIfBlank = False Then
            My.Settings.strSplitScale = "GB"
        End If

        My.Settings.Save()

    End Sub

    ''' <summary>
    ''' Shows a setting that the code has changed or reloaded in the controls bound to it, which
    ''' Mono's data binding does not do by itself.
    ''' </summary>
    Private Sub fSettings_PropertyChanged(ByVal sender As Object, ByVal e As ComponentModel.PropertyChangedEventArgs) Handles fSettings.PropertyChanged
        BindingsRead(Me, e.PropertyName)
    End Sub

    ''' <summary>
    ''' Walks the control tree depth first from ctl; each binding whose field equals the setting's
    ''' name re-reads its value, so controls nested in tabs or panels are reached too.
    ''' </summary>
    Private Sub BindingsRead(ByVal ctl As Control, ByVal strSetting As String)
        For Each bnd As Binding In ctl.DataBindings
            If bnd.BindingMemberInfo.BindingField = strSetting Then bnd.ReadValue()
        Next
        For Each ctlChild As Control In ctl.Controls
            BindingsRead(ctlChild, strSetting)
        Next
    End Sub

    ''' <summary>
    ''' The profiles dialog works on My.Settings directly: OK saves its changes, any other result
    ''' reloads and so drops them. The profile is logged either way.
    ''' </summary>
    Private Sub lnklblProfiles_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnklblProfiles.LinkClicked

        frmProfiles.rdmSession = frdmSession
        frmProfiles.Icon = Me.Icon

        If frmProfiles.ShowDialog = DialogResult.OK Then
            My.Settings.Save()
        Else
            My.Settings.Reload()
        End If

        frmProfiles.Dispose()

        frmLog.LogAppend("Profile=" & My.Settings.strProfile, True, False)

    End Sub

    ''' <summary>
    ''' Each stored entry holds four pipe-separated fields, for example "Sales|Inbox|a.pst|ID1",
    ''' which fill the name, folder, file and entry ID columns of a new row; empty entries are
    ''' skipped.
    ''' </summary>
    Private Sub ShowStores()

        dgvStores.Rows.Clear()

        Dim strName As String = "" 'JIC
        Dim strFolder As String = ""
        Dim strFile As String = ""
        Dim strEntryID As String = ""

        'Get stores from Settings, add to grid
        For Each strStoreSett As String In My.Settings.strsStores
            If strStoreSett <> "" Then
                strName = strStoreSett.Split("|")(0)
                strFolder = strStoreSett.Split("|")(1)
                strFile = strStoreSett.Split("|")(2)
                strEntryID = strStoreSett.Split("|")(3)
                Dim arrayColumns As String() = {strName, strFolder, strFile, strEntryID}
                dgvStores.Rows.Add(arrayColumns)
            End If
        Next strStoreSett

    End Sub

    ''' <summary>
    ''' Stops before opening the dialog when the profile is not valid, because the stores dialog
    ''' lists stores through frdmSession.
    ''' </summary>
    Private Sub StoresSelect()

        If rdm.clsMain.IsValidProfile(My.Settings.strProfile, frdmSession) = False Then
            MsgBox("'" & My.Settings.strProfile & "' is not a valid Outlook profile.  Use 'select profile' first.")
            Exit Sub
        End If


        frmStores.rdmSession = frdmSession
        frmStores.frmLog = frmLog
        frmStores.Icon = Me.Icon

        If frmStores.ShowDialog = DialogResult.OK Then
            'Gather selected stores' settings
            Dim strName As String = ""
            Dim strFolder As String = ""
            Dim strFile As String = "" 'PST when importing/exporting
            Dim strEntryID As String = ""

            'delete from settings
            My.Settings.strsStores.Clear()

            Dim R As DataGridViewRow
            For Each R In frmStores.TbStoresDataGridView.Rows
                ' The selection checkbox; the profile column is not stored.
                If R.Cells("colSelect").Value Then
                    strName = R.Cells("colName").Value
                    strFolder = R.Cells("colFolder").Value
                    strFile = R.Cells("colFile").Value
                    strEntryID = R.Cells("colEntryID").Value 'hidden
                    My.Settings.strsStores.Add(strName & "|" & strFolder & "|" & strFile & "|" & strEntryID)
                End If
            Next R

            'save to settings; assigned again, or a list that was never saved before is not written
            My.Settings.strsStores = My.Settings.strsStores
            My.Settings.Save()

            'show on form
            ShowStores()
        Else
            ' Cancel reloads the saved settings, which drops any change the dialog made to them.
            My.Settings.Reload()
        End If

        frmStores.Dispose()

        ' Runs after either dialog result, so the grid is refreshed even when nothing was changed.
        Call RefreshGridStores()

    End Sub


    ''' <summary>
    ''' When the picker is visible and its Text parses to a date other than Value, Text is rewritten
    ''' from Value in the picker's own format. For example, a Short picker gets
    ''' Value.ToShortDateString.
    ''' </summary>
    Private Sub dtpvaltotext(ByVal X As DateTimePicker)

        'supports Custom, Long, ShortDateTime and Time DateTimePicker formats
        'does not support Custom formats (DateTimePickerFormat.Custom) that use callback fields

        With X
            If .Visible Then
                If .Value <> Date.Parse(.Text) Then
                    Select Case .Format
                        Case DateTimePickerFormat.Custom
                            .Text = .Value.ToString(.CustomFormat)
                        Case DateTimePickerFormat.Long
                            .Text = .Value.ToLongDateString
                        Case DateTimePickerFormat.Short
                            .Text = .Value.ToShortDateString
                        Case DateTimePickerFormat.Time
                            .Text = .Value.ToShortTimeString
                    End Select
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' While a run is active the button reads "Stop"; a click only changes its text to "Stopping",
    ''' and the store loop checks that text after each store.
    ''' </summary>
    Private Sub btnStart_Click(sender As Object, e As EventArgs) Handles btnStart.Click

        If btnStart.Text = "Stop" Then
            btnStart.Text = "Stopping"
            Exit Sub
        End If

        bErrcontinue = False

        If rdm.clsMain.IsValidProfile(My.Settings.strProfile, frdmSession) = False Then
            MsgBox("'" & My.Settings.strProfile & "' is not a valid Outlook profile.  Use 'select profile' first.")
            Exit Sub
        End If

        ' Saves settings before the run so that the criteria used are kept even if the run fails.
        Call My.Settings.Save()

        If My.Settings.strOperation = "Move" Then
            If clsUtils.AskYesNo("You have chosen to MOVE messages from source to target." & Environment.NewLine &
                                 "Make sure you have a backup of the source files before proceeding." & Environment.NewLine & Environment.NewLine &
                                 "Are you sure?" & Environment.NewLine,
                                 "Please confirm") = False Then
                frmLog.LogAppend("Aborted.", True, False)
                Exit Sub
            End If
        End If

        ' Addresses are sorted by their second column in descending order and days by their first
        ' column in ascending order.
        dgvAddresses.Sort(dgvAddresses.Columns(1), System.ComponentModel.ListSortDirection.Descending)
        dgvDays.Sort(dgvDays.Columns(0), System.ComponentModel.ListSortDirection.Ascending)

        frmLog.LogClear()
        frmLog.LogAppend("--------------------------------------------------------", True, False)
        ' When either address list is empty the lists are combined with OR, so a single list is
        ' not ANDed with an empty one.
        If My.Settings.strAddrRcvd = "" Or My.Settings.strAddrSent = "" Then
            My.Settings.bAddressesOr = True
        End If

        frmLog.LogAppend("   START SEARCH: " & My.Settings.strOperation, True, True)
        frmLog.LogAppend("---------- Search Criteria", True, False)

        Dim rdmFolderTopSrc As Redemption.RDOFolder
        Dim strStore As String
        Dim strStoreID As String
        Dim bStoreSkip As Boolean

        'This creates the searchstr based on the radiobuttons.
        'It's used only for LOG purposes, not for searching.
        If My.Settings.bDatesFilter Then
            Dim strDateCriteria As String = ""
            Dim strDateCriteriaNice As String = ""

            ' Select Case True takes the first checked radio button. With numMonths at 6, the
            ' range runs from "1/1/1900" to the date six months before now, written as MM/dd/yyyy.
            Select Case True
                Case rbDateRngMnths.Checked
                    strDateCriteria = "1/1/1900-"
                    strDateCriteria &= Format(Now.AddMonths(-numMonths.Value), "MM/dd/yyyy")
                    strDateCriteriaNice = numMonths.Value & " Months old"
                Case rbDateRngPrior.Checked
                    strDateCriteria = "1/1/1900-"
                    strDateCriteria &= Me.txtDatePrior.Text
                    strDateCriteriaNice = "Prior to " & txtDatePrior.Text
                Case rbDateRngRanges.Checked
                    strDateCriteria = txtDateFilters.Text
                    strDateCriteriaNice = "Range " & txtDateFilters.Text
            End Select

            frmLog.LogAppend("Dates:" & strDateCriteriaNice, True, False)

            'Get dates now: search must not change due to much later start.
            If Not DateRangesFromString(fdtRanges, strDateCriteria) Then
                ' A False result ends the run before logon and before any counter or result table
                ' is cleared.
                frmLog.LogAppend("Problem with date ranges.  Aborted.", True, False)
                Exit Sub
            End If
        End If

        ' Only lists that are not empty are logged; the OR or AND word is logged only when both
        ' sent and received lists are set.
        If My.Settings.strAddrSent <> "" Or My.Settings.strAddrRcvd <> "" Then
            If My.Settings.strAddrSent <> "" Then
                frmLog.LogAppend("SENT BY (ONE OF):" & Environment.NewLine & My.Settings.strAddrSent, True, False)
            End If
            If My.Settings.strAddrSent <> "" And My.Settings.strAddrRcvd <> "" Then
                If My.Settings.bAddressesOr Then
                    frmLog.LogAppend("<OR>", True, False)
                Else
                    frmLog.LogAppend("<AND>", True, False)
                End If
            End If
            If My.Settings.strAddrRcvd <> "" Then
                frmLog.LogAppend("RECEIVED BY (ONE OF):" & Environment.NewLine & My.Settings.strAddrRcvd, True, False)
            End If
        End If

        ' Subject and body words are logged the same way, with bTextOr choosing the word logged
        ' between the two lists.
        If My.Settings.strWordsSubject <> "" Or My.Settings.strWordsBody <> "" Then
            If My.Settings.strWordsSubject <> "" Then
                frmLog.LogAppend("WITH ANY OF THESE WORDS IN SUBJECT:" & Environment.NewLine & My.Settings.strWordsSubject, True, False)
            End If
            If My.Settings.strWordsSubject <> "" And My.Settings.strWordsBody <> "" Then
                If My.Settings.bTextOr Then
                    frmLog.LogAppend("<OR>", True, False)
                Else
                    frmLog.LogAppend("<AND>", True, False)
                End If
            End If
            If My.Settings.strWordsBody <> "" Then
                frmLog.LogAppend("WITH ANY OF THESE WORDS IN BODY: " & Environment.NewLine & My.Settings.strWordsBody, True, False)
            End If
        End If

        frmLog.LogAppend("----------", True, False)

        frmLog.LogAppend("[Connecting to profile '" & My.Settings.strProfile & "']", True, False)
        ' Logon is skipped when the session is already logged on, and Logoff at the end of the run
        ' disconnects it either way.
        If Not frdmSession.LoggedOn Then
            frdmSession.Logon(My.Settings.strProfile)
        End If

        rdmFolderTopSrc = Nothing
        ' The total item count comes from the value RefreshGridStores returns.
        flngCountItemsTotal = RefreshGridStores()
        fstrPSTFilesCreatedThisSession = ""

        ' Result tables and counters are cleared here, so values from a previous run do not carry
        ' over.
        frmDsetApp.tbPSTs.Clear()
        frmDsetApp.tbAddresses.Clear()
        frmDsetApp.tbDays.Clear()

        flngCountFound = 0
        flngCountSearchedLast = 0
        flngCountSearched = 0


        ' When the folder control is empty it falls back to the saved strFolderTarget; "!" and
        ' ":-)" in the log show that this fallback was tried and used.
        If ucFldTarget.Folderpath = "" Then
            frmLog.LogAppend("!", True, False)
            If My.Settings.strFolderTarget <> "" Then
                ucFldTarget.Folderpath = My.Settings.strFolderTarget
                frmLog.LogAppend(":-)", True, False)
            End If
        End If
        If ucFldTarget.Folderpath = "" Then
            frmLog.LogAppend("You must use the 'Results go here' tab to select a target folder.", True, False)
            frmLog.LogAppend("Aborted.", True, False)
            Exit Sub
        End If

        fstrPSTTargetFolder = ucFldTarget.Folderpath
        ' A missing folder is created only if the user agrees, and the run continues only if the
        ' folder exists after FolderCreate.
        If Directory.Exists(fstrPSTTargetFolder) = False Then
            frmLog.LogAppend("Folder not found (" & fstrPSTTargetFolder & ")", True, False)
            frmLog.LogAppend("You must use the 'Results go here' tab to select a target folder.", True, False)

            If clsUtils.AskYesNo("Create the PST target folder? (" & fstrPSTTargetFolder & ")", "Please confirm") Then

                clsFileUtils.FolderCreate(fstrPSTTargetFolder)

                If Directory.Exists(fstrPSTTargetFolder) = True Then
                    frmLog.LogAppend("Folder created by user.", True, False)
                Else
                    frmLog.LogAppend("Aborted.", True, False)
                    Exit Sub
                End If
            Else
                frmLog.LogAppend("Aborted.", True, False)
                Exit Sub
            End If
        End If

        fstrPSTTargetFileTemplate = CalcPSTname(Date.MinValue, Nothing)

        frmLog.LogAppend("TARGET FOLDER: " & fstrPSTTargetFolder, True, False)
        frmLog.LogAppend("TARGET FILE: " & fstrPSTTargetFileTemplate, True, False)

        btnStart.Text = "Stop"

        ' Start time used at the end for the elapsed time shown in lblTime.
        fdtSearchStart = Now()

        For Each rowStore As Object In dgvStores.Rows

            ' Name and ID come from the columns of the grid that ShowStores filled from the
            ' stored entries.
            strStore = rowStore.Cells("PSTName").Value
            strStoreID = rowStore.Cells("EntryID").Value 'hidden store id
            'SELECT Folders FROM STORES
            Call frmLog.LogAppend("Searching '" & strStore & "'", True, False)

            bStoreSkip = False
            Try
                ' A store whose ID cannot be resolved is logged with its error message and
                ' skipped, and the loop goes on to the next store.
                rdmFolderTopSrc = frdmSession.Stores.GetStoreFromID(strStoreID).IPMRootFolder
            Catch ex As Exception
                bStoreSkip = True
                fstrErrLast = ex.Message
            End Try

            If bStoreSkip Then
                'reason in fstrErrLast
                frmLog.LogAppend("---- ERR with the above named store", True, False)
                frmLog.LogAppend(fstrErrLast, True, False)
                frmLog.LogAppend("---- ", True, False)
            Else
                Call SearchFolder("*" & strStore, rdmFolderTopSrc, Redemption.rdoItemType.olMailItem)
            End If

            ' The stop request is checked only between stores, so the current store's search
            ' finishes first.
            If btnStart.Text = "Stopping" Then
                Exit For
            End If

        Next rowStore

        frmLog.LogAppend("[Disconnecting]", True, False)
        ' The target store and folder references are cleared before Logoff.
        frdmStoreTarget = Nothing
        frdmFolderTarget = Nothing

        Call UpdateSamplePSTName()

        frdmSession.Logoff()

        frmLog.LogAppend("--------------------------------------------------------", True, False)
        frmLog.LogAppend("   DONE.", True, True)
        ' The button still reads "Stopping" here when the user stopped the run, and it is reset to
        ' "Start" just below.
        If btnStart.Text = "Stopping" Then
            frmLog.LogAppend("  (stopped by user)", False, False)
        End If

        btnStart.Text = "Start"
        pbarSearch.Value = 0
        ' Shows the elapsed time since fdtSearchStart together with the searched and found counts,
        ' and writes both lines to the log.
        lblTime.Text = "Done in " & clsStringUtils.TimeSpanString(Now.Subtract(fdtSearchStart)) & ""
        lblStatus.Text = "Scanned Items: " & Format(flngCountSearched, "#,##0") & "    Found Items:" & Format(flngCountFound, "#,##0")

        frmLog.LogAppend(lblTime.Text, True, False)
        frmLog.LogAppend(lblStatus.Text, True, False)

        LogDump()

    End Sub

End Class
