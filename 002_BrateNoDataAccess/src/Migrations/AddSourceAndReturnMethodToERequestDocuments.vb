' Gives each eRequest document an optional source and an optional return method, as an EF6
' migration with foreign keys into Sources and ReturnMethods. Up adds both nullable columns,
' indexes them, then adds the foreign keys. Down removes the foreign keys first, then the indexes,
' then the columns, since a column cannot be dropped while an index or key still uses it.
' UpdateDescriptions reports the change for the application's update list.
Imports BrateNo.Common.POCO
Imports System.CodeDom.Compiler
Imports System.Data.Entity.Migrations
Imports System.Data.Entity.Migrations.Infrastructure
Imports System.Resources

Namespace Migrations
    <GeneratedCodeAttribute("EntityFramework.Migrations", "6.4.4")>
    Public NotInheritable Class AddSourceAndReturnMethodToERequestDocuments
        Inherits DbMigration
        Implements IMigrationMetadata
        Implements IDBUpdate

        Private ReadOnly Resources As ResourceManager = New ResourceManager(GetType(AddSourceAndReturnMethodToERequestDocuments))

        Private Const RELEASE_VERSION = "2023.3.0.0"

        Public ReadOnly Property UpdateDescriptions As List(Of DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                Dim updates As New List(Of DBUpdate)

                updates.Add(New DBUpdate("Added columns to store source and return methods for each eRequest docuemnt", RELEASE_VERSION))

                Return updates
            End Get
        End Property

        Private ReadOnly Property Id As String Implements IMigrationMetadata.Id
            Get
                Return "202306220433076_2023_3_6_0_8"
            End Get
        End Property

        Private ReadOnly Property Source As String Implements IMigrationMetadata.Source
            Get
                Return Nothing
            End Get
        End Property

        Private ReadOnly Property Target As String Implements IMigrationMetadata.Target
            Get
                ' Loads the model snapshot stored as the Target resource for this class, which EF6
                ' compares with the current model.
                Return Resources.GetString("Target")
            End Get
        End Property

        Public Overrides Sub Up()
            ' Both columns allow NULL, so existing documents get no source or return method, and
            ' the foreign keys below pass their check on existing rows.
            AddColumn("dbo.eRequestDocuments", "SourceId", Function(c) c.Int(nullable:=True))
            AddColumn("dbo.eRequestDocuments", "ReturnMethodId", Function(c) c.Int(nullable:=True))
            CreateIndex("dbo.eRequestDocuments", "SourceId")
            CreateIndex("dbo.eRequestDocuments", "ReturnMethodId")
            ' Without cascade delete, a ReturnMethods or Sources row still referenced by a
            ' document cannot be deleted.
            AddForeignKey("dbo.eRequestDocuments", "ReturnMethodId", "dbo.ReturnMethods", "ReturnMethodID")
            AddForeignKey("dbo.eRequestDocuments", "SourceId", "dbo.Sources", "SourceID")
        End Sub

        Public Overrides Sub Down()
            DropForeignKey("dbo.eRequestDocuments", "SourceId", "dbo.Sources")
            DropForeignKey("dbo.eRequestDocuments", "ReturnMethodId", "dbo.ReturnMethods")
            DropIndex("dbo.eRequestDocuments", New String() { "ReturnMethodId" })
            DropIndex("dbo.eRequestDocuments", New String() { "SourceId" })
            DropColumn("dbo.eRequestDocuments", "ReturnMethodId")
            DropColumn("dbo.eRequestDocuments", "SourceId")
        End Sub
    End Class
End Namespace
