' One row per document for an expiration report, carrying department, instrument, party and date
' fields.
Namespace BrateNo.Common.Reports.POCO
    Public Class ExpirationReportItem
        Public Property DepartmentName As String
        ''' <summary>
        ''' DepartmentID and the three dates are nullable, while DocumentID, InstrumentId and
        ''' PartyID default to 0, so an ID of zero looks the same as one never set.
        ''' </summary>
        Public Property DepartmentID As Integer?
        Public Property DocumentDate As Date?
        Public Property DocumentID As Integer
        Public Property DocumentNumber As String
        Public Property InstrumentName As String
        Public Property InstrumentId As Integer
        Public Property PartyID As Integer
        Public Property Grantor As String
        Public Property Grantee As String
        Public Property PartyInitial As String
        Public Property RecordDate As Date?
        Public Property ExpirationDate As Date?
    End Class
End Namespace
