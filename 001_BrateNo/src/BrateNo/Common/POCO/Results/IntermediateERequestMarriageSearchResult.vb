' Holds one marriage-license search row joining license data, both parties' names and birth dates,
' and the linked recorded document's number, dates, first grantor and grantee, and page count.
Namespace BrateNo.Common.POCO.Results
    Public Class IntermediateERequestMarriageSearchResult
        Public Property LicenseNumber As String
        Public Property MarriageDate As Date?
        Public Property ApplicationDate As Date?
        Public Property Party1FirstName As String
        Public Property Party1MiddleName As String
        Public Property Party1LastName As String
        ''' <summary>
        ''' A public field, not a property, so reflection that lists properties alone does not
        ''' include it; Party2DOB is declared the same way.
        ''' </summary>
        Public Party1DOB As Date?
        Public Property Party2FirstName As String
        Public Property Party2MiddleName As String
        Public Property Party2LastName As String
        Public Party2DOB As Date?
        Public Property IssuedBy As String
        Public Property IssuedByCounty As String
        Public Property DocumentId As Integer
        Public Property DocumentNumber As String
        Public Property InstrumentName As String
        Public Property DocumentRecordDate As Date?
        Public Property DocumentDate As Date?
        Public Property FirstGrantor As String
        Public Property FirstGrantee As String
        Public Property LicenseId As Integer
        Public Property Pages As Integer?


    End Class
End Namespace
