' Maps TitleBrandEntity to the TitleBrands table with explicit column types and lengths; only ID
' is required, and the database generates it as an identity.
Imports System.ComponentModel.DataAnnotations
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums

Namespace Data.Mapping

Public Class TitleBrandEntityMap
    Inherits EntityTypeConfiguration(Of TitleBrandEntity)

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DataMapping)>
    Public Sub New()
        ToTable("TitleBrands")
        HasKey(Function(x) x.Id)

        Me.Property(Function(x) x.Id).HasColumnName("ID").IsRequired.HasColumnType("int").HasDatabaseGeneratedOption(Schema.DatabaseGeneratedOption.Identity)
        ' Alpha holds at most one non-Unicode character.
        Me.Property(Function(x) x.Alpha).HasColumnName("Alpha").IsOptional.IsUnicode(False).HasColumnType("varchar").HasMaxLength(1)
        ' Code is an int here, unlike the varchar Code columns in the other Title lookup maps.
        Me.Property(Function(x) x.Code).HasColumnName("Code").IsOptional.HasColumnType("int")
        Me.Property(Function(x) x.Name).HasColumnName("Name").IsOptional.IsUnicode(False).HasColumnType("varchar").HasMaxLength(30)
        Me.Property(Function(x) x.Active).HasColumnName("Active").IsOptional.HasColumnType("bit")
    End Sub

End Class

End Namespace
