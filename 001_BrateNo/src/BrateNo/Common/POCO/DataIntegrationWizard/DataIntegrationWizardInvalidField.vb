' Plain record pairing a DataIntegrationWizardMelriBexFields field and an identifier with a field
' value and a data-type name, all held as strings apart from the field.
Imports BrateNo.Common.Enums
Namespace BrateNo.Common.POCO.DataIntegrationWizard
Public Class DataIntegrationWizardInvalidField
    Public Property MelriBexField As DataIntegrationWizardMelriBexFields
    Public Property Identifier As String
    Public Property FieldValue As String
    Public Property DataType As String
End Class
End Namespace
