' Describes one fee input as plain auto-properties with no logic.
Namespace BrateNo.Common.Entities
    Public Class FeeInputEntity
        Public Property FeeInputID As Integer

        Public Property Name As String

        Public Property Code As String

        Public Property Type As String

        Public Property InternalType As String

        ''' <summary>
        ''' SortOrder, MaxLength and CustomFieldID are nullable, so Nothing marks an unset value
        ''' rather than zero.
        ''' </summary>
        Public Property SortOrder As Integer?

        Public Property MaxLength As Integer?

        Public Property CustomFieldID As Integer?

        Public Property LookupGroup As String

        Public Property PRIAName As String

    End Class
End Namespace
