Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Entities

Namespace Data.Mapping

    ''' <summary>
    '''  Map class for <see cref="WorkflowTaskEntity"/> entity 
    ''' </summary>
    Public Class WorkflowTaskEntityMap
        Inherits EntityTypeConfiguration(Of WorkflowTaskEntity)
        ''' <summary>
        ''' Initializes a new instance of the <see cref="WorkflowTaskEntityMap"/> class.
        ''' </summary>
        <CodeAnalysis.ExcludeFromCodeCoverage>
        Public Sub New()

            'EF.Reverse.POCO.Core.ttinclude

            '[WorkflowTasks] Info:
            ' FKs count: 0
            ' PKs count: 1
            ' Columns count: 5
            ' Table type: BASE TABLE

            'PrimaryKeys Info
            ' TaskId int(PK)
            HasKey(Function(t) t.TaskId)

            ' TaskName is limited to 20 characters, and longer values fail validation on
            ' SaveChanges. Group and Type are reserved words in SQL Server, but EF quotes column
            ' names in the SQL it generates, so those mappings work as written.
            Me.Property(Function(t) t.TaskName).HasMaxLength(20)

            'Table & Column Mappings
            Me.ToTable("WorkflowTasks")

            'Columns Info 
            ' Identity, ComputedColumn, IncludedColumn
            ' --------:|:------------:|:---------------:
            'False:|False:|False:|[TaskID] int(PK)
            Me.Property(Function(t) t.TaskId).HasColumnName("TaskID")
            'False:|False:|False:|[TaskName] varchar(20)
            Me.Property(Function(t) t.TaskName).HasColumnName("TaskName")
            'False:|False:|False:|[ReportSort] int
            Me.Property(Function(t) t.ReportSort).HasColumnName("ReportSort")
            'False:|False:|False:|[Group] int
            Me.Property(Function(t) t.Group).HasColumnName("Group")
            'False:|False:|False:|[Type] int
            Me.Property(Function(t) t.Type).HasColumnName("Type")

            'False:|False:|False:|[TaskKey] int
            Me.Property(Function(t) t.TaskKey).HasColumnName("TaskKey")

            ' As with the other columns here, only the name is set, so type and nullability come
            ' from the property type.
            Me.Property(Function(t) t.WorkflowTaskTypeId).HasColumnName("WorkflowTaskTypeId")

        End Sub
    End Class
End Namespace
