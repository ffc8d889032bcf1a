' Maps TitleModelEntity to the TitleModels table with explicit SQL Server types, lengths and
' nullability; ID is a database-generated identity.
Imports System.ComponentModel.DataAnnotations
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums

Namespace Data.Mapping

Public Class TitleModelEntityMap
    Inherits EntityTypeConfiguration(Of TitleModelEntity)

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DataMapping)>
    Public Sub New()
        ToTable("TitleModels")
        HasKey(Function(x) x.Id)

        Me.Property(Function(x) x.Id).HasColumnName("ID").IsRequired.HasColumnType("int").HasDatabaseGeneratedOption(Schema.DatabaseGeneratedOption.Identity)
        ' Code allows 5 characters, the same as color codes.
        Me.Property(Function(x) x.Code).HasColumnName("Code").IsOptional.IsUnicode(False).HasColumnType("varchar").HasMaxLength(5)
        ' Name allows 40 characters, ten more than the other Title lookup maps give their Name
        ' columns.
        Me.Property(Function(x) x.Name).HasColumnName("Name").IsOptional.IsUnicode(False).HasColumnType("varchar").HasMaxLength(40)
        Me.Property(Function(x) x.Active).HasColumnName("Active").IsOptional.HasColumnType("bit")
    End Sub

End Class

End Namespace
