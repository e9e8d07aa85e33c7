Option Explicit On
Option Strict On
Imports Redemption

Namespace rdm

    ''' <summary>
    ''' Helpers over the Redemption session and its stores, folders and messages.
    ''' </summary>
    Public Class clsMain

        ''' <summary>Whether strProfile is one of the session's MAPI profiles.</summary>
        Public Shared Function IsValidProfile(ByVal strProfile As String, ByVal rdmSession As RDOSession) As Boolean
            For intAt As Integer = 1 To rdmSession.Profiles.Count
                If String.Equals(rdmSession.Profiles.Item(intAt), strProfile, StringComparison.OrdinalIgnoreCase) Then Return True
            Next
            Return False
        End Function

        ''' <summary>
        ''' The sender's address, and the To, CC and BCC addresses each joined with ";".
        ''' </summary>
        Public Shared Sub GetAddresses(ByVal rdmItem As RDOMail, ByRef strSent As String, ByRef strRecip As String, ByRef strCC As String, ByRef strBCC As String)
            Dim astrByType() As String = {"", "", ""}
            strSent = rdmItem.SenderEmailAddress
            For intAt As Integer = 1 To rdmItem.Recipients.Count
                With rdmItem.Recipients.Item(intAt)
                    ' Type 1 is To, 2 CC and 3 BCC.
                    If .Type >= 1 AndAlso .Type <= 3 Then astrByType(.Type - 1) &= If(astrByType(.Type - 1) = "", "", ";") & .Address
                End With
            Next
            strRecip = astrByType(0)
            strCC = astrByType(1)
            strBCC = astrByType(2)
        End Sub

        ''' <summary>
        ''' Finds or creates, under the store's IPM root, each folder of a path such as
        ''' "\\Personal Folders\Inbox\Sub" after its leading store part, and returns the last.
        ''' </summary>
        Public Shared Function FolderCreatePath(ByVal rdmStore As RDOStore, ByVal strPath As String) As RDOFolder
            Dim rdmFolder As RDOFolder = rdmStore.IPMRootFolder
            Dim astrParts() As String = strPath.TrimStart("\"c).Split("\"c)
            For intAt As Integer = 1 To astrParts.Length - 1
                If astrParts(intAt) <> "" Then
                    Dim rdmSub As RDOFolder = rdmFolder.Folders.Item(astrParts(intAt))
                    If rdmSub Is Nothing Then rdmSub = rdmFolder.Folders.Add(astrParts(intAt))
                    rdmFolder = rdmSub
                End If
            Next
            Return rdmFolder
        End Function

        ''' <summary>One short line for the log: date, sender and subject.</summary>
        Public Shared Function MsgSummaryShort(ByVal rdmItem As RDOMail) As String
            Return Format(rdmItem.ReceivedTime, "yyyy-MM-dd HH:mm") & " " & rdmItem.SenderEmailAddress & " '" & rdmItem.Subject & "'"
        End Function

        ''' <summary>
        ''' The items of the folder and all its subfolders, search folders left out. The two
        ''' middle arguments are not used (every caller passes Nothing).
        ''' </summary>
        Public Shared Function RDOFolderItemCount(ByVal rdmFolder As RDOFolder, ByVal objUnused1 As Object, ByVal objUnused2 As Object, ByVal strName As String, ByVal intDepth As Integer) As Long
            Dim lngCount As Long = rdmFolder.Items.Count
            For intAt As Integer = 1 To rdmFolder.Folders.Count
                Dim rdmSub As RDOFolder = rdmFolder.Folders.Item(intAt)
                If rdmSub.FolderKind <> rdoFolderKind.fkSearch Then lngCount += RDOFolderItemCount(rdmSub, Nothing, Nothing, strName, intDepth + 1)
            Next
            Return lngCount
        End Function

    End Class

End Namespace
