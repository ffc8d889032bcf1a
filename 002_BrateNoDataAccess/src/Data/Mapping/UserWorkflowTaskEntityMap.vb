' Entity Framework 6 fluent configuration that binds UserWorkflowTaskEntity to the
' UserWorkflowTasks table. All settings are made in the constructor, and EF applies them once the
' map is added to a model builder's configurations.
Imports System.ComponentModel.DataAnnotations.Schema
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Entities

Namespace Data.Mapping

    ''' <summary>
    '''Represents a map for the <see cref="UserWorkflowTaskEntity"/> entity.
    ''' </summary>
    Public Class UserWorkflowTaskEntityMap
        Inherits EntityTypeConfiguration(Of UserWorkflowTaskEntity)

        ' Constructor: Initializes the mapping configuration for the UserWorkflowTaskEntity.
        Public Sub New()
            ToTable("UserWorkflowTasks")
            ' The key is the database identity column, so EF reads its value back after an insert
            ' instead of sending one.
            HasKey(Function(x) x.UserWorkflowTaskId)

            Me.Property(Function(x) x.UserWorkflowTaskId) _
                .HasColumnName("UserWorkflowTaskID") _
                .IsRequired() _
                .HasColumnType("int") _
                .HasDatabaseGeneratedOption(DatabaseGeneratedOption.Identity)
            ' UserID, TaskID and DefaultView are all marked optional, so any of them may be NULL
            ' in a stored row.
            Me.Property(Function(x) x.UserId) _
                .HasColumnName("UserID") _
                .IsOptional() _
                .HasColumnType("int")
            Me.Property(Function(x) x.TaskId) _
                .HasColumnName("TaskID") _
                .IsOptional() _
                .HasColumnType("int")
            Me.Property(Function(x) x.DefaultView) _
                .HasColumnName("DefaultView") _
                .IsOptional() _
                .HasColumnType("bit")
        End Sub
    End Class
End Namespace
