' Accumulates the outcome of turning input lines into receipts: the receipts built, plus separate
' lists of problem lines and fields. The constructor creates every list empty, so callers can Add
' to any of them without a null check, and an empty list means nothing of that kind was recorded.
Namespace BrateNo.Common.POCO.DataIntegrationWizard
Public Class DataIntegrationWorkerCreateReceiptResults
    ''' <summary>
    ''' Set independently of Receipts.Count, so the two values can differ, and nothing in this class
    ''' keeps them in step.
    ''' </summary>
    Public Property RecordCount As Integer
    Public Property Receipts As List(Of DataIntegrationWizardImportedReceipt)
    Public Property TruncatedFields As List(Of DataIntegrationWizardTruncatedField)
    Public Property InvalidFields As List(Of DataIntegrationWizardInvalidField)
    Public Property Lines As List(Of String)
    Public Property DuplicateLines As List(Of StringIntegerContainer)
    Public Property LinesWithExtraFields As List(Of String)
    Public Property LinesWithMissingFields As List(Of String)
    Public Property FutureDateFields As List(Of DataIntegrationWizardFutureDateField)

    ''' <summary>
    ''' A simple list of document numbers that already exist in the system that would cause a duplication.
    ''' </summary>
    Public Property DuplicateDocuments As List(Of String)

    Public Sub New()
        Receipts = New List(Of DataIntegrationWizardImportedReceipt)
        TruncatedFields = New List(Of DataIntegrationWizardTruncatedField)
        InvalidFields = New List(Of DataIntegrationWizardInvalidField)
        Lines = New List(Of String)
        DuplicateLines = New List(Of StringIntegerContainer)
        LinesWithExtraFields = New List(Of String)
        LinesWithMissingFields = New List(Of String)
        FutureDateFields = New List(Of DataIntegrationWizardFutureDateField)
        DuplicateDocuments = New List(Of String)
    End Sub

End Class
End Namespace
