' Holds the outcome of a TRS import, mirroring the city results with TRSRecords in place of
' Cities, and each new instance creates all of its lists empty.
Namespace BrateNo.Common.POCO.DataIntegrationWizard
Public Class DataIntegrationWorkerImportTRSResults
    ''' <summary>
    ''' This value is assigned by whatever fills the object and is not computed from the lists.
    ''' </summary>
    Public Property RecordCount As Integer
    Public Property TRSRecords As New List(Of DataIntegrationWizardImportedTRS)
    Public Property TruncatedFields As New List(Of DataIntegrationWizardTruncatedField)
    Public Property InvalidFields As New List(Of DataIntegrationWizardInvalidField)
    Public Property Lines As New List(Of String)
    Public Property DuplicateLines As New List(Of StringIntegerContainer)
    Public Property LinesWithExtraFields As New List(Of String)
    Public Property LinesWithMissingFields As New List(Of String)
End Class
End Namespace
