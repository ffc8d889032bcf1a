' Plain data holder for one product version; VersionNumber, Released and MinimumBratenoVersionId
' are nullable and may be Nothing.
Namespace BrateNo.Common.Entities.PriteVik
    Public Class ProductVersionEntity
        Public Property Id As Integer
        Public Property ProductId As Integer
        ''' <summary>
        ''' This text is set independently of VersionNumber, and nothing ties the two together.
        ''' </summary>
        Public Property Version As String
        Public Property VersionNumber As Integer?
        Public Property Released As Date?
        Public Property PackagePath As String
        Public Property MinimumBratenoVersionId As Integer?

    End Class
End Namespace
