' Turns print queue entries from document-only references into typed item references, as an Entity
' Framework 6 migration that also reports a release note through IDBUpdate. Up creates a lookup
' table of item types, renames the queue's DocumentID to ItemID, adds an ItemTypeID column
' pointing at that table and seeds types 1 and 2. Down reverses these steps. The steps must run in
' the order written, because the new foreign key only validates once the seed rows exist.
Imports System.CodeDom.Compiler
Imports System.Data.Entity.Migrations
Imports System.Data.Entity.Migrations.Infrastructure
Imports BrateNo.Common.POCO

Namespace Migrations
    <GeneratedCode("EntityFramework.Migrations", "6.4.4")>
    Public NotInheritable Class AddPublicPrintingItemTypes
        Inherits DbMigration
        Implements IMigrationMetadata
        Implements IDBUpdate

        Private ReadOnly Resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(AddPublicPrintingItemTypes))
        Private Const RELEASE_VERSION As String = "2023.1.0.0"

        Private ReadOnly Property IMigrationMetadata_Id() As String Implements IMigrationMetadata.Id
            Get
                Return "202211072339342_2023_1_0_1"
            End Get
        End Property

        Private ReadOnly Property IMigrationMetadata_Source() As String Implements IMigrationMetadata.Source
            Get
                Return Nothing
            End Get
        End Property

        Private ReadOnly Property IMigrationMetadata_Target() As String Implements IMigrationMetadata.Target
            Get
                Return Resources.GetString("Target")
            End Get
        End Property

        ReadOnly Property UpdateDescriptions As List(Of DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                Dim updates As New List(Of DBUpdate)
                updates.Add(New DBUpdate("Added reference table to hold public printing item types.",
                                    RELEASE_VERSION))
                Return updates
            End Get
        End Property

        Public Overrides Sub Up()
            CreateTable(
                "dbo.PublicPrintingItemTypes",
                Function(c) New With
                    {
                        .PublicPrintingItemTypeId = c.Int(nullable:=False),
                        .TypeName = c.String()
                    }) _
                .PrimaryKey(Function(t) t.PublicPrintingItemTypeId)
            ' The old constraint tied every queue item to a Documents row. It is dropped, and only
            ' if present, so that the renamed column can also hold ids of other item types.
            Sql("IF (OBJECT_ID('dbo.FK_PrintQueueItems_Documents', 'F') IS NOT NULL)
                BEGIN
                Alter Table PrintQueueItems Drop Constraint FK_PrintQueueItems_Documents
                END")

            AlterColumn("dbo.PrintQueueItems", "DocumentID", Function(c) c.Int(nullable:=False, defaultValue:=1))
            RenameColumn(table:="dbo.PrintQueueItems", name:="DocumentID", newName:="ItemID")
            ' The default of 1 gives every existing queue row ItemTypeID 1, which the seed below
            ' names 'Document', matching what those rows referenced before.
            AddColumn("dbo.PrintQueueItems", "ItemTypeID", Function(c) c.Int(nullable:=False, defaultValue:=1))
            CreateIndex("dbo.PrintQueueItems", "ItemTypeID")
            Sql("Insert Into PublicPrintingItemTypes Values(1,'Document')")
            Sql("Insert Into PublicPrintingItemTypes Values(2,'Historical Index')")
            ' The foreign key is added last because existing rows now carry ItemTypeID 1, and
            ' creating the constraint before row 1 is inserted would fail.
            AddForeignKey("dbo.PrintQueueItems", "ItemTypeID", "dbo.PublicPrintingItemTypes", "PublicPrintingItemTypeId")
        End Sub

        Public Overrides Sub Down()
            RenameColumn(table:="dbo.PrintQueueItems", name:="ItemID", newName:="DocumentID")
            AlterColumn("dbo.PrintQueueItems", "DocumentID", Function(c) c.Int(nullable:=True))
            ' The foreign key and index are removed before the column, and the column before the
            ' lookup table, because SQL Server refuses to drop objects that are still referenced.
            DropForeignKey("dbo.PrintQueueItems", "ItemTypeID", "dbo.PublicPrintingItemTypes")
            DropIndex("dbo.PrintQueueItems", New String() {"ItemTypeID"})
            DropColumn("dbo.PrintQueueItems", "ItemTypeID")
            DropTable("dbo.PublicPrintingItemTypes")
        End Sub
    End Class
End Namespace
