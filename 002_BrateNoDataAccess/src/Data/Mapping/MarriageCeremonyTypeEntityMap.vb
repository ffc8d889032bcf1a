' Maps the marriage ceremony type entity to the MarriageCeremonyType table. It sets an identity
' key, a required name, an optional Active flag and an optional Sort value.
Imports System.Data.Entity.ModelConfiguration
Imports System.ComponentModel.DataAnnotations.Schema
Imports BrateNo.Common
Imports BrateNo.Common.Entities

Namespace Data.Mapping
Public Class MarriageCeremonyTypeEntityMap : Inherits EntityTypeConfiguration(Of MarriageCeremonyTypeEntity)
    <Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.CodeAuthor)>
    Public Sub New()
        Me.ToTable("MarriageCeremonyType")
        HasKey(Function(x) x.Id)
        [Property](Function(x) x.Id).HasColumnName("ID").IsRequired().HasColumnType("int").HasDatabaseGeneratedOption(DatabaseGeneratedOption.Identity)
        ' Name is required, so saving an entity with a null Name fails Entity Framework
        ' validation. It is limited to 50 non-Unicode characters.
        [Property](Function(x) x.Name).HasColumnName("Name").IsRequired().IsUnicode(False).HasColumnType("varchar").HasMaxLength(50)
        [Property](Function(x) x.Active).HasColumnName("Active").IsOptional().HasColumnType("bit")
        [Property](Function(x) x.Sort).HasColumnName("Sort").IsOptional().HasColumnType("int")
    End Sub
End Class
End Namespace
