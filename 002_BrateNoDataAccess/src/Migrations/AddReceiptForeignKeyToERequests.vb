' Turns the existing eRequests.ReceiptId column into an indexed foreign key to Receipts.ReceiptID,
' as an EF6 migration. It needs the column added by AddReceiptIdToERequests, whose Id sorts just
' before this one, so that migration must already be applied. Down removes the foreign key before
' the index it relies on.
Imports BrateNo.Common.POCO
Imports System.CodeDom.Compiler
Imports System.Data.Entity.Migrations
Imports System.Data.Entity.Migrations.Infrastructure
Imports System.Resources

Namespace Migrations
    <GeneratedCodeAttribute("EntityFramework.Migrations", "6.4.4")>
    Public NotInheritable Class AddReceiptForeignKeyToERequests
        Inherits DbMigration
        Implements IMigrationMetadata
        Implements IDBUpdate

        Private ReadOnly Resources As ResourceManager = New ResourceManager(GetType(AddReceiptForeignKeyToERequests))

        Private Const RELEASE_VERSION = "2023.3.0.0"

        Public ReadOnly Property UpdateDescriptions As List(Of DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                Dim updates As New List(Of DBUpdate)

                updates.Add(New DBUpdate("Added foreign key to Receipts table from eRequests table.", RELEASE_VERSION))

                Return updates
            End Get
        End Property

        Private ReadOnly Property Id As String Implements IMigrationMetadata.Id
            Get
                ' EF6 orders migrations by this Id string, so it must stay later than the Id of
                ' the migration that adds ReceiptId.
                Return "202306232056519_2023_3_6_0_11"
            End Get
        End Property

        Private ReadOnly Property Source As String Implements IMigrationMetadata.Source
            Get
                Return Nothing
            End Get
        End Property

        Private ReadOnly Property Target As String Implements IMigrationMetadata.Target
            Get
                Return Resources.GetString("Target")
            End Get
        End Property

        Public Overrides Sub Up()
            CreateIndex("dbo.eRequests", "ReceiptId")
            ' No cascade delete is set, so a Receipts row still referenced by an eRequest cannot
            ' be deleted. Any ReceiptId already set must match a receipt, or this step fails.
            AddForeignKey("dbo.eRequests", "ReceiptId", "dbo.Receipts", "ReceiptID")
        End Sub

        Public Overrides Sub Down()
            DropForeignKey("dbo.eRequests", "ReceiptId", "dbo.Receipts")
            DropIndex("dbo.eRequests", New String() { "ReceiptId" })
        End Sub
    End Class
End Namespace
