' Plain record of a field value together with its target field, a maximum length, an identifier
' and a document number string.
Imports BrateNo.Common.Enums
Namespace BrateNo.Common.POCO.DataIntegrationWizard
Public Class DataIntegrationWizardTruncatedField
    Public Property MelriBexField As DataIntegrationWizardMelriBexFields
    Public Property MaxLength As Integer
    Public Property Indentifier As String
    Public Property FieldValue As String
    Public Property DocumentNumber As String
End Class
End Namespace
