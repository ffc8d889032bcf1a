' Holds one recorded document row for a lien search report: recording dates, return address,
' parties, instrument reference, fees and amounts. It implements four interfaces, so code written
' against IProtectedDocument, IProtectedGrantor, IProtectedGrantee or IProtectedDocumentInstrument
' can read or set the mapped fields without knowing this class. Properties with no Implements
' clause are reachable only through the class itself.
Imports BrateNo.Common.Interfaces

Namespace BrateNo.Common.POCO.Results

    Public Class LienSearchReportDocumentResult
        Implements IProtectedDocument
        Implements IProtectedGrantor
        Implements IProtectedGrantee
        Implements IProtectedDocumentInstrument
        Public Property DocumentNumber As String
        ''' <summary>
        ''' Nullable, so a missing record time or document date stays Nothing instead of defaulting
        ''' to #1/1/0001#.
        ''' </summary>
        Public Property RecordDateTime As Date?
        Public Property DocumentDate As Date?
        Public Property DocumentId As Integer
        Public Property ReceivedFrom As String
        Public Property ReturnTo As String
        Public Property ReturnToAddress1 As String
        Public Property ReturnToAddress2 As String
        Public Property ReturnCity As String Implements IProtectedDocument.ReturnCity
        Public Property ReturnState As String Implements IProtectedDocument.ReturnState
        Public Property ReturnZip As String Implements IProtectedDocument.ReturnZip
        Public Property FileNumber As String Implements IProtectedDocument.FileNumber
        Public Property Consideration As String Implements IProtectedDocument.Consideration
        Public Property UCCDescription As String
        Public Property Pages As Integer?
        Public Property Notes As String
        Public Property PartyName As String Implements IProtectedGrantor.PartyName
        ''' <summary>
        ''' Private, so the grantee name is reachable only through an IProtectedGrantee reference,
        ''' where it appears as PartyName; the public PartyName here serves IProtectedGrantor.
        ''' </summary>
        Private Property GranteeName As String Implements IProtectedGrantee.PartyName
        Public Property Book As String Implements IProtectedDocumentInstrument.Book
        Public Property Page As String Implements IProtectedDocumentInstrument.Page
        Public Property InstrumentName As String
        Public Property Fees As String
        Public Property Collateral As String
        Public Property GrantorInformation As String Implements IProtectedGrantor.GrantorInformation
        Public Property GranteeInformation As String Implements IProtectedGrantee.GranteeInformation
        ''' <summary>
        ''' Mortgage Amount
        ''' </summary>
        Public Property MortgageAmount As String Implements IProtectedDocument.MortgageAmount
        ''' <summary>
        ''' Consideration
        ''' </summary>
        Public Property ConsiderationMortgage As String Implements IProtectedDocument.ConsiderationMortgage
        Public Property VolCert As String Implements IProtectedDocumentInstrument.VolCert
    End Class
End Namespace
