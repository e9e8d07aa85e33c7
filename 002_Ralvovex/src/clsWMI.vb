' Reads disk and system details through WMI, either with a filtered query built by WMIGetProperty
' or, for free space and size, through a late-bound COM moniker. The private typed wrappers always
' match on the Name property and convert the raw result, so a missing instance becomes 0 or an
' empty string. DriveLetterAvail depends on that: an unmatched drive reports type 0, which it
' treats as a free letter.
Imports System.Management

Public Class clsWMI
    'gets a property value from WMI
    'Valid Input for strWMIClass
    '    Logical Disk = 'Win32_LogicalDisk'
    '    BIOS = 'win32_bios'
    '    Compter System Info = 'win32_computersystem' <(Ram Amount - memory physical, UserName - username)
    '    Network Adapter = 'win32_networkadapter'
    '    See Also: https://msdn.microsoft.com/en-us/library/aa394354(v=vs.85).aspx
    Public Shared Function WMIGetProperty(strWMIClass As String, strPropFindName As String, strPropFindVal As String, strPropReturnName As String, Optional strServer As String = ".", Optional strUsername As String = "", Optional strPassword As String = "") As Object
        Dim objResult As Object
        objResult = Nothing
        Dim strPropReturnNames(0) As String
        strPropReturnNames(0) = strPropReturnName
        Dim strFindValEscaped As String = ""
        If strPropFindVal IsNot Nothing Then
            ' Backslash and single quote are escaped so the value can sit inside the quoted WQL
            ' condition; a null value becomes an empty match string.
            strFindValEscaped = strPropFindVal.Replace("\", "\\").Replace("'", "\'")
        End If
        Dim quer As New SelectQuery(strWMIClass, strPropFindName & "='" & strFindValEscaped & "'", strPropReturnNames)
        Dim searcher As New ManagementObjectSearcher(quer)
        ' The default "." targets the local machine; credentials are set only when a username is
        ' given.
        searcher.Scope.Path.Server = strServer
        If strUsername <> "" Then
            searcher.Scope.Options.Username = strUsername
            searcher.Scope.Options.Password = strPassword
        End If
        Dim oReturn As ManagementObject
        ' Only the requested property is selected, and each value overwrites the last, so several
        ' matches return the final instance's value and no match returns Nothing.
        For Each oReturn In searcher.Get
            Dim oProperty As PropertyData
            For Each oProperty In oReturn.Properties
                objResult = oProperty.Value
            Next
        Next
        Return objResult
    End Function

    Private Shared Function WMIPropDbl(strClass As String, strProperty As String, Optional strDisk As String = "C:", Optional strServer As String = ".") As Double
        Return Convert.ToDouble(WMIGetProperty(strClass, "Name", strDisk, strProperty, strServer))
    End Function
    Private Shared Function WMIPropStr(strClass As String, strProperty As String, Optional strDisk As String = "C:", Optional strServer As String = ".") As String
        Return Convert.ToString(WMIGetProperty(strClass, "Name", strDisk, strProperty, strServer))
    End Function

    Public Shared Function DiskFree(Optional strDisk As String = "C:", Optional strServer As String = ".") As Double
        Try
            ' Any failure is caught and ignored, so the function returns the default 0.
            Return GetObject("winmgmts:\\" & strServer & "\root\cimv2").get("win32_logicaldisk='" & strDisk & "'").freespace
        Catch ex As Exception
        End Try
    End Function

    Public Shared Function DiskSize(Optional strDisk As String = "C:", Optional strServer As String = ".") As Double
        Try
            Return GetObject("winmgmts:\\" & strServer & "\root\cimv2").get("win32_logicaldisk='" & strDisk & "'").size
        Catch ex As Exception
        End Try
    End Function

    Public Shared Function DiskTypeInt(Optional strDisk As String = "C:", Optional strServer As String = ".") As Double
        Return WMIPropDbl("Win32_LogicalDisk", "DriveType", strDisk, strServer)
    End Function

    Public Shared Function DriveLetterAvail() As String
        Dim intLetterInt As Integer = Asc("C")
        Dim boolFound As Boolean = False
        ' The counter rises before each check, so D through Z are tried: at Y (89 < 90) it moves
        ' to Z and tests Z:.
        While Not (boolFound) And (intLetterInt < Asc("Z"))
            intLetterInt = intLetterInt + 1
            If DiskTypeInt(Chr(intLetterInt) & ":") = 0 Then boolFound = True
        End While
        If boolFound Then
            Return Chr(intLetterInt) & ":"
        Else
            Return ""
        End If
    End Function

End Class
