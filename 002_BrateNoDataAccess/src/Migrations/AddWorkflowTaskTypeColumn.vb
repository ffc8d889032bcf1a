' Adds a required integer column, WorkflowTaskTypeId, to dbo.WorkflowTasks and fills it for
' existing rows from TaskKey. Rollback drops the column along with its values.
Imports System.Data.Entity.Migrations
Imports BrateNo.Common.POCO
Namespace Migrations
    Public NotInheritable Class AddWorkflowTaskTypeColumn
        Inherits DbMigration
        Implements IDBUpdate

        Private Const RELEASE_VERSION As String = "2024.2.0.0"

        ReadOnly Property UpdateDescriptions As List(Of DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                Dim updates = New List(Of DBUpdate) From {
                    New DBUpdate("Added column to WorkflowTasks to allow custom queues to be treated as predefined queues.", RELEASE_VERSION)
                    }
                Return updates
            End Get
        End Property

        Public Overrides Sub Up()
            AddColumn("dbo.WorkflowTasks", "WorkflowTaskTypeId", Function(c) c.Int(nullable:=False))

            ' This runs after AddColumn because the column must exist first. Each row takes its
            ' TaskKey, or 99 when TaskKey is null. For example, a row with TaskKey 3 gets 3, and a
            ' row with no key gets 99.
            Sql("UPDATE WorkflowTasks SET WorkflowTaskTypeId = CASE WHEN TaskKey IS NULL " +
                " THEN 99 ELSE TaskKey END")
        End Sub

        Public Overrides Sub Down()
            DropColumn("dbo.WorkflowTasks", "WorkflowTaskTypeId")
        End Sub
    End Class
End Namespace
