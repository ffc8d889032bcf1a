' Adds a required Boolean IsDirectIndexed column to MarriageLicenses, and drops it and all its
' stored values on rollback.
Imports System.Data.Entity.Migrations

Namespace Migrations

    Partial Public NotInheritable Class _2024_1_1_0_2
        Inherits DbMigration

        Public Overrides Sub Up()
            AddColumn("dbo.MarriageLicenses", "IsDirectIndexed", Function(c) c.Boolean(nullable:=False))
        End Sub

        Public Overrides Sub Down()
            DropColumn("dbo.MarriageLicenses", "IsDirectIndexed")
        End Sub

    End Class

End Namespace
