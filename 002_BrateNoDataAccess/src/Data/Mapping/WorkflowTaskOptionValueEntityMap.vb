Imports System.ComponentModel.DataAnnotations.Schema
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums

Namespace Data.Mapping

    ''' <summary>
    ''' Represents a map for the <see cref="WorkflowTaskOptionValueEntity"/> entity.
    ''' </summary>
    Public Class WorkflowTaskOptionValueEntityMap
        Inherits EntityTypeConfiguration(Of WorkflowTaskOptionValueEntity)

        ''' <summary>
        ''' Maps WorkflowTaskOptionValues: each row holds one value of one option for one workflow
        ''' task.
        ''' </summary>
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ObsoleteCode)>
        Public Sub New()
            'EF.Reverse.POCO.Core.ttinclude

            '[WorkflowTaskOptionValues] Info:
            ' FKs count: 0
            ' PKs count: 1
            ' Columns count: 4
            ' Table type: BASE TABLE

            'PrimaryKeys Info	    
            ' ID int(Identity, PK)
            ToTable("WorkflowTaskOptionValues")
            ' No column type is set for ID, so its store type comes from the property type by
            ' convention.
            HasKey(Function(x) x.ID)

            'Columns Info 
            ' Identity, ComputedColumn, IncludedColumn
            ' -------:|:------------:|:---------------:
            'True:|False:|False:|[ID] int(Identity, PK)
            'False:|False:|False:|[WorkflowTaskOptionId] int
            'False:|False:|False:|[WorkflowTaskID] int
            Me.Property(Function(x) x.ID) _
                .HasColumnName("ID") _
                .IsRequired() _
                .HasDatabaseGeneratedOption(DatabaseGeneratedOption.Identity)
            ' Both IDs are required, but no relationship is mapped, so EF does not check that the
            ' option or the task exists.
            Me.Property(Function(x) x.WorkflowTaskOptionId) _
                .HasColumnName("WorkflowTaskOptionId") _
                .IsRequired() _
                .HasColumnType("int")
            Me.Property(Function(x) x.WorkflowTaskId) _
                .HasColumnName("WorkflowTaskID") _
                .IsRequired() _
                .HasColumnType("int")
            ' Required, non-Unicode text of at most 50 characters. A null or a longer value fails
            ' validation on SaveChanges, and characters outside the database code page may not
            ' survive.
            Me.Property(Function(x) x.OptionValue) _
                .HasColumnName("OptionValue") _
                .IsRequired() _
                .IsUnicode(False) _
                .IsRequired() _
                .HasMaxLength(50)
        End Sub
    End Class
End Namespace
