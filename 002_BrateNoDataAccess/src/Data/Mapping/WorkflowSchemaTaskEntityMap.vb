Imports System.ComponentModel.DataAnnotations.Schema
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums

Namespace Data.Mapping

    ''' <summary>
    ''' Represents a map for the <see cref="WorkflowSchemaTaskEntity"/> entity.
    ''' </summary>
    Public Class WorkflowSchemaTaskEntityMap
        Inherits EntityTypeConfiguration(Of WorkflowSchemaTaskEntity)

        ''' <summary>
        ''' Maps WorkflowSchemaTasks: each row places one task in one schema, with a TaskOrder and a
        ''' DueInHours value.
        ''' </summary>
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ObsoleteCode)>
        Public Sub New()
            'EF.Reverse.POCO.Core.ttinclude

            '[WorkflowSchemaTasks] Info:
            ' FKs count: 0
            ' PKs count: 1
            ' Columns count: 5
            ' Table type: BASE TABLE

            'PrimaryKeys Info	    
            ' WorkflowSchemaTaskID int(Identity, PK)
            ToTable("WorkflowSchemaTasks")
            ' Identity key. The schema and task pair is not a key, so the same task can appear
            ' more than once in a schema.
            HasKey(Function(x) x.WorkflowSchemaTaskId)

            'Columns Info 
            ' Identity, ComputedColumn, IncludedColumn
            ' -------:|:------------:|:---------------:
            'True:|False:|False:|[WorkflowSchemaTaskID] int(Identity, PK)
            'MSSQL:ValueGenerationStrategy is IdentityColumn
            'False:|False:|False:|[SchemaID] int
            'False:|False:|False:|[TaskID] int
            'False:|False:|False:|[TaskOrder] int
            'False:|False:|False:|[DueInHours] int
            Me.Property(Function(x) x.WorkflowSchemaTaskId) _
                .HasColumnName("WorkflowSchemaTaskID") _
                .IsRequired() _
                .HasColumnType("int") _
                .HasDatabaseGeneratedOption(DatabaseGeneratedOption.Identity)
            ' Nullable, with no relationship mapped, so EF does not check that the schema or task
            ' exists.
            Me.Property(Function(x) x.SchemaId) _
                .HasColumnName("SchemaID") _
                .IsOptional() _
                .HasColumnType("int")
            Me.Property(Function(x) x.TaskId) _
                .HasColumnName("TaskID") _
                .IsOptional() _
                .HasColumnType("int")
            ' TaskOrder is nullable and not unique, so any sort on it has to allow for NULLs and
            ' ties.
            Me.Property(Function(x) x.TaskOrder) _
                .HasColumnName("TaskOrder") _
                .IsOptional() _
                .HasColumnType("int")
            ' Nullable int: NULL and 0 are distinct values here.
            Me.Property(Function(x) x.DueInHours) _
                .HasColumnName("DueInHours") _
                .IsOptional() _
                .HasColumnType("int")
        End Sub
    End Class
End Namespace
