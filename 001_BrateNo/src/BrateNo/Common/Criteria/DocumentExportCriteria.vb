' Settable export options with no logic beyond the constructor, which makes DocumentIds start as
' an empty list rather than Nothing.
Namespace BrateNo.Common.Criteria

    Public Class DocumentExportCriteria

        ''' <summary>
        ''' Every Include flag and IsForDALDADEXExport default to False until set.
        ''' </summary>
        Property DocumentIds As List(Of Integer)
        Property IncludeImages As Boolean
        Property IncludePrivateImages As Boolean
        Property IncludeRestrictedInstruments As Boolean
        Property IncludeRelatedDocuments As Boolean
        Property IncludeRelatedDocumentImages As Boolean
        Property IncludeParties As Boolean
        Property IncludeLegals As Boolean
        Property IncludeExtendedFields As Boolean
        Property IsForDALDADEXExport As Boolean
        Property IncludeExtraImages As Boolean

        Public Sub New()

            ' Because the list is created here, callers can Add ids at once; assigning the
            ' property later replaces this list, so it can still become Nothing.
            Me.DocumentIds = New List(Of Integer)

        End Sub

    End Class

End Namespace
