' Describes one document search hit: its creator, department and document ids, document and file
' numbers, instrument code and groups, assessor numbers, and Book, VolCert and Page. RecordedDate
' and ValidationDate are nullable, so either may be Nothing.
Namespace BrateNo.Common.Interfaces
Public Interface IDocumentSearchResult
    Property CreatorId As Integer
    Property DepartmentId As Integer
    Property DocumentId As Integer
    Property DocumentNumber As String
    Property FileNumber As String
    Property InstrumentCode As String

    Property InstrumentGroupIds As List(Of Integer)

    Property RecordedDate As Date?
    Property RestrictedInstrument As Boolean
    Property ValidationDate As Date?

    Property DocumentNumberPadded As String

    Property AssesorNumbers As List(Of String)

    Property Book As String
    Property VolCert As String
    Property Page As String
End Interface
End Namespace
