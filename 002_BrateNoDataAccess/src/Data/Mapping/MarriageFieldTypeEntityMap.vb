Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Entities
Imports System.Diagnostics.CodeAnalysis

Namespace Data.Mapping
    Public Class MarriageFieldTypeEntityMap
        Inherits EntityTypeConfiguration(Of MarriageFieldTypeEntity)

        ''' <summary>
        ''' Entity Framework applies this configuration when it builds the model, so the key, the
        ''' required Description of at most 50 characters and the table name all take effect here.
        ''' </summary>
        <ExcludeFromCodeCoverage()>
        Public Sub New()
            'Primary Key
            Me.HasKey(Function(t) t.MarriageFieldTypeID)

            ' Properties
            Me.Property(Function(t) t.Description).IsRequired.HasMaxLength(50)

            ' Table & Column Mappings
            Me.ToTable("MarriageFieldTypes")
            ' Column names are pinned explicitly, so renaming either property keeps it mapped to
            ' the same database column.
            Me.Property(Function(t) t.MarriageFieldTypeID).HasColumnName("MarriageFieldTypeID")
            Me.Property(Function(t) t.Description).HasColumnName("Description")

        End Sub

    End Class
End Namespace
