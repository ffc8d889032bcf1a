' Carries the rejection reason ID and a validation items list, which starts empty and is never
' Nothing.
Imports BrateNo.Common.Core

Namespace BrateNo.Common.POCO.Responses
Public Class UpdateERequestRejectionReasonResponse
    Public ValidationItems As New List(Of ValidationItem)
    Public RejectionReasonId As Int32
End Class
End Namespace
