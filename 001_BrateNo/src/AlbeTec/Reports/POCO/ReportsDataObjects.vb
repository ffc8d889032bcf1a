' Plain property-only classes that carry report rows and summaries; they hold no logic, so every
' value is whatever the caller assigns, and nothing here validates, defaults or links the fields.
Namespace AlbeTec.Reports.POCO

    Public Class RevenueAccountAdjustmentReportItem

        Public Property AccountName As String
        Public Property AccountNumber As String
        ''' <summary>
        ''' Decimal keeps summed amounts in exact base-ten cents, avoiding the binary rounding a
        ''' Double would introduce.
        ''' </summary>
        Public Property AdjustmentTotal As Decimal
        Public Property SortOrder As Integer
    End Class
    Public Class FeeAndReceptionReportItem

        Public Property AssessorNumbers As String

        Public Property Book As String

        ''' <summary>
        ''' The ordering keys are strings, so an ordinal comparison puts "10" ahead of "9" unless
        ''' the text is padded.
        ''' </summary>
        Public Property BookOrder As String

        Public Property Classes As String

        Public Property Collateral As String

        ''' <summary>
        ''' Nullable, so a missing amount stays Nothing instead of reading as zero; the nullable
        ''' dates and Pages below behave the same way.
        ''' </summary>
        Public Property Consideration As Decimal?

        Public Property ConsiderationMortgage As String

        Public Property DateReturned As Date?

        Public Property DocumentDate As Date?

        Public Property DocumentId As Integer

        Public Property DocumentNumber As String

        Public Property ExtendedInfo As String

        Public Property Fees As Decimal

        Public Property FileNumber As String

        Public Property FullReturnTo As String

        Public Property Grantor As String

        Public Property Grantee As String

        Public Property Instrument As String

        Public Property Notes As String

        Public Property Page As String

        Public Property PageOrder As String

        Public Property Pages As Integer?

        Public Property ReceivedFrom As String

        Public Property RecordDateTime As Date?


        Public Property ReturnAddressLine1 As String
        Public Property ReturnAddressLine2 As String

        Public Property ReturnCity As String

        Public Property ReturnState As String

        Public Property ReturnTo As String

        Public Property ReturnZip As String

        Public Property UCCDescription As String

        Public Property VolCert As String

        Public Property VolOrder As String

    End Class
    Public Class FeeAndReceptionReportInstrumentSummary

        Public Property Code As String

        Public Property Instrument As String

        Public Property InstrumentCount As Integer
        Public Property TotalFees As Decimal
        Public Property TotalPages As Integer
        ''' <summary>
        ''' The list is typed as this same class, so summaries can nest; it starts as Nothing, so
        ''' callers must assign a list before adding to or iterating it.
        ''' </summary>
        Public Property Groups As List(Of FeeAndReceptionReportInstrumentSummary)
    End Class

    Public Class InstrumentTypeWithoutCPLRenewalNotice

        Public Property DocumentNumber As String

        ''' <summary>
        ''' Both dates are held as text, so no parsing, validation or date ordering happens on them
        ''' here.
        ''' </summary>
        Public Property ExpirationDate As String

        Public Property FirstName As String

        Public Property InstrumentName As String

        Public Property IssueDate As String

        Public Property LastName As String

    End Class

    Public Class PartySubreportItem
        Public Property DocID As Integer
        Public Property PartyName As String
        Public Property PartyID As Integer
    End Class

    ''' <summary>
    ''' Nothing makes DocumentId unique, so several rows may carry field values for the same
    ''' document.
    ''' </summary>
    Public Class ByDocumentReportAddditionalFieldData

        Public Property DocumentId As Integer
        Public Property FieldValue As String
    End Class
End Namespace
