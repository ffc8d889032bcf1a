Namespace BrateNo.Common.POCO
    ''' <summary>
    ''' A book type as the book type forms edit it: its current book and page, how books roll
    ''' over, how pages are padded, and the instruments filed in it.
    ''' </summary>
    Public Class BookType
        Public Property BookTypeID As Integer
        Public Property TypeName As String
        Public Property AutoRoll As Boolean
        Public Property AllowOverage As Boolean
        Public Property AllowSpanMultipleBooks As Boolean
        Public Property AutoBook As Boolean
        Public Property CurrentBookName As String
        Public Property CurrentVolCertName As String
        Public Property IncrementType As Integer
        Public Property MaxAvailablePages As Integer?
        Public Property NextAvailablePage As Integer?
        Public Property PadPage As Boolean
        Public Property PagePaddingCharacter As String = String.Empty
        Public Property PagePaddingLength As Integer?
        Public Property RowVersion As Byte()
        Public Property AssociatedInstruments As New List(Of InstrumentLite)
    End Class
End Namespace
