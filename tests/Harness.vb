' Helpers for the tests: a fresh stand-in profile with two stores, settings reset, prompt answers,
' link clicks and a fake explorer.exe that records what it is asked to open.
Imports System.Reflection
Imports Settings = Ralvovex.My.MySettings

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Module Harness
    Public ReadOnly Property Dir As String = Path.Combine(Path.GetTempPath(), "rvx-tests")
    Public ReadOnly Property ExplorerLog As String = Path.Combine(Dir, "explorer.log")
    Public Prompts As New List(Of String)

    ''' <summary>
    ''' A fresh folder with profiles.xml (profiles "Outlook" with personal.pst and work.pst, and
    ''' "Other"), default settings, and the fake explorer first on PATH.
    ''' </summary>
    Public Sub Fresh()
        If Directory.Exists(Dir) Then Directory.Delete(Dir, True)
        Directory.CreateDirectory(Path.Combine(Dir, "bin"))
        File.WriteAllText(Path.Combine(Dir, "bin", "explorer.exe"), "#!/bin/sh" & vbLf & "echo ""$*"" >> '" & ExplorerLog & "'" & vbLf)
        Process.Start("chmod", "+x " & Path.Combine(Dir, "bin", "explorer.exe")).WaitForExit()
        If Not Environment.GetEnvironmentVariable("PATH").StartsWith(Path.Combine(Dir, "bin")) Then
            Environment.SetEnvironmentVariable("PATH", Path.Combine(Dir, "bin") & ":" & Environment.GetEnvironmentVariable("PATH"))
        End If
        Environment.SetEnvironmentVariable("MAPI_STANDIN_PROFILES", Path.Combine(Dir, "profiles.xml"))
        File.WriteAllText(Path.Combine(Dir, "profiles.xml"),
            "<profiles default='Outlook'><profile name='Outlook'><store path='" & Pst("personal") & "'/><store path='" & Pst("work") & "'/></profile><profile name='Other'/></profiles>")
        ' Inbox: 3 mails; Inbox\Old: 1; Deleted Items: 1; a search folder: 1. Work: 1.
        File.WriteAllText(Pst("personal"),
            "<store name='Personal Folders' entryid='P1'><folder name='Inbox'>" &
            Msg("Invoice 42", "ann@x.com", "2003-02-10", "To:bob@x.com|CC:cat@x.com", "Please pay") &
            Msg("Lunch", "dan@x.com", "2004-07-01", "To:bob@x.com", "Noon? The invoice is paid", "2004-07-02") &
            Msg("Hello", "eve@x.com", "", "BCC:ann@x.com", "Hi", "2003-03-20") &
            "<folder name='Old'>" & Msg("Invoice 7", "ann@x.com", "2003-05-15", "To:bob@x.com", "Paid") & "</folder></folder>" &
            "<folder name='Deleted Items'>" & Msg("Invoice del", "ann@x.com", "2003-01-01", "To:bob@x.com", "x") & "</folder>" &
            "<folder name='Found' kind='search'>" & Msg("Invoice 42", "ann@x.com", "2003-02-10", "To:bob@x.com", "x") & "</folder></store>")
        File.WriteAllText(Pst("work"), "<store name='Work' entryid='W1'><folder name='Inbox'>" &
            Msg("Report", "fay@x.com", "2003-04-01", "To:gus@x.com", "invoice report") & "</folder></store>")
        ' Every setting back to its default value, as on a first start.
        For Each prop As Configuration.SettingsProperty In Settings.Default.Properties
            If prop.PropertyType Is GetType(Specialized.StringCollection) Then
                Settings.Default(prop.Name) = New Specialized.StringCollection()
            Else
                Settings.Default(prop.Name) = ComponentModel.TypeDescriptor.GetConverter(prop.PropertyType).ConvertFromInvariantString(CStr(prop.DefaultValue))
            End If
        Next
        ' As after the first start, which carries older settings over once.
        Settings.Default.bSettingsUpgraded = True
        Settings.Default.strFolderTarget = Path.Combine(Dir, "out")
        Directory.CreateDirectory(Settings.Default.strFolderTarget)
        Settings.Default.Save()
        Prompts.Clear()
    End Sub

    Public Function Pst(ByVal strName As String) As String
        Return Path.Combine(Dir, strName & ".pst")
    End Function

    Private Function Msg(ByVal strSubject As String, ByVal strFrom As String, ByVal strDay As String, ByVal strRecips As String, ByVal strBody As String, Optional ByVal strModified As String = "") As String
        Dim strRecipXml As String = ""
        For Each strRecip As String In strRecips.Split("|"c)
            strRecipXml &= "<recipient type='" & strRecip.Split(":"c)(0) & "' address='" & strRecip.Split(":"c)(1) & "'/>"
        Next
        Return "<message subject='" & strSubject & "' sender='" & strFrom & "'" & If(strDay = "", "", " received='" & strDay & "T10:00:00'") &
            " modified='" & If(strModified = "", If(strDay = "", "2003-01-01", strDay), strModified) & "T10:00:00'>" & strRecipXml & "<body>" & strBody & "</body></message>"
    End Function

    ''' <summary>Both stores chosen, as the stores dialog saves them.</summary>
    Public Sub ChooseStores()
        Settings.Default.strsStores.Clear()
        Settings.Default.strsStores.Add("Personal Folders|" & Dir & "|personal.pst|P1")
        Settings.Default.strsStores.Add("Work|" & Dir & "|work.pst|W1")
        Settings.Default.Save()
    End Sub

    ''' <summary>Messages (subjects) in a store file's folder, by path of folder names.</summary>
    Public Function Subjects(ByVal strFile As String, ParamArray astrFolders() As String) As String()
        Dim el As XElement = XDocument.Load(strFile).Root
        For Each strFolder As String In astrFolders
            el = el.Elements("folder").First(Function(f) f.Attribute("name").Value = strFolder)
        Next
        Return el.Elements("message").Select(Function(m) m.Attribute("subject").Value).ToArray()
    End Function

    ''' <summary>The main window as the start makes it, shown, with its log window.</summary>
    Public Function StartMain() As frmMain
        Dim frm As New frmMain()
        frm.Show()
        Application.DoEvents()
        Return frm
    End Function

    Public Function LogOf(ByVal frm As frmMain) As String
        Return Field(Of frmLog)(frm, "frmLog").LogText()
    End Function

    Public Function Field(Of T)(ByVal obj As Object, ByVal strName As String) As T
        Return CType(obj.GetType().GetField(strName, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(obj), T)
    End Function

    Public Sub Click(ByVal lnk As LinkLabel)
        GetType(LinkLabel).GetMethod("OnLinkClicked", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(lnk, {New LinkLabelLinkClickedEventArgs(lnk.Links(0))})
    End Sub

    Public Function Explored() As String
        Dim dtEnd As Date = Now.AddSeconds(5)
        Do Until File.Exists(ExplorerLog) OrElse Now > dtEnd
            Threading.Thread.Sleep(50)
        Loop
        Threading.Thread.Sleep(100)
        Return If(File.Exists(ExplorerLog), File.ReadAllText(ExplorerLog).Trim(), "")
    End Function

    ''' <summary>
    ''' Runs the action while a timer answers each window that opens, in turn: a String clicks the
    ''' button with that text, an Action(Of Form) does what it says. A message box's text goes into
    ''' Prompts. Windows not answered are closed when the action ends.
    ''' </summary>
    Public Sub Answering(ByVal action As Action, ParamArray answers() As Object)
        Dim queue As New Queue(Of Object)(answers)
        Dim done As New HashSet(Of Form)
        Dim tmr As New Timer() With {.Interval = 50}
        AddHandler tmr.Tick,
            Sub()
                For Each frm As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                    If Not frm.Modal OrElse done.Contains(frm) OrElse Not frm.Visible Then Continue For
                    done.Add(frm)
                    Dim fld As FieldInfo = frm.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                    If fld IsNot Nothing Then Prompts.Add(CStr(fld.GetValue(frm)))
                    Dim answer As Object = If(queue.Count > 0, queue.Dequeue(), "Cancel")
                    If TypeOf answer Is String Then
                        Dim btn As Button = AllControls(frm).OfType(Of Button)().FirstOrDefault(Function(b) b.Text.Replace("&", "") = CStr(answer))
                        If btn IsNot Nothing Then btn.PerformClick() Else frm.Close()
                    Else
                        CType(answer, Action(Of Form))(frm)
                    End If
                Next
            End Sub
        tmr.Start()
        Try
            action()
        Finally
            tmr.Stop()
        End Try
    End Sub

    Public Function AllControls(ByVal ctl As Control) As IEnumerable(Of Control)
        Return ctl.Controls.Cast(Of Control)().SelectMany(Function(c) {c}.Concat(AllControls(c)))
    End Function

    Public Sub Closing(ByVal frm As Form)
        frm.Close()
        frm.Dispose()
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToArray()
            f.Close()
        Next
    End Sub
End Module
