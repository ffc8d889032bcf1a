' Carries one document that is related from a primary document, with its book, page, number, order
' keys, release flags and scanned images. Book, Page and VolCert are the members bound to
' IProtectedDocumentInstrument.
Namespace BrateNo.Common.POCO

  Public Class RelatedFromDocument
    Implements Interfaces.IProtectedDocumentInstrument

    Public Property Book As String Implements Interfaces.IProtectedDocumentInstrument.Book

    ''' <summary>
    ''' BookOrder, DocumentOrder, PageOrder and RelatedDocumentOrder are strings, so sorting on them
    ''' is textual: "10" sorts before "9".
    ''' </summary>
    Public Property BookOrder As String

    Public Property DocumentId As Integer

    Public Property DocumentNumber As String

    Public Property DocumentOrder As String

    Public Property InstrumentName As String

    Public Property Page As String Implements Interfaces.IProtectedDocumentInstrument.Page

    Public Property PageOrder As String

    Public Property PrimaryDocumentId As Integer

    Public Property RecordDateTime As Date

    Public Property RelatedDocumentOrder As String

    Public Property RelatedDocumentId As Integer

    Public Property Pages As Integer

    ''' <summary>
    ''' CreateDateTime may be Nothing, while RecordDateTime always holds a date.
    ''' </summary>
    Public Property CreateDateTime As Date?

    Public Property VolCert As String Implements Interfaces.IProtectedDocumentInstrument.VolCert

    ''' <summary>
    ''' Each new instance starts with its own empty list, so images can be added without a null
    ''' check.
    ''' </summary>
    Public Property Images As New List(Of DocumentImage)

    Public Property IsFullRelease As Boolean

    Public Property IsPartialRelease As Boolean

    Public Property DocumentNumberPadded As String

    Public Property PrimaryId As Integer

    Public Property SortOrder As Integer

  End Class

End Namespace
