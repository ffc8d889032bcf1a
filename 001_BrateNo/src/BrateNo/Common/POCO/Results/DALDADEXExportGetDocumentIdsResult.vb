' Carries two integer ID lists, documents and related documents, which the constructor creates
' empty so callers can add immediately.
Option Explicit On

Namespace BrateNo.Common.POCO.Results
  Public Class DALDADEXExportGetDocumentIdsResult
    Public DocumentIds As List(Of Int32)
    Public RelatedDocumentIds As List(Of Int32)

    Public Sub New()
      Me.DocumentIds = New List(Of Int32)
      Me.RelatedDocumentIds = New List(Of Int32)
    End Sub
  End Class
End Namespace
