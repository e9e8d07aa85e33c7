''' <summary>
''' Compares ListViewItems by one column's text, parsed according to the column type.
''' </summary>
Public Class clsListViewSorter
    Implements IComparer

    ' Specify the column to be sorted
    Private colIndex As Integer

    Public Enum SortTypeEnum
        StringCol
        DateCol
        NumCol
        FileSizeCol
    End Enum
    Private colSort As SortTypeEnum = SortTypeEnum.StringCol

    ' Specify the order in which to sort (this case, ascending).
    Private colSortOrder As System.Windows.Forms.SortOrder

    ''' <summary>
    ''' intColIndex must exist in every item's SubItems, or Compare throws.
    ''' </summary>
    Public Sub New(ByVal intColIndex As Integer, Optional ByVal colSort As SortTypeEnum = SortTypeEnum.StringCol, Optional ByVal colSortOrder As System.Windows.Forms.SortOrder = System.Windows.Forms.SortOrder.Ascending)
        colIndex = intColIndex
        Me.colSort = colSort
        Me.colSortOrder = colSortOrder
    End Sub

    Private Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
        ' Compare the currently selected column's value to be sorted.
        Dim listViewX As System.Windows.Forms.ListViewItem = CType(x, System.Windows.Forms.ListViewItem)
        Dim listViewY As System.Windows.Forms.ListViewItem = CType(y, System.Windows.Forms.ListViewItem)
        Dim compareResult As Integer
        Select Case colSort
            Case SortTypeEnum.StringCol
                compareResult = String.Compare(listViewX.SubItems(colIndex).Text, listViewY.SubItems(colIndex).Text)
            Case SortTypeEnum.DateCol
                ' Parsed with the current culture. Empty or unparsable text throws.
                compareResult = Date.Compare(CDate(listViewX.SubItems(colIndex).Text), CDate(listViewY.SubItems(colIndex).Text))
            Case SortTypeEnum.NumCol
                ' An empty cell reads as 0, and a negative number keeps its sign.
                compareResult = Decimal.Compare(CDec(clsUtils.ToDouble(listViewX.SubItems(colIndex).Text)), CDec(clsUtils.ToDouble(listViewY.SubItems(colIndex).Text)))
            Case SortTypeEnum.FileSizeCol
                compareResult = Decimal.Compare(CDec(clsFileSize.FormatBytesToNumber(listViewX.SubItems(colIndex).Text)), CDec(clsFileSize.FormatBytesToNumber(listViewY.SubItems(colIndex).Text)))
        End Select
        ' Calculate correct return value based on object comparison.
        If colSortOrder = System.Windows.Forms.SortOrder.Ascending Then
            Return compareResult
        Else
            ' Any order other than Ascending, including None, sorts descending.
            Return -compareResult
        End If
    End Function

End Class
