' Sorts ListView rows by comparing the trimmed text of chosen subitems of two items. The
' multi-column comparer walks a map from column index to a reverse flag, and the first column
' whose values differ decides the order. Text that looks numeric goes through the shared
' CompareNumbers, which the descending numeric comparer also calls with its arguments swapped. The
' single-column classes fix one column when built (0 by default) and order the rows as text, as a
' Val number or as a date, and each Desc variant swaps x and y. Both arguments must be
' ListViewItems that have the column, or the casts and SubItems lookups throw.
#Region "Namespaces"
Imports System
Imports System.Collections


#End Region
Namespace BrateNo
Public Class CustomListViewItemComparer
    Implements IComparer

    ''' <summary>
    ''' Each key is a subitem index, and a True value reverses that column's result; columns are
    ''' tried in the dictionary's enumeration order.
    ''' </summary>
    Private _columns As New Generic.Dictionary(Of Int32, Boolean)


    Public Property Columns() As Generic.Dictionary(Of Int32, Boolean)
        Get
            Return _columns
        End Get
        Set(ByVal value As Generic.Dictionary(Of Int32, Boolean))
            _columns = value
        End Set
    End Property

    Property Descending As Boolean

    ''' <summary>
    ''' Initializes a new instance of the ListViewItemComparer class.
    ''' </summary>

    Public Sub New()
        ' Initialize the column to '0'.
        _columns.Add(0, True)
    End Sub
    ''' <summary>
    ''' The column is added with True, so by default it sorts reversed, just as the parameterless
    ''' constructor does for column 0.
    ''' </summary>
    Public Sub New(ByVal column As Int32)
        ' Initialize the column.
        _columns.Add(column, True)
    End Sub
    ''' <summary>
    ''' The caller's dictionary itself is kept, not a copy, so later edits to it change how this
    ''' comparer sorts.
    ''' </summary>
    Public Sub New(ByVal columns As Generic.Dictionary(Of Int32, Boolean))
        ' Initialize the column.
        _columns = columns
    End Sub
    ''' <summary>
    ''' Performs a comparison of two ListViewItem 
    ''' objects.
    ''' </summary>
    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
        Dim returnVal As Integer = 0
        ' Once a column yields a nonzero result, later columns are skipped, so they only break
        ' ties; if every column is equal, the result is 0.
        For Each item In _columns
            If returnVal = 0 Then
                Dim sTextX As String = CType(x, ListViewItem).SubItems(item.Key).Text.Trim
                ' Numeric text is compared by value with currency symbols and thousands separators
                ' removed, so "9" sorts before "10".
                If ((sTextX.Length > 0 And sTextX.Length < 5 AndAlso IsNumeric(sTextX.Chars(0))) Or IsNumeric(sTextX.Replace("$", "").Replace(".", "").Replace("-", "").Replace(",", ""))) Then
                    ' Compare the two items as a number.
                    returnVal = CompareNumbers(sTextX, CType(y, ListViewItem).SubItems(item.Key).Text.Trim)
                Else
                    returnVal = String.Compare(CType(x, ListViewItem).SubItems(item.Key).Text.Trim, CType(y, ListViewItem).SubItems(item.Key).Text.Trim)
                End If
                ' The flip applies only to the column that produced the result: for "9" against
                ' "10" the result is -1, and a True flag turns it into 1.
                If item.Value Then
                    returnVal *= -1
                End If
            End If

        Next
        Return returnVal
    End Function

    ''' <summary>
    ''' Two numbers compare by value; text such as "2024-000101" that is no number keeps the
    ''' zero-padded text order.
    ''' </summary>
    Friend Shared Function CompareNumbers(ByVal textX As String, ByVal textY As String) As Integer
        ' Only dollar signs and commas are removed here, so "$1,234" becomes "1234", while
        ' "2024-000101" keeps its hyphen and fails IsNumeric.
        Dim numberX As String = textX.Replace("$", "").Replace(",", ""), numberY As String = textY.Replace("$", "").Replace(",", "")
        ' Both sides must parse before Val is used; for example, "12.50" against "3" gives 12.5
        ' compared with 3, so the result is 1.
        If IsNumeric(numberX) AndAlso IsNumeric(numberY) Then Return Val(numberX).CompareTo(Val(numberY))
        ' Padding to 30 characters right-aligns the text, so "5-1" gets 27 leading zeros and is
        ' compared on equal width with longer values.
        Return String.Compare(textX.PadLeft(30, "0"c), textY.PadLeft(30, "0"c))
    End Function
End Class

'OTHER SORT CLASSES BELOW. NO TOUCHY. ONLY COPY
Public Class ListViewItemComparerDesc
    Implements IComparer
    Private col As Integer
    Public Sub New()
        col = 0
    End Sub
    Public Sub New(ByVal column As Integer)
        col = column
    End Sub
    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
        ' Passing y before x reverses the order, and non-numeric text still falls through to the
        ' padded text compare.
        Return CustomListViewItemComparer.CompareNumbers(CType(y, ListViewItem).SubItems(col).Text.Trim, CType(x, ListViewItem).SubItems(col).Text.Trim)
    End Function
End Class
Public Class ListViewItemComparerText
    Implements IComparer
    Private col As Integer
    Public Sub New()
        col = 0
    End Sub
    Public Sub New(ByVal column As Integer)
        col = column
    End Sub
    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
        ' This compare uses the current culture and is case-sensitive, and numbers are ordered as
        ' text, so "10" comes before "9".
        Return String.Compare(CType(x, ListViewItem).SubItems(col).Text.Trim, CType(y, ListViewItem).SubItems(col).Text.Trim)
    End Function
End Class
Public Class ListViewItemComparerTextDesc
    Implements IComparer
    Private col As Integer
    Public Sub New()
        col = 0
    End Sub
    Public Sub New(ByVal column As Integer)
        col = column
    End Sub
    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
        Return String.Compare(CType(y, ListViewItem).SubItems(col).Text.Trim, CType(x, ListViewItem).SubItems(col).Text.Trim)
    End Function
End Class

Public Class ListViewItemComparerInt
    Implements IComparer
    Private col As Integer
    Public Sub New()
        col = 0
    End Sub
    Public Sub New(ByVal column As Integer)
        col = column
    End Sub
    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
        ' The zero padding does not change the value Val reads; Val stops at the first character
        ' that is not part of a number, so "12abc" reads as 12 and an empty cell reads as 0.
        Return Val(CType(x, ListViewItem).SubItems(col).Text.Trim.PadLeft(30, "0"c)).CompareTo(Val(CType(y, ListViewItem).SubItems(col).Text.Trim.PadLeft(30, "0"c)))
    End Function
End Class
Public Class ListViewItemComparerIntDesc
    Implements IComparer
    Private col As Integer
    Public Sub New()
        col = 0
    End Sub
    Public Sub New(ByVal column As Integer)
        col = column
    End Sub
    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
        Return Val(CType(y, ListViewItem).SubItems(col).Text.Trim.PadLeft(30, "0"c)).CompareTo(Val(CType(x, ListViewItem).SubItems(col).Text.Trim.PadLeft(30, "0"c)))
    End Function
End Class

Public Class ListViewItemComparerDate
    Implements IComparer
    Private col As Integer
    Public Sub New()
        col = 0
    End Sub
    Public Sub New(ByVal column As Integer)
        col = column
    End Sub
    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare

        ' Cells that are not dates keep this far-future default, so an ascending sort puts them
        ' after every real date.
        Dim date1 As Date = CDate("1/1/2999")
        Dim date2 As Date = CDate("1/1/2999")
        If IsDate(CType(x, ListViewItem).SubItems(col).Text) Then
            ' DateValue keeps only the date part, so two times on the same day compare as equal.
            date1 = DateValue(CType(x, ListViewItem).SubItems(col).Text)
        End If
        If IsDate(CType(y, ListViewItem).SubItems(col).Text) Then
            date2 = DateValue(CType(y, ListViewItem).SubItems(col).Text)
        End If
        Return Date.Compare(date1, date2)
    End Function
End Class
Public Class ListViewItemComparerDateDesc
    Implements IComparer
    Private col As Integer
    Public Sub New()
        col = 0
    End Sub
    Public Sub New(ByVal column As Integer)
        col = column
    End Sub
    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
        ' An early default, combined with the swapped arguments below, again puts cells that are
        ' not dates last in descending order.
        Dim date1 As Date = CDate("1/1/1777")
        Dim date2 As Date = CDate("1/1/1777")
        If IsDate(CType(x, ListViewItem).SubItems(col).Text) Then
            date1 = DateValue(CType(x, ListViewItem).SubItems(col).Text)
        End If
        If IsDate(CType(y, ListViewItem).SubItems(col).Text) Then
            date2 = DateValue(CType(y, ListViewItem).SubItems(col).Text)
        End If
        ' Passing date2 first reverses the order, so later dates come first.
        Return Date.Compare(date2, date1)
    End Function
End Class
End Namespace
