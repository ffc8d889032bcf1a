' Maps TitleMakeEntity to the TitleMakes table with explicit types, lengths and nullability; the
' database generates ID on insert, and every other column may be NULL.
Imports System.ComponentModel.DataAnnotations
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums

Namespace Data.Mapping

Public Class TitleMakeEntityMap
    Inherits EntityTypeConfiguration(Of TitleMakeEntity)

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DataMapping)>
    Public Sub New()
        ToTable("TitleMakes")
        HasKey(Function(x) x.Id)

        Me.Property(Function(x) x.Id).HasColumnName("ID").IsRequired.HasColumnType("int").HasDatabaseGeneratedOption(Schema.DatabaseGeneratedOption.Identity)
        ' Code and Name are non-Unicode varchar of at most 6 and 30 characters, and longer values
        ' fail validation on save.
        Me.Property(Function(x) x.Code).HasColumnName("Code").IsOptional.IsUnicode(False).HasColumnType("varchar").HasMaxLength(6)
        Me.Property(Function(x) x.Name).HasColumnName("Name").IsOptional.IsUnicode(False).HasColumnType("varchar").HasMaxLength(30)
        Me.Property(Function(x) x.Active).HasColumnName("Active").IsOptional.HasColumnType("bit")
    End Sub

End Class

End Namespace
