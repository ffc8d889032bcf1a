' Maps WorkflowSchemaEntity onto the WorkflowSchemas table for Entity Framework 6. The table has
' an identity key, a short non-Unicode name, two optional integer IDs and six required bit flags.
' The constructor sets each column's name, SQL type and nullability, and EF applies these settings
' when the map is registered with the model builder.
Imports System.CodeDom.Compiler
Imports System.ComponentModel.DataAnnotations.Schema
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Entities

Namespace Data.Mapping

    ''' <summary>
    '''Represents a map for the <see cref="WorkflowSchemaEntity"/> entity.
    ''' </summary>
    <GeneratedCode("EF.Reverse.POCO.Generator", "2.19.2.0")>
    Public Class WorkflowSchemaEntityMap
        Inherits EntityTypeConfiguration(Of WorkflowSchemaEntity)

        ' Constructor: Initializes the mapping configuration for the WorkflowSchemaEntity.
        Public Sub New()
            ToTable("WorkflowSchemas")
            HasKey(Function(x) x.SchemaId)

            ' SchemaID is generated by the database: EF leaves it out of INSERT statements and
            ' reads the new value back, so setting it before saving has no effect.
            Me.Property(Function(x) x.SchemaId) _
                .HasColumnName("SchemaID") _
                .IsRequired() _
                .HasColumnType("int") _
                .HasDatabaseGeneratedOption(DatabaseGeneratedOption.Identity)
            ' The name is varchar(20) with IsUnicode(False). EF6 validation rejects names longer
            ' than 20 characters on save, and characters outside the column's code page are not
            ' kept as entered.
            Me.Property(Function(x) x.SchemaName) _
                .HasColumnName("SchemaName") _
                .IsOptional() _
                .IsUnicode(False) _
                .HasColumnType("varchar") _
                .HasMaxLength(20)
            ' The entity property is named HelperDepartmentID but the column is HelperDeptID;
            ' queries use the property name and EF translates it to the column.
            Me.Property(Function(x) x.HelperDepartmentID) _
                .HasColumnName("HelperDeptID") _
                .IsOptional() _
                .HasColumnType("int")
            Me.Property(Function(x) x.HelperInstrumentID) _
                .HasColumnName("HelperInstrumentID") _
                .IsOptional() _
                .HasColumnType("int")
            ' This flag and each one after it is a required bit, so NULL is not allowed in these
            ' columns, unlike the two optional IDs above.
            Me.Property(Function(x) x.HelperPrivateImage) _
                .HasColumnName("HelperPrivateImage") _
                .IsRequired() _
                .HasColumnType("bit")
            Me.Property(Function(x) x.HelperSameBookPageAsParent) _
                .HasColumnName("HelperSameBookPageAsParent") _
                .IsRequired() _
                .HasColumnType("bit")
            Me.Property(Function(x) x.HelperIndexFileNumberOnParent) _
                .HasColumnName("HelperIndexFileNumberOnParent") _
                .IsRequired() _
                .HasColumnType("bit")
            Me.Property(Function(x) x.HelperSameDocumentAsParent) _
                .HasColumnName("HelperSameDocumentAsParent") _
                .IsRequired() _
                .HasColumnType("bit")
            Me.Property(Function(x) x.HelperRelateToParentDocument) _
                .HasColumnName("HelperRelateToParentDocument") _
                .IsRequired() _
                .HasColumnType("bit")
            Me.Property(Function(x) x.WritePackageInternalNotesToDocument) _
                .HasColumnName("WritePackageInternalNotesToDocument") _
                .IsRequired() _
                .HasColumnType("bit")
        End Sub
    End Class
End Namespace
