' Holds one row of grantor and grantee index data as get/set properties with no logic of their
' own. A row combines document identifiers and dates, one party's ID, name and initial, the book,
' page and volume location, money amounts, and the document's collateral entities.
Imports BrateNo.Common.Entities

Namespace BrateNo.Common.Reports.POCO
Public Class GrantorAndGranteeIndexReportIntermediateItem

    Public Property BookTypeID As Integer?
    ''' <summary>
    ''' This is a sequence of entities rather than a single text value, and nothing here guarantees
    ''' it is non-null or non-empty.
    ''' </summary>
    Public Property Collaterals As IEnumerable(Of CollateralEntity)
    Public Property Consideration As Decimal
    Public Property CreatorID As Integer?
    Public Property DepartmentID As Integer?
    Public Property DocumentClassID As Integer?
    Public Property DocumentDate As Date?
    Public Property DocumentID As Integer
    Public Property DocumentNumber As String
    Public Property FileNumber As String
    Public Property HasLegals As Boolean
    Public Property InstrumentGroupID As Integer?
    Public Property InstrumentName As String
    ''' <summary>
    ''' Consideration and MortgageAmount are numeric here, but the members with the same names on
    ''' IndexReportItem are strings.
    ''' </summary>
    Public Property MortgageAmount As Decimal
    Public Property Page As String
    Public Property PartyID As Integer
    Public Property PartyInitial As String
    Public Property PartyName As String
    Public Property RecordDate As Date?
    Public Property ReleasedBy As String
    Public Property UCCDescription As String
    Public Property VolCert As String
    Public Property Book As String
    Public Property BookType As String
    Public Property PartyType As Integer?
End Class
End Namespace
