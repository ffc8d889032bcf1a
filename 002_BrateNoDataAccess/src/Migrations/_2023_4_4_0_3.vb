' Adds two non-null boolean columns to eRequestDocuments, each defaulting to false so that rows
' already in the table get false. Down drops them in reverse order of creation.
Imports System.Data.Entity.Migrations

Namespace Migrations
    Partial Public Class _2023_4_4_0_3
        Inherits DbMigration

        Public Overrides Sub Up()
            AddColumn("dbo.eRequestDocuments", "ECertify", Function(c) c.Boolean(nullable:=False, defaultValue:=False))
            AddColumn("dbo.eRequestDocuments", "ECertifyProcessed", Function(c) c.Boolean(nullable:=False, defaultValue:=False))
        End Sub

        Public Overrides Sub Down()
            DropColumn("dbo.eRequestDocuments", "ECertifyProcessed")
            DropColumn("dbo.eRequestDocuments", "ECertify")
        End Sub
    End Class
End Namespace
