' Carries one lien record as plain properties with no behavior, keyed by LienId and carrying a
' TitleId, so every read and write happens in other code.
Namespace BrateNo.Common.Entities
    ''' <summary>
    ''' Serializable lets the .NET runtime serializers copy whole instances, so any property added
    ''' here must use a serializable type.
    ''' </summary>
    <Serializable()> _
    Public Class TitleLienEntity

        Public Property LienId As Integer

        Public Property TitleId As Integer

        Public Property Number As String

        Public Property Line1 As String

        Public Property Line2 As String

        Public Property Line3 As String

        Public Property Line4 As String

        ''' <summary>
        ''' Released has three states, and Nothing (unset) is distinct from False.
        ''' </summary>
        Public Property Released As Nullable(Of Boolean)

        Public Property ReleaseDateTime As Nullable(Of Date)

        Public Property Notes As String

        Public Property DocumentId As Nullable(Of Integer)

        Public Property Amount As Decimal?

        Public Property Pages As Integer?

        Public Property LienHolder As String

        Public Property NumberOfTitles As Integer?

        Public Property TerminationDocumentId As Nullable(Of Integer)

        Public Property ReceivedDate As Nullable(Of Date)

        Public Property IsMobileHome As Boolean

        ''' <summary>
        ''' LienHolderSelectionName starts as an empty string, while the other string properties
        ''' here start as Nothing until assigned.
        ''' </summary>
        Public Property LienHolderSelectionName As String = String.Empty


    End Class
End Namespace
