' Maps the account group entity onto the AccountGroups table, fixing the SQL type, nullability and
' length of each column so that none of them rely on naming conventions.
Imports System.Data.Entity.ModelConfiguration
Imports System.ComponentModel.DataAnnotations.Schema
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Enums
Imports BrateNo.Common.Entities

Namespace Data.Mapping
    <ExcludeFromCodeCoverage>
    Public Class AccountGroupEntityMap
        Inherits EntityTypeConfiguration(Of AccountGroupEntity)

        Public Sub New()
            ' Table & Column Mappings
            ToTable("AccountGroups")

            HasKey(Function(x) x.Id)

            ' The database assigns ID on insert; Entity Framework reads the generated value back
            ' into the entity after saving.
            [Property](Function(x) x.Id).HasColumnName("ID").IsRequired().HasColumnType("int").HasDatabaseGeneratedOption(DatabaseGeneratedOption.Identity)
            ' Non-Unicode varchar capped at 10 characters, so an 11-character report name fails
            ' validation when saving.
            [Property](Function(x) x.ReportName).HasColumnName("ReportName").IsRequired().IsUnicode(False).HasColumnType("varchar").HasMaxLength(10)
            [Property](Function(x) x.Description).HasColumnName("Description").IsRequired().IsUnicode(False).HasColumnType("varchar").HasMaxLength(50)
            [Property](Function(x) x.Sort).HasColumnName("Sort").IsRequired().HasColumnType("int")
        End Sub

    End Class
End Namespace
