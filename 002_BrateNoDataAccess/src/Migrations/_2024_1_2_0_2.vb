' Adds a required LienHolderSelectionName string column of up to 100 characters to TitleLiens, and
' drops it on rollback.
Imports System.Data.Entity.Migrations

Namespace Migrations

    Partial Public NotInheritable Class _2024_1_2_0_2
        Inherits DbMigration

        Public Overrides Sub Up()
            AddColumn("dbo.TitleLiens", "LienHolderSelectionName", Function(c) c.String(nullable:=False, maxLength:=100))
        End Sub

        Public Overrides Sub Down()
            DropColumn("dbo.TitleLiens", "LienHolderSelectionName")
        End Sub

    End Class

End Namespace
