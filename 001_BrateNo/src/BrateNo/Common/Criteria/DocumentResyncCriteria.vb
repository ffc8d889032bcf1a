' Holds options for a document resync: recorded-date and document-number ranges, departments,
' book, instrument, export switches and a count-only switch.
Namespace BrateNo.Common.Criteria
Public Class DocumentResyncCriteria
    Public Property StartDateRecorded As Date?
    Public Property EndDateRecorded As Date?
    Public Property StartDocumentNumber As String
    Public Property EndDocumentNumber As String
    ''' <summary>
    ''' The New initializer gives an empty list, so callers can add ids without creating one.
    ''' </summary>
    Public Property DepartmentIds As New List(Of Integer)
    Public Property Book As String
    Public Property IncludeImages As Boolean
    Public Property Reason As String
    Public Property ExportToiDoc As Boolean
    Public Property ExportDocuments As Boolean
    Public Property ExportToDALDADEX As Boolean
    Public Property InstrumentId As Integer?
    Public Property CountOnly As Boolean
End Class
End Namespace
