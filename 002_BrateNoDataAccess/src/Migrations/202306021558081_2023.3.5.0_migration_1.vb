' Entity Framework migration that builds a lookup table of eRequest document sources, fills it
' with one row per listed enum member, then gives eRequestDocuments a required column tied to that
' table by a cascading foreign key. Up runs in a fixed order: table, seed rows, new column, index,
' key, because the key can only be created once the referenced rows exist. Down removes the same
' pieces in reverse order.
Imports System.CodeDom.Compiler
Imports System.Data.Entity.Migrations
Imports System.Resources
Imports BrateNo.Common
Imports BrateNo.Common.POCO
Imports BrateNo.Common.Core

Namespace Migrations
    ''' <summary>
    ''' Creates the eRequestDocumentSources lookup table, seeds it from
    ''' Common.Enums.ERequestDocumentSources, and links every eRequest document to a source.
    ''' </summary>
    <GeneratedCode("EntityFramework.Migrations", "6.4.4")>
    Public NotInheritable Class AddERequestDocumentSourcesMigration
        Inherits DbMigration
        Implements System.Data.Entity.Migrations.Infrastructure.IMigrationMetadata, IDBUpdate
        Private ReadOnly Resources As ResourceManager = New ResourceManager(GetType(AddERequestDocumentSourcesMigration))
        Private ReadOnly Property Id As String Implements System.Data.Entity.Migrations.Infrastructure.IMigrationMetadata.Id
            Get
                Return "202306021558081_2023_3_5_0_1"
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
                updateList.Add(New DBUpdate("Added table to hold eRequest document sources and added foreign key to eRequestDocuments table", RELEASE_VERSION))
                Return updateList
            End Get
        End Property
        Public Overrides Sub Up()
            ' The id column is a plain int, not an identity, so each row's id is the numeric value
            ' of its enum member rather than one generated by the database.
            CreateTable(
                "dbo.eRequestDocumentSources",
                Function(t) New With {
                    .ERequestDocumentSourceId = t.Int(nullable:=False),
                    .Description = t.String(maxLength:=25, nullable:=False, unicode:=False)
                }).
                PrimaryKey(Function(t) t.ERequestDocumentSourceId)
            ' Each insert lists no columns, so values follow the table's column order, id then
            ' description; doubling single quotes keeps a description such as O'Brien a valid
            ' literal, 'O''Brien'. A description longer than 25 characters would not fit the
            ' varchar column.
            Sql($"INSERT INTO eRequestDocumentSources VALUES ({CInt(Common.Enums.ERequestDocumentSources.AlreadySigned)}, '{EnumHelpers.GetEnumDescription(Common.Enums.ERequestDocumentSources.AlreadySigned).Replace("'", "''")}')")
            Sql($"INSERT INTO eRequestDocumentSources VALUES ({CInt(Common.Enums.ERequestDocumentSources.AddendumAndExhibits)}, '{EnumHelpers.GetEnumDescription(Common.Enums.ERequestDocumentSources.AddendumAndExhibits).Replace("'", "''")}')")
            Sql($"INSERT INTO eRequestDocumentSources VALUES ({CInt(Common.Enums.ERequestDocumentSources.CommonForm)}, '{EnumHelpers.GetEnumDescription(Common.Enums.ERequestDocumentSources.CommonForm).Replace("'", "''")}')")
            Sql($"INSERT INTO eRequestDocumentSources VALUES ({CInt(Common.Enums.ERequestDocumentSources.Clientsfile)}, '{EnumHelpers.GetEnumDescription(Common.Enums.ERequestDocumentSources.Clientsfile).Replace("'", "''")}')")

            ' Existing documents receive 0 through the default, so the foreign key below can only
            ' be created if the table is empty or 0 is among the seeded enum values.
            AddColumn("dbo.eRequestDocuments", "DocumentSourceId", Function(c) c.Int(nullable:=False, defaultValue:=0))
            CreateIndex("dbo.eRequestDocuments", "DocumentSourceId")
            ' With cascadeDelete, deleting a source row also deletes every eRequest document that
            ' points to it.
            AddForeignKey("dbo.eRequestDocuments", "DocumentSourceId", "dbo.eRequestDocumentSources", "ERequestDocumentSourceId", cascadeDelete:=True)
        End Sub
        Public Overrides Sub Down()
            ' The key is dropped before the column it uses and before the table it references.
            DropForeignKey("dbo.eRequestDocuments", "DocumentSourceId", "dbo.eRequestDocumentSources")
            DropIndex("dbo.eRequestDocuments", New String() {"DocumentSourceId"})
            DropColumn("dbo.eRequestDocuments", "DocumentSourceId")
            DropTable("dbo.eRequestDocumentSources")
        End Sub
    End Class
End Namespace
