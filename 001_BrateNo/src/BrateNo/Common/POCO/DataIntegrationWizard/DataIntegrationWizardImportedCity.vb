Namespace BrateNo.Common.POCO.DataIntegrationWizard
''' <summary>
''' One city read from a city import file, keyed by Identifier (its id or name).
''' </summary>
Public Class DataIntegrationWizardImportedCity
    Public Property Identifier As String
    Public Property WasFoundInSystemOrSource As Boolean
    Public Property WasOrWillBeAdded As Boolean
    Public Property DataTypeValidationError As Boolean

    Public Sub New(identifier As String, foundInMelriBex As Boolean)
        Me.Identifier = identifier
        Me.WasFoundInSystemOrSource = foundInMelriBex
    End Sub
End Class
End Namespace
