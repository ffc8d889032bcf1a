' Plain record of one field value and its modified replacement, with the target field, a maximum
' length and an identifier.
Imports BrateNo.Common.Enums
Namespace BrateNo.Common.POCO.DataIntegrationWizard
Public Class DataIntegrationWizardModifiedField
    Public Property MelriBexField As DataIntegrationWizardMelriBexFields
    Public Property MaxLength As Integer
    Public Property Indentifier As String
    Public Property FieldValue As String
    Public Property ModifiedValue As String
End Class
End Namespace
