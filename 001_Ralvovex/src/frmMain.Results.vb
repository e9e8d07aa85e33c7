' Code-behind for the form's results and search-criteria tabs, built on the Redemption RDO session
' held in frdmSession. CalcPSTname builds output PST file names from the base name, optional date
' splitting and optional size splitting, and the name-affecting controls call UpdateSamplePSTName
' to refresh the preview. RefreshGridStores and RefreshGridPST count items in source stores and
' created PSTs, log on to the profile only when the session is not already logged on, and log off
' again afterwards. Other handlers keep My.Settings in step with combo boxes and radio buttons,
' and open folders, the readme or the date help dialog.
Imports System
Imports System.Globalization
Imports System.IO
Imports System.Linq
Imports System.Windows.Forms
Imports System.Xml.Serialization
Imports Redemption
Imports Ralvovex.modApp
Imports Ralvovex.rdm

Partial Public Class frmMain
   Inherits System.Windows.Forms.Form

   ''' <summary>
   ''' Builds a PST file name from txtTargetBaseName. With no date, it returns a placeholder pattern
   ''' for display. With a date, it returns the real period suffix. Size parts are resolved against
   ''' files already in strFolder. With both splits off, the result is just the base name plus
   ''' ".pst".
   ''' </summary>
   Private Function CalcPSTname(Optional dtDate As DateTime = Nothing, Optional strFolder As String = Nothing) As String

      Dim strTarget As String = txtTargetBaseName.Text

      If chkSplitDate.Checked Then
         ' A DateTime cannot be null, so an omitted dtDate arrives as DateTime.MinValue, which
         ' equals Nothing here. That case returns placeholder text such as ".YYYYQn" for the
         ' sample label instead of a real period.
         If dtDate = Nothing Then
            Select Case cboDateScale.Text
               Case "Year"
                  strTarget &= ".YYYY"
               Case "Quarter"
                  strTarget &= ".YYYYQn"
               Case "Month"
                  strTarget &= ".YYYY.10-Oct"
            End Select
         Else
            Select Case cboDateScale.Text
               Case "Year"
                  strTarget &= "." & dtDate.Year.ToString
               Case "Quarter"
                  Dim intQuarter As Integer
                  ' Maps months 1..12 onto quarters 1..4 with integer division. For example, month
                  ' 10 gives (9 \ 3) + 1 = 4, so the suffix is ".YYYYQ4" with the actual year.
                  intQuarter = ((dtDate.Month - 1) \ 3) + 1
                  strTarget &= "." & dtDate.Year.ToString & "Q" & intQuarter.ToString

               Case "Month"
                  ' The zero-padded month number comes before the abbreviated month name so that
                  ' files sort in calendar order. For example, month 3 gives ".YYYY.03-Mar", with
                  ' the name taken from the current culture.
                  strTarget &= "." & dtDate.Year.ToString & "." & Format(dtDate.Month, "00") & "-" & Format(dtDate, "MMM")
            End Select
         End If
      End If

      'end of date splitting

      If chkSplitSize.Checked = False Then
         'no size splitting
         strTarget &= ".pst"
      Else
         ' Without a folder there are no existing files to inspect, so the sample name always
         ' shows part 1.
         If strFolder = Nothing Then
            strTarget &= ".part1.pst"
         Else
            Dim intPart As Integer = 1
            Dim intMaxByte As Int64 = 0
            ' The split limit is stored in My.Settings as a count of MB or GB and is converted to
            ' bytes here. For example, 2 with "GB" gives 2 * 1024^3 = 2147483648 bytes.
            intMaxByte = Convert.ToInt64(My.Settings.intSplitVal)
            If My.Settings.strSplitScale = "MB" Then
               intMaxByte = intMaxByte * 1024 ^ 2
            Else
               intMaxByte = intMaxByte * 1024 ^ 3
            End If

            Dim boolFound As Boolean = False
            Dim strTest As String = ""
            ' Probes part1, part2 and so on, and stops at the first part file that does not exist
            ' yet or is still smaller than the limit. For example, if part1 holds 2.5 GB against a
            ' 2 GB limit and part2 is absent, the result is part2. With a limit of 0, no existing
            ' file counts as having space.
            Do
               strTest = strFolder & "\" & strTarget & ".part" & Format(intPart, "0") & ".pst"
               If Not System.IO.File.Exists(strTest) Then
                  boolFound = True
               Else
                  'Does it have space?

                  If clsFileUtils.FileSize(strTest) < intMaxByte Then
                     boolFound = True
                  Else
                     intPart += 1
                  End If
               End If

            Loop Until boolFound

            ' Only the file name is returned, without strFolder, even though the folder was used
            ' for probing.
            strTarget &= ".part" & Format(intPart, "0") & ".pst"

         End If

      End If

      Return strTarget
   End Function


   Private Sub chkSplitSize_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkSplitSize.CheckedChanged
      'refresh sample
      UpdateSamplePSTName()

   End Sub

   Private Sub chkSplitDate_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkSplitDate.CheckedChanged
      'refresh sample
      UpdateSamplePSTName()

   End Sub


   Private Sub cboSizeScale_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboSizeScale.SelectedIndexChanged
      ' Each combo change is written straight to My.Settings, so the saved value always follows
      ' the visible choice.
      My.Settings.strSplitScale = cboSizeScale.Text
      'refresh sample

      UpdateSamplePSTName()

   End Sub

   Private Sub cboDateScale_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboDateScale.SelectedIndexChanged
      My.Settings.strDateScale = cboDateScale.Text
      'refresh sample
      UpdateSamplePSTName()

   End Sub

   Private Sub chkSplitSize_CheckStateChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkSplitSize.CheckStateChanged

   End Sub

   Private Sub lnklblResetResults_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnklblResetResults.LinkClicked
      ResetResultsTab()
   End Sub


   ''' <summary>
   ''' Restores the results tab defaults. The target folder is written both to the folder control
   ''' and to My.Settings so that the two agree.
   ''' </summary>
   Private Sub ResetResultsTab()

      txtTargetBaseName.Text = "Archive"

      ucFldTarget.Folderpath = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\" & "Mailscavator Archives"
      My.Settings.strFolderTarget = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\" & "Mailscavator Archives"

      If clsFileUtils.FolderExists(ucFldTarget.Folderpath) = False Then

         ' If the user declines, the default folder stays missing and the defaults below are still
         ' applied.
         If clsUtils.AskYesNo("" &
                              "There must be a folder to place the newly created PST files." & Environment.NewLine &
                              Environment.NewLine &
                              "Is it OK to create" & Environment.NewLine &
                              "an empty 'Mailscavator Archives' folder in My Documents?" & Environment.NewLine &
                              Environment.NewLine,
                              "Please confirm") Then

            'Create target folder
            clsFileUtils.FolderCreate(ucFldTarget.Folderpath)
         End If
      End If


      ' Changing these checkboxes raises their CheckedChanged handlers, which refresh the sample
      ' name.
      chkSplitSize.Checked = False
      chkSplitDate.Checked = False

      NumericUpDown1.Value = 2
      cboSizeScale.Text = "GB"
      cboDateScale.Text = "Year"

      chkMergeAsk.Checked = True
      rbFolderResultsOrig.Checked = True

   End Sub

   Private Sub cboLogging_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboLogging.SelectedIndexChanged
      My.Settings.strLogging = cboLogging.Text

      ' A button showing "Stop" means a run is in progress. The change is recorded in the log only
      ' then, so the log shows where the detail level switched.
      If btnStart.Text = "Stop" Then
         frmLog.LogAppend("--- Logging changed by user to " & cboLogging.Text, True, False)
      End If

   End Sub

   Private Sub cboOperation_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboOperation.SelectedIndexChanged
      My.Settings.strOperation = cboOperation.Text
   End Sub

   Private Sub OpenContainingStores()

      ' Only the first selected row is used. With nothing selected, no folder is opened, but the
      ' columns are still resized.
      If dgvStores.SelectedRows.Count > 0 Then
         Dim strFolder As String = ""
         Dim strFile As String = ""

         With dgvStores.SelectedRows(0)
            strFolder = .Cells("Folder").Value
            strFile = .Cells("File").Value
         End With

         clsUtils.ExploreAndSelect(strFolder & "\" & strFile)

      End If

      dgvStores.AutoResizeColumns()

   End Sub

   Private Sub OpenContainingPST()

      If dgvPSTFiles.SelectedRows.Count > 0 Then

         ' The grid is data-bound, so the selected row's DataBoundItem wraps a typed tbPSTs row
         ' whose folder and file fields give the path to reveal.
         With CType(dgvPSTFiles.SelectedRows(0).DataBoundItem.Row, dsetApp.tbPSTsRow)
            clsUtils.ExploreAndSelect(.strFolder & "\" & .strFile)

         End With

      End If

      dgvPSTFiles.AutoResizeColumns()

   End Sub

   Private Sub RefreshGridPST()

      Dim rowPST As dsetApp.tbPSTsRow

      Dim strEntryID As String

      ' Remembers whether this method opened the session, so that it only logs off a session it
      ' logged on itself and leaves an existing logon in place.
      Dim boolSessionPrevLoggedOn As Boolean = True
      If frdmSession.LoggedOn = False Then
         frdmSession.Logon(My.Settings.strProfile)
         boolSessionPrevLoggedOn = False
      End If

      Dim lngCount As Long
      Dim strPSTPath As String

      For Each rowPST In frmDsetApp.tbPSTs.Rows

         strPSTPath = rowPST.strFolder & "\" & rowPST.strFile

         strEntryID = rowPST.strEntryID

         ' Each PST row is found in the session through its stored entry ID, and counting starts
         ' at the store's RootFolder.
         Dim rootFolder As RDOFolder = frdmSession.Stores.GetStoreFromID(strEntryID).RootFolder

         ' The count and the formatted file size are written back into the dataset row, and the
         ' bound grid shows them.
         lngCount = clsMain.RDOFolderItemCount(rootFolder, Nothing, Nothing, "", 0)

         rowPST.lngItems = lngCount
         rowPST.strSize = clsFileSize.FormatBytes(clsFileUtils.FileSize(strPSTPath))

      Next

      If boolSessionPrevLoggedOn = False Then frdmSession.Logoff()

      dgvPSTFiles.AutoResizeColumns()


   End Sub

   Private Function RefreshGridStores() As Long

      RefreshGridStores = 0

      ' The profile is checked before any logon. On failure, the method returns early without
      ' touching the grid or the Start button.
      If Not clsMain.IsValidProfile(My.Settings.strProfile, frdmSession) Then
         MsgBox("'" & My.Settings.strProfile &
             "' is not a valid Outlook profile.  Use 'select profile' first.")
         Return Nothing

      Else


         Dim store As RDOStore = Nothing
         Dim rootFolder As RDOFolder = Nothing


         Dim boolSessionPrevLoggedOn As Boolean = True
         ' Same logon bookkeeping as in RefreshGridPST, with each step logged, because logging on
         ' can take noticeable time.
         If frdmSession.LoggedOn = False Then
            frmLog.LogAppend("Logging on...", True, False)
            frdmSession.Logon(My.Settings.strProfile)
            frmLog.LogAppend("OK", False, False)
            boolSessionPrevLoggedOn = False
         End If

         Dim strName As String = ""
         Dim strFolder As String = ""
         Dim strFile As String = ""
         Dim strEntryID As String = ""
         Dim lngCount As Int64 = 0
         Dim lngCountTotal As Int64 = 0

         ' Start stays disabled while stores are being counted, and is re-enabled after the loop
         ' even when the user chooses to stop early.
         btnStart.Enabled = False
         For Each row As DataGridViewRow In dgvStores.Rows
            With row
               strName = .Cells("PSTName").Value
               strFolder = .Cells("Folder").Value
               strFile = .Cells("File").Value
               strEntryID = .Cells("EntryID").Value
            End With

            Dim boolStoreBad As Boolean = False

            ' A store whose entry ID cannot be resolved is logged. The user then chooses whether
            ' to skip that row or stop counting, and both choices still reach the logoff and the
            ' total below.
            Try
               store = frdmSession.Stores.GetStoreFromID(strEntryID)

            Catch ex As Exception
               frmLog.LogAppend("Errr: " & ex.Message & "", True, True)
               boolStoreBad = True


            End Try

            If boolStoreBad Then
               If clsUtils.AskYesNo("There was an error. Skip and continue?", "Please confirm") Then
                  Continue For
               Else
                  Exit For
               End If

            End If


            frmLog.LogAppend("Counting '" & strName & "'", True, False)

            ' Counting begins at the store's IPM root folder rather than its absolute root.
            rootFolder = store.IPMRootFolder


            ' If the IPM root has an "All Public Folders" child, counting descends into it.
            If rootFolder.Folders("All Public Folders") IsNot Nothing Then
               rootFolder = rootFolder.Folders("All Public Folders")
            End If

            lngCount = clsMain.RDOFolderItemCount(rootFolder, Nothing, Nothing, strName, 0)
            ' The running total covers only the rows actually counted, so an early stop gives a
            ' partial sum. The logged store count below is the grid's full row count.
            lngCountTotal += lngCount

            row.Cells("intItems").Value = lngCount
            row.Cells("intSize").Value = clsFileSize.FormatBytes(clsFileUtils.FileSize(strFolder & "\" & strFile))


            frmLog.LogAppend("Count of '" & strName & "'", True, False)
            frmLog.LogAppend(" (" & Format(lngCount, "#,##0") & " items, ", False, False)
            frmLog.LogAppend(clsFileSize.FormatBytes(clsFileUtils.FileSize(strFolder & "\" & strFile)) & ")", False, False)

         Next

         frmLog.LogAppend("Total " & dgvStores.Rows.Count & " stores :" & Format(lngCountTotal, "#,##0") & " items", True, False)

         ' Logs off only if this method performed the logon above.
         If boolSessionPrevLoggedOn = False Then frdmSession.Logoff()

         btnStart.Enabled = True

         dgvStores.AutoResizeColumns()

         Return lngCountTotal

      End If


   End Function


   Private Sub txtTargetBaseName_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtTargetBaseName.TextChanged
      'refresh sample
      UpdateSamplePSTName()

   End Sub

   Private Sub lnklblRefreshPST_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnklblRefreshPST.LinkClicked
      RefreshGridPST()

   End Sub

   Private Sub lnklblRefreshStore_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnklblRefreshStore.LinkClicked
      RefreshGridStores()

   End Sub

   Private Sub tsmi_PSTs_Refresh_Click(sender As Object, e As EventArgs) Handles tsmi_PSTs_Refresh.Click
      RefreshGridPST()
   End Sub

   Private Sub tsmi_PSTs_Open_Click(sender As Object, e As EventArgs) Handles tsmi_PSTs_Open.Click
      OpenContainingPST()
   End Sub

   Private Sub tsmi_Stores_Open_Click(sender As Object, e As EventArgs) Handles tsmi_Stores_Open.Click
      OpenContainingStores()
   End Sub

   Private Sub tsmi_Stores_Refresh_Click(sender As Object, e As EventArgs) Handles tsmi_Stores_Refresh.Click
      RefreshGridStores()
   End Sub

   Private Sub lnklblOpenStore_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnklblOpenStore.LinkClicked
      OpenContainingStores()
   End Sub

   Private Sub lnklblOpenPST_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnklblOpenPST.LinkClicked
      OpenContainingPST()
   End Sub

   ''' <summary>
   ''' Writes every relevant setting to the log between two marker lines. Saved values are listed
   ''' next to the matching live control states, so any mismatch between them is visible.
   ''' </summary>
   Private Sub ShowSettings()
      frmLog.LogAppend("-------------- Settings", True, False)
      frmLog.LogAppend("TARGET FOLDER: " & My.Settings.strFolderTarget, True, False)
      frmLog.LogAppend("ucFldTarget: " & ucFldTarget.Folderpath, True, False)
      frmLog.LogAppend("TARGET FILE: " & My.Settings.strTargetBaseName, True, False)
      frmLog.LogAppend("SPLIT DATE SCALE: " & My.Settings.strDateScale, True, False)
      frmLog.LogAppend("SPLIT SIZE SCALE: " & My.Settings.strSplitScale, True, False)
      frmLog.LogAppend("LOGGING: " & My.Settings.strLogging, True, False)
      frmLog.LogAppend("Operation: " & My.Settings.strOperation, True, False)
      frmLog.LogAppend("AddrRcvd: " & My.Settings.strAddrRcvd, True, False)
      frmLog.LogAppend("AddrSent: " & My.Settings.strAddrSent, True, False)
      frmLog.LogAppend("Profile: " & My.Settings.strProfile, True, False)
      frmLog.LogAppend("WordsBody: " & My.Settings.strWordsBody, True, False)
      frmLog.LogAppend("WordsSubject: " & My.Settings.strWordsSubject, True, False)
      frmLog.LogAppend("AddressesOr: " & My.Settings.bAddressesOr, True, False)
      frmLog.LogAppend("DatesFilter: " & My.Settings.bDatesFilter, True, False)
      frmLog.LogAppend("DateTypeModified: " & My.Settings.bDateTypeModified, True, False)
      frmLog.LogAppend("IncludeDeleted: " & My.Settings.bIncludeDeleted, True, False)
      frmLog.LogAppend("RetainFolderStructure: " & My.Settings.bRetainFolderStructure, True, False)
      frmLog.LogAppend("SplitByDate: " & My.Settings.bSplitByDate, True, False)
      frmLog.LogAppend("chkSplitDate: " & chkSplitDate.Checked, True, False)
      frmLog.LogAppend("SplitPSTs: " & My.Settings.bSplitPSTs, True, False)
      frmLog.LogAppend("chkSplitSize: " & chkSplitSize.Checked, True, False)

      frmLog.LogAppend("StatsAddresses: " & My.Settings.bStatsAddresses, True, False)
      frmLog.LogAppend("StatsDays: " & My.Settings.bStatsDays, True, False)
      frmLog.LogAppend("DateFilters: " & My.Settings.strDateFilters, True, False)
      frmLog.LogAppend("SplitVal: " & My.Settings.intSplitVal, True, False)

      frmLog.LogAppend("-------------- Settings", True, False)

   End Sub

   Private Sub tsmi_Stores_SelectPSTs_Click(sender As Object, e As EventArgs) Handles tsmi_Stores_SelectPSTs.Click
      StoresSelect()
   End Sub

   ''' <summary>
   ''' Fills arrlistRanges with clsDateRange items parsed from a comma-separated list of "M/d/yyyy"
   ''' dates or "start-end" pairs. It returns False after showing a message when any part fails to
   ''' parse.
   ''' </summary>
   Function DateRangesFromString(ByRef arrlistRanges As ArrayList, ByVal strDateRanges As String) As Boolean
      Dim boolOK As Boolean = True

      Try
         ' The list is cleared first, so on failure it may hold only the ranges parsed before the
         ' bad entry.
         arrlistRanges.Clear()

         Dim strsRanges() As String
         strsRanges = strDateRanges.Split(",")

         Dim strPair() As String

         For Each strRange As String In strsRanges
            Dim dateRange As New clsDateRange()
            strPair = strRange.Split("-")
            dateRange.dtStart = Date.ParseExact(strPair(0), "M/d/yyyy", System.Globalization.CultureInfo.InvariantCulture)
            ' A lone date becomes a one-day range whose start and end are the same day. Any text
            ' after a second "-" is ignored.
            If strPair.Length = 1 Then
               dateRange.dtEnd = dateRange.dtStart
            Else
               dateRange.dtEnd = Date.ParseExact(strPair(1), "M/d/yyyy", System.Globalization.CultureInfo.InvariantCulture)
            End If

            arrlistRanges.Add(dateRange)
         Next

      Catch ex As Exception
         ' Parsing uses the invariant culture, so the message asks for exactly the M/d/yyyy
         ' pattern whatever the machine's regional settings are.
         MessageBox.Show("There was a problem with the dates specified in Search Criteria:" & Environment.NewLine & strDateRanges & Environment.NewLine _
                                 & Environment.NewLine & "Use dates in the format M/d/yyyy" & Environment.NewLine _
                                 & Environment.NewLine & ex.Message)
         boolOK = False
      End Try

      Return boolOK

   End Function

   Private Sub lnklblSelectStores_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnklblSelectStores.LinkClicked
      StoresSelect()
   End Sub

   Private Sub lnklblExploreLogs_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnklblExploreLogs.LinkClicked
      clsUtils.Explore(My.Settings.strFolderTarget)
   End Sub

   Private Sub lnklblRalvovex_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnklblRalvovex.LinkClicked
      clsUtils.Explore("http://www.vendor.example")

   End Sub

   Private Sub lnklblReadme_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnklblReadme.LinkClicked
      Dim strReadmePath As String

      ' The readme is looked for at a fixed location under Program Files. If the file is not
      ' there, the user is told and nothing is opened.
      strReadmePath = Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles) & "\Ralvovex\MailScavator\Mailscavator Readme.pdf"

      If System.IO.File.Exists(strReadmePath) = False Then
         MsgBox("Couldn't find file '" & strReadmePath & "'")
         Exit Sub
      End If

      clsUtils.Explore(strReadmePath)

   End Sub

   Private Sub lnklblDateExamples_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnklblDateExamples.LinkClicked
      dlgDates.Show()
   End Sub

   Private Sub chkFilterDates_CheckedChanged(sender As Object, e As EventArgs) Handles chkFilterDates.CheckedChanged
      DisableDates()
   End Sub

   ''' <summary>
   ''' Enables or disables every date-filter control together, following the filter checkbox.
   ''' </summary>
   Private Sub DisableDates()
      Dim boolOn As Boolean = chkFilterDates.Checked
      rbDateRngMnths.Enabled = boolOn
      rbDateRngPrior.Enabled = boolOn
      rbDateRngRanges.Enabled = boolOn
      rbDateTypeMod.Enabled = boolOn
      rbDateTypeRcvd.Enabled = boolOn
      txtDateFilters.Enabled = boolOn
      txtDatePrior.Enabled = boolOn
      numMonths.Enabled = boolOn

   End Sub

   Private Sub DateRangeSettingsRead()
      ' Maps the stored value 1, 2 or 3 onto the matching date-range radio button. Any other value
      ' leaves the radio buttons as they are.
      Select Case My.Settings.intDateRng123
         Case 1
            rbDateRngMnths.Checked = True
         Case 2
            rbDateRngPrior.Checked = True
         Case 3
            rbDateRngRanges.Checked = True
      End Select
   End Sub
   Private Sub DateRangeSettingsWrite()
      ' Select Case True picks the first checked radio button in order. If none is checked, the
      ' stored value is left unchanged.
      Select Case True
         Case rbDateRngMnths.Checked
            My.Settings.intDateRng123 = 1
         Case rbDateRngPrior.Checked
            My.Settings.intDateRng123 = 2
         Case rbDateRngRanges.Checked
            My.Settings.intDateRng123 = 3
      End Select
   End Sub

   ''' <summary>
   ''' Entering the criteria tab reapplies the enabled state and the saved range choice, and leaving
   ''' it saves the choice, so the setting follows the radio buttons.
   ''' </summary>
   Private Sub tabCriteria_Enter(sender As Object, e As EventArgs) Handles tabCriteria.Enter
      DisableDates()
      DateRangeSettingsRead()

   End Sub

   Private Sub tabCriteria_Leave(sender As Object, e As EventArgs) Handles tabCriteria.Leave
      DateRangeSettingsWrite()
   End Sub

   Private Sub ucFldTarget_Load(sender As Object, e As EventArgs) Handles ucFldTarget.Load

   End Sub

   'Form overrides dispose to clean up the component list.
   <System.Diagnostics.DebuggerNonUserCode()> _
   Protected Overrides Sub Dispose(ByVal disposing As Boolean)
      Try
         ' The Finally block makes sure the base form is disposed even if disposing the component
         ' container throws.
         If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
         End If
      Finally
         MyBase.Dispose(disposing)
      End Try
   End Sub
End Class
