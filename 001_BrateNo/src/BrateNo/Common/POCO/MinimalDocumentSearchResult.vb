' Holds one document search result as auto-properties, each implementing the matching
' IDocumentSearchResult member, so code typed against the interface reads these values directly;
' there is no logic or validation.
Imports BrateNo.Common.Enums
Imports BrateNo.Common.Interfaces

Namespace BrateNo.Common.POCO
    Public Class MinimalDocumentSearchResult
        Implements IDocumentSearchResult

        Public Property CreatorId As Integer Implements IDocumentSearchResult.CreatorId
        Public Property DepartmentId As Integer Implements IDocumentSearchResult.DepartmentId
        Public Property DocumentId As Integer Implements IDocumentSearchResult.DocumentId
        Public Property DocumentNumber As String Implements IDocumentSearchResult.DocumentNumber
        Public Property FileNumber As String Implements IDocumentSearchResult.FileNumber
        Public Property InstrumentCode As String Implements IDocumentSearchResult.InstrumentCode
        ''' <summary>
        ''' There is no initializer, so this list is Nothing until a caller assigns one.
        ''' </summary>
        Public Property InstrumentGroupIds As List(Of Integer) Implements IDocumentSearchResult.InstrumentGroupIds
        ''' <summary>
        ''' Nullable, so a missing date is Nothing rather than Date's default value.
        ''' </summary>
        Public Property RecordedDate As Date? Implements IDocumentSearchResult.RecordedDate
        Public Property RestrictedInstrument As Boolean Implements IDocumentSearchResult.RestrictedInstrument
        Public Property ValidationDate As Date? Implements IDocumentSearchResult.ValidationDate
        Public Property DocumentNumberPadded As String Implements IDocumentSearchResult.DocumentNumberPadded
        ''' <summary>
        ''' Keeps this spelling because it must match the interface member it implements; it also
        ''' starts as Nothing.
        ''' </summary>
        Public Property AssesorNumbers As List(Of String) Implements IDocumentSearchResult.AssesorNumbers
        Public Property Book As String Implements IDocumentSearchResult.Book
        Public Property VolCert As String Implements IDocumentSearchResult.VolCert
        Public Property Page As String Implements IDocumentSearchResult.Page

    End Class
End Namespace
