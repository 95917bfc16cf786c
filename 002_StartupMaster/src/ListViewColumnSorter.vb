''' <summary>
''' Sorts the rows of a list view by the text of one column, in the given order.
''' </summary>
Friend Class ListViewColumnSorter
    Implements IComparer

    Private ReadOnly _column As Integer
    Private ReadOnly _order As SortOrder

    Friend Sub New(ByVal column As Integer, ByVal order As SortOrder)
        _column = column
        _order = order
    End Sub

    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
        Dim result As Integer = String.Compare(CType(x, ListViewItem).SubItems(_column).Text, CType(y, ListViewItem).SubItems(_column).Text, StringComparison.CurrentCultureIgnoreCase)
        If _order = SortOrder.Descending Then Return -result
        Return result
    End Function

End Class
