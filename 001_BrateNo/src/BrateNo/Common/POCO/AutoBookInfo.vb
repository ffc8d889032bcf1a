' Holds the settings and running position for automatic book and page assignment: overage,
' rollover and enable flags, the current book and next free page, per-book page limits, and
' optional padding of page numbers to a set length and character.
Namespace BrateNo.Common.POCO
    Public Class AutoBookInfo
        Property AllowOverage As Boolean
        Property AutoRoll As Boolean
        Property AutoEnabled As Boolean
        Property Book As String
        Property Page As String
        Property VolCert As String
        Property BookType As String
        Property CurrentBookNumber As Integer
        Property NextAvailPage As Integer
        Property BookTypeID As Integer
        Property MaxPagesReached As Boolean
        Property MaxPagesExceeded As Boolean
        Property MaxPagesPerBook As Integer
        Property AllowSpanMultipleBooks As Boolean
        Property PadPage As Boolean
        Property PagePaddingCharacter As String
        Property PagePaddingLength As Integer?
    End Class
End Namespace
