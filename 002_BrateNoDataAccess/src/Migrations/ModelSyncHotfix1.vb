' Entity Framework migration whose Up and Down are both empty, so applying or reverting it alters
' no schema.
Imports System.Data.Entity.Migrations

Namespace Migrations
    Partial Public Class ModelSyncHotfix1
        Inherits DbMigration

        Public Overrides Sub Up()

        End Sub

        Public Overrides Sub Down()

        End Sub
    End Class
End Namespace
