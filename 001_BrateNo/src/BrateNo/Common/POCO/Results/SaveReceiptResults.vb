' Collects what saving a receipt produced: ids, created SVQ records or a failure flag, certificate
' counts, an optional instrument-type prompt with its event log id, and the next workflow task.
Imports BrateNo.Common.Enums

Namespace BrateNo.Common.POCO.Results

    Public Class SaveReceiptResults
        ''' <summary>
        ''' Both lists start empty, so callers can add without a null check.
        ''' </summary>
        Public Property DocumentIds As New List(Of Integer)

        Public Property CreatedSVQs As New List(Of SVQDocumentRecord)
        Public Property SVQCreationFailed As Boolean
        Public Property PromptForInstrumentTypeChangedNotGoingToIDoc As Boolean
        Public Property CertificatesCreatedString As String
        Public Property CertificatesCreatedCount As Integer
        Public Property PromptForInstrumentTypeChangeNotGoingtoIDocMessage As String
        Public Property PromptForInstrumentTypeChangeNotGoingtoIDocEventLogEntryid As Integer
        Public Property DocumentId As Integer
        Public Property NextTask As WorkflowTaskKeys?
        Public Property ReceiptId As Integer
    End Class
End Namespace
