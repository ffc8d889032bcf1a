' Holds the outcome of an instrument import, with the same shape as the city and TRS result
' classes plus one extra list of modified fields.
Namespace BrateNo.Common.POCO.DataIntegrationWizard
Public Class DataIntegrationWorkerImportInstrumentResults
    Public Property RecordCount As Integer
    Public Property Instruments As New List(Of DataIntegrationWizardImportedInstrument)
    Public Property TruncatedFields As New List(Of DataIntegrationWizardTruncatedField)
    Public Property InvalidFields As New List(Of DataIntegrationWizardInvalidField)
    Public Property Lines As New List(Of String)
    Public Property DuplicateLines As New List(Of StringIntegerContainer)
    Public Property LinesWithExtraFields As New List(Of String)
    Public Property LinesWithMissingFields As New List(Of String)
    ''' <summary>
    ''' Unlike the city and TRS results, this type also collects modified fields, and the list
    ''' starts empty like the others.
    ''' </summary>
    Public Property ModifiedFields As New List(Of DataIntegrationWizardModifiedField)
End Class
End Namespace
