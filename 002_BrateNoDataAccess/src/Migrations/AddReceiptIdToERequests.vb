' Adds an optional ReceiptId integer column to eRequests as an EF6 migration and drops it on
' rollback. Only the column is created here; the index and the foreign key to Receipts come from
' AddReceiptForeignKeyToERequests. That migration must run afterwards and, on rollback, be
' reverted first, since Down here drops the column outright.
Imports BrateNo.Common.POCO
Imports System.CodeDom.Compiler
Imports System.Data.Entity.Migrations
Imports System.Data.Entity.Migrations.Infrastructure
Imports System.Resources

Namespace Migrations
    <GeneratedCodeAttribute("EntityFramework.Migrations", "6.4.4")>
    Public NotInheritable Class AddReceiptIdToERequests
        Inherits DbMigration
        Implements IMigrationMetadata
        Implements IDBUpdate

        Private ReadOnly Resources As ResourceManager = New ResourceManager(GetType(AddReceiptIdToERequests))

        Private Const RELEASE_VERSION = "2023.3.0.0"

        Public ReadOnly Property UpdateDescriptions As List(Of DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                Dim updates As New List(Of DBUpdate)

                updates.Add(New DBUpdate("Added ReceiptId column to eRequest table.", RELEASE_VERSION))

                Return updates
            End Get
        End Property

        Private ReadOnly Property Id As String Implements IMigrationMetadata.Id
            Get
                Return "202306232019506_2023_3_6_0_10"
            End Get
        End Property

        Private ReadOnly Property Source As String Implements IMigrationMetadata.Source
            Get
                ' Returns Nothing, so no source model snapshot accompanies the Target one.
                Return Nothing
            End Get
        End Property

        Private ReadOnly Property Target As String Implements IMigrationMetadata.Target
            Get
                Return Resources.GetString("Target")
            End Get
        End Property

        Public Overrides Sub Up()
            ' Nullable, so existing eRequests get NULL, which the later foreign key accepts
            ' without needing any receipt.
            AddColumn("dbo.eRequests", "ReceiptId", Function(c) c.Int(nullable:=True))
        End Sub

        Public Overrides Sub Down()
            DropColumn("dbo.eRequests", "ReceiptId")
        End Sub
    End Class
End Namespace
