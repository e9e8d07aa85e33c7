''' <summary>
''' Size texts in steps of 1024: "512 bytes", "1.5 KB", "2.3 MB", "1 GB".
''' </summary>
Public Class clsFileSize

    Private Shared ReadOnly astrUnits() As String = {"bytes", "KB", "MB", "GB", "TB"}

    Public Shared Function FormatBytes(ByVal dblBytes As Double) As String
        Dim intUnit As Integer = 0
        Do While Math.Abs(dblBytes) >= 1024 AndAlso intUnit < astrUnits.Length - 1
            dblBytes /= 1024
            intUnit += 1
        Loop
        Return Format(dblBytes, If(intUnit = 0, "0", "0.#")) & " " & astrUnits(intUnit)
    End Function

    ''' <summary>
    ''' The inverse of FormatBytes: "1.5 KB" gives 1536. Text without a known unit is read as
    ''' bytes, and text that is not a number gives 0.
    ''' </summary>
    Public Shared Function FormatBytesToNumber(ByVal strSize As String) As Double
        Dim strParts() As String = Trim(strSize).Split(" "c)
        Dim dblValue As Double = clsUtils.ToDouble(strParts(0))
        If strParts.Length > 1 Then
            Dim intUnit As Integer = Array.FindIndex(astrUnits, Function(s) String.Equals(s, strParts(1), StringComparison.OrdinalIgnoreCase))
            If intUnit > 0 Then dblValue *= 1024 ^ intUnit
        End If
        Return dblValue
    End Function

End Class
