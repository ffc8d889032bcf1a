' Entity Framework migration with empty Up and Down steps; running it in either direction changes
' no tables.
Imports System.Data.Entity.Migrations

Namespace Migrations
    Partial Public Class ModelSyncHotfix2
        Inherits DbMigration

        Public Overrides Sub Up()

        End Sub

        Public Overrides Sub Down()

        End Sub
    End Class
End Namespace
