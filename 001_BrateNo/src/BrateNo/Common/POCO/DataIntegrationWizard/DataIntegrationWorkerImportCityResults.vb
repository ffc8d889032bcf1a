' Holds the outcome of one city import as plain settable properties, and every list starts empty
' instead of Nothing, so callers can add to or read it without a null check.
Namespace BrateNo.Common.POCO.DataIntegrationWizard
Public Class DataIntegrationWorkerImportCityResults
    ''' <summary>
    ''' RecordCount is set independently, and nothing here keeps it equal to the length of Cities or
    ''' Lines.
    ''' </summary>
    Public Property RecordCount As Integer
    Public Property Cities As New List(Of DataIntegrationWizardImportedCity)
    Public Property TruncatedFields As New List(Of DataIntegrationWizardTruncatedField)
    Public Property InvalidFields As New List(Of DataIntegrationWizardInvalidField)
    Public Property Lines As New List(Of String)
    Public Property DuplicateLines As New List(Of StringIntegerContainer)
    Public Property LinesWithExtraFields As New List(Of String)
    Public Property LinesWithMissingFields As New List(Of String)
End Class
End Namespace
