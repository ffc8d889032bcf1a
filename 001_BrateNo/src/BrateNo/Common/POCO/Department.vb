Namespace BrateNo.Common.POCO
''' <summary>
''' A department as the department form edits it: its name and code, document numbering and
''' validated-date settings, and the instruments recorded in it.
''' </summary>
Public Class Department
    Public Property DepartmentId As Integer
    Public Property Name As String
    Public Property Code As String
    Public Property OfficeName As String
    Public Property ExportToiDoc As Boolean
    Public Property ExportToDALDADEX As Boolean
    Public Property ShowValidatedDate As Boolean
    Public Property ShowValidatedTodayOnSearch As Boolean
    Public Property ShowOtherValidatedDateOnSearch As Boolean
    Public Property DateValidatedOnSearch As Date?
    Public Property UseAutoNumbering As Boolean
    Public Property UseAutoNumberingForDirectIndexing As Boolean
    Public Property AutoDocumentNumberingFormat As String
    Public Property NextIncremental As Integer?
    Public Property ResetIncrementalAtStartOfYear As Boolean
    Public Property ManualDocumentNumberingInputMask As String
    Public Property Instruments As New List(Of InstrumentLite)
End Class
End Namespace
