' Declares a migration step whose Up and Down both leave the schema and data unchanged.
Imports System.Data.Entity.Migrations

Namespace Migrations
    Public Partial Class _2023_2_4_8
        Inherits DbMigration

        Public Overrides Sub Up()
        End Sub

        Public Overrides Sub Down()
        End Sub
    End Class
End Namespace
