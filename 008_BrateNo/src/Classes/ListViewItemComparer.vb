' Orders two ListView items by the culture-sensitive string order of the text in one subitem
' column, negating the result when the sort order is Descending. The parameterless constructor
' sorts by the first column, ascending.
Namespace BrateNo.Classes
Public Class ListViewItemComparer
    Implements IComparer
    Private ReadOnly _columnIndex As Integer
    Private ReadOnly _sortOrder As SortOrder

    Public Sub New()
        _columnIndex = 0
        _sortOrder = SortOrder.Ascending
    End Sub

    Public Sub New(ByVal column As Integer, ByVal sortOrder As SortOrder)
        _columnIndex = column
        _sortOrder = sortOrder
    End Sub

    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer _
    Implements IComparer.Compare
        ' Both arguments must be ListViewItem with at least _columnIndex + 1 subitems, or the cast
        ' or the index throws.
        Dim returnVal As Integer = [String].Compare(DirectCast(x, ListViewItem).SubItems(_columnIndex).Text, DirectCast(y, ListViewItem).SubItems(_columnIndex).Text)
        ' Determine whether the sort order is descending.
        If _sortOrder = SortOrder.Descending Then
            ' Invert the value returned by String.Compare.
            returnVal *= -1
        End If

        Return returnVal

    End Function
End Class

End Namespace
