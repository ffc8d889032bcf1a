' Adds a required integer BatchId column to both record sync queue tables,
' dbo.HistoricalIndexRecordSyncQueue and dbo.RecordSyncQueue, as an Entity Framework 6 migration.
' Up and Down handle the tables in opposite orders, and IDBUpdate reports the change with
' RELEASE_VERSION.
Imports System.CodeDom.Compiler
Imports System.Data.Entity.Migrations
Imports System.Data.Entity.Migrations.Infrastructure
Imports System.Resources
Imports BrateNo.Common.POCO

Namespace Migrations

    <GeneratedCodeAttribute("EntityFramework.Migrations", "6.4.4")> _
    Public NotInheritable Class AddRecordSyncBatchColumns
        Inherits DbMigration
        Implements IMigrationMetadata, IDBUpdate

        Private ReadOnly Resources As ResourceManager = New ResourceManager(GetType(AddRecordSyncBatchColumns))
        Const RELEASE_VERSION As String = "2024.3.0.0"

        Private ReadOnly Property IMigrationMetadata_Id() As String Implements IMigrationMetadata.Id
            Get
                ' This Id sorts before AddSyncBatchFromDateColumns', which adds more columns to
                ' the same two tables, so EF applies this migration first.
                Return "202404101448592_2024_3_0_0_1"
            End Get
        End Property

        Private ReadOnly Property IMigrationMetadata_Source() As String Implements IMigrationMetadata.Source
            Get
                Return Nothing
            End Get
        End Property

        Private ReadOnly Property IMigrationMetadata_Target() As String Implements IMigrationMetadata.Target
            Get
                ' ResourceManager.GetString returns Nothing when no "Target" entry exists for this
                ' type.
                Return Resources.GetString("Target")
            End Get
        End Property

        ReadOnly Property UpdateDescriptions As List(Of DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                Dim updates As List(Of DBUpdate) = New List(Of DBUpdate)()
                updates.Add(New DBUpdate($"Adding columns to Record Sync Queue tables in order to process syncs in batches.", RELEASE_VERSION))

                Return updates

            End Get
        End Property

        Public Overrides Sub Up()
            ' The column is NOT NULL with no default, so EF's SQL Server generator supplies the
            ' CLR default for Int. Queued rows that already exist therefore get 0 as their
            ' BatchId.
            AddColumn("dbo.HistoricalIndexRecordSyncQueue", "BatchId", Function(c) c.Int(nullable:=False))
            AddColumn("dbo.RecordSyncQueue", "BatchId", Function(c) c.Int(nullable:=False))
        End Sub

        Public Overrides Sub Down()
            ' Drops in the reverse of Up's order, so the historical-index table is handled last.
            DropColumn("dbo.RecordSyncQueue", "BatchId")
            DropColumn("dbo.HistoricalIndexRecordSyncQueue", "BatchId")
        End Sub
    End Class
End Namespace
