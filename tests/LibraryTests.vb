' The library's jobs (L1 to L15 of JOBS.md but L12, WMI, which cannot run here), called as a
' caller calls them, and the rules they rest on.
Imports System.Net
Imports System.Net.Sockets
Imports Microsoft.Win32

''' <summary>
''' Runs each library job the way a caller would and checks the result through files, the registry,
''' settings, the log of the explorer.exe script that Harness.Fresh puts first on PATH, or a
''' loopback SMTP listener. xUnit makes a new instance for every test, so the constructor rebuilds
''' the temp folder, profiles and default settings each time. Dialogs and message boxes block the
''' calling code, so tests go through Harness.Answering, which presses their buttons from a timer.
''' Dispose closes any forms still open. The tests share one folder, the settings, the registry and
''' PATH, so they rely on the assembly-wide switch that turns off parallel runs.
''' </summary>
Public Class LibraryTests
    Implements IDisposable

    Public Sub New()
        Harness.Fresh()
    End Sub

    ''' <summary>
    ''' Copies OpenForms to an array first, because closing a form removes it from that collection
    ''' while the loop is running.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToArray()
            f.Close()
        Next
    End Sub

    ''' <summary>
    ''' Every path here lies under the harness folder, which Fresh deletes and recreates, so nothing
    ''' written by one test is seen by the next.
    ''' </summary>
    Private Function Tmp(ByVal strName As String) As String
        Return Path.Combine(Dir, strName)
    End Function

    <Fact>
    Public Sub L1_LogWindow()
        Dim log As New frmLog()
        log.Show()
        ' After LogInit the close box must be off and the header must carry the version and
        ' computer name; LogEnd turns the close box back on.
        log.LogInit()
        Assert.False(log.ControlBox)
        Assert.Contains(" v1.0 (Computer=", log.LogText())
        ' The regex needs a line break, two space-free tokens such as a date and a time, then "one
        ' two" at the end. So the first call starts a stamped line and the second call adds to
        ' that same line.
        log.LogAppend("one", True, True)
        log.LogAppend(" two", False, True)
        Assert.Matches(Environment.NewLine & "\S+ \S+ one two$", log.LogText())
        log.LogFont(New Font("Courier New", 8))
        log.LogEnd()
        Assert.True(log.ControlBox)
        ' Writing twice to the same folder must give two files rather than one overwritten file.
        ' Each file records its folder as "LOGFILE=" followed by the folder and a backslash.
        log.LogToFolder(Tmp("logs"))
        log.LogToFolder(Tmp("logs"))
        Dim astrFiles() As String = Directory.GetFiles(Tmp("logs"))
        Assert.Equal(2, astrFiles.Length)
        Assert.Contains("LOGFILE=" & Tmp("logs") & "\", File.ReadAllText(astrFiles(0)))
        log.LogClear()
        Assert.Equal("", log.LogText())
    End Sub

    ''' <summary>A one-message SMTP listener on loopback port 25; the DATA it got, and the login.</summary>
    Private Function Smtp(ByVal send As Action) As String()
        ' Ports below 1024 need elevated rights to bind. The listener takes a single client.
        Dim listener As New TcpListener(IPAddress.Loopback, 25)
        listener.Start()
        ' Slot 0 collects the DATA lines, joined with LF. Slot 1 gets "user:password" from AUTH
        ' LOGIN. Either slot stays empty if the client never reaches that step.
        Dim astrGot() As String = {"", ""}
        Dim server As New Threading.Thread(
            Sub()
                Using client As TcpClient = listener.AcceptTcpClient(), stream As NetworkStream = client.GetStream()
                    Dim reader As New StreamReader(stream)
                    Dim writer As New StreamWriter(stream) With {.AutoFlush = True, .NewLine = vbCrLf}
                    writer.WriteLine("220 localhost")
                    Do
                        Dim strLine As String = reader.ReadLine()
                        If strLine Is Nothing Then Exit Do
                        Select Case True
                            ' Both EHLO lines go out in one write, with CRLF between them.
                            ' Offering AUTH LOGIN lets a client that has credentials log in.
                            Case strLine.StartsWith("EHLO") : writer.WriteLine("250-localhost" & vbCrLf & "250 AUTH LOGIN")
                            Case strLine.StartsWith("AUTH LOGIN")
                                ' After each 334 prompt the client sends one base64 line, which is
                                ' decoded as UTF-8.
                                writer.WriteLine("334 VXNlcm5hbWU6")
                                astrGot(1) = Text.Encoding.UTF8.GetString(Convert.FromBase64String(reader.ReadLine()))
                                writer.WriteLine("334 UGFzc3dvcmQ6")
                                astrGot(1) &= ":" & Text.Encoding.UTF8.GetString(Convert.FromBase64String(reader.ReadLine()))
                                writer.WriteLine("235 OK")
                            Case strLine = "DATA"
                                writer.WriteLine("354 go")
                                Do
                                    strLine = reader.ReadLine()
                                    ' A line holding only a dot ends DATA. Every line before it is
                                    ' kept as sent.
                                    If strLine = "." Then Exit Do
                                    astrGot(0) &= strLine & vbLf
                                Loop
                                writer.WriteLine("250 OK")
                            Case strLine = "QUIT" : writer.WriteLine("221 bye") : Exit Do
                            ' Any other command, such as MAIL FROM or RCPT TO, gets a plain 250.
                            Case Else : writer.WriteLine("250 OK")
                        End Select
                    Loop
                End Using
            End Sub)
        server.Start()
        Try
            send()
            ' Join waits ten seconds at most, so a client that never sends QUIT cannot hang the
            ' test. Stopping the listener in Finally frees the port even when send throws.
            server.Join(10000)
        Finally
            listener.Stop()
        End Try
        Return astrGot
    End Function

    <Fact>
    Public Sub L2_MailTheLog()
        Dim log As New frmLog()
        log.LogAppend("the log text")
        File.WriteAllText(Tmp("attached.txt"), "attached")
        ' With the fifth argument True, the body must carry the hint about unchecking 'Remove
        ' extra line breaks', and the attachment name must appear. The second call passes False
        ' and no credentials, so it expects no 'Outlook Users' text, no login, and an empty slot
        ' 1.
        Dim astrGot() As String = Smtp(Sub() log.LogToEmail("127.0.0.1", "from@x.com", "to@x.com", "Log subject", True, Tmp("attached.txt"), True, "user", "secret"))
        Assert.Contains("Subject: Log subject", astrGot(0))
        Assert.Contains("the log text", astrGot(0))
        Assert.Contains("Uncheck 'Remove extra line breaks", astrGot(0))
        Assert.Contains("attached.txt", astrGot(0))
        Assert.Equal("user:secret", astrGot(1))
        astrGot = Smtp(Sub() log.LogToEmail("127.0.0.1", "from@x.com", "to@x.com", "Plain", False))
        Assert.Contains("the log text", astrGot(0))
        Assert.DoesNotContain("Outlook Users", astrGot(0))
        Assert.Equal("", astrGot(1))
    End Sub

    <Fact>
    Public Sub L3_PathAndFileHelpers()
        Directory.CreateDirectory(Tmp("a/b"))
        ' The path mixes / and \ and goes past a/b into parts that don't exist. The result must be
        ' the deepest folder that does exist.
        Assert.Equal(Tmp("a/b"), clsFileUtils.GetDeepestExistingFolder(Tmp("a/b") & "\x\y.txt"))
        ' The drive letter comes back upper-cased. ServerShare keeps its leading double backslash,
        ' FromDrive is what follows the share, and Server is the bare name.
        Assert.Equal({"y.txt", "y", ".txt", "C:", "\\srv\share", "\d\y.txt", "srv"},
            {clsFileUtils.PathPart(Tmp("y.txt"), clsFileUtils.PathParts.File), clsFileUtils.PathPart(Tmp("y.txt"), clsFileUtils.PathParts.FileBase),
             clsFileUtils.PathPart(Tmp("y.txt"), clsFileUtils.PathParts.FileExt), clsFileUtils.PathPart("c:\d\y.txt", clsFileUtils.PathParts.Drive),
             clsFileUtils.PathPart("\\srv\share\d\y.txt", clsFileUtils.PathParts.ServerShare), clsFileUtils.PathPart("\\srv\share\d\y.txt", clsFileUtils.PathParts.FromDrive),
             clsFileUtils.PathPart("\\srv\share", clsFileUtils.PathParts.Server)})
        clsFileUtils.FileWrite(Tmp("a/r.txt"), "line1" & vbCrLf & "line2")
        ' "line1" + CRLF + "line2" is 5 + 2 + 5 = 12 bytes, so FileWrite adds no byte-order mark
        ' and no trailing newline.
        Assert.Equal(12L, clsFileUtils.FileSize(Tmp("a/r.txt")))
        Assert.Equal(0L, clsFileUtils.FileSize(Tmp("none.txt")))
        ' A name with no version gets _v01. A name already ending in _v03 has that number raised
        ' to _v04 rather than a second suffix added. The result is joined with a backslash.
        Assert.Equal(Tmp("a") & "\r_v01.txt", clsFileUtils.FileUniqueName(Tmp("a/r.txt")))
        clsFileUtils.FileWrite(Tmp("a/r_v03.txt"), "")
        Assert.Equal(Tmp("a") & "\r_v04.txt", clsFileUtils.FileUniqueName(Tmp("a/r_v03.txt")))
        ' Line breaks turn into <br>. A missing file returns the exception's message text instead
        ' of throwing.
        Assert.Equal("line1<br>line2", clsFileUtils.ReadTextFileIntoString(Tmp("a/r.txt")))
        Assert.Equal("Couldn't find file '" & Tmp("none.txt") & "'", clsFileUtils.ReadTextFileIntoString(Tmp("none.txt")))
        clsFileUtils.WriteTextFileFromString(Tmp("a/b/w.txt"), "w")
        Assert.True(clsFileUtils.FolderCreate(Tmp("c/d")))
        Assert.True(clsFileUtils.FolderExists(Tmp("c/d")))
        Assert.False(clsFileUtils.FolderExists(""))
        ' Folder a holds r.txt, r_v03.txt and b/w.txt. Pattern w* at depth -1 finds only b/w.txt,
        ' given relative to a. The default call finds all three, and depth 0 stays at the top
        ' level, giving two.
        Assert.Equal({"b/w.txt"}, clsFileUtils.FolderToArray(Tmp("a"), "w*", -1, False))
        Assert.Equal(3, clsFileUtils.FolderToArray(Tmp("a")).Length)
        Assert.Equal(2, clsFileUtils.FolderToArray(Tmp("a"), "*.*", 0).Length)
        File.Copy(Tmp("a/r.txt"), Tmp("copy.txt"))
        ' Whole seconds: Mono sets file times to the second.
        File.SetLastWriteTimeUtc(Tmp("a/r.txt"), #1/1/2020#)
        File.SetLastWriteTimeUtc(Tmp("copy.txt"), #1/1/2020#)
        ' The copy matches its source in both content and write time. r_v03.txt is empty, so it
        ' differs from r.txt.
        Assert.True(clsFileUtils.FileCompare(Tmp("a/r.txt"), Tmp("copy.txt")))
        Assert.False(clsFileUtils.FileCompare(Tmp("a/r.txt"), Tmp("a/r_v03.txt")))
    End Sub

    <Fact>
    Public Sub L4_CopyAndAttributes()
        Directory.CreateDirectory(Tmp("src/sub"))
        ' 3,000,000 ASCII characters make exactly 3,000,000 bytes, which the copy must reproduce.
        File.WriteAllText(Tmp("src/sub/f.txt"), New String("x"c, 3000000))
        clsFileUtils.FolderCopy(Tmp("src"), Tmp("dst"))
        Assert.Equal(3000000L, New FileInfo(Tmp("dst/sub/f.txt")).Length)
        ' With False, subfolders are not copied, so flat/sub must not exist.
        clsFileUtils.FolderCopy(Tmp("src"), Tmp("flat"), False)
        Assert.False(Directory.Exists(Tmp("flat/sub")))
        Dim pbar As New ProgressBar()
        File.SetLastWriteTimeUtc(Tmp("src/sub/f.txt"), #1/1/2020#)
        ' The source stays open for reading, so the progress copy has to succeed while another
        ' reader holds the file. It must leave the bar at 100.
        Using reader As New FileStream(Tmp("src/sub/f.txt"), FileMode.Open, FileAccess.Read, FileShare.Read)
            clsFileUtils.FileCopyWithProgress(Tmp("src/sub/f.txt"), Tmp("big.txt"), pbar)
        End Using
        Assert.Equal(100, pbar.Value)
        Assert.True(clsFileUtils.FileCompare(Tmp("src/sub/f.txt"), Tmp("big.txt")))
        ' Mono keeps ReadOnly in the mode bits; root is never refused a write, so Mono reports
        ' no ReadOnly to root and only the setting can be seen, in the mode.
        clsFileUtils.Attrib(Tmp("src"), FileAttributes.ReadOnly)
        ' UseShellExecute must be False to redirect standard output.
        Dim stat As Process = Process.Start(New ProcessStartInfo("stat", "-c %a " & Tmp("src/sub/f.txt")) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Assert.Equal("444", stat.StandardOutput.ReadToEnd().Trim())
    End Sub

    <Fact>
    Public Sub L5_DialogsExplorerAndAppFolders()
        ' Cancelling BrowseForFile returns the path it was given. Cancelling BrowseForFolder
        ' returns "", while OK returns the start folder.
        Assert.Equal(Tmp("keep.txt"), ReturnOfDialog(Function() clsFileUtils.BrowseForFile(Tmp("keep.txt")), "Cancel"))
        Assert.Equal("", ReturnOfDialog(Function() clsFileUtils.BrowseForFolder(Dir), "Cancel"))
        Assert.Equal(Dir, ReturnOfDialog(Function() clsFileUtils.BrowseForFolder(Dir), "OK"))
        ' Explored polls up to five seconds for the explorer script's log, then reads the
        ' arguments it wrote.
        clsFileUtils.FolderExplore(Dir)
        Assert.Equal(Dir, Explored())
        ' For a missing folder, a message box is shown instead of explorer. Answering presses OK
        ' and records the box's text in Prompts.
        Answering(Sub() clsFileUtils.FolderExplore(Tmp("none")), "OK")
        Assert.Equal({"Couldn't find folder : " & Tmp("none")}, Prompts)
        ' UserAppDataPath ends in a version folder; the result must be the same path without that
        ' last part.
        Assert.Equal(Path.GetDirectoryName(Application.UserAppDataPath), clsFileUtils.UserAppDataPathWithoutVer())
    End Sub

    Private Function ReturnOfDialog(ByVal dialog As Func(Of String), ByVal strButton As String) As String
        Dim strResult As String = Nothing
        ' Answering takes an Action, so the dialog's return value is captured in the closure. It
        ' stays Nothing if the dialog call never returns.
        Answering(Sub() strResult = dialog(), strButton)
        Return strResult
    End Function

    ''' <summary>Outlook 16's profile "Outlook" with one PST service, laid out as Outlook lays it.</summary>
    Private Sub OutlookRegistry()
        Registry.ClassesRoot.CreateSubKey("Outlook.Application\CurVer").SetValue("", "Outlook.Application.16")
        Registry.LocalMachine.CreateSubKey("SOFTWARE\Microsoft\Office\16.0\Outlook").SetValue("Bitness", "x64")
        Dim strProfiles As String = "Software\Microsoft\Office\16.0\Outlook\Profiles"
        Registry.CurrentUser.CreateSubKey(strProfiles).SetValue("DefaultProfile", "Outlook")
        ' The bytes 1 to 16 are stored as a value under one key. Turned to hex,
        ' "0102030405060708090a0b0c0d0e0f10", they also name the service subkey, so a reader must
        ' follow that reference.
        Dim abGuid() As Byte = Enumerable.Range(1, 16).Select(Function(i) CByte(i)).ToArray()
        Registry.CurrentUser.CreateSubKey(strProfiles & "\Outlook\9207f3e0a3b11019908b08002b2a56c2").SetValue("01023d00", abGuid)
        Dim svc As RegistryKey = Registry.CurrentUser.CreateSubKey(strProfiles & "\Outlook\" & clsUtils.ByteArrayToHexString(abGuid, 0, 16))
        ' The values are UTF-16 byte arrays ending in a null character, which readers have to
        ' decode and trim.
        svc.SetValue("001f3d09", Text.Encoding.Unicode.GetBytes("MSUPST MS" & ChrW(0)))
        svc.SetValue("001f3001", Text.Encoding.Unicode.GetBytes("Personal" & ChrW(0)))
        svc.SetValue("001f6700", Text.Encoding.Unicode.GetBytes("C:\mail\personal.pst" & ChrW(0)))
        Registry.CurrentUser.CreateSubKey(strProfiles & "\Outlook\0a0d020000000000c000000000000046").SetValue("001f0324", Text.Encoding.Unicode.GetBytes("C:\mail\archive.pst" & ChrW(0)))
    End Sub

    <Fact>
    Public Sub L6_OutlookRegistryReaders()
        OutlookRegistry()
        ' The version comes from the text after the last dot of CurVer, "Outlook.Application.16".
        ' The Bitness value under 16.0 gives the 64-bit answer.
        Assert.Equal("16", clsRegistry.OutlookMajorVer())
        Assert.True(clsRegistry.OutlookIs64Bit())
        Assert.True(clsRegistry.IsAppInstalled("Outlook"))
        Assert.False(clsRegistry.IsAppInstalled("Nothing"))
        ' OutlookPSTFiles2 puts the count first, then "name|path" entries. OutlookPSTFiles leaves
        ' the first slot Nothing and joins name and path with a comma.
        Assert.Equal({"1", "Personal|C:\mail\personal.pst"}, clsRegistry.OutlookPSTFiles2())
        Assert.Equal({Nothing, "Personal,C:\mail\personal.pst"}, clsRegistry.OutlookPSTFiles("Outlook"))
        Assert.Equal({"1", "PST|Personal|C:\mail\personal.pst"}, clsRegistry.OutlookServices2())
        ' A second service whose type value is a plain string, not UTF-16 bytes. The expected list
        ' names it by its display name.
        With Registry.CurrentUser.CreateSubKey("Software\Microsoft\Office\16.0\Outlook\Profiles\Outlook\13dbb0c8aa05101a9bb000aa002fc45a")
            .SetValue("001e3d09", "MSEMS")
            .SetValue("001f3001", Text.Encoding.Unicode.GetBytes("Mailbox - Ann" & ChrW(0)))
        End With
        ' Four service subkeys give the count "4". The entry for the referenced service is marked
        ' with a leading star, and keys that aren't recognised report their subkey and value
        ' counts. The sort only makes the comparison independent of order.
        Assert.Equal({"*0102030405060708090a0b0c0d0e0f10|Personal|C:\mail\personal.pst", "0a0d020000000000c000000000000046|Unknown service 0 subkeys, 1 subvalues",
                      "13dbb0c8aa05101a9bb000aa002fc45a|Mailbox - Ann", "4", "9207f3e0a3b11019908b08002b2a56c2|Unknown service 0 subkeys, 1 subvalues"}, clsRegistry.OutlookServices().OrderBy(Function(x) x))
        Assert.Equal("C:\mail\archive.pst", clsRegistry.OutlookDefaultArchiveLocation())
        Assert.True(clsRegistry.RegKeyExists("Outlook.Application", "CLASSES_ROOT"))
        Assert.False(clsRegistry.RegKeyExists("Software\None"))
        Dim strType As String = ""
        ' The value's .NET type name comes back through the ByRef argument. The default value ""
        ' was set as a string.
        Assert.True(clsRegistry.RegValueExists(Registry.ClassesRoot.OpenSubKey("Outlook.Application\CurVer"), "", strType))
        Assert.Equal("System.String", strType)
        Registry.ClassesRoot.DeleteSubKeyTree("Outlook.Application")
        ' With the CurVer key gone, the version cannot be read, and the list is only the count
        ' "0".
        Assert.Equal({"0"}, clsRegistry.OutlookPSTFiles2())
    End Sub

    <Fact>
    Public Sub L7_SettingsAndControlStatesRoundTrip()
        Dim reg As New clsRegControl()
        reg.SettingSave("Answer", "42")
        Assert.Equal("42", reg.SettingLoad("Answer"))
        Assert.Equal("none", reg.SettingLoad("Missing", "none"))
        Dim frm As New Form() With {.Name = "frmRoundTrip"}
        Dim txt As New TextBox() With {.Name = "txtName", .Text = "saved"}
        Dim chk As New CheckBox() With {.Name = "chkOn", .Checked = True}
        Dim pnl As New Panel()
        pnl.Controls.Add(chk)
        frm.Controls.AddRange({txt, pnl})
        ' SaveContainedControls must reach the checkbox nested inside the panel, as the later load
        ' proves. The TextBox is saved on its own as well.
        reg.SaveControl(txt)
        reg.SaveContainedControls(frm)
        txt.Text = "changed"
        chk.Checked = False
        reg.LoadControl(txt)
        Assert.Equal("saved", txt.Text)
        reg.LoadContainedControls(frm)
        Assert.True(chk.Checked)
    End Sub

    <Fact>
    Public Sub L8_LicenceAndTrial()
        Dim key As New clsProductKey() With {.strKeyBase = "104729", .numUsesMax = 2, .numUsesWarn = 1}
        Dim strKey As String = "", strDesc As String = "", bValid As Boolean
        key.GetProdKey(strKey, strDesc, bValid)
        ' With no stored key, all three ByRef results come back empty, "No key found" and False.
        Assert.Equal({"", "No key found", "False"}, {strKey, strDesc, CStr(bValid)})
        Assert.False(key.IsRegistered())
        For Each strWrong As String In {"S104728", "X209458", "Sabc"}
            ' Each wrong key is written to the RegKey setting under HKEY_CURRENT_USER before being
            ' read back. Every one must be reported as "Invalid key".
            Call New clsRegControl().SettingSave("RegKey", strWrong, clsRegControl.ForceMainKey.HKEY_CURRENT_USER)
            key.GetProdKey(strKey, strDesc, bValid)
            Assert.Equal({"Invalid key", "False"}, {strDesc, CStr(bValid)})
        Next
        Dim strMsg As String = ""
        ' Array items are evaluated left to right, and each UsesLeft(True) counts one use. With a
        ' maximum of 2 this gives 2, 1, 0, then -1, and the last call sets the expiry message.
        Assert.Equal({2, 1, 0, -1}, {key.UsesLeft(True, strMsg), key.UsesLeft(True), key.UsesLeft(True), key.UsesLeft(True, strMsg)})
        Assert.Equal("Expired after 2 uses!", strMsg)
        ' Once expired, the form shows the unlicensed text and the expiry reason, and its button
        ' reads Exit. Pressing it makes ShowRegForm return False.
        Answering(Sub() Assert.False(key.ShowRegForm(True)), New Action(Of Form)(
            Sub(f)
                Dim frm As clsProductKeyForm = CType(f, clsProductKeyForm)
                Assert.Equal({"(not licensed)" & vbCrLf & "Expired after 2 uses!", "Exit"}, {frm.lblKeyInfo.Text, frm.btnOK.Text})
                frm.btnOK.PerformClick()
            End Sub))

        Dim days As New clsProductKey() With {.strKeyBase = "104729", .numUsesMax = 30, .UsesMethod = clsProductKey.UseMethods.Days}
        ' In Days mode both calls fall on the same day, so each reports 30 of 30 left.
        Assert.Equal({30, 30}, {days.UsesLeft(True), days.UsesLeft(True, strMsg)})
        Assert.Equal("30 days left of 30", strMsg)
        ' The trial's end as stored, moved to yesterday: expired.
        Dim trial As New clsRegControl() With {.strKey = "HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\TikNighter"}
        ' Every value the days trial stored is overwritten with yesterday's date, encoded with the
        ' arguments given here. The ForceMainKey argument sends the write to HKEY_CURRENT_USER.
        For Each strName As String In Registry.CurrentUser.OpenSubKey("SOFTWARE\Microsoft\TikNighter").GetValueNames()
            trial.SettingSave(strName, clsUtils.Encode(Today.AddDays(-1).ToShortDateString(), 22, "iamsuperman"), clsRegControl.ForceMainKey.HKEY_CURRENT_USER)
        Next
        Assert.Equal(-1, days.UsesLeft(False, strMsg))
        Assert.Equal("Expired after 30 days!", strMsg)
        ' With no maximum set, UsesLeft gives 10001. A key with no key base counts as registered.
        Assert.Equal(10001, New clsProductKey() With {.strKeyBase = "104729"}.UsesLeft())
        Assert.True(New clsProductKey().IsRegistered())
    End Sub

    <Fact>
    Public Sub L9_StartupShortcuts()
        ' Deleting first keeps a shortcut left by an earlier run from affecting the first check.
        clsWscript.ShortcutStartupDelete("RvxTest")
        Assert.False(clsWscript.ShortcutStartupCheck("RvxTest"))
        clsWscript.ShortcutStartupSave("RvxTest", "/opt/app.exe", "-quiet")
        Assert.True(clsWscript.ShortcutStartupCheck("RvxTest"))
        Dim strTarget As String = "", strArgs As String = ""
        ' The startup shortcut is found as the Startup folder plus a backslash and the name with
        ' ".lnk". ShortcutLoad returns target and arguments through ByRef.
        clsWscript.ShortcutLoad(Environment.GetFolderPath(Environment.SpecialFolder.Startup) & "\RvxTest.lnk", strTarget, strArgs)
        Assert.Equal({"/opt/app.exe", "-quiet"}, {strTarget, strArgs})
        clsWscript.ShortcutSave(Tmp("other.lnk"), "/opt/b.exe")
        clsWscript.ShortcutLoad(Tmp("other.lnk"), strTarget, strArgs)
        ' Saving without arguments leaves Arguments empty when read back.
        Assert.Equal({"/opt/b.exe", ""}, {strTarget, strArgs})
        clsWscript.ShortcutStartupDelete("RvxTest")
        Assert.False(clsWscript.ShortcutStartupCheck("RvxTest"))
    End Sub

    <Fact>
    Public Sub L10_TypedXmlReads()
        Dim xdoc As New Xml.XmlDocument()
        xdoc.LoadXml("<r><s>a &lt; b</s><d>2003-02-10</d><b>1</b><t>true</t><n>2.5</n><x>abc</x><k>1536</k></r>")
        Dim ns As New Xml.XmlNamespaceManager(xdoc.NameTable)
        ' Expected: entities unescaped; "1" and "true" both read as True; "2.5" read as a Double;
        ' text that isn't a number gives 0, but text that isn't a date gives Nothing; a missing
        ' node gives Nothing.
        Assert.Equal({"a < b", CObj(#2/10/2003#), True, 2.5R, 0, Nothing, Nothing, True},
            {clsXML.NodeToObject(xdoc.DocumentElement, ns, "s"), clsXML.NodeToObject(xdoc.DocumentElement, ns, "d", "date"),
             clsXML.NodeToObject(xdoc.DocumentElement, ns, "b", "boolean"), clsXML.NodeToObject(xdoc.DocumentElement, ns, "n", "number"),
             clsXML.NodeToObject(xdoc.DocumentElement, ns, "x", "number"), clsXML.NodeToObject(xdoc.DocumentElement, ns, "none"),
             clsXML.NodeToObject(xdoc.DocumentElement, ns, "x", "date"), clsXML.NodeToObject(xdoc.DocumentElement, ns, "t", "boolean")})
        ' The "html" type returns the text still escaped, and "bytes" formats 1536 as "1.5 KB".
        Assert.Equal({"a < b", "a &lt; b", CObj(#2/10/2003#), "1.5 KB", True, Nothing},
            {clsXML.GetFirstElem(xdoc, "s"), clsXML.GetFirstElem(xdoc, "s", "html"), clsXML.GetFirstElem(xdoc, "d", "date"),
             clsXML.GetFirstElem(xdoc, "k", "bytes"), clsXML.GetFirstElem(xdoc, "t", "boolean"), clsXML.GetFirstElem(xdoc, "none")})
    End Sub

    <Theory>
    <InlineData(clsListViewSorter.SortTypeEnum.StringCol, "b|a|c", "a|b|c")>
    <InlineData(clsListViewSorter.SortTypeEnum.DateCol, "3/1/2003|12/1/2002|1/5/2003", "12/1/2002|1/5/2003|3/1/2003")>
    <InlineData(clsListViewSorter.SortTypeEnum.NumCol, "10|-5|9|100", "-5|9|10|100")>
    <InlineData(clsListViewSorter.SortTypeEnum.FileSizeCol, "1 MB|512 bytes|2.5 KB", "512 bytes|2.5 KB|1 MB")>
    Public Sub L11_ListViewSorting(ByVal sortType As clsListViewSorter.SortTypeEnum, ByVal strItems As String, ByVal strSorted As String)
        Dim lv As New ListView()
        Dim frm As New Form()
        frm.Controls.Add(lv)
        frm.Show()
        For Each strItem As String In strItems.Split("|"c)
            ' Column 0 is always "row", so only subitem 1 decides the order.
            lv.Items.Add(New ListViewItem({"row", strItem}))
        Next
        ' Dates sort as month/day, so 12/1/2002 comes before 1/5/2003. Numbers sort by value, -5,
        ' 9, 10, 100, not as text, where "100" would precede "9". Sizes sort by bytes. Descending
        ' must give the exact reverse.
        lv.ListViewItemSorter = New clsListViewSorter(1, sortType)
        lv.Sort()
        Assert.Equal(strSorted.Split("|"c), lv.Items.Cast(Of ListViewItem)().Select(Function(i) i.SubItems(1).Text))
        lv.ListViewItemSorter = New clsListViewSorter(1, sortType, SortOrder.Descending)
        lv.Sort()
        Assert.Equal(strSorted.Split("|"c).Reverse(), lv.Items.Cast(Of ListViewItem)().Select(Function(i) i.SubItems(1).Text))
    End Sub

    <Fact>
    Public Sub L13_QueuedSplashMessages()
        Dim splash As New frmSplashMsg(50)
        splash.Show()
        splash.QueueMsg("first")
        splash.QueueMsg("second")
        Dim seen As New List(Of String)
        ' Records each message shown while busy() holds, for intSecs at the most.
        Dim watch = Sub(busy As Func(Of Boolean), intSecs As Integer)
                        Dim dtEnd As Date = Now.AddSeconds(intSecs)
                        Do While busy() AndAlso Now < dtEnd
                            Application.DoEvents()
                            If seen.LastOrDefault() <> splash.lblMsg.Text Then seen.Add(splash.lblMsg.Text)
                        Loop
                    End Sub
        ' The caller works on after the queue has emptied and the timer has stopped.
        watch(Function() splash.tmrNextmsg.Enabled, 5)
        splash.CloseAfterQueue()
        watch(Function() splash.Visible, 2)
        Assert.False(splash.Visible)
        Assert.Equal({"first", "second", "(Done)"}, seen)
        ' The history box keeps the queued messages joined by line breaks.
        Assert.EndsWith("first" & Environment.NewLine & "second", splash.txtHistory.Text)
    End Sub

    <Theory>
    <InlineData(frmTimedMessage.enumButton.OK, True)>
    <InlineData(frmTimedMessage.enumButton.Cancel, False)>
    Public Sub L14_TimedMessageTakesDefaultAtZero(ByVal button As frmTimedMessage.enumButton, ByVal bResult As Boolean)
        Dim msg As New frmTimedMessage()
        msg.SetInfo("Go on?", "Go", "Stop")
        msg.DefaultButton(button)
        ' A one-second countdown. At zero the default button is taken and ShowDialog returns with
        ' no click, so OK yields True and Cancel False, with the label at "0 secs".
        msg.TimerStart(1)
        msg.ShowDialog()
        Assert.Equal(bResult, msg.bResult)
        Assert.Equal("0 secs", msg.lblSeconds.Text)
    End Sub

    <Fact>
    Public Sub L15_FileBrowseBox()
        ' Folder "none" does not exist, so only Dir is real.
        Dim box As New ucFileBrowse() With {.Filename = "Log file", .Filepath = Dir & "\none\f.txt"}
        Dim frm As New Form()
        frm.Controls.Add(box)
        frm.Show()
        Assert.Equal("Log file", box.lblFileName.Text)
        ' Cancelling the browse dialog must keep the path as it was.
        Answering(Sub() box.btnBrowse.PerformClick(), "Cancel")
        Assert.Equal(Dir & "\none\f.txt", box.Filepath)
        Click(box.lnklblOpen)
        ' The open link sends explorer "/select," with the deepest existing folder, which is Dir
        ' here.
        Assert.Equal("/select," & Dir, Explored())
    End Sub

    ' ---- The rules the library rests on ----

    <Fact>
    Public Sub Rule_StringHelpers()
        Assert.Equal({"1.2", "1", "1.2.3.4", "1.2.3.4", "a\b"},
            {clsStringUtils.StringBefore("1.2.3.4", ".", True, 2), clsStringUtils.StringBefore("1.2.3.4", ".", False, 1),
             clsStringUtils.StringBefore("1.2.3.4", ".", True, 0), clsStringUtils.StringBefore("1.2.3.4", ".", False, 4),
             clsStringUtils.StringBefore("a\b\c", "\", True, 1)})
        Assert.Equal("16", clsStringUtils.SplitAtString("Outlook.Application.16", ".", False, True))
        ' The first non-blank line of the list that occurs in the text, ignoring case, is returned
        ' as the list spells it, "Paid". A null text gives "".
        Assert.Equal("Paid", clsStringUtils.HitTest("It is PAID.", vbLf & " " & vbLf & "Paid" & vbLf & "due", vbLf, False))
        Assert.Equal("", clsStringUtils.HitTest(Nothing, "paid", vbLf, False))
        Assert.Equal("0:01:05", clsStringUtils.TimeSpanString(TimeSpan.FromSeconds(65)))
        ' With False, apostrophes are left as they are.
        Assert.Equal("a &lt;b&gt; &amp; 'c'", clsStringUtils.XMLEscape("a <b> & 'c'", False))
    End Sub

    <Fact>
    Public Sub Rule_SizesAndStoredValues()
        ' A decimal appears only when needed: 2.3 × 1024² gives "2.3 MB". FormatBytesToNumber
        ' reverses this, so 1.5 × 1024 = 1536.
        Assert.Equal({"512 bytes", "1.5 KB", "2.3 MB", "1 GB"}, {clsFileSize.FormatBytes(512), clsFileSize.FormatBytes(1536), clsFileSize.FormatBytes(2.3 * 1024 ^ 2), clsFileSize.FormatBytes(1024 ^ 3)})
        Assert.Equal(1536.0R, clsFileSize.FormatBytesToNumber("1.5 KB"))
        ' Decode reverses Encode for the same arguments, the encoded text differs from the input,
        ' and "" decodes to "".
        Assert.Equal("7", clsUtils.Decode(clsUtils.Encode("7", 22, "key"), 22, "key"))
        Assert.NotEqual("7", clsUtils.Encode("7", 22, "key"))
        Assert.Equal("", clsUtils.Decode("", 22, "key"))
        ' Starting at index 1 and taking three bytes gives 10, 11, 255, that is "0a0bff" in two
        ' lowercase digits each. The leading 1 is skipped.
        Assert.Equal("0a0bff", clsUtils.ByteArrayToHexString({1, 10, 11, 255}, 1, 3))
        Assert.Equal(0.0R, clsUtils.ToDouble("abc"))
        Assert.Equal(0.0R, clsUtils.PercentOf100(5, 0))
        Dim pbar As New ProgressBar() With {.Maximum = 100}
        ' 250 is over the Maximum of 100, so it is clamped to 100 instead of throwing.
        clsUtils.ProgressBarSetValueSafely(pbar, 250)
        Assert.Equal(100, pbar.Value)
    End Sub
End Class
