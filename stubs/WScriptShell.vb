' Stand-in for the WScript.Shell object, which these machines lack. CreateShortcut returns a
' shortcut whose Save writes TargetPath and Arguments to the file in a small text format of its
' own (two lines, "TargetPath=" and "Arguments="); CreateShortcut of an existing file reads them
' back.
Imports System.Runtime.InteropServices

Namespace WScript

    <ProgId("WScript.Shell"), ComVisible(True)>
    Public Class Shell
        Public Function CreateShortcut(ByVal strPath As String) As Shortcut
            Return New Shortcut(strPath)
        End Function
    End Class

    Public Class Shortcut
        Public ReadOnly Property FullName As String
        Public Property TargetPath As String = ""
        Public Property Arguments As String = ""

        Friend Sub New(ByVal strPath As String)
            FullName = strPath
            If IO.File.Exists(strPath) Then
                For Each strLine As String In IO.File.ReadAllLines(strPath)
                    If strLine.StartsWith("TargetPath=") Then TargetPath = strLine.Substring(11)
                    If strLine.StartsWith("Arguments=") Then Arguments = strLine.Substring(10)
                Next
            End If
        End Sub

        Public Sub Save()
            IO.File.WriteAllLines(FullName, {"TargetPath=" & TargetPath, "Arguments=" & Arguments})
        End Sub
    End Class

End Namespace
