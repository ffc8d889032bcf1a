' One preview row for a document's return or validation, carrying its number plain and padded, its
' original, new and record dates, and book location text.
Namespace BrateNo.Common.Entities
Public Class ReturnAndValidatePreviewListingEntity
    Public Property DocumentNumber As String
    Public Property PaddedDocumentNumber As String
    Public Property OriginalDate As Date?
    Public Property NewDate As Date?
    Public Property RecordDate As Date?
    Public Property Volcert As String
    Public Property Book As String
    Public Property Page As String
    Public Property Type As String
End Class
End Namespace
