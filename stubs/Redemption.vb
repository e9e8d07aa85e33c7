' Stand-in for the Redemption MAPI library, which these machines lack (no Outlook, no MAPI, no
' COM). RDOSession is made by the program's unchanged CreateObject("Redemption.RDOSession").
' It works on files:
' - the profiles file, at the path in the environment variable MAPI_STANDIN_PROFILES (default:
'   MapiStandIn/profiles.xml in the user's application-data folder):
'   <profiles default="Outlook"><profile name="Outlook"><store path="/data/a.pst"/></profile></profiles>
' - one XML file per store at the store's path, standing in for a PST file. The <store> element
'   is the IPM root; folders nest; every change is saved to the file at once:
'   <store name="Personal Folders" entryid="0001">
'     <folder name="Inbox">            (kind="search" for a search folder, itemtype="2" for non-mail)
'       <message subject="Hi" sender="a@x.com" received="2024-01-05T10:00:00" modified="2024-01-05T10:00:00">
'         <recipient type="To" address="b@x.com"/>   (type To, CC or BCC)
'         <body>Text</body>
'       </message>
'     </folder>
'   </store>
' Collections are 1-based and live, as in MAPI.
Imports System.Runtime.InteropServices
Imports System.Xml.Linq

Namespace Redemption

    Public Enum rdoItemType
        olMailItem = 0
    End Enum

    Public Enum rdoFolderKind
        fkGeneric = 1
        fkSearch = 2
    End Enum

    Public Enum rdoStoreType
        olStoreDefault = 1
    End Enum

    Friend Module StandIn
        ''' <summary>Outlook's value for an unset date.</summary>
        Friend ReadOnly dtUnset As Date = #1/1/4501#

        Friend Function ProfilesPath() As String
            Dim strPath As String = Environment.GetEnvironmentVariable("MAPI_STANDIN_PROFILES")
            If String.IsNullOrEmpty(strPath) Then strPath = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "MapiStandIn", "profiles.xml")
            Return strPath
        End Function

        Friend Function ProfilesLoad() As XDocument
            If IO.File.Exists(ProfilesPath()) Then Return XDocument.Load(ProfilesPath())
            Return New XDocument(New XElement("profiles"))
        End Function

        ''' <summary>A path in one form, so that two spellings of one file compare equal.</summary>
        Friend Function PathKey(ByVal strPath As String) As String
            Return IO.Path.GetFullPath(strPath.Replace("\"c, IO.Path.DirectorySeparatorChar)).ToLowerInvariant()
        End Function

        Friend Function Attr(ByVal el As XElement, ByVal strName As String) As String
            Dim a As XAttribute = el.Attribute(strName)
            Return If(a Is Nothing, "", a.Value)
        End Function

        Friend Function AttrDate(ByVal el As XElement, ByVal strName As String) As Date
            Dim strValue As String = Attr(el, strName)
            If strValue = "" Then Return dtUnset
            Return Date.Parse(strValue, Globalization.CultureInfo.InvariantCulture)
        End Function
    End Module

    <ProgId("Redemption.RDOSession"), ComVisible(True)>
    Public Class RDOSession
        Private fstrProfile As String = Nothing
        Friend ReadOnly OpenStores As New List(Of RDOStore)

        Public ReadOnly Property Profiles As RDOProfiles
            Get
                Return New RDOProfiles()
            End Get
        End Property

        Public ReadOnly Property LoggedOn As Boolean
            Get
                Return fstrProfile IsNot Nothing
            End Get
        End Property

        Public ReadOnly Property Stores As RDOStores
            Get
                If Not LoggedOn Then Throw New COMException("MAPI_E_NOT_INITIALIZED: the session is not logged on")
                Return New RDOStores(Me)
            End Get
        End Property

        ''' <summary>Opens the stores of the profile; "" for the default profile.</summary>
        Public Sub Logon(Optional ByVal ProfileName As String = "")
            If ProfileName = "" Then ProfileName = Profiles.DefaultProfileName
            Dim elProfile As XElement = FindProfile(ProfilesLoad(), ProfileName)
            If elProfile Is Nothing Then Throw New COMException("MAPI_E_NOT_FOUND: no profile '" & ProfileName & "'")
            OpenStores.Clear()
            For Each elStore As XElement In elProfile.Elements("store")
                ' A store whose file is missing is not opened, so its EntryID is not found.
                If IO.File.Exists(Attr(elStore, "path")) Then OpenStores.Add(New RDOStore(Attr(elStore, "path"), ""))
            Next
            fstrProfile = Attr(elProfile, "name")
        End Sub

        Public Sub Logoff()
            OpenStores.Clear()
            fstrProfile = Nothing
        End Sub

        Friend Shared Function FindProfile(ByVal xdoc As XDocument, ByVal strName As String) As XElement
            Return xdoc.Root.Elements("profile").FirstOrDefault(Function(p) String.Equals(Attr(p, "name"), strName, StringComparison.OrdinalIgnoreCase))
        End Function

        ''' <summary>Adds a store file to the logged-on profile in the profiles file.</summary>
        Friend Sub AddToProfile(ByVal strPath As String)
            Dim xdoc As XDocument = ProfilesLoad()
            Dim elProfile As XElement = FindProfile(xdoc, fstrProfile)
            If elProfile.Elements("store").Any(Function(s) PathKey(Attr(s, "path")) = PathKey(strPath)) Then Exit Sub
            elProfile.Add(New XElement("store", New XAttribute("path", strPath)))
            xdoc.Save(ProfilesPath())
        End Sub
    End Class

    Public Class RDOProfiles
        Private ReadOnly fastrNames As List(Of String)
        Private ReadOnly fstrDefault As String

        Friend Sub New()
            Dim xdoc As XDocument = ProfilesLoad()
            fastrNames = xdoc.Root.Elements("profile").Select(Function(p) Attr(p, "name")).ToList()
            fstrDefault = Attr(xdoc.Root, "default")
            If fstrDefault = "" AndAlso fastrNames.Count > 0 Then fstrDefault = fastrNames(0)
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return fastrNames.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal Index As Integer) As String
            Get
                Return fastrNames(Index - 1)
            End Get
        End Property

        Public ReadOnly Property DefaultProfileName As String
            Get
                Return fstrDefault
            End Get
        End Property
    End Class

    Public Class RDOStores
        Private ReadOnly fSession As RDOSession

        Friend Sub New(ByVal session As RDOSession)
            fSession = session
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return fSession.OpenStores.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal Index As Integer) As RDOStore
            Get
                Return fSession.OpenStores(Index - 1)
            End Get
        End Property

        Public Function GetStoreFromID(ByVal EntryID As String) As RDOStore
            Dim store As RDOStore = fSession.OpenStores.FirstOrDefault(Function(s) s.EntryID = EntryID)
            If store Is Nothing Then Throw New COMException("MAPI_E_NOT_FOUND: no store with EntryID '" & EntryID & "'")
            Return store
        End Function

        ''' <summary>
        ''' Opens the store file, or creates it with that display name, and adds it to the
        ''' logged-on profile.
        ''' </summary>
        Public Function AddPSTStore(ByVal Path As String, Optional ByVal Format As rdoStoreType = rdoStoreType.olStoreDefault, Optional ByVal DisplayName As String = "") As RDOStore
            ' The Format argument is ignored in this stub, unlike Redemption, where it chooses the
            ' kind of PST file that gets created. Here every store is the same kind of XML file,
            ' whatever Format is passed.
            Dim store As RDOStore = fSession.OpenStores.FirstOrDefault(Function(s) PathKey(s.PstPath) = PathKey(Path))
            If store Is Nothing Then
                store = New RDOStore(Path, DisplayName)
                fSession.OpenStores.Add(store)
            End If
            fSession.AddToProfile(Path)
            Return store
        End Function
    End Class

    Public Class RDOStore
        Private ReadOnly fstrPath As String
        Friend ReadOnly XDoc As XDocument

        ''' <summary>Opens the file, or creates it when it is missing.</summary>
        Friend Sub New(ByVal strPath As String, ByVal strDisplayName As String)
            fstrPath = strPath
            If IO.File.Exists(strPath) Then
                XDoc = XDocument.Load(strPath)
            Else
                XDoc = New XDocument(New XElement("store", New XAttribute("name", strDisplayName)))
            End If
            If Attr(XDoc.Root, "entryid") = "" Then
                XDoc.Root.SetAttributeValue("entryid", Guid.NewGuid().ToString("N").ToUpperInvariant())
                Save()
            End If
        End Sub

        Friend Sub Save()
            XDoc.Save(fstrPath)
        End Sub

        Public ReadOnly Property Name As String
            Get
                Return Attr(XDoc.Root, "name")
            End Get
        End Property

        Public ReadOnly Property EntryID As String
            Get
                Return Attr(XDoc.Root, "entryid")
            End Get
        End Property

        Public ReadOnly Property PstPath As String
            Get
                Return fstrPath
            End Get
        End Property

        Public ReadOnly Property IPMRootFolder As RDOFolder
            Get
                Return New RDOFolder2(Me, XDoc.Root)
            End Get
        End Property

        ''' <summary>The stand-in's stores hold no folders outside the IPM tree.</summary>
        Public ReadOnly Property RootFolder As RDOFolder
            Get
                Return IPMRootFolder
            End Get
        End Property
    End Class

    Public Class RDOFolder
        Friend ReadOnly Store As RDOStore
        Friend ReadOnly El As XElement

        Friend Sub New(ByVal store As RDOStore, ByVal el As XElement)
            Me.Store = store
            Me.El = el
        End Sub

        Public ReadOnly Property Name As String
            Get
                Return If(El Is Store.XDoc.Root, "Top of Personal Folders", Attr(El, "name"))
            End Get
        End Property

        Public ReadOnly Property FolderPath As String
            Get
                If El Is Store.XDoc.Root Then Return "\\" & Store.Name
                Return New RDOFolder(Store, El.Parent).FolderPath & "\" & Name
            End Get
        End Property

        Public ReadOnly Property FolderKind As rdoFolderKind
            Get
                Return If(Attr(El, "kind") = "search", rdoFolderKind.fkSearch, rdoFolderKind.fkGeneric)
            End Get
        End Property

        Public ReadOnly Property DefaultItemType As Integer
            Get
                Return If(Attr(El, "itemtype") = "", rdoItemType.olMailItem, CInt(Attr(El, "itemtype")))
            End Get
        End Property

        Public ReadOnly Property Folders As RDOFolders
            Get
                Return New RDOFolders(Me)
            End Get
        End Property

        Public ReadOnly Property Items As RDOItems
            Get
                Return New RDOItems(Me)
            End Get
        End Property
    End Class

    Public Class RDOFolder2
        Inherits RDOFolder

        Friend Sub New(ByVal store As RDOStore, ByVal el As XElement)
            MyBase.New(store, el)
        End Sub
    End Class

    Public Class RDOFolders
        Private ReadOnly fParent As RDOFolder

        Friend Sub New(ByVal parent As RDOFolder)
            fParent = parent
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return fParent.El.Elements("folder").Count()
            End Get
        End Property

        ''' <summary>By 1-based position, or by name (Nothing when there is none).</summary>
        Default Public ReadOnly Property Item(ByVal Index As Object) As RDOFolder
            Get
                Dim el As XElement
                If TypeOf Index Is String Then
                    el = fParent.El.Elements("folder").FirstOrDefault(Function(f) String.Equals(Attr(f, "name"), CStr(Index), StringComparison.OrdinalIgnoreCase))
                    If el Is Nothing Then Return Nothing
                Else
                    el = fParent.El.Elements("folder").ElementAt(CInt(Index) - 1)
                End If
                Return New RDOFolder2(fParent.Store, el)
            End Get
        End Property

        Public Function Add(ByVal Name As String) As RDOFolder
            Dim el As New XElement("folder", New XAttribute("name", Name))
            fParent.El.Add(el)
            fParent.Store.Save()
            Return New RDOFolder2(fParent.Store, el)
        End Function
    End Class

    Public Class RDOItems
        Private ReadOnly fParent As RDOFolder

        Friend Sub New(ByVal parent As RDOFolder)
            fParent = parent
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return fParent.El.Elements("message").Count()
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal Index As Object) As RDOMail
            Get
                Return New RDOMail(fParent.Store, fParent.El.Elements("message").ElementAt(CInt(Index) - 1))
            End Get
        End Property
    End Class

    Public Class RDOMail
        Private ReadOnly fStore As RDOStore
        Private ReadOnly fEl As XElement

        Friend Sub New(ByVal store As RDOStore, ByVal el As XElement)
            fStore = store
            fEl = el
        End Sub

        Public ReadOnly Property Subject As String
            Get
                Return Attr(fEl, "subject")
            End Get
        End Property

        Public ReadOnly Property Body As String
            Get
                Return If(fEl.Element("body") Is Nothing, "", fEl.Element("body").Value)
            End Get
        End Property

        Public ReadOnly Property SenderEmailAddress As String
            Get
                Return Attr(fEl, "sender")
            End Get
        End Property

        Public ReadOnly Property ReceivedTime As Date
            Get
                Return AttrDate(fEl, "received")
            End Get
        End Property

        Public ReadOnly Property LastModificationTime As Date
            Get
                Return AttrDate(fEl, "modified")
            End Get
        End Property

        Public ReadOnly Property Recipients As RDORecipients
            Get
                Return New RDORecipients(fEl)
            End Get
        End Property

        Public Function CopyTo(ByVal DestFolder As RDOFolder) As RDOMail
            Dim el As New XElement(fEl)
            DestFolder.El.Add(el)
            DestFolder.Store.Save()
            Return New RDOMail(DestFolder.Store, el)
        End Function

        ''' <summary>The message leaves its folder at once; the copy in DestFolder is returned.</summary>
        Public Function Move(ByVal DestFolder As RDOFolder) As RDOMail
            Dim mailNew As RDOMail = CopyTo(DestFolder)
            fEl.Remove()
            fStore.Save()
            Return mailNew
        End Function
    End Class

    Public Class RDORecipients
        Private ReadOnly fEl As XElement

        Friend Sub New(ByVal el As XElement)
            fEl = el
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return fEl.Elements("recipient").Count()
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal Index As Integer) As RDORecipient
            Get
                Return New RDORecipient(fEl.Elements("recipient").ElementAt(Index - 1))
            End Get
        End Property
    End Class

    Public Class RDORecipient
        Private ReadOnly fEl As XElement

        Friend Sub New(ByVal el As XElement)
            fEl = el
        End Sub

        Public ReadOnly Property Address As String
            Get
                Return Attr(fEl, "address")
            End Get
        End Property

        ''' <summary>1 To, 2 CC, 3 BCC, as Outlook numbers them.</summary>
        Public ReadOnly Property Type As Integer
            Get
                Return Array.IndexOf({"To", "CC", "BCC"}, Attr(fEl, "type")) + 1
            End Get
        End Property
    End Class

End Namespace
