Imports System.ComponentModel.DataAnnotations.Schema
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Entities

Namespace Data.Mapping

    ''' <summary>
    '''  Map class for <see cref="WorkflowTaskOptionEntity"/> entity 
    ''' </summary>
    Public Class WorkflowTaskOptionEntityMap
        Inherits EntityTypeConfiguration(Of WorkflowTaskOptionEntity)

        ''' <summary>
        ''' Initializes a new instance of the <see cref="WorkflowTaskOptionEntityMap"/> class.
        ''' </summary>
        <CodeAnalysis.ExcludeFromCodeCoverage>
        Public Sub New()

            'EF.Reverse.POCO.Core.ttinclude

            '[WorkflowTaskOptions] Info:
            ' FKs count: 0
            ' PKs count: 1
            ' Columns count: 4
            ' Table type: BASE TABLE

            'PrimaryKeys Info
            ' OptionId int(PK)
            HasKey(Function(t) t.OptionId)

            ' OptionName is configured twice, and EF merges both calls into one required
            ' varchar(50) column named OptionName. A null or a name over 50 characters fails
            ' validation on SaveChanges.
            Me.Property(Function(t) t.OptionName).HasMaxLength(50).IsUnicode(False)

            'Table & Column Mappings
            Me.ToTable("WorkflowTaskOptions")

            'Columns Info 
            ' Identity, ComputedColumn, IncludedColumn
            ' -------:|:------------:|:---------------:
            'True:|False:|False:|[OptionId] int(PK)
            Me.Property(Function(t) t.OptionId).HasColumnName("OptionId").HasDatabaseGeneratedOption(DatabaseGeneratedOption.Identity)
            'False:|False:|False:|[OptionName] varchar(50)
            Me.Property(Function(t) t.OptionName).HasColumnName("OptionName").IsRequired()
        End Sub
    End Class
End Namespace
