' Holds one e-request rejection reason as an id and text.
Namespace BrateNo.Common.Entities
Public Class ERequestRejectionReasonsEntity

#Region "Properties"
    Public Property ERequestRejectionReasonId As Integer
    Public Property Reason As String

#End Region

End Class
End Namespace
