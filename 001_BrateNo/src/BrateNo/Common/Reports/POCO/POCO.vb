' Plain data shapes for reports: a nested fee-and-reception summary, the per-document
' fee-and-reception row, renewal notice rows, party subreport rows, extra field values keyed by
' document, and revenue account adjustment totals. None of the classes holds logic beyond property
' aliasing and one computed address. The fee-and-reception row implements several protected-field
' interfaces. Code that masks through those interfaces therefore changes the same backing
' properties that the report's alias properties return.
Imports BrateNo.Common.Interfaces

Namespace BrateNo.Common.Reports.POCO
    ''' <summary>
    ''' Represents the summary totals of a grouping within the "Other reports - Fee and Reception" document search for a given instrument.
    ''' </summary>
    Public Class FeeAndReceptionReportInstrumentSummary

        Public Property Code As String
        Public Property Instrument As String
        Public Property InstrumentCount As Integer
        Public Property TotalFees As Decimal
        Public Property TotalPages As Integer
        ''' <summary>
        ''' Children have the same type as their parent, so summaries can nest to any depth. The
        ''' list is never created here, so it stays Nothing until a caller assigns it, and readers
        ''' must check before iterating.
        ''' </summary>
        Public Property Groups As List(Of FeeAndReceptionReportInstrumentSummary)

    End Class

    ''' <summary>
    ''' Represents the data for the Fee and Reception report.
    ''' </summary>
    Public Class FeeAndReceptionReportItem
        Implements IProtectedDocumentClass, IProtectedDocument,
                   IProtectedDocumentInstrument, IProtectedAssessorNumber, IProtectedCustomField,
                   IProtectedGrantor, IProtectedGrantee

        Public Property AssessorNumber1 As String Implements IProtectedAssessorNumber.AssessorNumber1
        Public Property Book As String Implements IProtectedDocumentInstrument.Book
        Public Property BookOrder As String
        Public Property ClassName As String Implements IProtectedDocumentClass.ClassName
        Public Property Collateral As String
        Public Property Consideration As String Implements IProtectedDocument.Consideration
        Public Property ConsiderationMortgage As String Implements IProtectedDocument.ConsiderationMortgage
        Public Property DateReturned As Date?
        Public Property DocumentDate As Date?
        Public Property DocumentId As Integer
        Public Property DocumentNumber As String
        Public Property FieldValue As String Implements IProtectedCustomField.FieldValue
        Public Property Fees As Decimal
        Public Property FileNumber As String Implements IProtectedDocument.FileNumber
        ''' <summary>
        ''' This value is built again on every read from the six return fields. Masking ReturnCity,
        ''' ReturnState or ReturnZip through IProtectedDocument therefore also changes this string.
        ''' ReturnToAddress1, ReturnToAddress2 and ReturnTo implement no interface, so they reach it
        ''' unchanged.
        ''' </summary>
        Public ReadOnly Property FullReturnTo As String
            Get
                Return Core.FormatHelpers.FormatAddress(ReturnToAddress1, ReturnToAddress2, ReturnCity, ReturnState, ReturnZip, ReturnTo)
            End Get
        End Property
        Public Property PartyName As String Implements IProtectedGrantor.PartyName
        ''' <summary>
        ''' The public PartyName is already bound to IProtectedGrantor.PartyName, so the grantee's
        ''' name needs a separately named member to implement IProtectedGrantee.PartyName. Keeping
        ''' it private means it is reachable only through that interface or the Grantee alias.
        ''' </summary>
        Private Property GranteePartyName As String Implements IProtectedGrantee.PartyName
        Public Property Instrument As String
        Public Property Notes As String
        Public Property Page As String Implements IProtectedDocumentInstrument.Page
        Public Property PageOrder As String
        ''' <summary>
        ''' This is nullable, unlike the summary's Integer TotalPages, so any code that totals it
        ''' has to decide how to count a missing value.
        ''' </summary>
        Public Property Pages As Integer?
        Public Property ReceivedFrom As String
        Public Property RecordDateTime As Date?
        Public Property ReturnToAddress1 As String
        Public Property ReturnToAddress2 As String
        Public Property ReturnCity As String Implements IProtectedDocument.ReturnCity
        Public Property ReturnState As String Implements IProtectedDocument.ReturnState
        Public Property ReturnTo As String
        Public Property ReturnZip As String Implements IProtectedDocument.ReturnZip
        Public Property UCCDescription As String
        Public Property VolCert As String Implements IProtectedDocumentInstrument.VolCert
        Public Property VolOrder As String
        Private Property GranteeAttentionTo As String
        Public Property MortgageAmount As String Implements IProtectedDocument.MortgageAmount
        Public Property GrantorInformation As String Implements IProtectedGrantor.GrantorInformation
        Public Property GranteeInformation As String Implements IProtectedGrantee.GranteeInformation

        ''' <summary>
        ''' The names the report's fields read (the older copy of this class held them apart): the
        ''' grantor and grantee are the parties' names above, the assessor numbers, classes and
        ''' extended field values the protected fields, so masking them masks what the report shows.
        ''' </summary>
        Public Property Grantor As String
            Get
                Return PartyName
            End Get
            Set(value As String)
                PartyName = value
            End Set
        End Property
        ''' <summary>
        ''' Setting Grantee and setting IProtectedGrantee.PartyName write the same private field, so
        ''' a mask applied through the interface shows up here.
        ''' </summary>
        Public Property Grantee As String
            Get
                Return GranteePartyName
            End Get
            Set(value As String)
                GranteePartyName = value
            End Set
        End Property
        ''' <summary>
        ''' Despite the plural name, this reads and writes only the single AssessorNumber1 value.
        ''' </summary>
        Public Property AssessorNumbers As String
            Get
                Return AssessorNumber1
            End Get
            Set(value As String)
                AssessorNumber1 = value
            End Set
        End Property
        Public Property Classes As String
            Get
                Return ClassName
            End Get
            Set(value As String)
                ClassName = value
            End Set
        End Property
        Public Property ExtendedInfo As String
            Get
                Return FieldValue
            End Get
            Set(value As String)
                FieldValue = value
            End Set
        End Property

    End Class

    Public Class InstrumentTypeWithoutCPLRenewalNotice
        Public Property DocumentNumber As String
        ''' <summary>
        ''' Both dates are held as strings, so this type neither validates nor orders them as dates.
        ''' </summary>
        Public Property ExpirationDate As String
        Public Property FirstName As String
        Public Property InstrumentName As String
        Public Property IssueDate As String
        Public Property LastName As String
    End Class

    Public Class PartySubreportItem
        Implements IProtectedParty

        Public Property DocID As Integer
        Public Property PartyName As String
        Public Property PartyID As Integer
        ''' <summary>
        ''' Only the party information is tied to a protected interface here; PartyName implements
        ''' nothing, unlike the fee-and-reception row, where the party name is the protected field.
        ''' </summary>
        Public Property PartyInformation As String Implements IProtectedParty.PartyInformation
    End Class

    Public Class ByDocumentReportAddditionalFieldData

        Public Property DocumentId As Integer
        ''' <summary>
        ''' Each instance carries one value for one document id, so a document with several values
        ''' would need several instances.
        ''' </summary>
        Public Property FieldValue As String
    End Class

    Public Class RevenueAccountAdjustmentReportItem

        Public Property AccountName As String
        Public Property AccountNumber As String
        ''' <summary>
        ''' This is a Decimal, like TotalFees, so money totals avoid binary floating-point rounding.
        ''' </summary>
        Public Property AdjustmentTotal As Decimal
        Public Property SortOrder As Integer

    End Class
End Namespace
