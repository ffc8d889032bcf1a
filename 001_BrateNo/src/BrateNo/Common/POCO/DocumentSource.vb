' Describes a document source with an optional default return method and the IDs of its allowed
' return types.
Namespace BrateNo.Common.POCO
    Public Class DocumentSource
        Public Property SourceID As Integer

        Public Property SourceName As String

        ''' <summary>
        ''' Nothing when the source has no default.
        ''' </summary>
        Public Property DefaultReturnMethodID As Integer?

        Public Property DefaultReturnMethodName As String

        ''' <summary>
        ''' With no initializer, this is Nothing until it is assigned.
        ''' </summary>
        Public Property AllowedReturnTypes As List(Of Integer)


    End Class

End Namespace
