' Drops ERequestRequestedByAuthorizationId from eRequestDocuments. Down adds it back as a nullable
' int column, so the values it held are not restored.
Imports System.Data.Entity.Migrations

Namespace Migrations
    Partial Public Class _2023_4_4_0_6
        Inherits DbMigration

        Public Overrides Sub Up()
            DropColumn("dbo.eRequestDocuments", "ERequestRequestedByAuthorizationId")
        End Sub

        Public Overrides Sub Down()
            AddColumn("dbo.eRequestDocuments", "ERequestRequestedByAuthorizationId", Function(c) c.Int())
        End Sub
    End Class
End Namespace
