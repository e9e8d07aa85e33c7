Option Explicit On
Imports Microsoft.Win32

''' <summary>
''' Shared helpers that only read the registry. Keys are opened with OpenSubKey and values with
''' GetValue, and nothing is written.
''' </summary>
Public Class clsRegistry
    'Returns if a particular value exists within a particular registry key
    Public Shared Function RegValueExists(ByVal regKey As RegistryKey, ByVal strValue As String, Optional ByRef strValueType As String = "") As Boolean
        Dim obj As Object

        ' GetValue returns Nothing for a missing value, so a value that exists but holds an empty
        ' string still counts as present. regKey must not be Nothing.
        obj = regKey.GetValue(strValue)
        If obj Is Nothing Then
            RegValueExists = False
            Exit Function
        End If
        ' Set only when the value exists, to the full .NET type name, such as System.String or
        ' System.Byte[].
        strValueType = obj.GetType.ToString()
        RegValueExists = True
    End Function

    Public Shared Function RegKeyExists(ByVal strKeyname As String, Optional ByVal strMainKey As String = "CURRENT_USER") As Boolean
        Dim key As RegistryKey = Nothing

        ' Only these three names are recognised. "CURRENT_USER" and any other or misspelt name
        ' fall back to HKEY_CURRENT_USER.
        Select Case strMainKey
            Case "LOCAL_MACHINE"
                key = Registry.LocalMachine.OpenSubKey(strKeyname)
            Case "CLASSES_ROOT"
                key = Registry.ClassesRoot.OpenSubKey(strKeyname)
            Case "CURRENT_CONFIG"
                key = Registry.CurrentConfig.OpenSubKey(strKeyname)
            Case Else
                key = Registry.CurrentUser.OpenSubKey(strKeyname)
        End Select

        RegKeyExists = Not (key Is Nothing)
        If key IsNot Nothing Then key.Close()

    End Function
    ''' <summary>
    ''' Returns the count in element 0, followed by one name|location entry per service whose
    ''' display name starts with MSUPST MS or MSPST MS.
    ''' </summary>
    Public Shared Function OutlookPSTFiles2(Optional ByVal strProfile As String = "") As String()
        '
        ' Enumerate all PST files in a profile. Profile can be specified by name, e.g. Outlook; if omitted, this function opens the most recently
        ' used profile. The name and location of the PST files are returned as a string array holding
        ' the name of the PST file and the pathname as name|location
        '
        Dim strResult(0) As String, strDisplayName As String, k As RegistryKey, strPSTFileName As String, strPSTFileLocation As String
        Dim abValue() As Byte, strProfileKey As String, strOutlookVer As String

        strOutlookVer = OutlookMajorVer()
        ' OutlookMajorVer returns an empty string when Outlook is not registered, which Val reads
        ' as 0, so only the older key is looked at. Versions below 15 keep profiles under
        ' Windows Messaging Subsystem and later ones under the versioned Office key: 16 gives
        ' Office\16.0\Outlook\Profiles.
        If Val(strOutlookVer) < 15 Then
            strProfileKey = "Software\Microsoft\Windows NT\CurrentVersion\Windows Messaging Subsystem\Profiles"
        Else
            strProfileKey = "Software\Microsoft\Office\" & strOutlookVer & ".0\Outlook\Profiles"
        End If
        k = Registry.CurrentUser.OpenSubKey(strProfileKey)
        If Not k Is Nothing Then
            ' A missing DefaultProfile yields Nothing, which VB compares equal to "". The next
            ' test then skips the whole lookup, and only the count element is returned.
            If strProfile = "" Then strProfile = k.GetValue("DefaultProfile")
            '
            ' Open the most recently used profile
            '
            If strProfile <> "" Then
                k = k.OpenSubKey(strProfile & "\9207f3e0a3b11019908b08002b2a56c2")
                If Not k Is Nothing Then
                    Dim abArray() As Byte = k.GetValue("01023d00")
                    Dim nIndex As Integer, strSubkey As String, strSubKeyPath As String

                    strSubKeyPath = strProfileKey & "\" & strProfile
                    ' Each 16-byte block is one GUID, rendered as a hex string naming a sibling
                    ' subkey of the profile. A 48-byte value gives indices 0 to 2, and trailing
                    ' bytes short of a full block are ignored. The value 01023d00 must be present,
                    ' since Nothing has no Length.
                    For nIndex = 0 To Int(abArray.Length / 16) - 1
                        '
                        ' Extract each GUID and check its values: there are several subkeys for Mail services,
                        ' PST files have a name and a location. It appears that PST files can have the value
                        ' 001f3d09 or the value 001e3d09 containing their display names respectively
                        ' by the value 001f3001 (in Unicode) or 001e3001 (in ASCII) containing their name and
                        ' as values 001f6700 or 001e6700 holding their location.
                        '
                        strSubkey = clsUtils.ByteArrayToHexString(abArray, nIndex * 16, 16)
                        If strSubkey <> "" Then
                            ' Each GUID key is opened by its full path from HKEY_CURRENT_USER, so
                            ' reusing k does not depend on the key opened before.
                            k = Registry.CurrentUser.OpenSubKey(strSubKeyPath & "\" & strSubkey)
                            If Not k Is Nothing Then
                                If RegValueExists(k, "001f3d09") Then
                                    abValue = k.GetValue("001f3d09")
                                    ' The 001f form is read as bytes and decoded as UTF-16, while
                                    ' the 001e form is read directly as a string.
                                    strSubkey = clsUtils.RemoveNull(System.Text.Encoding.Unicode.GetString(abValue))
                                ElseIf RegValueExists(k, "001e3d09") Then
                                    strSubkey = k.GetValue("001e3d09")
                                End If
                                ' If neither display-name value exists, strSubkey still holds the
                                ' hex key name, which never starts with these prefixes, so the
                                ' service is skipped.
                                If (strSubkey.StartsWith("MSUPST MS")) Or (strSubkey.StartsWith("MSPST MS")) Then
                                    If RegValueExists(k, "001f3001") Then
                                        abValue = k.GetValue("001f3001")
                                        strSubkey = clsUtils.RemoveNull(System.Text.Encoding.Unicode.GetString(abValue))
                                    ElseIf RegValueExists(k, "001e3001") Then
                                        strSubkey = k.GetValue("001e3001")
                                    End If
                                    ' When no name value exists, the name falls back to the
                                    ' display name read above. Likewise the location below falls
                                    ' back to this name.
                                    strPSTFileName = strSubkey
                                    If RegValueExists(k, "001f6700") Then
                                        abValue = k.GetValue("001f6700")
                                        strSubkey = clsUtils.RemoveNull(System.Text.Encoding.Unicode.GetString(abValue))
                                    ElseIf RegValueExists(k, "001e6700") Then
                                        strSubkey = k.GetValue("001e6700")
                                    End If
                                    strPSTFileLocation = strPSTFileName & "|" & strSubkey
                                    ReDim Preserve strResult(UBound(strResult) + 1)
                                    strResult(UBound(strResult)) = strPSTFileLocation
                                End If
                                k.Close()
                            End If
                        End If
                    Next
                End If
            End If
        End If

        ' Element 0 holds the number of entries that follow, as a string. Two PST files give {"2",
        ' "name|path", "name|path"}; with none found the array is {"0"}.
        strResult(0) = UBound(strResult)
        OutlookPSTFiles2 = strResult

    End Function
    Public Shared Function OutlookPSTFiles(Optional ByVal strProfile As String = "") As String()
        '
        ' Enumerate all PST files in a profile. Profile can be specified by name, e.g. Outlook; if omitted, this function opens the most recently
        ' used profile. The name and location of the PST files are returned as a string array holding
        ' the name of the PST file and the pathname as (name,location)
        '
        Dim strResult(0) As String, strDisplayName As String, k As RegistryKey, strPSTFileName As String, strPSTFileLocation As String
        Dim abValue() As Byte, strProfileKey As String, strOutlookVer As String

        strOutlookVer = OutlookMajorVer()
        If Val(strOutlookVer) < 15 Then
            strProfileKey = "Software\Microsoft\Windows NT\CurrentVersion\Windows Messaging Subsystem\Profiles"
        Else
            strProfileKey = "Software\Microsoft\Office\" & strOutlookVer & ".0\Outlook\Profiles"
        End If
        k = Registry.CurrentUser.OpenSubKey(strProfileKey)
        If Not k Is Nothing Then
            If strProfile = "" Then strProfile = k.GetValue("DefaultProfile")
            '
            ' Open the most recently used profile
            '
            If strProfile <> "" Then
                k = k.OpenSubKey(strProfile & "\9207f3e0a3b11019908b08002b2a56c2")
                If Not k Is Nothing Then
                    Dim abArray() As Byte = k.GetValue("01023d00")
                    Dim nIndex As Integer, strSubkey As String, strSubKeyPath As String

                    strSubKeyPath = strProfileKey & "\" & strProfile
                    For nIndex = 0 To Int(abArray.Length / 16) - 1
                        '
                        ' Extract each GUID and check its values: there are several subkeys for Mail services,
                        ' PST files have a name and a location. It appears that PST files can have the value
                        ' 001f3d09 or the value 001e3d09 containing their display names respectively
                        ' by the value 001f3001 (in Unicode) or 001e3001 (in ASCII) containing their name and
                        ' as values 001f6700 or 001e6700 holding their location.
                        '
                        strSubkey = clsUtils.ByteArrayToHexString(abArray, nIndex * 16, 16)
                        If strSubkey <> "" Then
                            k = Registry.CurrentUser.OpenSubKey(strSubKeyPath & "\" & strSubkey)
                            If Not k Is Nothing Then
                                If RegValueExists(k, "001f3d09") Then
                                    abValue = k.GetValue("001f3d09")
                                    strSubkey = clsUtils.RemoveNull(System.Text.Encoding.Unicode.GetString(abValue))
                                ElseIf RegValueExists(k, "001e3d09") Then
                                    strSubkey = k.GetValue("001e3d09")
                                End If
                                If (strSubkey.StartsWith("MSUPST MS")) Or (strSubkey.StartsWith("MSPST MS")) Then
                                    If RegValueExists(k, "001f3001") Then
                                        abValue = k.GetValue("001f3001")
                                        strSubkey = clsUtils.RemoveNull(System.Text.Encoding.Unicode.GetString(abValue))
                                    ElseIf RegValueExists(k, "001e3001") Then
                                        strSubkey = k.GetValue("001e3001")
                                    End If
                                    strPSTFileName = strSubkey
                                    If RegValueExists(k, "001f6700") Then
                                        abValue = k.GetValue("001f6700")
                                        strSubkey = clsUtils.RemoveNull(System.Text.Encoding.Unicode.GetString(abValue))
                                    ElseIf RegValueExists(k, "001e6700") Then
                                        strSubkey = k.GetValue("001e6700")
                                    End If
                                    strPSTFileLocation = strPSTFileName & "," & strSubkey
                                    ReDim Preserve strResult(UBound(strResult) + 1)
                                    strResult(UBound(strResult)) = strPSTFileLocation
                                End If
                                k.Close()
                            End If
                        End If
                    Next
                End If
            End If
        End If

        ' Unlike OutlookPSTFiles2, element 0 is left unset, so callers start reading at index 1.
        ' Entries are joined with a comma instead of a pipe.
        OutlookPSTFiles = strResult

    End Function
    ''' <summary>
    ''' Returns the count in element 0, followed by one element per subkey of the profile.
    ''' </summary>
    Public Shared Function OutlookServices(Optional ByVal strProfile As String = "") As String()
        '
        ' Enumerate all mail providers configured on a particular Outlook profile. There are more subkeys
        ' than the services GUIDs under the Outlook profile: these service vendor names are extracted, as
        ' are PST file names and locations and store the results into a vertical array starting with
        ' the count of services
        '
        Dim strResult(0) As String, strValueContents As String, k As RegistryKey, strOut As String
        Dim abValue() As Byte, strProfileKey As String, nWhere As Integer, strOutlookVer As String
        '
        ' Get a list of GUIDs corresponding to services and remove duplicates
        '
        Dim aNoDupServices As New Dictionary(Of String, String)
        strOutlookVer = OutlookMajorVer()
        If Val(strOutlookVer) < 15 Then
            strProfileKey = "Software\Microsoft\Windows NT\CurrentVersion\Windows Messaging Subsystem\Profiles"
        Else
            strProfileKey = "Software\Microsoft\Office\" & strOutlookVer & ".0\Outlook\Profiles"
        End If
        k = Registry.CurrentUser.OpenSubKey(strProfileKey)
        If Not k Is Nothing Then
            '
            ' Open the most recently used profile
            '
            Dim nCnt As Integer, skVendor As RegistryKey, strService As String, strSvc As String
            If strProfile = "" Then strProfile = k.GetValue("DefaultProfile")
            strService = ""
            strSvc = strProfileKey & "\" & strProfile
            If strProfile <> "" Then
                Dim abGUIDs() As Byte, nIndex As Integer, strNoDupSvc As String
                k = k.OpenSubKey(strProfile & "\9207f3e0a3b11019908b08002b2a56c2") ' Service providers information
                If Not k Is Nothing Then
                    abGUIDs = k.GetValue("01023d00")
                    For nIndex = 0 To Int(abGUIDs.Length / 16) - 1
                        strOut = clsUtils.ByteArrayToHexString(abGUIDs, nIndex * 16, 16)
                        If strOut <> "" Then
                            strService = strOut
                            ' Keys are stored lower-case to match the lower-cased subkey names
                            ' below. Dictionary.Add throws if the same GUID occurs twice in the
                            ' list.
                            aNoDupServices.Add(strService.ToLower, strProfile)
                        End If
                    Next
                End If

                ' The profile key itself must exist here, since its subkeys are enumerated without
                ' a Nothing check.
                skVendor = Registry.CurrentUser.OpenSubKey(strSvc)
                nIndex = 0
                ' This walks every subkey of the profile, not only the GUIDs listed in 01023d00,
                ' so subkeys that are not services also produce an element.
                For Each strNoDupSvc In skVendor.GetSubKeyNames()
                    strNoDupSvc = strNoDupSvc.ToLower()
                    nIndex += 1
                    k = Registry.CurrentUser.OpenSubKey(strSvc & "\" & strNoDupSvc)
                    strValueContents = ""
                    ' The type comes from the first of these values present. 001f3001 alone marks
                    ' an account-settings entry, and a subkey with none of them ends in the
                    ' unknown-service branch.
                    If RegValueExists(k, "001f3d09") Then
                        abValue = k.GetValue("001f3d09")
                        strValueContents = clsUtils.RemoveNull(System.Text.Encoding.Unicode.GetString(abValue))
                    ElseIf RegValueExists(k, "001e3d09") Then
                        strValueContents = k.GetValue("001e3d09")
                    ElseIf RegValueExists(k, "001e300a") Then
                        strValueContents = k.GetValue("001e300a")
                    ElseIf RegValueExists(k, "001f3001") Then
                        strValueContents = "AccountSettings"
                    End If
                    Dim strPSTFileName As String = "", strPSTFileLocation As String = ""
                    strOut = ""
                    nWhere = 0
                    If strValueContents = "MSEMS" Or strValueContents = "AccountSettings" Then
                        ' Mail services
                        If RegValueExists(k, "001f3001") Then
                            abValue = k.GetValue("001f3001")
                            strOut = clsUtils.RemoveNull(System.Text.Encoding.Unicode.GetString(abValue))
                        End If
                    ElseIf strValueContents = "EMSMDB.DLL" Then
                        ' Exchange servers information
                        If RegValueExists(k, "01020fff") Then
                            abValue = k.GetValue("01020fff")
                            nWhere = 63
                            ' Decoding starts at byte 63 of the binary value and runs to its end
                            ' in the system default code page, so the value must be at least 63
                            ' bytes long or GetString throws.
                            strOut = clsUtils.RemoveNull(System.Text.Encoding.Default.GetString(abValue, nWhere, abValue.Length - nWhere))
                        End If
                    ElseIf strValueContents.StartsWith("MSUPST MS") Or strValueContents.StartsWith("MSPST MS") Then
                        ' PST Files names and locations
                        If RegValueExists(k, "001f3001") Then
                            abValue = k.GetValue("001f3001")
                            strOut = clsUtils.RemoveNull(System.Text.Encoding.Unicode.GetString(abValue))
                        ElseIf RegValueExists(k, "001e3001") Then
                            strOut = k.GetValue("001e3001")
                        End If
                        strPSTFileName = strOut
                        If RegValueExists(k, "001f6700") Then
                            abValue = k.GetValue("001f6700")
                            strOut = clsUtils.RemoveNull(System.Text.Encoding.Unicode.GetString(abValue))
                        ElseIf RegValueExists(k, "001e6700") Then
                            strOut = k.GetValue("001e6700")
                        End If
                        strPSTFileLocation = strPSTFileName & "|" & strOut
                    Else
                        strOut = "Unknown service " & CStr(k.SubKeyCount) & " subkeys, " & CStr(k.ValueCount) & " subvalues"
                    End If
                    If aNoDupServices.ContainsKey(strNoDupSvc) Then strNoDupSvc = "*" & strNoDupSvc
                    ReDim Preserve strResult(UBound(strResult) + 1)
                    ' Exactly one element is added per subkey: its name, starred when it is a listed
                    ' service, then name|location for a PST file, else what was read above.
                    strResult(UBound(strResult)) = strNoDupSvc & "|" & If(strPSTFileLocation <> "", strPSTFileLocation, strOut)
                    k.Close()
                Next
                skVendor.Close()
            End If
        End If

        strResult(0) = UBound(strResult)
        OutlookServices = strResult

    End Function
    Public Shared Function OutlookServices2(Optional ByVal strProfile As String = "") As String()
        '
        ' Get a list of mail services configured on a profile. Profile can be 
        ' specified; if blank, the most recently used profile is used.
        '
        Dim strResult(0) As String, strDisplayName As String, k As RegistryKey
        Dim abValue() As Byte, strProfileKey As String, strOutlookVer As String
        Dim strServiceType As String, strPSTFilePath As String

        strOutlookVer = OutlookMajorVer()
        If Val(strOutlookVer) < 15 Then
            strProfileKey = "Software\Microsoft\Windows NT\CurrentVersion\Windows Messaging Subsystem\Profiles"
        Else
            strProfileKey = "Software\Microsoft\Office\" & strOutlookVer & ".0\Outlook\Profiles"
        End If
        k = Registry.CurrentUser.OpenSubKey(strProfileKey)
        If Not k Is Nothing Then
            If strProfile = "" Then strProfile = k.GetValue("DefaultProfile")
            '
            ' Open the most recently used profile
            '
            If strProfile <> "" Then
                k = k.OpenSubKey(strProfile & "\9207f3e0a3b11019908b08002b2a56c2")
                If Not k Is Nothing Then
                    Dim abArray() As Byte = k.GetValue("01023d00")
                    Dim nIndex As Integer, strSubkey As String, strSubKeyPath As String

                    strSubKeyPath = strProfileKey & "\" & strProfile
                    For nIndex = 0 To Int(abArray.Length / 16) - 1
                        '
                        ' Extract each GUID and check its values
                        '
                        strSubkey = clsUtils.ByteArrayToHexString(abArray, nIndex * 16, 16)
                        If strSubkey <> "" Then
                            k = Registry.CurrentUser.OpenSubKey(strSubKeyPath & "\" & strSubkey)
                            If Not k Is Nothing Then
                                If RegValueExists(k, "001f3d09") Then
                                    abValue = k.GetValue("001f3d09")
                                    strSubkey = clsUtils.RemoveNull(System.Text.Encoding.Unicode.GetString(abValue))
                                ElseIf RegValueExists(k, "001e3d09") Then
                                    strSubkey = k.GetValue("001e3d09")
                                End If
                                strServiceType = strSubkey
                                strDisplayName = "(na)" : strPSTFilePath = "(na)"
                                Select Case strServiceType
                                    ' Matching here is exact, whereas the PST functions accept any
                                    ' display name that starts with these strings.
                                    Case "MSUPST MS", "MSPST MS"
                                        ' PST File
                                        strServiceType = "PST"
                                        If RegValueExists(k, "001f3001") Then
                                            abValue = k.GetValue("001f3001")
                                            strSubkey = clsUtils.RemoveNull(System.Text.Encoding.Unicode.GetString(abValue))
                                        ElseIf RegValueExists(k, "001e3001") Then
                                            strSubkey = k.GetValue("001e3001")
                                        End If
                                        strDisplayName = strSubkey
                                        If RegValueExists(k, "001f6700") Then
                                            abValue = k.GetValue("001f6700")
                                            strSubkey = clsUtils.RemoveNull(System.Text.Encoding.Unicode.GetString(abValue))
                                        ElseIf RegValueExists(k, "001e6700") Then
                                            strSubkey = k.GetValue("001e6700")
                                        End If
                                        strPSTFilePath = strSubkey
                                    Case "MSEMS"
                                        ' Exchange mailbox
                                        strServiceType = "EXC"
                                        If RegValueExists(k, "0003660a") Then
                                            abValue = k.GetValue("0003660a")
                                            ' Only the first byte of the binary value decides the
                                            ' kind: 1 gives EX1 and any other value gives EX2.
                                            strSubkey = CStr(abValue(0))
                                            If strSubkey = "1" Then strServiceType = "EX1" Else strServiceType = "EX2"
                                        End If
                                        If RegValueExists(k, "001f3001") Then
                                            abValue = k.GetValue("001f3001")
                                            strSubkey = clsUtils.RemoveNull(System.Text.Encoding.Unicode.GetString(abValue))
                                        ElseIf RegValueExists(k, "001e3001") Then
                                            strSubkey = k.GetValue("001e3001")
                                        End If
                                        strDisplayName = strSubkey
                                        If RegValueExists(k, "001e660b") Then
                                            strPSTFilePath = k.GetValue("001e660b")
                                        End If
                                    Case Else
                                        ' Unrecognised services keep their display name in the
                                        ' third field, or the hex key name when no display name
                                        ' was found, with "(na)" as the type.
                                        strPSTFilePath = strServiceType
                                        strServiceType = "(na)"
                                End Select
                                ReDim Preserve strResult(UBound(strResult) + 1)
                                ' Each entry is type|display name|path, such as PST|name|location,
                                ' or EX1|name|value of 001e660b for an Exchange mailbox.
                                strResult(UBound(strResult)) = strServiceType & "|" & strDisplayName & "|" & strPSTFilePath
                                k.Close()
                            End If
                        End If
                    Next
                End If
            End If
        End If
        ' As in OutlookPSTFiles2, element 0 carries the entry count.
        strResult(0) = UBound(strResult)
        OutlookServices2 = strResult

    End Function
    Public Shared Function OutlookMajorVer() As String
        '
        ' Corresponds to the value for the HKCR\Outlook.Application\CurVer
        ' e.g. Outlook.Application.14; returns 14
        '
        Dim strValue As String = ""
        Dim k As RegistryKey = Nothing
        Dim strKeyPath As String

        strKeyPath = "Outlook.Application\CurVer"
        k = Registry.ClassesRoot.OpenSubKey(strKeyPath)
        If Not k Is Nothing Then
            ' The default value is the current ProgID, such as Outlook.Application.16, from which
            ' the trailing number is returned. With the key missing, the result is an empty
            ' string.
            strValue = k.GetValue("")
            strValue = clsStringUtils.SplitAtString(strValue, ".", False, True)
            k.Close()
        End If

        OutlookMajorVer = strValue
    End Function
    Public Shared Function OutlookIs64Bit() As Boolean
        '
        ' Crude way to find out if Outlook is 32-bit or 64-bit; whether the value
        ' of the bitness key is "x86" or "x64". This is a far easier way than
        ' checking for the current OS bitness
        '
        Dim strValue As String = "32"
        Dim k As RegistryKey = Nothing
        Dim strKeyPath As String

        ' With Outlook not registered, this path becomes Office\.0\Outlook, which does not exist,
        ' so the function returns False.
        strKeyPath = "SOFTWARE\Microsoft\Office\" & OutlookMajorVer() & ".0\Outlook"
        k = Registry.LocalMachine.OpenSubKey(strKeyPath)
        If Not k Is Nothing Then
            ' A missing Bitness value yields Nothing, and any value other than x64 also ends as
            ' not 64-bit.
            strValue = k.GetValue("Bitness")
            Select Case strValue
                Case "x86"
                    strValue = "32"
                Case "x64"
                    strValue = "64"
            End Select
        End If

        OutlookIs64Bit = strValue = "64"
    End Function
    Public Shared Function OutlookDefaultArchiveLocation() As String
        '
        ' Find the default archive filename if configured
        '
        Dim strValue As String = ""
        Dim k As RegistryKey = Nothing
        Dim strProfilePath As String
        Dim strOutlookVer As String

        strOutlookVer = OutlookMajorVer()
        If Val(strOutlookVer) < 15 Then
            strProfilePath = "Software\Microsoft\Windows NT\CurrentVersion\Windows Messaging Subsystem\Profiles"
        Else
            strProfilePath = "Software\Microsoft\Office\" & strOutlookVer & ".0\Outlook\Profiles"
        End If

        k = Registry.CurrentUser.OpenSubKey(strProfilePath, False)
        If Not k Is Nothing Then
            Dim strProfile As String, objValue() As Byte

            ' Always the default profile, since this function takes no profile argument. It
            ' returns an empty string when any key or value along the way is missing.
            strProfile = k.GetValue("DefaultProfile")
            If strProfile <> "" Then
                k = k.OpenSubKey(strProfile & "\0a0d020000000000c000000000000046")
                If Not k Is Nothing Then
                    ' The value is read as raw bytes and decoded as UTF-16 below.
                    objValue = k.GetValue("001f0324")
                    If objValue IsNot Nothing Then
                        strValue = clsUtils.RemoveNull(System.Text.Encoding.Unicode.GetString(objValue))
                    End If
                    k.Close()
                End If
            End If
        End If

        OutlookDefaultArchiveLocation = strValue
    End Function
    Public Shared Function IsAppInstalled(Optional strAppname As String = "Outlook") As Boolean
        ' ".application" is appended to the name, so Outlook becomes Outlook.application under
        ' HKEY_CLASSES_ROOT. Registry key names are case-insensitive, so this matches
        ' Outlook.Application.
        Return Not Registry.ClassesRoot.OpenSubKey(strAppname & ".application") Is Nothing
    End Function
End Class
