Namespace BrateNo.Common.POCO.DataIntegrationWizard
''' <summary>
''' One receipt to be created from a data file line, keyed by the document number it is for
''' (ReceiptNumber and DocumentNumber both hold it).
''' </summary>
Public Class DataIntegrationWizardImportedReceipt
    Public Property ReceiptNumber As String
    Public Property DocumentNumber As String
    Public Property DataLine As String
    Public Property CustomerId As Integer?
    Public Property FileInstrumentId As String
    Public Property WasOrWillBeAdded As Boolean
    Public Property MissingDocumentNumber As Boolean
    Public Property DocumentNumberNotFoundInMelriBex As Boolean
    Public Property InstrumentNotFoundInMelriBex As Boolean
    Public Property NoChargesInDataFile As Boolean
    Public Property CustomerNotProvided As Boolean
    Public Property DataTypeValidationError As Boolean

    Public Sub New(documentNumber As String)
        Me.ReceiptNumber = documentNumber
        Me.DocumentNumber = documentNumber
        Me.FileInstrumentId = String.Empty
    End Sub
End Class
End Namespace
