' Entity Framework migration with no operations in Up or Down, so migrating past it leaves the
' database schema unchanged.
Imports System.Data.Entity.Migrations

Namespace Migrations
    Partial Public Class ModelSyncHotfix3
        Inherits DbMigration

        Public Overrides Sub Up()

        End Sub

        Public Overrides Sub Down()

        End Sub
    End Class
End Namespace
