Imports System.ComponentModel.DataAnnotations.Schema
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums

Namespace Data.Mapping

    ''' <summary>
    ''' Represents a mapping configuration for the <see cref="WorkflowTaskActionItemEntity"/> entity.
    ''' </summary>
    Public Class WorkflowTaskActionItemEntityMap
        Inherits EntityTypeConfiguration(Of WorkflowTaskActionItemEntity)

        ''' <summary>
        ''' Maps WorkflowTaskActionItems: each row pairs a TaskID with an ActionItemID. No
        ''' relationship is mapped, so EF does not check that either ID exists. Because ID is the
        ''' only key, the same pair can be stored more than once.
        ''' </summary>
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ObsoleteCode)>
        Public Sub New()
            'EF.Reverse.POCO.Core.ttinclude

            '[WorkflowTaskActionItems] Info:
            ' FKs count: 0
            ' PKs count: 1
            ' Columns count: 4
            ' Table type: BASE TABLE

            'PrimaryKeys Info	    
            '; ID int(Identity, PK)
            ToTable("WorkflowTaskActionItems")
            ' Identity ID. TaskId and ActionItemId are required and not generated, so both must be
            ' set before insert.
            HasKey(Function(x) x.Id)

            'Columns Info 
            ' Identity, ComputedColumn, IncludedColumn
            '-------:|:------------:|:---------------:
            'True:|False:|False:|[ID] int(Identity, PK)
            Me.Property(Function(x) x.Id) _
                .HasColumnName("ID") _
                .IsRequired() _
                .HasColumnType("int") _
                .HasDatabaseGeneratedOption(DatabaseGeneratedOption.Identity)

            '------- :|:------------:|:---------------:
            'False:|False:|False:|[TaskID] int
            Me.Property(Function(x) x.TaskId) _
                .HasColumnName("TaskID") _
                .IsRequired() _
                .HasColumnType("int")

            'False:|False:|False:|[ActionItemID] int
            Me.Property(Function(x) x.ActionItemId) _
                .HasColumnName("ActionItemID") _
                .IsRequired() _
                .HasColumnType("int")

        End Sub
    End Class
End Namespace
