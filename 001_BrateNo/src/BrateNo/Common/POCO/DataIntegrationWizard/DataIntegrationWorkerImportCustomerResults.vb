' Accumulates the outcome of importing customers from input lines: the customers built, the raw
' lines, and lists of truncated or invalid fields and of duplicated lines and lines with extra or
' missing fields. It has the same shape as the receipt results, minus the future-date and
' duplicate-document lists.
Namespace BrateNo.Common.POCO.DataIntegrationWizard
Public Class DataIntegrationWorkerImportCustomerResults
    Public Property RecordCount As Integer
    Public Property Customers As List(Of DataIntegrationWizardImportedCustomer)
    Public Property TruncatedFields As List(Of DataIntegrationWizardTruncatedField)
    Public Property InvalidFields As List(Of DataIntegrationWizardInvalidField)
    Public Property Lines As List(Of String)
    Public Property DuplicateLines As List(Of StringIntegerContainer)
    Public Property LinesWithExtraFields As List(Of String)
    Public Property LinesWithMissingFields As List(Of String)


    ''' <summary>
    ''' Every list starts empty rather than Nothing, so consumers can enumerate or Add to it at
    ''' once, while RecordCount is left at 0 for the caller to set.
    ''' </summary>
    Public Sub New()
        Customers = New List(Of DataIntegrationWizardImportedCustomer)
        TruncatedFields = New List(Of DataIntegrationWizardTruncatedField)
        InvalidFields = New List(Of DataIntegrationWizardInvalidField)
        Lines = New List(Of String)
        DuplicateLines = New List(Of StringIntegerContainer)
        LinesWithExtraFields = New List(Of String)
        LinesWithMissingFields = New List(Of String)
    End Sub

End Class
End Namespace
