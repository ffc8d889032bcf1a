' Up and Down are both empty, so applying or reverting this migration alters no table.
Imports System.Data.Entity.Migrations

Namespace Migrations
    Partial Public Class _2023_4_4_0_4
        Inherits DbMigration

        Public Overrides Sub Up()

        End Sub

        Public Overrides Sub Down()

        End Sub
    End Class
End Namespace
