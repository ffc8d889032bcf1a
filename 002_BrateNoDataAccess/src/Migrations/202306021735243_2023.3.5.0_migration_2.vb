' Entity Framework migration that creates an empty lookup table for who authorized an eRequest and
' links eRequestDocuments to it through an optional foreign key, with Down undoing each step in
' reverse. As in the other migrations here, the metadata properties serve EF and
' UpdateDescriptions gives the application a summary under the release string.
Imports System.CodeDom.Compiler
Imports System.Data.Entity.Migrations
Imports System.Resources
Imports BrateNo.Common.POCO

Namespace Migrations
    <GeneratedCode("EntityFramework.Migrations", "6.4.4")>
    Public NotInheritable Class AddERequestRequestedByAuthorizationMigration
        Inherits DbMigration
        Implements System.Data.Entity.Migrations.Infrastructure.IMigrationMetadata, IDBUpdate
        Private ReadOnly Resources As ResourceManager = New ResourceManager(GetType(AddERequestRequestedByAuthorizationMigration))
        Private ReadOnly Property Id As String Implements System.Data.Entity.Migrations.Infrastructure.IMigrationMetadata.Id
            Get
                Return "202306021735243_2023_3_5_0_2"
            End Get
        End Property
        Private ReadOnly Property Source As String Implements System.Data.Entity.Migrations.Infrastructure.IMigrationMetadata.Source
            Get
                Return Nothing
            End Get
        End Property
        Private ReadOnly Property Target As String Implements System.Data.Entity.Migrations.Infrastructure.IMigrationMetadata.Target
            Get
                Return Resources.GetString("Target")
            End Get
        End Property
        Private Const RELEASE_VERSION As String = "2023.3.0.0"

        Public ReadOnly Property UpdateDescriptions As List(Of DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                Dim updateList As List(Of DBUpdate) = New List(Of DBUpdate)
                updateList.Add(New DBUpdate("Added ability to store the request by value entered by the user on an eRequest document", RELEASE_VERSION))
                Return updateList
            End Get
        End Property
        Public Overrides Sub Up()
            ' The table is created unseeded and its id is not an identity, so any code adding rows
            ' must supply explicit ids.
            CreateTable("dbo.ERequestRequestedByAuthorization",
                Function(t) New With {
                    .ERequestRequestedByAuthorizationId = t.Int(nullable:=False),
                    .Description = t.String(maxLength:=100, nullable:=False, unicode:=False)
                }
            ).PrimaryKey(Function(t) t.ERequestRequestedByAuthorizationId)

            ' Int() leaves the column nullable, so existing documents get NULL and the foreign key
            ' below can be created even though the lookup table has no rows.
            AddColumn("dbo.eRequestDocuments", "ERequestRequestedByAuthorizationId", Function(c) c.Int())
            CreateIndex("dbo.eRequestDocuments", "ERequestRequestedByAuthorizationId")
            ' No cascadeDelete is passed, so deleting an authorization row that a document still
            ' references is refused rather than removing the document.
            AddForeignKey("dbo.eRequestDocuments", "ERequestRequestedByAuthorizationId", "dbo.ERequestRequestedByAuthorization", "ERequestRequestedByAuthorizationId")
        End Sub
        Public Overrides Sub Down()
            ' Dropping the key first frees both the column and the lookup table to be removed.
            DropForeignKey("dbo.eRequestDocuments", "ERequestRequestedByAuthorizationId", "dbo.ERequestRequestedByAuthorization")
            DropIndex("dbo.eRequestDocuments", New String() {"ERequestRequestedByAuthorizationId"})
            DropColumn("dbo.eRequestDocuments", "ERequestRequestedByAuthorizationId")
            DropTable("dbo.ERequestRequestedByAuthorization")
        End Sub
    End Class
End Namespace
