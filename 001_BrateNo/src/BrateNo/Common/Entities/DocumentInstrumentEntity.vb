Namespace BrateNo.Common.Entities
    ''' <summary>
    ''' An instrument type given to a document, with the book, volume/certificate and page it was
    ''' filed under. One of a document's instruments is its primary one.
    ''' </summary>
    Public Class DocumentInstrumentEntity
        Public Property DocumentInstrumentId As Integer
        Public Property DocumentId As Integer
        Public Property InstrumentId As Integer
        Public Property IsPrimary As Boolean
        Public Property Book As String
        Public Property VolCert As String
        Public Property Page As String
        Public Overridable Property InstrumentEntity As InstrumentEntity
    End Class
End Namespace
