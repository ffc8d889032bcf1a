' Defines data holders for an index report, each built only from auto-properties with no logic.
' IndexReportData groups several lists: documents, grantor and grantee parties, legals, and
' documents related in either direction. IndexReportItem is one document-and-party row, and it
' also exposes some of its fields through three interfaces. IndexReportCollateral pairs collateral
' text with a document ID.
Imports BrateNo.Common.POCO
Imports BrateNo.Common.Interfaces

Namespace BrateNo.Common.Reports.POCO
Public Class IndexReportCollateral
    Public Overloads Property Collateral As String
    Public Overloads Property DocumentID As Integer
End Class

Public Class IndexReportData
    ''' <summary>
    ''' Each list starts as Nothing, so callers must assign every list before they enumerate it.
    ''' </summary>
    Public Overloads Property Documents As List(Of IndexReportItem)
    Public Overloads Property Grantees As List(Of PartySubreportItem)
    Public Overloads Property Grantors As List(Of PartySubreportItem)
    Public Overloads Property Legals As List(Of Legal)
    Public Overloads Property RelatedToDocuments As List(Of RelatedToDocument)
    Public Overloads Property RelatedFromDocuments As List(Of RelatedFromDocument)
End Class

''' <summary>
''' Each property bound with Implements serves both this class and its interface, so renaming it or
''' changing its type has to match the interface declaration.
''' </summary>
Public Class IndexReportItem
    Implements IProtectedDocument
    Implements IProtectedParty
    Implements IProtectedDocumentInstrument


    ''' <summary>
    ''' Book
    ''' </summary>
    Public Overloads Property Book As String Implements IProtectedDocumentInstrument.Book
    Public Overloads Property BookType As String
    Public Overloads Property DocumentDate As Date?
    Public Overloads Property Collateral As String
    ''' <summary>
    ''' Consideration and the other money fields are strings here, unlike the Decimal values on the
    ''' intermediate item, so any number formatting has to be done before assignment.
    ''' </summary>
    Public Overloads Property Consideration As String Implements IProtectedDocument.Consideration
    Public Overloads Property ConsiderationMortgage As String Implements IProtectedDocument.ConsiderationMortgage
    Public Overloads Property DocumentID As Integer
    Public Overloads Property DocumentNumber As String
    Public Overloads Property FileNumber As String Implements IProtectedDocument.FileNumber
    Public Overloads Property InstrumentName As String
    Public Overloads Property MortgageAmount As String Implements IProtectedDocument.MortgageAmount
    Public Overloads Property Page As String Implements IProtectedDocumentInstrument.Page
    Public Overloads Property PartyID As Integer
    Public Overloads Property PartyName As String
    Public Overloads Property PartyInitial As String
    Public Overloads Property RecordDate As Date?
    Public Overloads Property ReleasedBy As String
    Public Overloads Property UCCDescription As String
    Public Overloads Property VolCert As String Implements IProtectedDocumentInstrument.VolCert
    ''' <summary>
    ''' The return-to fields and Notes start as empty strings rather than Nothing, so code that
    ''' never sets them still reads text. The other String properties default to Nothing.
    ''' </summary>
    Public Overloads Property ReturnTo As String = String.Empty
    Public Overloads Property ReturnToAddress1 As String = String.Empty
    Public Overloads Property ReturnToAddress2 As String = String.Empty
    Public Overloads Property ReturnCity As String = String.Empty Implements IProtectedDocument.ReturnCity
    Public Overloads Property ReturnState As String = String.Empty Implements IProtectedDocument.ReturnState
    Public Overloads Property ReturnZip As String = String.Empty Implements IProtectedDocument.ReturnZip
    Public Overloads Property Notes As String = String.Empty
    Public Overloads Property PartyInformation As String Implements IProtectedParty.PartyInformation
End Class

Public Class InstrumentTypeWithoutBusinessRegistrationRenewalNotice
    Public Property BusinessName As String
    Public Property DocumentNumber As String
    ''' <summary>
    ''' ExpirationDate is held as text, not a Date, so it keeps whatever format the caller supplies.
    ''' </summary>
    Public Property ExpirationDate As String
    Public Property InstrumentName As String
End Class
End Namespace
