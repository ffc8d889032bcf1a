' Holds one flat row per document for the export: identifiers, record date, parties, customer and
' return-to, parcel and city, plat and survey legal parts, and amounts. Every value except the two
' integers and the date is text, so nothing here checks formats.
Imports System.ComponentModel.DataAnnotations

Namespace BrateNo.Common.POCO.Results
    Public Class HomelandSecurityExportResult
        Public Sub New()
        End Sub
        Public Property DocumentId As Integer
        Public Property CountyNumber As String
        Public Property DocumentNumber As String
        ''' <summary>
        ''' Nullable, so a document without a record date stays Nothing rather than a default date.
        ''' </summary>
        Public Property RecordDate As Date?
        Public Property InstrumentType As String
        Public Property Grantor As String
        Public Property Grantee As String
        Public Property Customer As String
        Public Property ReturnTo As String
        Public Property ParcelNumber As String
        Public Property City As String
        Public Property Subdivision As String
        Public Property Lot As String
        Public Property Block As String
        Public Property Section As String
        Public Property Township As String
        Public Property Range As String
        Public Property LegalDescription As String
        Public Property CustomLegal1 As String
        Public Property CustomLegal2 As String
        Public Property CustomLegal3 As String
        ''' <summary>
        ''' Both amounts are held as text, so they must be parsed before any arithmetic.
        ''' </summary>
        Public Property MortgageAmount As String
        Public Property Consideration As String
        Public Property LegalSort As Integer
    End Class
End Namespace
