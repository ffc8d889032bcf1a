Namespace BrateNo.Common.POCO
''' <summary>
''' A department as the department list shows it.
''' </summary>
Public Class DepartmentListItem
    Public Property DepartmentId As Integer
    Public Property Name As String
    Public Property Code As String
    Public Property Format As String
    Public Property NextIncremental As Integer?
    Public Property ExportToiDoc As Boolean
    Public Property ExportToDALDADEX As Boolean
    Public Property UseAutoNumber As Boolean
    Public Property UseAutoNumberForDirectIndexing As Boolean
    Public Property ResetIncrementalAtStartOfYear As Boolean
End Class
End Namespace
