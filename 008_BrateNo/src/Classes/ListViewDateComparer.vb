' Orders two ListView items by the text in one subitem column, treating it as dates when both
' texts parse and otherwise as strings. It then reverses the result for a descending order. The
' parameterless constructor sorts by the first column, ascending.
Namespace BrateNo.Classes
Public Class ListViewDateComparer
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
        Dim returnVal As Integer
        Try
            ' If either text fails to parse as a date, the Catch compares the raw texts with
            ' String.Compare instead.
            Dim firstDate As DateTime = DateTime.Parse(DirectCast(x, ListViewItem).SubItems(_columnIndex).Text)
            Dim secondDate As DateTime = DateTime.Parse(DirectCast(y, ListViewItem).SubItems(_columnIndex).Text)
            returnVal = DateTime.Compare(firstDate, secondDate)
        Catch
            returnVal = [String].Compare(DirectCast(x, ListViewItem).SubItems(_columnIndex).Text, DirectCast(y, ListViewItem).SubItems(_columnIndex).Text)
        End Try
        ' Any order other than Descending, None included, stays ascending; negating turns -1 into
        ' 1.
        If _sortOrder = SortOrder.Descending Then
            returnVal *= -1
        End If
        Return returnVal
    End Function
End Class
End Namespace
