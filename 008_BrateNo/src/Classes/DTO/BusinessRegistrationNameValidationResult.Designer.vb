Namespace BrateNo.Classes.DTO
Public Class BusinessRegistrationNameValidationResult

    Public Property DocumentId As Integer

    Public Property RecordDate As DateTime?

    Public Property InstrumentName As String

    Public Property DocumentNumber As String
End Class
End Namespace
