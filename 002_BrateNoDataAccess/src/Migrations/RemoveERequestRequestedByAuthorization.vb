' Drops the ERequestRequestedByAuthorization lookup table after removing the foreign key and index
' that tie eRequestDocuments to it. Up leaves the ERequestRequestedByAuthorizationId column itself
' in eRequestDocuments. For that reason, Down recreates only the table, index and key and does not
' add the column. Entity Framework metadata and one DBUpdate description for RELEASE_VERSION
' complete the class.
Imports System.Data.Entity.Migrations
Imports System.Data.Entity.Migrations.Infrastructure
Imports BrateNo.Common.POCO

Namespace Migrations

    <System.CodeDom.Compiler.GeneratedCode("EntityFramework.Migrations", "6.4.4")>
    Public NotInheritable Class RemoveERequestRequestedByAuthorization
        Inherits DbMigration
        Implements IMigrationMetadata
        Implements IDBUpdate

        Private ReadOnly Resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(RemoveERequestRequestedByAuthorization))
        Private Const RELEASE_VERSION As String = "2023.3.0.0"

        Private ReadOnly Property IMigrationMetadata_Id() As String Implements System.Data.Entity.Migrations.Infrastructure.IMigrationMetadata.Id
            Get
                Return "202306081715495_2023_3_6_0_4"
            End Get
        End Property

        Private ReadOnly Property IMigrationMetadata_Source() As String Implements System.Data.Entity.Migrations.Infrastructure.IMigrationMetadata.Source
            Get
                Return Nothing
            End Get
        End Property

        Private ReadOnly Property IMigrationMetadata_Target() As String Implements System.Data.Entity.Migrations.Infrastructure.IMigrationMetadata.Target
            Get
                Return Me.Resources.GetString("Target")
            End Get
        End Property

        Public ReadOnly Property UpdateDescriptions As List(Of DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                Dim list = New List(Of DBUpdate)
                list.Add(New DBUpdate("Clean up eRequests tables", RELEASE_VERSION))
                Return list
            End Get
        End Property

        Public Overrides Sub Up()
            ' The key must go before the table, because a table that a foreign key still
            ' references cannot be dropped.
            DropForeignKey("dbo.eRequestDocuments", "ERequestRequestedByAuthorizationId", "dbo.ERequestRequestedByAuthorization")
            DropIndex("dbo.eRequestDocuments", New String() { "ERequestRequestedByAuthorizationId" })
            DropTable("dbo.ERequestRequestedByAuthorization")
        End Sub

        Public Overrides Sub Down()
            ' The table is recreated empty and without an identity key, so any rows put back must
            ' supply their own ERequestRequestedByAuthorizationId values.
            CreateTable(
                "dbo.ERequestRequestedByAuthorization",
                Function(c) New With
                    {
                        .ERequestRequestedByAuthorizationId = c.Int(nullable:=False),
                        .Description = c.[String](nullable:=False, maxLength:=100, unicode:=False)
                    }) _
                .PrimaryKey(Function(t) t.ERequestRequestedByAuthorizationId)

            CreateIndex("dbo.eRequestDocuments", "ERequestRequestedByAuthorizationId")
            ' Adding the constraint checks existing rows. It can only succeed while no
            ' eRequestDocuments row holds a non-null ERequestRequestedByAuthorizationId that is
            ' missing from the recreated, empty table.
            AddForeignKey("dbo.eRequestDocuments", "ERequestRequestedByAuthorizationId", "dbo.ERequestRequestedByAuthorization", "ERequestRequestedByAuthorizationId")
        End Sub
    End Class
End Namespace
