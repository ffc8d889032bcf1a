' Maps one alias text to a subdivision through SubdivisionId, keyed by its own AliasId.
Namespace BrateNo.Common.Entities

    Public Class SubdivisionAliasEntity

#Region "Public Property"

        Public Property AliasId As Integer

        Public Property SubdivisionId As Integer

        Public Property AliasText As String

#End Region

    End Class

End Namespace
