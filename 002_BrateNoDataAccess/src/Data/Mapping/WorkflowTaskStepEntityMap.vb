Imports System.ComponentModel.DataAnnotations.Schema
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums

Namespace Data.Mapping

    ''' <summary>
    ''' Represents a map for the <see cref="WorkflowTaskStepEntity"/> entity.
    ''' </summary>
    Public Class WorkflowTaskStepEntityMap
        Inherits EntityTypeConfiguration(Of WorkflowTaskStepEntity)

        ''' <summary>
        ''' Maps WorkflowTaskSteps: each row links one workflow task to one workflow step.
        ''' </summary>
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ObsoleteCode)>
        Public Sub New()
            'EF.Reverse.POCO.Core.ttinclude

            '[WorkflowTaskSteps] Info:
            ' FKs count: 0
            ' PKs count: 1
            ' Columns count: 3
            ' Table type: BASE TABLE

            'PrimaryKeys Info	    
            ' ID int(Identity, PK)
            ToTable("WorkflowTaskSteps")
            ' Identity key. The task and step pair is not a key, so nothing here prevents linking
            ' the same step to the same task twice.
            HasKey(Function(x) x.Id)

            'Columns Info 
            ' Identity, ComputedColumn, IncludedColumn
            ' -------:|:------------:|:---------------:
            'True:|False:|False:|[ID] int(Identity, PK)
            'MSSQL:ValueGenerationStrategy is IdentityColumn
            'False:|False:|False:|[WorkflowTaskID] int
            'False:|False:|False:|[WorkflowStepID] int
            Me.Property(Function(x) x.Id) _
                .HasColumnName("ID") _
                .IsRequired() _
                .HasColumnType("int") _
                .HasDatabaseGeneratedOption(DatabaseGeneratedOption.Identity)
            ' Both link columns are required, and no relationship is mapped. EF does not check
            ' that the task or step exists, and it does not remove links when either one is
            ' deleted.
            Me.Property(Function(x) x.WorkflowTaskId) _
                .HasColumnName("WorkflowTaskID") _
                .IsRequired() _
                .HasColumnType("int")
            Me.Property(Function(x) x.WorkflowStepId) _
                .HasColumnName("WorkflowStepID") _
                .IsRequired() _
                .HasColumnType("int")
        End Sub
    End Class
End Namespace
