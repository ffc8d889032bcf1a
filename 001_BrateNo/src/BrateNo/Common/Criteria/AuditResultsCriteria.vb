' Plain settable audit-search fields with no validation or logic; unset strings read Nothing, the
' three Include flags read False, and both dates read Date.MinValue.
Namespace BrateNo.Common.Criteria

    Public Class AuditResultsCriteria

        Property DatabaseName As String

        Property TableName As String

        Property UserName As String

        Property FieldName As String

        Property FieldValue As String

        Property IdentifyingFieldValue As String

        Property IncludeInserts As Boolean

        Property IncludeUpdates As Boolean

        Property IncludeDeletes As Boolean

        Property StartDate As Date

        Property EndDate As Date

    End Class

End Namespace
