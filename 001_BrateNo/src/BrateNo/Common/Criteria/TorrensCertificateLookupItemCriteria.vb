' Text for a first item and a nullable flag for including a dummy first item.
Namespace BrateNo.Common.Criteria
    Public Class TorrensCertificateLookupItemCriteria

#Region "Properties"

        Public Property FirstItemText As String
        Public Property IncludeDummyFirstItem As Boolean?

#End Region

    End Class
End Namespace
