' Groups seven document strings: return city, state and zip, file number, Consideration,
' MortgageAmount and ConsiderationMortgage. The amounts are typed as String, so their format is
' left to implementers.
Namespace BrateNo.Common.Interfaces
Public Interface IProtectedDocument
    Property ReturnCity() As String
    Property ReturnState() As String
    Property ReturnZip() As String
    Property FileNumber() As String
    Property Consideration() As String
    Property MortgageAmount() As String
    Property ConsiderationMortgage() As String
End Interface
End Namespace
