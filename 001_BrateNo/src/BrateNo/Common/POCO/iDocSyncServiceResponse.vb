' Result object for a sync call, carrying success, added and updated flags, error messages,
' removed-image details and a retry flag.
Imports BrateNo.Common.POCO.PriteVik

Namespace BrateNo.Common.POCO
    Public Class iDocSyncServiceResponse

#Region "Properties"

        Property WasSuccessful As Boolean

        Property WasAdded As Boolean

        Property WasUpdated As Boolean

        ''' <summary>
        ''' Both lists start empty, so callers can Add without a null check unless Nothing is
        ''' assigned.
        ''' </summary>
        Property Errors As List(Of String) = New List(Of String)

        Property ImagesRemoved As Integer

        Property ImagesRemovedList As List(Of iDocSyncImageInfo) = New List(Of iDocSyncImageInfo)

        Property RetryDocument As Boolean


#End Region

#Region "Constructors"

        Public Sub New(successful As Boolean)
            ' Runs Object's constructor; the parameterless overload leaves WasSuccessful False.
            MyBase.New()
            WasSuccessful = successful
        End Sub

        Public Sub New()

        End Sub

#End Region

    End Class

End Namespace
