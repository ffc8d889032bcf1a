' Mutable property bag with no logic of its own; unset Booleans read False and an unset Database
' reads Nothing.
Imports BrateNo.Common.POCO

Namespace BrateNo.Common.Criteria

    Public Class AuditListingCriteria

        Property ListType As AuditListTypes

        Property IncludeInitialBlankItem As Boolean

        Property Database As String

        Property SourceArchive As AuditingResponse

        Property ShouldPullFromArchive As Boolean

    End Class

End Namespace
