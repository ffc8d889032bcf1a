' Adds a required BatchFromDate datetime column to dbo.HistoricalIndexRecordSyncQueue and
' dbo.RecordSyncQueue, beside the BatchId column that AddRecordSyncBatchColumns added, as an
' Entity Framework 6 migration. Down drops the columns in the reverse of Up's order.
Imports System.CodeDom.Compiler
Imports System.Data.Entity.Migrations
Imports System.Data.Entity.Migrations.Infrastructure
Imports System.Resources
Imports BrateNo.Common.POCO

Namespace Migrations

    <GeneratedCodeAttribute("EntityFramework.Migrations", "6.4.4")> _
    Public NotInheritable Class AddSyncBatchFromDateColumns
        Inherits DbMigration
        Implements IMigrationMetadata, IDBUpdate

        Private ReadOnly Resources As ResourceManager = New ResourceManager(GetType(AddSyncBatchFromDateColumns))
        Const RELEASE_VERSION As String = "2024.3.0.0"

        Private ReadOnly Property IMigrationMetadata_Id() As String Implements IMigrationMetadata.Id
            Get
                ' This Id sorts after AddRecordSyncBatchColumns' Id, so EF applies that migration
                ' first and both tables already hold BatchId when these columns arrive.
                Return "202404120000017_2024_3_0_0_2"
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
                Dim updates As List(Of DBUpdate) = New List(Of DBUpdate)()
                updates.Add(New DBUpdate($"Adding columns to track sync from dates in sync queues.", RELEASE_VERSION))

                Return updates

            End Get
        End Property

        Public Overrides Sub Up()
            ' The column is NOT NULL with no default, so EF's SQL Server generator writes a
            ' default derived from the CLR type into the ADD COLUMN statement. That default fills
            ' the rows that are already queued.
            AddColumn("dbo.HistoricalIndexRecordSyncQueue", "BatchFromDate", Function(c) c.DateTime(nullable:=False))
            AddColumn("dbo.RecordSyncQueue", "BatchFromDate", Function(c) c.DateTime(nullable:=False))
        End Sub

        Public Overrides Sub Down()
            ' Rollback runs in descending Id order, so EF reverts this step before
            ' AddRecordSyncBatchColumns. Every stored from-date is lost.
            DropColumn("dbo.RecordSyncQueue", "BatchFromDate")
            DropColumn("dbo.HistoricalIndexRecordSyncQueue", "BatchFromDate")
        End Sub
    End Class
End Namespace
