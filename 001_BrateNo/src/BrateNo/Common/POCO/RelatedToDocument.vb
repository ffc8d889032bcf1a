' Carries one document that a primary document is related to, with its book, page, number, release
' flags and images. Book, Page and VolCert fulfil IProtectedDocumentInstrument.
Namespace BrateNo.Common.POCO

  Public Class RelatedToDocument
    Implements Interfaces.IProtectedDocumentInstrument

    Public Property Book As String Implements Interfaces.IProtectedDocumentInstrument.Book

    Public Property DocumentId As Integer

    Public Property DocumentNumber As String

    Public Property InstrumentName As String

    Public Property Page As String Implements Interfaces.IProtectedDocumentInstrument.Page

    Public Property SortOrder As Integer

    ''' <summary>
    ''' The list starts empty on each instance, so callers can add images at once.
    ''' </summary>
    Public Property Images As New List(Of DocumentImage)

    Public Property RelatedDocumentId As Integer

    Public Property Pages As Integer

    Public Property CreateDateTime As Date?

    Public Property VolCert As String Implements Interfaces.IProtectedDocumentInstrument.VolCert

    Public Property IsFullRelease As Boolean

    Public Property IsPartialRelease As Boolean

    Public Property DocumentNumberPadded As String

    Public Property PrimaryId As Integer

  End Class

End Namespace
