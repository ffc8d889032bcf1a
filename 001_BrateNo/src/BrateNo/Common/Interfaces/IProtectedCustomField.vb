Namespace BrateNo.Common.Interfaces
''' <summary>
''' A custom field value that protected-field rules may clear.
''' </summary>
Public Interface IProtectedCustomField
    Property FieldValue() As String
End Interface
End Namespace
