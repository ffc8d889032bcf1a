' Maps TitleBodyTypeEntity to the TitleBodyTypes table, stating each column's SQL Server type,
' length and nullability instead of relying on convention.
Imports System.ComponentModel.DataAnnotations
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums

Namespace Data.Mapping

Public Class TitleBodyTypeEntityMap
    Inherits EntityTypeConfiguration(Of TitleBodyTypeEntity)

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DataMapping)>
    Public Sub New()
        ToTable("TitleBodyTypes")
        HasKey(Function(x) x.Id)

        ' As an identity column, ID is assigned by the database on insert.
        Me.Property(Function(x) x.Id).HasColumnName("ID").IsRequired.HasColumnType("int").HasDatabaseGeneratedOption(Schema.DatabaseGeneratedOption.Identity)
        ' Code is non-Unicode varchar, so a Code longer than 6 characters fails Entity Framework
        ' validation before the insert.
        Me.Property(Function(x) x.Code).HasColumnName("Code").IsOptional.IsUnicode(False).HasColumnType("varchar").HasMaxLength(6)
        Me.Property(Function(x) x.Name).HasColumnName("Name").IsOptional.IsUnicode(False).HasColumnType("varchar").HasMaxLength(30)
        Me.Property(Function(x) x.Active).HasColumnName("Active").IsOptional.HasColumnType("bit")
        ' The property UseVinCheck and the column UseVINCheck differ in casing, and this call
        ' bridges the two names.
        Me.Property(Function(x) x.UseVinCheck).HasColumnName("UseVINCheck").IsOptional.HasColumnType("bit")
    End Sub

End Class

End Namespace
