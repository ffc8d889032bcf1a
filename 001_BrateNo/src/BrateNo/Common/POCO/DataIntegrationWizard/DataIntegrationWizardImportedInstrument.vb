Namespace BrateNo.Common.POCO.DataIntegrationWizard
''' <summary>
''' One instrument read from an instrument import file, keyed by Identifier (its id or code,
''' depending on the mapping).
''' </summary>
Public Class DataIntegrationWizardImportedInstrument
    Public Property Identifier As String
    Public Property InstrumentId As String
    Public Property InstrumentCode As String
    Public Property InstrumentName As String
    Public Property BookTypeId As String
    Public Property WasFoundInSystemOrSource As Boolean
    Public Property WasOrWillBeAdded As Boolean
    Public Property HasNonExistentBookTypeId As Boolean
    Public Property MissingInstrumentCode As Boolean
    Public Property DataTypeValidationError As Boolean

    Public Sub New(identifier As String, foundInMelriBex As Boolean)
        Me.Identifier = identifier
        Me.WasFoundInSystemOrSource = foundInMelriBex
        Me.InstrumentId = String.Empty
        Me.InstrumentCode = String.Empty
        Me.InstrumentName = String.Empty
        Me.BookTypeId = String.Empty
    End Sub
End Class
End Namespace
