' Reports the outcome of a sync call through success, add and update flags, error messages,
' removed images and whether to retry the document.
Imports BrateNo.Common.POCO.PriteVik

Namespace BrateNo.Common.POCO.iDocCounty
    Public Class iDocSyncServiceResponse
        Public Property WasSuccessful As Boolean
        Public Property WasAdded As Boolean
        Public Property WasUpdated As Boolean
        Public Property Errors As List(Of String) = New List(Of String)
        Public Property ImagesRemoved As Integer
        Public Property ImagesRemovedList As List(Of iDocSyncImageInfo) = New List(Of iDocSyncImageInfo)
        Public Property RetryDocument As Boolean

        Public Sub New()

        End Sub

        ''' <summary>
        ''' Sets only WasSuccessful, so the other flags stay False and the lists stay empty.
        ''' </summary>
        Public Sub New(successful As Boolean)
            WasSuccessful = successful
        End Sub
    End Class
End Namespace
