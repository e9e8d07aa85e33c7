#Region "Options & Imports"
Option Explicit On
Option Strict On
Imports System.IO
Imports Redemption
#End Region

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Search, filter matches"
    Private Function SearchFolder(strName As String, rdmFolder As RDOFolder, Optional rdmDefaultItem As rdoItemType = rdoItemType.olMailItem) As Long
        'This is called multiple times before we finish, so let's save the return value to a longtype variable
        'Matches is used to keep track of the matches found per recursion
        Dim lngMatches As Long 'match total in this folder
        Dim lngMatchesAll As Long 'grand total for all recursions into subfolders
        ' A stop requested before entering a folder returns 0 for it. Hits already found in
        ' earlier folders are kept by the callers.
        If btnStart.Text = "Stopping" Then
            frmLog.LogAppend("(stopped by user)", True, False)
            Return lngMatchesAll
        End If

        Dim strMsgText As String = ""
        Dim strWordHit As String = ""
        Dim strNewLine As String = System.Environment.NewLine

        Dim rdoFolder2 As RDOFolder2
        Dim dtLastDisplayUpdate As Date = Now 'For screen updates / responsiveness - time & progerssbar
        Dim lngSubfolderCountFound As Long 'matches in subfolders
        Dim lngSubfoldersTotal As Long
        Dim lngSubfoldersCount As Long

        ' You can use rdoFolder.Items.Count to determine the
        '    number of items in the folder. An error occurs if the
        '    user deletes the folder while the query is running.
        rdoFolder2 = CType(rdmFolder, RDOFolder2)

        Dim strPSTTarget As String = ""

        Dim strErrR As String = ""
        Dim lngFolderItemsCount As Long 'Test for access problem on last folder

        ' The item count is read once. The loop indexes 1 to that count, as Redemption collections
        ' are 1-based.
        lngFolderItemsCount = rdoFolder2.Items.Count
        strMsgText = rdoFolder2.FolderPath & " (" & CStr(lngFolderItemsCount) & " items)"
        If rdoFolder2.Folders.Count > 0 Then strMsgText &= " [" & rdoFolder2.Folders.Count & " subfolders]"
        ' Every folder is logged before the skip test below. In that test And binds tighter than
        ' Or, so only "Deleted Items" depends on bIncludeDeleted. Search folders and the other
        ' listed names are always skipped, and a skipped folder's subfolders are never visited.
        frmLog.LogAppend(strMsgText, True, False)

        'If the current itemtype in rdmDefaultItem doesn't match folderitem default type, no problem just skip.
        If rdoFolder2.FolderKind = rdoFolderKind.fkSearch _
            Or rdoFolder2.Name = "Search Root" _
            Or rdoFolder2.Name = "Finder" _
            Or rdoFolder2.Name = "Shortcuts" _
            Or rdoFolder2.Name = "Views" _
            Or rdoFolder2.Name = "Common Views" _
            Or rdoFolder2.Name = "Deleted Items" And Not My.Settings.bIncludeDeleted Then
            'NOTE; Minimal handling is done. May need expansion in ParamExists.
            'Maybe also handle other stuff (Contacts/tasks)
            'Ouch, not catching these actually kept rescanning the same items apparently.
            frmLog.LogAppend("(special folder - skipped)", False, False)
        Else

            '.DefaultItemType can be olMailItem; olAppointmentItem; olContactItem; olTaskItem; olJournalItem; olNoteItem; olPostItem - Changed from ostype 
            ' -1 = result messages
            If rdoFolder2.DefaultItemType = rdmDefaultItem Then
                Dim bParamMsgText As Boolean = False
                Dim bTxtBody As Boolean = (My.Settings.strWordsBody <> "")
                Dim bTxtSubject As Boolean = (My.Settings.strWordsSubject <> "")
                If bTxtBody Or bTxtSubject Then
                    bParamMsgText = True
                End If

                Dim bParamAddr As Boolean = False
                Dim bAddrSent As Boolean = (My.Settings.strAddrSent <> "")
                Dim bAddrRcvd As Boolean = (My.Settings.strAddrRcvd <> "")
                If bAddrSent Or bAddrRcvd Then
                    bParamAddr = True
                End If

                Dim rdmItem As RDOMail = Nothing
                Dim lngCountItem As Long = 0

                'Correspond to total items count, for all messages in folders recurring into subfolders
                For lngImsg = 1 To lngFolderItemsCount
                    Dim bErr As Boolean = False
                    ' The item is fetched before the stop check, so stopping happens between items
                    ' and never in the middle of a test. Items moved out of the folder so far are
                    ' taken off the index, as the live folder shrinks under Move.
                    rdmItem = rdoFolder2.Items.Item(lngImsg - (lngFolderItemsCount - rdoFolder2.Items.Count))
                    If btnStart.Text = "Stopping" Then
                        frmLog.LogAppend("(stopped by user)", True, False)
                        Exit For
                    End If

                    ' flngCountSearched runs across the whole search and feeds progress, rate and
                    ' log numbering. lngCountItem is per folder.
                    flngCountSearched += 1
                    lngCountItem += 1

                    Dim strSent As String = ""
                    Dim strRecip As String = ""
                    Dim strCC As String = ""
                    Dim strBCC As String = ""

                    Dim bAddressesExtracted As Boolean = False 'pre-optimise, we avoid raptor run if we don't need to extract.

                    'TEST Message hit params and date range params
                    '
                    Dim strAddrHit As String = ""
                    Dim dtMsg As Date = Nothing
                    Dim bDatesOK As Boolean = True 'In date params, default state if no date filter
                    Dim bDatesMsgParams As Boolean = True 'result of test for combined date, message params, if any 
                    Dim bTxtMsgProcessed As Boolean = False 'Test appropriate logic order sequence
                    Dim bSenderProcessed As Boolean = False 'Test appropriate logic order sequence
                    Dim strParamsSatisfiedList As String = "" 'Log hit params matched, not logical result.
                    Dim bTestBody As Boolean 'Whether the message body still has to be tested
                    Dim bTestRecips As Boolean 'Whether the recipients still have to be tested

                    'Prepare ReceivedTime to compare with Date Range
                    If My.Settings.bDateTypeModified Then 'User option to consider modified date.
                        dtMsg = rdmItem.LastModificationTime
                    Else

                        dtMsg = rdmItem.ReceivedTime
                        ' 1/1/4501 is the value Outlook uses for an unset date, so such items are
                        ' dated by their last modification time instead.
                        If dtMsg = #1/1/4501# Then
                            'Catch the selected folders are IMAP oddity.
                            dtMsg = rdmItem.LastModificationTime
                        End If
                    End If

                    'Test Date range
                    Dim oDtRng As clsDateRange
                    If My.Settings.bDatesFilter Then

                        bDatesOK = False 'If we are filtering by date, we want our message date hit test first 
                        For Each oDtRng In fdtRanges
                            ' Only the date parts are compared and both ends are inclusive, so a
                            ' range ending on a day covers that whole day. Any one matching range
                            ' is enough. With the filter on and no ranges, nothing matches.
                            If dtMsg.Date >= oDtRng.dtStart.Date _
                            And dtMsg.Date <= oDtRng.dtEnd.Date Then
                                bDatesOK = True
                                Exit For
                            End If
                        Next
                    Else
                        bDatesOK = True 'No date filter, go ahead
                    End If

                    'Test Message params
                    If bDatesOK Then ' then go ahead with our message content params.

                        ' When the date filter is the only criterion, the hit is labelled "Date"
                        ' in the log.
                        If Not (bParamMsgText Or bParamAddr) Then 'This logic is to ensure if there is only one param, that will do.
                            strParamsSatisfiedList &= ",Date"
                        End If

                        'Test Message text, if TRUE Then proceeds with address test, else jumps to log process onwards
                        If bDatesMsgParams Then

                            ' Text rule: with bTextOr, either the subject or the body must contain
                            ' a word. Without it, both must match when both word lists are set. A
                            ' list left empty is not required. E.g. subject "invoice" and body
                            ' "paid" in AND mode: a subject hit still needs a body hit, and a
                            ' subject miss fails at once without reading the body.
                            If bTxtBody Or bTxtSubject Then ' Test if filter messages for text

                                bTxtMsgProcessed = False
                                If Not bTxtSubject Then
                                    bTestBody = True
                                Else
                                    'Let's do the test, searching for substring in message subject
                                    strWordHit = clsStringUtils.HitTest(rdmItem.Subject, My.Settings.strWordsSubject, strNewLine, False)
                                    If strWordHit = "" Then
                                        If My.Settings.bTextOr And bTxtBody Then
                                            'Then Let's leave the results boolean
                                            ' message subject failed, leave bDatesMsgParams for now - we are doing an OR test of text.
                                            ' Or better stated, test body if subject test failed.
                                            bTestBody = True 'to test the body
                                        Else
                                            'Target text filter failed.
                                            bTestBody = False 'To avoid the full body search.
                                        End If
                                    Else
                                        strParamsSatisfiedList &= ",Subject contains '" & strWordHit & "'"
                                        ' A subject hit alone is enough in OR mode or when no body
                                        ' words were given.
                                        If My.Settings.bTextOr Or Not bTxtBody Then
                                            bTestBody = False 'BTW The result is positive, and we dont need to test body text
                                            bTxtMsgProcessed = True
                                        Else 'Not .bTextOr - means that we found hit in the subject, the body has to match too.
                                            bTestBody = True 'To test the body
                                        End If
                                    End If
                                    'Message Body
                                End If

                                'Test for Message body only if a previous test (of subject) allows that; bTxtMsgProcessed = test positive.
                                If Not bTxtMsgProcessed And bTestBody Then
                                    strWordHit = clsStringUtils.HitTest(rdmItem.Body, My.Settings.strWordsBody, strNewLine, False)
                                    If strWordHit <> "" Then
                                        strParamsSatisfiedList &= ",Body contains '" & strWordHit & "'"
                                        bTxtMsgProcessed = True
                                    End If
                                End If

                                'prepare to query for addresses
                                If bTxtMsgProcessed = False Then
                                    ' From here, bDatesMsgParams False means the message is not a
                                    ' hit, and the address test below is skipped.
                                    bDatesMsgParams = False
                                End If

                            End If
                        End If

                        If bDatesMsgParams Then
                            ' Addresses follow the same OR/AND rule as text, using bAddressesOr.
                            ' The sender list is tested against strSent. The recipient list is
                            ' tested against To, then CC, then BCC, stopping at the first hit.
                            If bParamAddr Then ' Tests for a Address filter

                                ' Marking the extraction lets the stats step below reuse these
                                ' strings rather than read the recipients again.
                                bAddressesExtracted = True
                                rdm.clsMain.GetAddresses(rdmItem, strSent, strRecip, strCC, strBCC)
                                bSenderProcessed = False 'Initial state
                                If Not bAddrSent Then
                                    bTestRecips = True 'To test the recipients
                                Else
                                    strWordHit = clsStringUtils.HitTest(strSent, My.Settings.strAddrSent, strNewLine, False)
                                    If strWordHit = "" Then
                                        If My.Settings.bAddressesOr And bAddrRcvd Then 'So text search sender FAILED but combined 'or' test.
                                            bTestRecips = True 'Go ahead and test the recipients
                                        Else
                                            bTestRecips = False 'To prevent further scanning of recipients
                                        End If
                                    Else 'Text search sender SUCCESS
                                        strParamsSatisfiedList &= ",Sender contains '" & strWordHit & "'"
                                        ' Testing strAddrRcvd = "" here is the same as Not
                                        ' bAddrRcvd.
                                        If My.Settings.bAddressesOr Or My.Settings.strAddrRcvd = "" Then
                                            'Then Let's leave the results boolean - we didn't require the find on the recip, after all - fall thru.
                                            bTestRecips = False 'BTW, We had already found our hit in Sender, so result is yes
                                            bSenderProcessed = True 'Short circuit the recip test of much crawling for nothing 
                                        Else 'not bAddressOr - means that we found hit, and are OK if no other criteria and other is present
                                            bTestRecips = True
                                        End If

                                    End If
                                End If

                                'search recips text matches
                                If Not bSenderProcessed And bTestRecips Then
                                    strWordHit = clsStringUtils.HitTest(strRecip, My.Settings.strAddrRcvd, strNewLine, False)
                                    If strWordHit <> "" Then
                                        strParamsSatisfiedList &= ",To contains '" & strWordHit & "'"
                                        bSenderProcessed = True 'No short circuit so no need to test CC, BCC
                                    End If
                                    'recip CC
                                    If Not bSenderProcessed Then
                                        strWordHit = clsStringUtils.HitTest(strCC, My.Settings.strAddrRcvd, strNewLine, False)
                                        If strWordHit <> "" Then
                                            strParamsSatisfiedList &= ",CC contains '" & strWordHit & "'"
                                            bSenderProcessed = True 'No short circuit so no need to test BCC
                                        End If
                                    End If
                                    'recip BCC
                                    If Not bSenderProcessed Then
                                        strWordHit = clsStringUtils.HitTest(strBCC, My.Settings.strAddrRcvd, strNewLine, False)
                                        If strWordHit <> "" Then
                                            strParamsSatisfiedList &= ",BCC contains '" & strWordHit & "'"
                                            bSenderProcessed = True
                                        End If
                                    End If
                                End If

                                'if not found on search addresses then yes, condition not met.
                                If Not bSenderProcessed Then
                                    bDatesMsgParams = False
                                End If
                            End If 'fi bParamAddr

                        End If
                    Else
                        bDatesMsgParams = False
                    End If 'fi bDatesOk 

                    'If we have a hit - cascade addresses, days onwards
                    If bDatesMsgParams Then
                        ' Stats are gathered only for hits. So bHit passed on to HitsAddresses and
                        ' HitsDays is always True from this form, and intCountTotal equals
                        ' intCountSearchHits.
                        If My.Settings.bStatsAddresses Then
                            If Not bAddressesExtracted Then
                                bAddressesExtracted = True
                                rdm.clsMain.GetAddresses(rdmItem, strSent, strRecip, strCC, strBCC)
                            End If

                            'count hits for all addresses found in message for stats
                            HitsAddresses(strSent, True, bDatesMsgParams)
                            Dim lngAuthDetail As Integer
                            For lngAuthDetail = 1 To 3
                                Dim astrAddrs() As String = Nothing
                                Select Case lngAuthDetail
                                    Case 1
                                        ' Recipient fields are split on ";". Empty entries are
                                        ' dropped by HitsAddresses.
                                        astrAddrs = strRecip.Split(";"c)
                                    Case 2
                                        astrAddrs = strCC.Split(";"c)
                                    Case 3
                                        astrAddrs = strBCC.Split(";"c)
                                End Select
                                For Each strAddr As String In astrAddrs
                                    HitsAddresses(strAddr, False, bDatesMsgParams)  'count hit stats
                                Next
                            Next
                        End If

                        If My.Settings.bStatsDays Then HitsDays(dtMsg, bDatesMsgParams)

                    End If

                    Dim bErrR As Boolean = False

                    If bDatesMsgParams Then
                        lngMatches += 1
                        flngCountFound += 1

                        If My.Settings.strOperation = "Move" Or My.Settings.strOperation = "Copy" Then

                            ' The target file and folder are resolved per hit from the message
                            ' date. PrepareTargetFolder only reopens stores when the computed name
                            ' or source folder changes.
                            strPSTTarget = PrepareTargetFolder(rdoFolder2.FolderPath, dtMsg, strPSTTarget)
                            If strPSTTarget = "" Then
                                btnStart.Text = "Stopping"
                                frmLog.LogAppend("(stopped by user)", True, False)
                                Exit For
                            End If
                            Try
                                If My.Settings.strOperation = "Copy" Then
                                    ' CopyTo takes the RDOFolder2 target directly, while Move
                                    ' needs it cast to RDOFolder.
                                    rdmItem.CopyTo(frdmFolderTarget)
                                ElseIf My.Settings.strOperation = "Move" Then
                                    rdmItem.Move(CType(frdmFolderTarget, RDOFolder))
                                End If
                                ' An archive file is credited only after the copy or move raised
                                ' no error.
                                HitsPSTS(strPSTTarget)
                            Catch ex As Exception
                                bErrR = True
                                strErrR = ex.Message
                            End Try
                        End If
                    End If

                    ' Copy or move errors are always logged, whatever the logging setting.
                    If bErrR Then
                        frmLog.LogAppend("Error in the next msg:" & strErrR, True, False)
                        strMsgText = Format(flngCountSearched, "#,000") & ": " & rdm.clsMain.MsgSummaryShort(rdmItem)
                        If strParamsSatisfiedList <> "" Then strMsgText &= "[" & strParamsSatisfiedList.TrimStart(","c) & "]"
                        If bDatesMsgParams Then strMsgText &= " Hit " & Format(flngCountFound, "#,###")
                        frmLog.LogAppend(strMsgText, True, False)
                    Else

                        ' Only "Hits Only" and "All" write a line. Any other setting logs nothing
                        ' for error-free messages.
                        Select Case My.Settings.strLogging
                            Case "Hits Only"
                                If bDatesMsgParams Then 'Only log Hits
                                    strMsgText = Format(flngCountSearched, "#,000") & ": " & rdm.clsMain.MsgSummaryShort(rdmItem)
                                    If strParamsSatisfiedList <> "" Then strMsgText &= "[" & strParamsSatisfiedList.TrimStart(","c) & "]"
                                    strMsgText &= " Hit " & Format(flngCountFound, "#,###")
                                    frmLog.LogAppend(strMsgText, True, False)
                                End If
                            Case "All"
                                strMsgText = Format(flngCountSearched, "#,000") & ": " & rdm.clsMain.MsgSummaryShort(rdmItem)
                                If strParamsSatisfiedList <> "" Then strMsgText &= "[" & strParamsSatisfiedList.TrimStart(","c) & "]"
                                If bDatesMsgParams Then strMsgText &= " Hit " & Format(flngCountFound, "#,###")
                                frmLog.LogAppend(strMsgText, True, False)
                        End Select
                    End If

                    ' Processing button clicks here is what lets a Stop click set btnStart.Text to
                    ' "Stopping". The folder and item loops poll that text, and the search has no
                    ' other stop signal.
                    Application.DoEvents() 'Allow eventhandler processing for buttons / interactions
                    'Don't update too often for response.
                    Dim lngDifferenceSecs As Double = Now.Subtract(dtLastDisplayUpdate).TotalSeconds
                    ' Screen updates are throttled to once every fintRefreshSecs seconds. Rate
                    ' example: 300 items scanned since the last update, 5 seconds apart, gives
                    ' 300*60/5 = 3600 msgs/min.
                    If lngDifferenceSecs > fintRefreshSecs Then
                        dtLastDisplayUpdate = Now
                        Dim lngProgressPercent As Integer = CInt(clsUtils.PercentOf100(flngCountSearched, flngCountItemsTotal))
                        Call clsUtils.ProgressBarSetValueSafely(pbarSearch, lngProgressPercent)
                        lblTime.Text = clsStringUtils.TimeRemaining(fdtSearchStart, CInt(flngCountSearched), CInt(flngCountItemsTotal), True)
                        Dim lngMatchesRateMinute As Double
                        If lngDifferenceSecs = 0 Then
                            lngMatchesRateMinute = 0
                        Else
                            lngMatchesRateMinute = ((flngCountSearched - flngCountSearchedLast) * 60) / lngDifferenceSecs
                        End If
                        ' The searched count runs across all folders, so the rate baseline carries
                        ' over from folder to folder.
                        flngCountSearchedLast = flngCountSearched
                        lblStatus.Text = rdoFolder2.FolderPath & System.Environment.NewLine &
                            " ( " &
                            "Scanned items in folder: " & Format(lngCountItem, "#,##0") &
                            "   Found: " & Format(flngCountFound, "#,##0") &
                            " ) " &
                            Format(lngMatchesRateMinute, "#,##0") & " msgs/min"
                    End If

                    'Dump the error log and prompt user on error to let use user break out process if required.
                    If bErr Then
                        'Debug printing
                        strMsgText = Format(flngCountSearched, "#,000") & ": " & rdm.clsMain.MsgSummaryShort(rdmItem)
                        frmLog.LogAppend(strMsgText, True, False)
                        frmLog.LogAppend("---- ERR with the message shown above", True, False)
                        frmLog.LogAppend(fstrErrLast, True, False)
                        frmLog.LogAppend("---- ", True, False)
                        frmLog.LogAppend(lblTime.Text, True, False)
                        frmLog.LogAppend(lblStatus.Text, True, False)
                        Me.LogDump()
                        ' Once the user answers yes to "Always continue", bErrcontinue stays set
                        ' and later errors are logged without prompting.
                        If Not bErrcontinue Then
                            MsgBox("Error :" & fstrErrLast & System.Environment.NewLine _
                                & "See log files folder (target PST files).")
                            If clsUtils.AskYesNo("Try to continue?", "Please confirm") Then
                                If clsUtils.AskYesNo("Always continue if it happens again?", "Please confirm") Then
                                    bErrcontinue = True
                                End If
                            Else
                                btnStart.Text = "Stopping"
                                Exit For
                            End If
                        End If
                    End If

                Next


                ' VERSION 3 - Change main recursion loop so it recurs intot ONLY mail type folders, not appointments, contacts etc
            End If

            'Then recur into subfolders
            lngSubfolderCountFound = 0 'this should call for each subfolder in the folders.
            ' Subfolders are walked even when this folder's own item type didn't match. Each
            ' subfolder is entered only if it is not a search folder and its default item type
            ' equals rdmDefaultItem. The recursive call passes no item type, so deeper levels test
            ' against olMailItem.
            lngSubfoldersTotal = rdoFolder2.Folders.Count
            lngSubfoldersCount = 0
            If Not btnStart.Text = "Stopping" Then
                For lngSubfoldersCount = 1 To lngSubfoldersTotal
                    'Callback recurrrence - run folder search method for each folder in this folder.
                    Dim rdoFolder2Item As RDOFolder2 = CType(rdoFolder2.Folders.Item(lngSubfoldersCount), RDOFolder2)

                    If rdoFolder2Item.FolderKind <> rdoFolderKind.fkSearch Then
                        'exclude folder kind deteced as search results folder

                        If rdoFolder2Item.DefaultItemType = rdmDefaultItem Then
                            '.DefaultItemType can be olMailItem; olAppointmentItem; olContactItem; olTaskItem; olJournalItem; olNoteItem; olPostItem - Changed from ostype 
                            ' -1 = result messages
                            lngSubfolderCountFound += SearchFolder(rdoFolder2Item.FolderPath, DirectCast(rdoFolder2Item, RDOFolder))
                        End If
                    End If

                    ' Each subfolder's COM wrapper is released as soon as its recursion returns,
                    ' and a collection is forced, so MAPI objects don't pile up during a deep
                    ' walk. Only a COM object can be released.
                    If System.Runtime.InteropServices.Marshal.IsComObject(rdoFolder2Item) Then System.Runtime.InteropServices.Marshal.ReleaseComObject(rdoFolder2Item)
                    System.GC.Collect()

                    If btnStart.Text = "Stopping" Then
                        frmLog.LogAppend("(stopped by user)", True, False)
                        Exit For
                    End If

                Next
            End If
        End If
        ' The return adds this folder's hits to all hits found below it.
        lngMatchesAll = lngMatches + lngSubfolderCountFound
        Return lngMatchesAll
    End Function
