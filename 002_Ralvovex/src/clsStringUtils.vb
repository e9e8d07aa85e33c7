''' <summary>
''' Shared string helpers used by the log, the search criteria and the file naming.
''' </summary>
Public Class clsStringUtils

    ''' <summary>
    ''' The text before the n-th delimiter, counted from the right when bFromRight, else from the
    ''' left. n = 0, or fewer delimiters than n, gives the whole text. Example: ("1.2.3.4", ".",
    ''' True, 2) gives "1.2"; ("1.2.3.4", ".", False, 1) gives "1".
    ''' </summary>
    Public Shared Function StringBefore(ByVal strText As String, ByVal strDelim As String, Optional ByVal bFromRight As Boolean = False, Optional ByVal intNth As Integer = 1) As String
        If strText Is Nothing Then Return ""
        Dim intAt As Integer = If(bFromRight, strText.Length, -strDelim.Length)
        For intCount As Integer = 1 To intNth
            If bFromRight Then
                intAt = If(intAt = 0, -1, strText.LastIndexOf(strDelim, intAt - 1, StringComparison.Ordinal))
            Else
                intAt = strText.IndexOf(strDelim, intAt + strDelim.Length, StringComparison.Ordinal)
            End If
            If intAt = -1 Then Return strText
        Next
        If intNth <= 0 Then Return strText
        Return strText.Substring(0, intAt)
    End Function

    ''' <summary>
    ''' Splits the text at the first (bFirst) or last delimiter and returns the part after it
    ''' (bAfter) or before it. Without the delimiter the whole text is returned. Example:
    ''' ("Outlook.Application.16", ".", False, True) gives "16".
    ''' </summary>
    Public Shared Function SplitAtString(ByVal strText As String, ByVal strDelim As String, ByVal bFirst As Boolean, ByVal bAfter As Boolean) As String
        If strText Is Nothing Then Return ""
        Dim intAt As Integer = If(bFirst, strText.IndexOf(strDelim, StringComparison.Ordinal), strText.LastIndexOf(strDelim, StringComparison.Ordinal))
        If intAt = -1 Then Return strText
        If bAfter Then Return strText.Substring(intAt + strDelim.Length)
        Return strText.Substring(0, intAt)
    End Function

    ''' <summary>
    ''' The first non-blank entry of the strSeparator-separated list that strText contains, else "".
    ''' Entries are trimmed. Without bCaseSensitive letter case is ignored.
    ''' </summary>
    Public Shared Function HitTest(ByVal strText As String, ByVal strWordList As String, ByVal strSeparator As String, Optional ByVal bCaseSensitive As Boolean = False) As String
        If strText Is Nothing OrElse strWordList Is Nothing Then Return ""
        For Each strWord As String In strWordList.Split(New String() {strSeparator, vbCr, vbLf}, StringSplitOptions.RemoveEmptyEntries)
            strWord = strWord.Trim()
            If strWord <> "" AndAlso IsSubstring(strText, strWord, Not bCaseSensitive) Then Return strWord
        Next
        Return ""
    End Function

    ''' <summary>
    ''' Whether strPart occurs in strText, ignoring letter case when bIgnoreCase.
    ''' </summary>
    Public Shared Function IsSubstring(ByVal strText As String, ByVal strPart As String, Optional ByVal bIgnoreCase As Boolean = True) As Boolean
        If strText Is Nothing OrElse strPart Is Nothing Then Return False
        Return strText.IndexOf(strPart, If(bIgnoreCase, StringComparison.OrdinalIgnoreCase, StringComparison.Ordinal)) >= 0
    End Function

    ''' <summary>
    ''' A duration as h:mm:ss, e.g. "0:01:05".
    ''' </summary>
    Public Shared Function TimeSpanString(ByVal tsSpan As TimeSpan) As String
        Return CStr(Math.Floor(tsSpan.TotalHours)) & ":" & tsSpan.Minutes.ToString("00") & ":" & tsSpan.Seconds.ToString("00")
    End Function

    ''' <summary>
    ''' The time left to finish intTotal items, estimated from the rate since dtStart at which
    ''' intDone were finished; "" before the first item. With bLabel the text reads
    ''' "h:mm:ss remaining".
    ''' </summary>
    Public Shared Function TimeRemaining(ByVal dtStart As Date, ByVal intDone As Integer, ByVal intTotal As Integer, Optional ByVal bLabel As Boolean = True) As String
        If intDone <= 0 Then Return ""
        Dim dblSecsPerItem As Double = Now.Subtract(dtStart).TotalSeconds / intDone
        Dim strLeft As String = TimeSpanString(TimeSpan.FromSeconds(dblSecsPerItem * Math.Max(0, intTotal - intDone)))
        Return If(bLabel, strLeft & " remaining", strLeft)
    End Function

    ''' <summary>
    ''' The text with the XML special characters &amp;, &lt; and &gt; escaped, and the quote and
    ''' apostrophe too when bEscapeQuotes.
    ''' </summary>
    Public Shared Function XMLEscape(ByVal strText As String, Optional ByVal bEscapeQuotes As Boolean = False) As String
        If strText Is Nothing Then Return ""
        strText = strText.Replace("&", "&amp;").Replace("<", "&lt;").Replace(">", "&gt;")
        If bEscapeQuotes Then strText = strText.Replace("""", "&quot;").Replace("'", "&apos;")
        Return strText
    End Function

End Class
