' Gathers static file and folder helpers for a Windows Forms program: path splitting, dialogs,
' copying, attribute changes, listings and unique names. PathPart splits a path into pieces and
' feeds FileUniqueName and UserAppDataPathWithoutVer. FolderCopy skips files that FileCompare
' judges equal by size and last-write time. FileCopyWithProgress copies the last-write time onto
' the target so those copies later compare equal. Attrib and FileCopyWithProgress can share a
' status Label: a numeric text holds a running byte total, and the text "STOP" ends the walk or
' the copy.
Imports System.IO
Imports System.Security.AccessControl
Imports System.Security.Principal

Public Class clsFileUtils

    ''' <summary>
    ''' Selects which piece PathPart returns. Only Drive, ServerShare and Server parse the raw text;
    ''' the other pieces come from FileInfo.
    ''' </summary>
    Public Enum PathParts
        Folder
        File
        FileBase
        FileExt
        Drive
        ServerShare
        FromDrive
        Server
    End Enum

    ''' <summary>
    ''' Climbs from strPath toward its root until it reaches an existing folder. With C:\a existing
    ''' and strPath "C:\a\b\c", the root "C:\" is split off, the rest shrinks "a\b" then "a", and
    ''' "C:\a" is returned. Returns "" when a drive root does not exist or a relative path has no
    ''' existing part.
    ''' </summary>
    Public Shared Function GetDeepestExistingFolder(ByVal strPath As String) As String
        Dim strSub As String, intSlashAt As Integer
        Dim bServer As Boolean = False

        If Directory.Exists(strPath) Then Return strPath

        ' For a UNC path the root is "\\server\", so "\\srv\share\x" leaves "share\x" for the
        ' loop.
        If strPath.StartsWith("\\") Then
            bServer = True
            intSlashAt = strPath.IndexOf("\", 2)
            If intSlashAt = -1 Then
                strSub = strPath : strPath = ""
            Else
                strSub = strPath.Substring(0, intSlashAt) & "\"
                strPath = strPath.Substring(intSlashAt + 1)
            End If
        ElseIf strPath.Length >= 2 AndAlso strPath.Substring(1, 1) = ":" Then
            intSlashAt = 2 ' because intSlashAt + 1
            strSub = strPath.Substring(0, intSlashAt) & "\"
            strPath = strPath.Substring(intSlashAt + 1)
        Else
            strSub = ""
            strPath = strPath
        End If

        ' Must be valid pc_name or drive letter
        If Not bServer AndAlso strSub <> "" AndAlso Not Directory.Exists(strSub) Then Return ""

        ' The full path was already checked above, so the loop strips one segment before each
        ' test. An emptied path ends the loop and returns the root alone, which for a server root
        ' is never tested.
        Do
            intSlashAt = strPath.LastIndexOf("\")
            If intSlashAt = -1 Then
                strPath = ""
            Else
                strPath = strPath.Substring(0, intSlashAt)
            End If
        Loop Until Directory.Exists(strSub & strPath) Or strPath = ""
        Return strSub & strPath
    End Function

    ''' <summary>
    ''' Opens the dialog on the file if it exists, otherwise in the nearest existing folder with the
    ''' name pre-filled. On cancel the path passed in comes back unchanged.
    ''' </summary>
    Public Shared Function BrowseForFile(ByVal sPath As String) As String
        Dim ofg As OpenFileDialog = New OpenFileDialog()
        If File.Exists(sPath) Then
            ofg.FileName = sPath
        Else
            ofg.InitialDirectory = GetDeepestExistingFolder(sPath)
            ofg.FileName = Path.GetFileName(sPath)
        End If
        ofg.Filter = "Text files (*.txt)|*.txt|All files (*.*)|*.*"
        ' FilterIndex is 1-based, so 2 preselects "All files".
        ofg.FilterIndex = 2
        ofg.RestoreDirectory = True
        If ofg.ShowDialog() = DialogResult.OK Then sPath = ofg.FileName
        ofg = Nothing
        Return sPath
    End Function

    ''' <summary>
    ''' Starts in My Documents when no path is given, else in the nearest existing folder. Returns
    ''' "" when the user cancels.
    ''' </summary>
    Public Shared Function BrowseForFolder(Optional ByVal sPath As String = "") As String
        Dim fbd As FolderBrowserDialog = New FolderBrowserDialog()

        If sPath = "" Then
            sPath = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
        Else
            sPath = GetDeepestExistingFolder(sPath)
        End If

        fbd.SelectedPath = sPath
        If fbd.ShowDialog() = System.Windows.Forms.DialogResult.OK Then sPath = fbd.SelectedPath Else sPath = ""
        fbd = Nothing

        Return sPath
    End Function

    Public Shared Function FileExists(ByVal FileFullPath As String) As Boolean
        Return File.Exists(FileFullPath)
    End Function
    ''' <summary>
    ''' A missing file reports a size of 0, not an error.
    ''' </summary>
    Public Shared Function FileSize(ByVal strFile As String) As Long
        Dim fi As System.IO.FileInfo = New System.IO.FileInfo(strFile)
        Dim lngFilesize As Long
        If fi.Exists Then lngFilesize = fi.Length Else lngFilesize = 0
        fi = Nothing
        Return lngFilesize
    End Function

    ''' <summary>
    ''' Any exception, such as an invalid path, yields "". With "\\srv\share\dir\f.txt", ServerShare
    ''' gives "\\srv\share", Server gives "srv" and FromDrive gives "\dir\f.txt". With "c:\x", Drive
    ''' gives "C:".
    ''' </summary>
    Public Shared Function PathPart(ByVal FileFullPath As String, Optional ByVal ppPart As PathParts = PathParts.Folder) As String
        Dim strResult As String = ""
        Dim fi As System.IO.FileInfo
        Dim intSlashAt As Integer

        Try
            fi = New System.IO.FileInfo(FileFullPath)

            Select Case ppPart
                Case PathParts.Folder : strResult = fi.DirectoryName
                Case PathParts.File : strResult = fi.Name
                Case PathParts.FileBase : strResult = fi.Name.Substring(0, fi.Name.Length - fi.Extension.Length)
                Case PathParts.FileExt : strResult = fi.Extension
                Case PathParts.Drive
                    ' The length test needs more than two characters, so a bare "C:" yields "".
                    If FileFullPath.Length > 2 AndAlso FileFullPath.Substring(1, 1) = ":" Then
                        strResult = FileFullPath.Substring(0, 2).ToUpper
                    Else
                        strResult = ""
                    End If
                Case PathParts.ServerShare
                    If FileFullPath.StartsWith("\\") And FileFullPath.Length > 3 Then
                        intSlashAt = FileFullPath.IndexOf("\", 2)
                        If intSlashAt = -1 OrElse FileFullPath.Length <= intSlashAt Then
                            strResult = ""
                        Else
                            ' The second separator ends the share name. Without one, the whole
                            ' path is the server and share.
                            intSlashAt = FileFullPath.IndexOf("\", intSlashAt + 1)
                            If intSlashAt = -1 Then strResult = FileFullPath Else strResult = FileFullPath.Substring(0, intSlashAt)
                        End If
                    Else
                        strResult = ""
                    End If
                Case PathParts.FromDrive
                    ' Returns the path after its drive or share prefix, and "" when the path has
                    ' neither prefix.
                    Dim strDrv As String = PathPart(FileFullPath, PathParts.Drive)
                    If strDrv = "" Then strDrv = PathPart(FileFullPath, PathParts.ServerShare)
                    If strDrv <> "" Then strResult = FileFullPath.Substring(strDrv.Length)
                Case PathParts.Server
                    If FileFullPath.StartsWith("\\") And FileFullPath.Length > 3 Then
                        intSlashAt = FileFullPath.IndexOf("\", 2)
                        If intSlashAt = -1 Then
                            strResult = ""
                        Else
                            strResult = FileFullPath.Substring(2, intSlashAt - 2)
                        End If
                    Else
                        strResult = ""
                    End If
            End Select

        Catch ex As Exception
            strResult = ""
        End Try

        Return strResult
    End Function

    Public Shared Function FolderExists(ByVal FolderPath As String) As Boolean
        If FolderPath = "" Then Return False
        Dim di As New System.IO.DirectoryInfo(FolderPath)
        Return di.Exists
    End Function

    ''' <summary>
    ''' CreateDirectory makes any missing parents and does nothing for a folder that exists. The
    ''' result is the outcome of a fresh existence check.
    ''' </summary>
    Public Shared Function FolderCreate(ByVal strFoldername As String) As Boolean
        ' This will create any intermediate subfolders needed
        Directory.CreateDirectory(strFoldername) '>saves some exception handling
        If FolderExists(strFoldername) Then Return True Else Return False
    End Function

    Public Shared Sub FileWrite(ByVal strFilename As String, ByVal strContents As String)
        ' File.CreateText overwrites any existing file and writes UTF-8.
        Dim sw As StreamWriter = File.CreateText(strFilename)
        sw.Write(strContents)
        sw.Close()
    End Sub

    ''' <summary>
    ''' Copies files into strDest, creating it if needed, and recurses into subfolders when bSubdirs
    ''' is set. A file is copied only when FileCompare reports a difference, so a repeated run
    ''' copies only new or changed files.
    ''' </summary>
    Public Shared Sub FolderCopy(ByVal strSource As String, ByVal strDest As String, Optional ByVal bSubdirs As Boolean = True)
        ' The separator is added here because the recursive call passes a subfolder target without
        ' one.
        If Not strDest.EndsWith(Path.DirectorySeparatorChar) Then strDest &= Path.DirectorySeparatorChar
        If Not Directory.Exists(strDest) Then Directory.CreateDirectory(strDest)
        Dim strTarget As String
        For Each strObject As String In Directory.GetFileSystemEntries(strSource)
            strTarget = strDest & System.IO.Path.GetFileName(strObject)
            If bSubdirs = True AndAlso Directory.Exists(strObject) Then FolderCopy(strObject, strTarget, bSubdirs)
            'above IS recursive
            If File.Exists(strObject) AndAlso Not FileCompare(strObject, strTarget) Then
                ' A read-only target would make the overwrite fail, so that attribute is cleared
                ' first.
                If File.Exists(strTarget) Then Attrib(strTarget, FileAttributes.ReadOnly, False)
                File.Copy(strObject, strTarget, True)
            End If
        Next
    End Sub

    Public Shared Sub FolderExplore(ByVal strFolder As String)
        If Not Directory.Exists(strFolder) Then MessageBox.Show("Couldn't find folder : " & strFolder) : Exit Sub
        Dim prc As New Process()
        With prc
            .StartInfo.FileName = "explorer.exe"
            .StartInfo.Arguments = strFolder
            .StartInfo.WindowStyle = ProcessWindowStyle.Normal
            .Start()
        End With
    End Sub

    ''' <summary>
    ''' Sets or clears filAttrib on strPath, then repeats it for every entry below a folder. Errors
    ''' are reported through lblStatus when one is given and otherwise ignored. Setting
    ''' lblStatus.Text to "STOP" stops the descent at the next folder.
    ''' </summary>
    Public Shared Sub Attrib(ByVal strPath As String, ByVal filAttrib As IO.FileAttributes, Optional ByVal bSetAttrib As Boolean = True, Optional ByRef lblStatus As System.Windows.Forms.Label = Nothing)
        Try
            ' adds/removes a file attrib
            Dim AttribOriginal As FileAttributes = File.GetAttributes(strPath)
            Dim AttribNew As FileAttributes
            If (AttribOriginal And filAttrib) > 0 Then
                If Not bSetAttrib Then
                    AttribNew = AttribOriginal And (Not filAttrib)
                    ' Clearing the last remaining attribute leaves 0, so Normal is written in its
                    ' place.
                    If AttribNew = 0 Then AttribNew = FileAttributes.Normal
                    Try
                        File.SetAttributes(strPath, AttribNew)
                    Catch ex As Exception
                        If Not lblStatus Is Nothing Then lblStatus.Text = "ERR setting attrib of : " & strPath : clsUtils.Wait(1)
                    End Try
                Else
                    ' already set, do nuffin
                End If
            Else
                If bSetAttrib Then
                    AttribNew = AttribOriginal Or filAttrib
                    Try
                        File.SetAttributes(strPath, AttribNew)
                    Catch ex As Exception
                        If Not lblStatus Is Nothing Then lblStatus.Text = "ERR setting attrib of : " & strPath : clsUtils.Wait(1)
                    End Try
                Else
                    ' already unset, do nuffin
                End If
            End If
            ' The attribute change above applies to the folder itself before the descent into its
            ' entries.
            If Directory.Exists(strPath) Then
                '>is folder
                If Not lblStatus Is Nothing Then
                    If lblStatus.Text = "STOP" Then Exit Sub
                    lblStatus.Text = strPath
                End If
                For Each strThing As String In Directory.GetFileSystemEntries(strPath)
                    Attrib(strThing, filAttrib, bSetAttrib, lblStatus)
                Next
            End If
        Catch ex As Exception
            If Not lblStatus Is Nothing Then lblStatus.Text = "ERR unexpected for : " & strPath & "'" & ex.ToString : clsUtils.Wait(1)
        End Try
    End Sub

    Public Shared Function FileSame(ByVal strSource As String, ByVal strTarget As String) As Boolean
        Return FileCompare(strSource, strTarget)
    End Function
    ''' <summary>
    ''' Two files count as equal when both exist and have the same size and the same UTC last-write
    ''' time. The contents are never read, and a missing file on either side gives False.
    ''' </summary>
    Public Shared Function FileCompare(ByVal strSource As String, ByVal strTarget As String) As Boolean
        Dim pbOk As Boolean = False
        If Not File.Exists(strSource) Or Not File.Exists(strTarget) Then
            pbOk = False
        ElseIf FileSize(strSource) = FileSize(strTarget) Then
            If File.GetLastWriteTimeUtc(strSource) = File.GetLastWriteTimeUtc(strTarget) Then
                pbOk = True
            Else
                pbOk = False
            End If
        End If
        Return pbOk
    End Function
    ''' <summary>
    ''' Copies in 1 MB chunks and moves the bar from 0 to 100 as bytes are written. DoEvents keeps
    ''' the form responsive, so the user can write "STOP" into lblStatus to end the copy early. A
    ''' numeric lblStatus text is read as a running total and grows by each chunk, so one label can
    ''' count bytes across several calls.
    ''' </summary>
    Public Shared Sub FileCopyWithProgress(ByVal strSource As String, ByVal strTarget As String, ByVal pbarProgress As ProgressBar, Optional ByVal lblStatus As Label = Nothing)
        Dim chnk() As Byte = New Byte((1024 * 1024) - 1) {} ' the file is copied in chunks of 1Meg
        pbarProgress.Minimum = 0
        pbarProgress.Maximum = 100
        pbarProgress.Value = 0
        Application.DoEvents()
        ' Create file, set same datetime as source file
        File.Create(strTarget).Close()
        ' File.Create leaves the target empty, so the OpenOrCreate stream below writes into an
        ' empty file.
        File.SetLastWriteTimeUtc(strTarget, File.GetLastWriteTimeUtc(strSource))
        Dim chnk_len As Integer, fs_howmuchread As Long, status_total_read As Long
        Dim filesize As Long = clsFileUtils.FileSize(strSource)
        ' The source is opened for reading only, so a read-only file or one another reader holds
        ' can be copied. Using closes both files, also when a read or write fails.
        Using fs_from As FileStream = New FileStream(strSource, FileMode.Open, FileAccess.Read), fs_to As FileStream = New FileStream(strTarget, FileMode.OpenOrCreate)
            If Not lblStatus Is Nothing AndAlso IsNumeric(lblStatus.Text) Then status_total_read = CLng(lblStatus.Text)
            Do
                chnk_len = fs_from.Read(chnk, 0, chnk.Length)
                If chnk_len > 0 Then
                    fs_to.Write(chnk, 0, chnk_len)
                    fs_howmuchread += chnk_len
                    ' The percentage is taken from bytes written against the source size read
                    ' before the copy began.
                    clsUtils.ProgressBarSetValueSafely(pbarProgress, CInt(Fix(clsUtils.PercentOf100(fs_howmuchread, filesize))))
                    System.Windows.Forms.Application.DoEvents()
                    If Not lblStatus Is Nothing Then
                        If lblStatus.Text = "STOP" Then Exit Do
                        status_total_read += chnk_len
                        lblStatus.Text = CStr(status_total_read)
                    End If
                End If
            Loop Until chnk_len = 0
            fs_to.Flush()
        End Using
        chnk = Nothing
        ' Writing changes the target's last-write time, so the source time is set again here.
        ' FileCompare then treats the copy as equal to its source.
        File.SetLastWriteTimeUtc(strTarget, File.GetLastWriteTimeUtc(strSource))
    End Sub

    ''' <summary>
    ''' Reads the whole file with the system default encoding. By default each CRLF becomes
    ''' "&lt;br&gt;", and an empty strFind skips the replacement. A missing file returns a message
    ''' string and raises no error.
    ''' </summary>
    Public Shared Function ReadTextFileIntoString(ByVal strFile As String, Optional ByVal strFind As String = vbCrLf, Optional ByVal strRepl As String = "<br>") As String
        If New IO.FileInfo(strFile).Exists Then
            Dim sr As New IO.StreamReader(strFile, System.Text.Encoding.Default)
            Dim strContents As String = sr.ReadToEnd()
            sr.Close()
            If strFind <> "" Then strContents = Replace(strContents, strFind, strRepl)
            Return strContents
        Else
            Return "Couldn't find file '" & strFile & "'"
        End If
    End Function

    Public Shared Sub WriteTextFileFromString(ByVal strFile As String, ByVal strContents As String)
        ' False for append means an existing file is overwritten.
        Dim swo As New IO.StreamWriter(strFile, False, System.Text.Encoding.Default) ' overwrite
        swo.Write(strContents)
        swo.Close()
    End Sub

    ''' <summary>
    ''' Lists the files matching strFileSpec, the files of each folder before those of its
    ''' subfolders. intMaxDepth 0 stays in strFolder, 1 adds its direct subfolders, and -1 has no
    ''' limit. With bFullpaths False, the length of strFolder plus one separator is cut from each
    ''' entry, so strFolder should have no trailing separator.
    ''' </summary>
    Public Shared Function FolderToArray(ByVal strFolder As String, Optional ByVal strFileSpec As String = "*.*", Optional ByVal intMaxDepth As Integer = -1, Optional bFullpaths As Boolean = True) As String()
        'intDepth:=-1 = unlimited recursion
        Dim di As New IO.DirectoryInfo(strFolder)
        Dim aryResult() As String = {}
        If di.Exists Then FolderToArrayAppend(strFolder, aryResult, strFileSpec, intMaxDepth, 0)
        If Not bFullpaths Then
            For i As Integer = 0 To aryResult.Length - 1
                aryResult(i) = aryResult(i).Substring(strFolder.Length + 1)
            Next i
        End If
        Return aryResult
    End Function
    Private Shared Sub FolderToArrayAppend(ByVal strFolder As String, ByRef strList() As String, ByVal strFileSpec As String, ByRef intMaxDepth As Integer, ByVal intDepthCurr As Integer)
        'append the just the files for the current folder and then
        '  cycle through any subfolders recursively
        Dim strFiles() As String = Directory.GetFiles(strFolder, strFileSpec)
        ' The array grows by one ReDim per folder that has matches, and new names go after the
        ' entries already present.
        Dim intOffset As Integer = If(strList Is Nothing, 0, strList.Length)
        If strFiles.Length > 0 Then
            ReDim Preserve strList(intOffset + strFiles.Length - 1)
            For Each strFile As String In strFiles
                strList(intOffset) = strFile
                intOffset += 1
            Next
        End If
        ' From depth 0 with intMaxDepth 1, the subfolders are visited at depth 1, and there 1 < 1
        ' stops the descent.
        If intDepthCurr < intMaxDepth Or intMaxDepth = -1 Then
            For Each strSubFolder As String In Directory.GetDirectories(strFolder)
                FolderToArrayAppend(strSubFolder, strList, strFileSpec, intMaxDepth, intDepthCurr + 1)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Builds a path that does not exist yet by adding or raising a two-digit suffix after
    ''' strVerText. For "report.txt", if it exists, "report_v01.txt" and then "report_v02.txt" are
    ''' tried. For "report_v03.txt", trying starts at "report_v04.txt".
    ''' </summary>
    Public Shared Function FileUniqueName(ByVal strFilepath As String, Optional strVerText As String = "_v") As String
        'Return a unique directory + filename from the current one
        'By adding a version suffix
        'THREADING:  This method is NOT thread-safe. If you are
        '  multithreading you had better lock on calling this to
        '  prevent collisions. Alternatively, rewrite to use
        '  Threading.Interlocked.Increment
        Dim strFolder As String = PathPart(strFilepath, PathParts.Folder)
        Dim strFilename As String = PathPart(strFilepath, PathParts.FileBase)
        Dim strFileExt As String = PathPart(strFilepath, PathParts.FileExt)
        Dim intIndex As Integer = 1
        Dim intAt As Integer, strCurVer As String = ""

        intAt = strFilename.LastIndexOf(strVerText)
        If intAt <> -1 Then
            ' Only the last occurrence of strVerText is taken as the version suffix.
            strCurVer = strFilename.Substring(intAt)
            strFilename = strFilename.Substring(0, intAt)
            If strCurVer.Length > strVerText.Length Then
                Dim strPotNumers As String = strCurVer.Substring(strVerText.Length)
                If IsNumeric(strPotNumers) Then
                    intIndex = Convert.ToInt32(strPotNumers) + 1
                    If intIndex < 1 Then intIndex = 1
                    strCurVer = strVerText & Format(intIndex, "00")
                Else
                    ' NOT numeric - A legit part of the filename!
                    strFilename = PathPart(strFilepath, PathParts.FileBase)
                    strCurVer = ""
                End If
            End If
        End If

        Dim blnDone As Boolean = False, strNewFilepath As String = ""
        Do Until blnDone
            ' The folder comes from PathPart, which drops any trailing separator, so one is added
            ' here.
            strNewFilepath = strFolder & "\" & strFilename & strCurVer & strFileExt
            If File.Exists(strNewFilepath) Then
                strCurVer = strVerText & Format(intIndex, "00")
                intIndex += 1
            Else
                blnDone = True
            End If
        Loop
        Return strNewFilepath
    End Function

    Public Shared Function UserAppDataPathWithoutVer() As String
        ' Application.UserAppDataPath ends in a version folder, so its parent stays the same
        ' across versions.
        Return PathPart(Application.UserAppDataPath, PathParts.Folder)
    End Function

    ''' <summary>
    ''' Returns a folder named after the assembly under the all-users application data folder. Users
    ''' get shared access only at the moment the folder is first created.
    ''' </summary>
    Public Shared Function CommonDataPath() As String
        Dim strAppdata As String = ""
        strAppdata = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData)
        strAppdata = Path.Combine(strAppdata, My.Application.Info.AssemblyName)
        If Not Directory.Exists(strAppdata) Then ShareAllUsers(Directory.CreateDirectory(strAppdata))
        Return strAppdata
    End Function

    Public Shared Sub ShareAllUsers(ByVal diFolder As IO.DirectoryInfo)
        Dim si As SecurityIdentifier = New SecurityIdentifier(WellKnownSidType.BuiltinUsersSid, Nothing)
        Dim ds As DirectorySecurity = diFolder.GetAccessControl
        ' Grants built-in Users Modify rights, inherited by subfolders and files. InheritOnly
        ' applies the rule to those children and not to the folder itself.
        Dim fsar As AccessRule = New FileSystemAccessRule(si, FileSystemRights.Modify, Security.AccessControl.InheritanceFlags.ContainerInherit Or Security.AccessControl.InheritanceFlags.ObjectInherit, PropagationFlags.InheritOnly, AccessControlType.Allow)
        Dim blnModified As Boolean
        ' The rule is merged into the folder's existing rules and takes effect only when
        ' SetAccessControl writes them back.
        ds.ModifyAccessRule(AccessControlModification.Add, fsar, blnModified)
        diFolder.SetAccessControl(ds)
    End Sub

End Class
