''' <summary>
''' Shared helpers: prompts, progress, Explorer, waiting, conversions and the registry value format.
''' </summary>
Public Class clsUtils

    ''' <summary>A Yes/No message box; True for Yes.</summary>
    Public Shared Function AskYesNo(ByVal strMessage As String, ByVal strTitle As String) As Boolean
        Return MsgBox(strMessage, MsgBoxStyle.YesNo Or MsgBoxStyle.Question, strTitle) = MsgBoxResult.Yes
    End Function

    ''' <summary>Part of total in percent, 0 when total is 0.</summary>
    Public Shared Function PercentOf100(ByVal dblPart As Double, ByVal dblTotal As Double) As Double
        If dblTotal = 0 Then Return 0
        Return dblPart * 100 / dblTotal
    End Function

    ''' <summary>Sets the bar's value, kept within its Minimum and Maximum.</summary>
    Public Shared Sub ProgressBarSetValueSafely(ByVal pbar As ProgressBar, ByVal intValue As Integer)
        pbar.Value = Math.Min(pbar.Maximum, Math.Max(pbar.Minimum, intValue))
    End Sub

    ''' <summary>Opens a folder, document or web address in Explorer.</summary>
    Public Shared Sub Explore(ByVal strPath As String)
        StartProcess("explorer.exe", """" & strPath & """", ProcessWindowStyle.Normal)
    End Sub

    ''' <summary>Opens the file's folder in Explorer with the file selected.</summary>
    Public Shared Sub ExploreAndSelect(ByVal strFile As String)
        StartProcess("explorer.exe", "/select,""" & strFile & """", ProcessWindowStyle.Normal)
    End Sub

    Public Shared Sub StartProcess(ByVal strFile As String, Optional ByVal strArgs As String = "", Optional ByVal pwsStyle As ProcessWindowStyle = ProcessWindowStyle.Normal)
        Dim psi As New ProcessStartInfo(strFile, strArgs)
        psi.WindowStyle = pwsStyle
        Process.Start(psi)
    End Sub

    ''' <summary>Waits while the windows keep painting.</summary>
    Public Shared Sub Wait(ByVal dblSeconds As Double)
        Dim dtEnd As Date = Now.AddSeconds(dblSeconds)
        Do While Now < dtEnd
            Application.DoEvents()
            System.Threading.Thread.Sleep(10)
        Loop
    End Sub

    ''' <summary>The number in the text, 0 for text that is not one.</summary>
    Public Shared Function ToDouble(ByVal strText As String) As Double
        If IsNumeric(strText) Then Return CDbl(strText)
        Return 0
    End Function

    ''' <summary>A slice of bytes as lowercase hex, as Outlook names its profile subkeys.</summary>
    Public Shared Function ByteArrayToHexString(ByVal abBytes() As Byte, ByVal intStart As Integer, ByVal intLength As Integer) As String
        Dim sb As New System.Text.StringBuilder(intLength * 2)
        For intAt As Integer = intStart To Math.Min(abBytes.Length, intStart + intLength) - 1
            sb.Append(abBytes(intAt).ToString("x2"))
        Next
        Return sb.ToString()
    End Function

    Public Shared Function RemoveNull(ByVal strText As String) As String
        If strText Is Nothing Then Return ""
        Return strText.Replace(ChrW(0), "")
    End Function

    ''' <summary>
    ''' The reversible format in which a value is kept in the registry: each character, shifted by
    ''' intShift and by the matching character of strKey, as four hex digits.
    ''' </summary>
    Public Shared Function Encode(ByVal strText As String, ByVal intShift As Integer, ByVal strKey As String) As String
        Dim sb As New System.Text.StringBuilder()
        For intAt As Integer = 0 To strText.Length - 1
            sb.Append(((AscW(strText(intAt)) + KeyShift(intAt, intShift, strKey)) And &HFFFF).ToString("X4"))
        Next
        Return sb.ToString()
    End Function

    ''' <summary>The inverse of Encode; "" for text not in that format.</summary>
    Public Shared Function Decode(ByVal strText As String, ByVal intShift As Integer, ByVal strKey As String) As String
        If strText Is Nothing OrElse strText.Length Mod 4 <> 0 Then Return ""
        Dim sb As New System.Text.StringBuilder()
        Dim intCode As Integer
        For intAt As Integer = 0 To strText.Length \ 4 - 1
            If Not Integer.TryParse(strText.Substring(intAt * 4, 4), Globalization.NumberStyles.HexNumber, Nothing, intCode) Then Return ""
            sb.Append(ChrW((intCode - KeyShift(intAt, intShift, strKey)) And &HFFFF))
        Next
        Return sb.ToString()
    End Function

    Private Shared Function KeyShift(ByVal intAt As Integer, ByVal intShift As Integer, ByVal strKey As String) As Integer
        If strKey = "" Then Return intShift
        Return intShift + AscW(strKey(intAt Mod strKey.Length))
    End Function

End Class
