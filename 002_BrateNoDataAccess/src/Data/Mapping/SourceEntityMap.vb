Imports BrateNo.Common.Core.Attributes
Imports System.Data.Entity.ModelConfiguration
Imports System.ComponentModel.DataAnnotations.Schema
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums

Namespace Data.Mapping

    ''' <summary>
    ''' Maps SourceEntity to the Sources table, with an identity key, a required name and an
    ''' optional default.
    ''' </summary>
    Public Class SourceEntityMap
        Inherits EntityTypeConfiguration(Of SourceEntity)

        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TriggerStatement)>
        Public Sub New()
            ToTable("Sources")

            HasKey(Function(x) x.SourceID)

            ' The database assigns SourceID on insert, and EF copies the value back into the
            ' entity after saving.
            Me.Property(Function(x) x.SourceID).HasColumnName("SourceID").IsRequired.HasColumnType("int").HasDatabaseGeneratedOption(DatabaseGeneratedOption.Identity)
            ' SourceName must be non-null and at most 50 non-Unicode characters, or saving fails
            ' validation.
            Me.Property(Function(x) x.SourceName).HasColumnName("SourceName").IsRequired.IsUnicode(False).HasColumnType("varchar").HasMaxLength(50)
            ' DefaultReturnTypeID is nullable, so a source may have no default.
            Me.Property(Function(x) x.DefaultReturnTypeID).HasColumnName("DefaultReturnTypeID").IsOptional.HasColumnType("int")
        End Sub

    End Class

End Namespace