#End Region

#Region "Post count to .pts dataset table"

    ''' <summary>
    ''' Counts one archived message against its target file. Blank names are ignored.
    ''' </summary>
    Private Sub HitsPSTS(strPST As String)
        Dim drPST As dsetApp.tbPSTsRow
        If strPST <> vbNullString Then
            ' Rows.Find needs tbPSTs to have a primary key, matched here against the file name. It
            ' throws otherwise.
            drPST = CType(frmDsetApp.tbPSTs.Rows.Find(strPST), dsetApp.tbPSTsRow)
            If drPST Is Nothing Then
                ' PrepareTargetFolder normally adds this row first with file, folder and EntryID.
                ' A row created here carries only the name.
                drPST = frmDsetApp.tbPSTs.NewtbPSTsRow()
                drPST.strName = strPST
                frmDsetApp.tbPSTs.AddtbPSTsRow(drPST)
            End If
            ' Both counters rise together, one per archived message.
            drPST.lngHits += 1
            drPST.lngItems += 1
        End If
    End Sub
#End Region

#Region "Post count to days"
    ''' <summary>
    ''' Counts a message against its calendar day in tbDays.
    ''' </summary>
    Private Sub HitsDays(dtHit As Date, bHit As Boolean)
        ' Nothing for a Date is 1/1/0001, and such messages are not counted.
        If dtHit = Nothing Then Exit Sub

        ' The time is dropped so every message of a day shares one row keyed by that date.
        dtHit = dtHit.Date 'All addresses stats rec into days total
        Dim drDay As dsetApp.tbDaysRow
        drDay = CType(frmDsetApp.tbDays.Rows.Find(dtHit), dsetApp.tbDaysRow)
        If drDay Is Nothing Then
            drDay = frmDsetApp.tbDays.NewtbDaysRow()
            drDay.dtDay = dtHit
            drDay.intCountTotal = 0
            drDay.intCountSearchHits = 0
            frmDsetApp.tbDays.AddtbDaysRow(drDay)
            ' The label must hold a number, since it is read back with CDbl to count new rows.
            Me.lblDaysCount.Text = CStr(CDbl(Me.lblDaysCount.Text) + 1)
        End If
        drDay.intCountTotal += 1
        If bHit Then
            drDay.intCountSearchHits += 1
        End If
    End Sub
