' Configures Entity Framework to store each AssignToWorkflowBatchDocumentEntity as a row of the
' AssignToWorkflowBatchDocuments table, keyed by BatchDocumentId. The constructor registers the
' key, the table name and the column names when the map is built. The link from a document row to
' its batch is configured from the batch side, in AssignToWorkflowBatchEntityMap, through BatchId.
Imports System.Diagnostics.CodeAnalysis
Imports BrateNo.Common.Entities

Imports System.ComponentModel.DataAnnotations
Imports System.ComponentModel.DataAnnotations.Schema
Imports System.Data.Entity.ModelConfiguration

Namespace Data.Mapping
    Public Class AssignToWorkflowBatchDocumentEntityMap
        Inherits EntityTypeConfiguration(Of AssignToWorkflowBatchDocumentEntity)

        <ExcludeFromCodeCoverage>
        Public Sub New()

            ' Primary Key
            Me.HasKey(Function(t As AssignToWorkflowBatchDocumentEntity) t.BatchDocumentId)

            ' Properties
            ' Table & Column Mappings

            Me.ToTable("AssignToWorkflowBatchDocuments")
            Me.Property(Function(t As AssignToWorkflowBatchDocumentEntity) t.BatchDocumentId) _
                .HasColumnName("BatchDocumentId").IsRequired()

            Me.Property(Function(t As AssignToWorkflowBatchDocumentEntity) t.BatchId).
                HasColumnName("BatchId").
                IsRequired()
            Me.Property(Function(t As AssignToWorkflowBatchDocumentEntity) t.DocumentId) _
                .HasColumnName("DocumentId").IsRequired()
            Me.Property(Function(t As AssignToWorkflowBatchDocumentEntity) t.WorkflowTaskAssignedFrom).
                HasColumnName("WorkflowTaskAssignedFrom").
                IsOptional()

            ' Neither IsRequired nor IsOptional is called here, so whether this column accepts
            ' null follows the CLR type of LastEventLogId.
            Me.Property(Function(t As AssignToWorkflowBatchDocumentEntity) t.LastEventLogId) _
                .HasColumnName("LastEventLogId")

        End Sub

    End Class

End Namespace
