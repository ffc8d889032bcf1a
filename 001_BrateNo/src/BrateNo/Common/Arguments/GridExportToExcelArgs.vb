' Bundles the inputs for a grid export to Excel: the data as an untyped Object, a file name, a
' layout stream, an owning form, a source name and an auditing flag.
Imports System.IO

Namespace BrateNo.Common.Arguments
  Public Class GridExportToExcelArgs

    Public Property ExportDataSourceList As Object
    Public Property Filename As String
    Public Property ExcelLayoutStream As MemoryStream
    Public Property Owner As Windows.Forms.Form

    Public Property SourceName As String
    Public Property IsAuditingGrid As Boolean
  End Class
End Namespace