#End Region

#Region "Post count to addresses"
    ''' <summary>
    ''' Counts one occurrence of an address, as sender or as recipient, in tbAddresses. The address
    ''' text is used as the row key exactly as given.
    ''' </summary>
    Private Sub HitsAddresses(strAddress As String, bSender As Boolean, bHit As Boolean)
        ' Empty entries, such as those from a trailing ";" or an empty CC, are ignored.
        If strAddress = "" Then Exit Sub

        Dim drAddress As dsetApp.tbAddressesRow
        drAddress = CType(frmDsetApp.tbAddresses.Rows.Find(strAddress), dsetApp.tbAddressesRow)
        If drAddress Is Nothing Then
            drAddress = frmDsetApp.tbAddresses.NewtbAddressesRow()
            drAddress.strAddress = strAddress
            drAddress.intCountTotal = 0
            drAddress.intCountSearchHits = 0
            drAddress.intCountSender = 0
            drAddress.intCountRecip = 0
            frmDsetApp.tbAddresses.AddtbAddressesRow(drAddress)
            ' The label must hold a number, since it is read back with CDbl to count new rows.
            Me.lblCountAddr.Text = CStr(CDbl(Me.lblCountAddr.Text) + 1)
        End If
        drAddress.intCountTotal += 1
        If bSender Then 'The purpose of recip or sender is to get a blend of dominant recips to display when clicked in address list (would be handy)
            drAddress.intCountSender += 1
        Else
            drAddress.intCountRecip += 1
        End If
        If bHit Then    'The hits is to show relative dominance of address within hits only.
            drAddress.intCountSearchHits += 1
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Writes the address and day tables as XML and the log as text into the target PST folder,
    ''' named after the target file template. The log is always written, and each table only when
    ''' its stats option is on.
    ''' </summary>
    Private Sub LogDump()
        Dim strFAddr As String = ""
        Dim strFDate As String = ""
        Dim strFLog As String = ""
        strFAddr = clsStringUtils.StringBefore(fstrPSTTargetFileTemplate, ".", True, 2) & "_Addresses.xml"
        strFDate = clsStringUtils.StringBefore(fstrPSTTargetFileTemplate, ".", True, 2) & "_Days.xml"
        strFLog = clsStringUtils.StringBefore(fstrPSTTargetFileTemplate, ".", True, 2) & "_Log.txt"

        strFAddr = clsFileUtils.FileUniqueName(fstrPSTTargetFolder & "\" & strFAddr, "_v")
        strFDate = clsFileUtils.FileUniqueName(fstrPSTTargetFolder & "\" & strFDate, "_v")
        strFLog = clsFileUtils.FileUniqueName(fstrPSTTargetFolder & "\" & strFLog, "_v")

        frmLog.LogAppend("-------------- Writing log files", True, False)
        If My.Settings.bStatsAddresses Then
            frmLog.LogAppend(strFAddr, True, False)
            frmDsetApp.tbAddresses.WriteXml(strFAddr)
        End If


        If My.Settings.bStatsDays Then
            frmLog.LogAppend(strFDate, True, False)
            frmDsetApp.tbDays.WriteXml(strFDate)
        End If

        frmLog.LogAppend(strFLog, True, False)
        frmLog.LogAppend("-------------- ", True, False)

        clsFileUtils.FileWrite(strFLog, frmLog.LogText())
    End Sub


#Region "Clear"
    Private Sub lnklblResetSearch_LinkClicked(ByVal sender As System.Object, _
                                              ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) _
                                             Handles lnklblResetSearch.LinkClicked
        ' Defaults for a fresh search: no date filter, OR for addresses, no words or addresses,
        ' deleted items included.
        chkFilterDates.Checked = False
        rbAddressesOr.Checked = True
        txtAddrRcvd.Text = ""
        txtAddrSent.Text = ""
        txtWordsBody.Text = ""
        txtWordsSubject.Text = ""
        chkIncludeDeleted.Checked = True
    End Sub
    Private Sub lnklblOpen_LinkClicked(ByVal sender As System.Object, _
                                       ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
    End Sub

#End Region

#Region "Address statistics filter"
    Private Sub btnFilterAddr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFilterAddr.Click
        If txtFilterAddr.Text = "" Then
            TbAddressesBindingSource.Filter = ""
        Else
            ' Single quotes are doubled so the typed text stays inside the RowFilter string
            ' literal. The % on both ends makes it a contains match.
            TbAddressesBindingSource.Filter = "strAddress like '%" & txtFilterAddr.Text.Replace("'", "''") & "%'"
        End If
    End Sub

    Private Sub txtFilterAddr_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFilterAddr.TextChanged
        ' Once the user types a filter, Enter applies it.
        Me.AcceptButton = Me.btnFilterAddr
    End Sub
#End Region


    ''' <summary>Prepare PST target and folder ready to copy a set of search matches to</summary>
    ''' <remarks>dtDateMsg currently used to generate a folder based on month.</remarks>
    Private Function PrepareTargetFolder(strMailFolder As String, dtDateMsg As Date, strPSTFileLast As String) As String

        Dim strPSTFileTarget As String = ""

        ' The archive file name comes from the message date. A bare ".pst" means the name part
        ' came back empty.
        strPSTFileTarget = CalcPSTname(dtDateMsg, ucFldTarget.Folderpath)
        ' In that case End terminates the application at once, without form closing events, so no
        ' message is copied to a nameless file.
        If strPSTFileTarget = ".pst" Then
            MsgBox("There was a problem with the target file name '" & strPSTFileTarget & "'")
            End 'end to prevent any accidents. Silly error - shoudl not be getting this.
        End If

        'Test if target folder must be changed, and if so check if target PST needs closing and/or new PST created.
        Dim bTargetFolderChanged As Boolean = False
        ' A new name means another archive file, which is opened as a store and given a tbPSTs
        ' row. A repeated name reuses the open store.
        If strPSTFileTarget <> strPSTFileLast Then
            bTargetFolderChanged = True
            If System.IO.File.Exists(ucFldTarget.Folderpath & "\" & strPSTFileTarget) Then

                ' No prompt is needed when merge asking is off, when the user already accepted a
                ' merge this session, or when this run created the file itself. The session list
                ' holds "|name" entries, e.g. "|a.pst|b.pst", with "(user_chose_ok)|" put in front
                ' once the user agrees. That prefix then covers every later file too.
                If Not My.Settings.bMergeAsk _
                    OrElse fstrPSTFilesCreatedThisSession.StartsWith("(user_chose_ok)") _
                    OrElse clsStringUtils.IsSubstring(fstrPSTFilesCreatedThisSession, "|" & strPSTFileTarget, True) _
                Then
                    'Then if the Pst was created before on this search, then it just needs to be opened.
                Else
                    'Prompt user to merge PSTs of multiple runs or not.
                    If clsUtils.AskYesNo("An existing PST file was found (" & strPSTFileTarget & ")" & System.Environment.NewLine _
                        & "Should we add these search results to this PST?" & System.Environment.NewLine _
                        & System.Environment.NewLine _
                        & "Yes: Continue by adding these results to that PST's existing messages." & System.Environment.NewLine _
                        & "No: Abort this search." & System.Environment.NewLine, "Please confirm") Then
                        fstrPSTFilesCreatedThisSession = "(user_chose_ok)|" & fstrPSTFilesCreatedThisSession
                    Else
                        ' An empty return makes SearchFolder stop the whole search, not just skip
                        ' this message.
                        Return ""
                    End If
                End If

            Else
                'Create a new PST sub-store in the main PST target
                Me.frmLog.LogAppend("TARGET PST (CREATE):" & strPSTFileTarget, True, False)
                ' Recording the new file here stops later opens of it in this session from
                ' prompting for a merge.
                fstrPSTFilesCreatedThisSession &= "|" & strPSTFileTarget

            End If

            'Open the new PST store and folder to which search results will be copied
            frdmStoreTarget = frdmSession.Stores.AddPSTStore(Me.ucFldTarget.Folderpath & "\" & strPSTFileTarget, rdoStoreType.olStoreDefault, strPSTFileTarget)

            ' One row per file name, so reopening the same file does not add another.
            Dim drPST As dsetApp.tbPSTsRow = CType(Me.frmDsetApp.tbPSTs.Rows.Find(strPSTFileTarget), dsetApp.tbPSTsRow)
            If drPST Is Nothing Then
                'create a new PST store and folder to which search results will be copied
                drPST = frmDsetApp.tbPSTs.NewtbPSTsRow()
                drPST.strName = strPSTFileTarget
                drPST.strFile = strPSTFileTarget
                drPST.strFolder = Me.ucFldTarget.Folderpath
                drPST.strEntryID = Me.frdmStoreTarget.EntryID
                frmDsetApp.tbPSTs.AddtbPSTsRow(drPST)
            End If

            Call RefreshGridPST()

        End If

        'Only call the folder extraction Function if the target Folder is changed

        Dim bFolderTargetChanged As Boolean = False
        ' The target folder is rebuilt when the archive file changes or the source folder path
        ' differs from the last one.
        bFolderTargetChanged = fstrFolderTargetLast <> strMailFolder
        If bTargetFolderChanged Or bFolderTargetChanged Then
            'MCV 0.5 Mirror the folderstructure in the target
            If My.Settings.bRetainFolderStructure Then
                'Copy the current folder path from search results into the target PST folder
                frdmFolderTarget = CType(rdm.clsMain.FolderCreatePath(frdmStoreTarget, strMailFolder), RDOFolder2)
            Else
                'Copy everything to a dummy folder
                frdmFolderTarget = CType(rdm.clsMain.FolderCreatePath(frdmStoreTarget, "\\dummy\Search Results"), RDOFolder2)
            End If
            fstrFolderTargetLast = strMailFolder 'Save the last folder so we process a new folder before create / copy target folde
        End If

        'end Prepare target PST for message copies

        Return strPSTFileTarget

    End Function

#Region "Form events"
    Private Sub TabControl1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabControl1.SelectedIndexChanged
        ' The sample archive name on the results tab is computed with no date and no folder.
        If TabControl1.SelectedTab.Name = "tabResults" Then
            'Update naming of results PSTs based on what date type user wants
            UpdateSamplePSTName()
        End If

        ' When no target folder is set, the results tab is reset.
        If My.Settings.strFolderTarget = "" Then
            ResetResultsTab()
        End If
    End Sub

    Private Sub UpdateSamplePSTName()
        'Update sample PST interpreted name
        Me.lblPSTName.Text = CalcPSTname(Nothing, Nothing)
    End Sub

#End Region

End Class
