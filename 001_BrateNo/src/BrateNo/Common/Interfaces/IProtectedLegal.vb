' Exposes four legal-description strings: Block, Lot, AbstractNumber and SurveyName.
Namespace BrateNo.Common.Interfaces
Public Interface IProtectedLegal
    Property Block() As String
    Property Lot() As String
    Property AbstractNumber() As String
    Property SurveyName() As String
End Interface
End Namespace
