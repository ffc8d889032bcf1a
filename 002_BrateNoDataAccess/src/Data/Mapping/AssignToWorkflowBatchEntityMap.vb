' Maps AssignToWorkflowBatchEntity onto the AssignToWorkflowBatches table. String limits come
' first, then column names and nullability, then the one-to-many link to the batch's documents.
' Two Property calls on the same member, such as UserName, configure a single property, so the
' length rule and the required rule combine. The database fills BatchId and Timestamp, so Entity
' Framework does not send them on insert and reads them back afterwards.
Imports System.Diagnostics.CodeAnalysis
Imports BrateNo.Common.Entities

Imports System.ComponentModel.DataAnnotations.Schema
Imports System.Data.Entity.ModelConfiguration

Namespace Data.Mapping
    Public Class AssignToWorkflowBatchEntityMap
        Inherits EntityTypeConfiguration(Of AssignToWorkflowBatchEntity)

        <ExcludeFromCodeCoverage>
        Public Sub New()

            ' Primary Key
            Me.HasKey(Function(t As AssignToWorkflowBatchEntity) t.BatchId)

            ' IsUnicode(False) makes these varchar rather than nvarchar columns; a UserName of 21
            ' characters exceeds the limit of 20 and fails validation on save.
            Me.Property(Function(t As AssignToWorkflowBatchEntity) t.UserName).HasMaxLength(20).IsUnicode(False)
            Me.Property(Function(t As AssignToWorkflowBatchEntity) t.ToDocument).HasMaxLength(20).IsUnicode(False)
            Me.Property(Function(t As AssignToWorkflowBatchEntity) t.FromDocument).HasMaxLength(20).IsUnicode(False)
            Me.Property(Function(t As AssignToWorkflowBatchEntity) t.DepartmentName).HasMaxLength(18).IsUnicode(
                False)

            ' Table & Column Mappings
            Me.ToTable("AssignToWorkflowBatches")
            Me.Property(Function(t As AssignToWorkflowBatchEntity) t.BatchId).HasColumnName("BatchId").
                HasDatabaseGeneratedOption(DatabaseGeneratedOption.Identity).IsRequired()
            ' Computed means the database sets this value on insert and on update, and Entity
            ' Framework re-reads it after each save instead of writing it.
            Me.Property(Function(t As AssignToWorkflowBatchEntity) t.Timestamp).HasColumnName("Timestamp").
                HasDatabaseGeneratedOption(DatabaseGeneratedOption.Computed).IsRequired()
            Me.Property(Function(t As AssignToWorkflowBatchEntity) t.UserName).HasColumnName("UserName").IsRequired()
            Me.Property(Function(t As AssignToWorkflowBatchEntity) t.FromDocument).HasColumnName("FromDocument").
                IsRequired()
            Me.Property(Function(t As AssignToWorkflowBatchEntity) t.ToDocument).HasColumnName("ToDocument").IsOptional()
            Me.Property(Function(t As AssignToWorkflowBatchEntity) t.Department).HasColumnName("Department").IsOptional()
            Me.Property(Function(t As AssignToWorkflowBatchEntity) t.DepartmentName).
                HasColumnName("DepartmentName").IsOptional()
            Me.Property(Function(t As AssignToWorkflowBatchEntity) t.WorkflowTaskAssignedTo).
                HasColumnName("WorkflowTaskAssignedTo").
                IsRequired()

            ' WithOptional lets a document row exist without a batch, and no navigation back to
            ' the batch is declared here.
            Me.HasMany(Function(model) model.AssignToWorkflowBatchDocuments).WithOptional().HasForeignKey(
                Function(reverse) reverse.BatchId)

        End Sub

    End Class

End Namespace
