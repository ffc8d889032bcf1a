Imports System.ComponentModel.DataAnnotations.Schema
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums

Namespace Data.Mapping

    ''' <summary>
    ''' Represents a map for the <see cref="WorkflowSchemaFieldEntity"/> entity.
    ''' </summary>
    Public Class WorkflowSchemaFieldEntityMap
        Inherits EntityTypeConfiguration(Of WorkflowSchemaFieldEntity)

        ''' <summary>
        ''' Maps WorkflowSchemaFields: each row links a schema to a field and carries three optional
        ''' flags.
        ''' </summary>
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ObsoleteCode)>
        Public Sub New()
            'EF.Reverse.POCO.Core.ttinclude

            '[WorkflowSchemaFields] Info:
            ' FKs count: 0
            ' PKs count: 1
            ' Columns count: 6
            ' Table type: BASE TABLE

            'PrimaryKeys Info	    
            ' SchemaFieldID int(Identity, PK)
            ToTable("WorkflowSchemaFields")
            ' SchemaFieldID is the only key, so nothing here stops the same SchemaID and FieldID
            ' pair from being stored twice.
            HasKey(Function(x) x.SchemaFieldId)

            'Columns Info 
            ' Identity, ComputedColumn, IncludedColumn
            ' -------:|:------------:|:---------------:
            'True:|False:|False:|[SchemaFieldID] int(Identity, PK)
            'MSSQL:ValueGenerationStrategy is IdentityColumn
            'False:|False:|False:|[SchemaID] int
            'False:|False:|False:|[FieldID] int
            'False:|False:|False:|[Required] bit
            'False:|False:|False:|[ReKey] bit
            'False:|False:|False:|[Warning] bit
            Me.Property(Function(x) x.SchemaFieldId) _
                .HasColumnName("SchemaFieldID") _
                .IsRequired() _
                .HasColumnType("int") _
                .HasDatabaseGeneratedOption(DatabaseGeneratedOption.Identity)
            ' Nullable, and no relationship is mapped. EF neither checks that the schema or field
            ' exists nor removes these rows along with them.
            Me.Property(Function(x) x.SchemaId) _
                .HasColumnName("SchemaID") _
                .IsOptional() _
                .HasColumnType("int")
            Me.Property(Function(x) x.FieldId) _
                .HasColumnName("FieldID") _
                .IsOptional() _
                .HasColumnType("int")
            ' Required, ReKey and Warning are nullable bits, so readers must handle Nothing as
            ' well as True and False.
            Me.Property(Function(x) x.Required) _
                .HasColumnName("Required") _
                .IsOptional() _
                .HasColumnType("bit")
            Me.Property(Function(x) x.ReKey) _
                .HasColumnName("ReKey") _
                .IsOptional() _
                .HasColumnType("bit")
            Me.Property(Function(x) x.Warning) _
                .HasColumnName("Warning") _
                .IsOptional() _
                .HasColumnType("bit")
        End Sub
    End Class
End Namespace
