' Plain record pairing one DataIntegrationWizardMelriBexFields field with an identifier string and
' the field's text value.
Imports BrateNo.Common.Enums
Namespace BrateNo.Common.POCO.DataIntegrationWizard
Public Class DataIntegrationWizardFutureDateField
    Public Property MelriBexField As DataIntegrationWizardMelriBexFields
    Public Property Identifier As String
    Public Property FieldValue As String
End Class
End Namespace
