' An empty Entity Framework 6 migration whose only effect is to record its Target model snapshot
' in the migration history. Later model comparisons then start from that snapshot instead of
' reporting pending changes.
Imports System.CodeDom.Compiler
Imports System.Data.Entity.Migrations
Imports System.Data.Entity.Migrations.Infrastructure
Imports System.Resources
Imports BrateNo.Common.POCO

Namespace Migrations

    <GeneratedCodeAttribute("EntityFramework.Migrations", "6.4.4")> _
    Public NotInheritable Class ModelSync
        Inherits DbMigration
        Implements IMigrationMetadata, IDBUpdate

        Private ReadOnly Resources As ResourceManager = New ResourceManager(GetType(ModelSync))
        Const RELEASE_VERSION As String = "2024.2.0.0"

        Private ReadOnly Property IMigrationMetadata_Id() As String Implements IMigrationMetadata.Id
            Get
                ' In EF's Id ordering this sorts between AddPendingERequestTasksWidget and
                ' AddRecordSyncBatchColumns.
                Return "202403251840064_2024_2_6_0_2_ModelSync_1"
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
                updates.Add(New DBUpdate($"Model Sync", RELEASE_VERSION))

                Return updates

            End Get
        End Property

        ''' <summary>
        ''' There are no operations, so the model in Target is all this migration carries.
        ''' </summary>
        Public Overrides Sub Up()

        End Sub

        ''' <summary>
        ''' Down is empty too, so reverting only removes the history row and returns EF to the
        ''' previous migration's stored model.
        ''' </summary>
        Public Overrides Sub Down()

        End Sub
    End Class

End Namespace
