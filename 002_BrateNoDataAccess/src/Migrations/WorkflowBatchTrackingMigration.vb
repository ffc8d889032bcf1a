' Creates the two tables that record workflow assignment batches: a batch header keyed by an
' identity BatchId, and a child table that lists the documents in each batch. Each document row
' points to its batch through a foreign key on BatchId, backed by an index. UpdateDescriptions
' tags the change with the release constant, and Down removes the constraint and index before
' dropping the tables.
Imports System.Data.Entity.Migrations
Imports BrateNo.Common.POCO

Namespace Migrations
    Public NotInheritable Class WorkflowBatchTrackingMigration
        Inherits DbMigration

        Implements IDBUpdate
        Private Const RELEASE_VERSION As String = "2022.4.0.0"

        Public ReadOnly Property UpdateDescriptions As List(Of DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                Dim list As New List(Of DBUpdate)
                list.Add(New DBUpdate("Adding tables for Workflow Assignment batch tracking.", RELEASE_VERSION))

                Return list
            End Get
        End Property

        Public Overrides Sub Up()
            CreateTable(
                "dbo.AssignToWorkflowBatchDocuments",
                Function(c) New With
                    {
                        .BatchDocumentId = c.Int(nullable:=False, identity:=True),
                        .BatchId = c.Int(nullable:=False),
                        .DocumentId = c.Int(nullable:=False),
                        .WorkflowTaskAssignedFrom = c.Int()
                    }) _
                .PrimaryKey(Function(t) t.BatchDocumentId) _
                .ForeignKey("dbo.AssignToWorkflowBatches", Function(t) t.BatchId) _
                .Index(Function(t) t.BatchId)

            CreateTable(
                "dbo.AssignToWorkflowBatches",
                Function(c) New With
                    {
                        .BatchId = c.Int(nullable:=False, identity:=True),
                        .UserName = c.String(nullable:=False, maxLength:=20, unicode:=False),
                        .Timestamp = c.DateTime(nullable:=False, defaultValueSql:="GETDATE()"),
                        .ToDocument = c.String(nullable:=False, maxLength:=20, unicode:=False),
                        .FromDocument = c.String(maxLength:=20, unicode:=False),
                        .Department = c.Int(),
                        .DepartmentName = c.String(maxLength:=18, unicode:=False),
                        .WorkflowTaskAssignedTo = c.Int(nullable:=False)
                    }) _
                .PrimaryKey(Function(t) t.BatchId)
        End Sub

        Public Overrides Sub Down()
            ' The foreign key and its index must be removed first, because the batch table cannot
            ' be dropped while the document table's constraint still references it.
            DropForeignKey("dbo.AssignToWorkflowBatchDocuments", "BatchId", "dbo.AssignToWorkflowBatches")
            DropIndex("dbo.AssignToWorkflowBatchDocuments", New String() {"BatchId"})
            DropTable("dbo.AssignToWorkflowBatches")
            DropTable("dbo.AssignToWorkflowBatchDocuments")
        End Sub
    End Class
End Namespace
