Imports System.Data.Entity.Migrations
Imports BrateNo.Common.POCO

Namespace Migrations
    ''' <summary>
    ''' Swaps which document column on batches is required, and records the last event log entry for
    ''' each batch document.
    ''' </summary>
    Public NotInheritable Class WorkflowBatchColumnUpdatesMigration
        Inherits DbMigration

        Implements IDBUpdate
        Private Const RELEASE_VERSION As String = "2022.4.0.0"

        Public ReadOnly Property UpdateDescriptions As List(Of DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                Dim list As New List(Of DBUpdate)
                list.Add(New DBUpdate("Additional updates for Workflow Assignment batch tracking.", RELEASE_VERSION))

                Return list
            End Get
        End Property

        Public Overrides Sub Up()
            AddColumn("dbo.AssignToWorkflowBatchDocuments", "LastEventLogId", Function(c) c.Int(nullable:=False))
            AlterColumn("dbo.AssignToWorkflowBatches", "ToDocument", Function(c) c.String(maxLength:=20, unicode:=False))
            ' Making FromDocument required needs a value in every existing row.
            AlterColumn("dbo.AssignToWorkflowBatches", "FromDocument", Function(c) c.String(nullable:=False, maxLength:=20, unicode:=False))
        End Sub

        Public Overrides Sub Down()
            AlterColumn("dbo.AssignToWorkflowBatches", "FromDocument", Function(c) c.String(maxLength:=20, unicode:=False))
            AlterColumn("dbo.AssignToWorkflowBatches", "ToDocument", Function(c) c.String(nullable:=False, maxLength:=20, unicode:=False))
            DropColumn("dbo.AssignToWorkflowBatchDocuments", "LastEventLogId")
        End Sub
    End Class
End Namespace
