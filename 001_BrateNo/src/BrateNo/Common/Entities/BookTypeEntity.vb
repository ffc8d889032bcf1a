' Describes a book type's settings for book naming, numbering and page tracking, including the
' current book and the next free page.
Namespace BrateNo.Common.Entities
Public Class BookTypeEntity
    Public Property AutoRoll As Boolean
    Public Property AllowOverage As Boolean
    Public Property BookTypeId As Integer
    Public Property TypeName As String
    Public Property AutoNumberFormat As String
    Public Property AutoNumberLength As Integer?
    ''' <summary>
    ''' Nullable counters such as CurrentBookNumber and NextAvailablePage can be Nothing, so readers
    ''' must handle a missing value.
    ''' </summary>
    Public Property CurrentBookId As Integer?
    Public Property CurrentBookNumber As Integer?
    Public Property MaxPagesPerBook As Integer?
    Public Property NextAvailablePage As Integer?
    Public Property CurrentBookName As String
    Public Property IncrementBy As Integer?
    Public Property AutoBookEnabled As Boolean?
    Public Property CurrentVolCertName As String
    Public Property AllowSpanMultipleBooks As Boolean
    Public Property RowVersion As Byte()
    ''' <summary>
    ''' PadPage pairs with PagePaddingCharacter and PagePaddingLength, both of which may be unset.
    ''' </summary>
    Public Property PadPage As Boolean
    Public Property PagePaddingCharacter As String
    Public Property PagePaddingLength As Integer?
End Class
End Namespace
