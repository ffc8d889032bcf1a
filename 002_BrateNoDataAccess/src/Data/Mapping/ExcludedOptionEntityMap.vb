' Maps excluded option keys to table ExcludedOptionKeys and gives explicit SQL column types
' instead of relying on EF defaults.
Imports System.ComponentModel.DataAnnotations.Schema
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums

Namespace Data.Mapping
Public Class ExcludedOptionEntityMap
    Inherits EntityTypeConfiguration(Of ExcludedOptionEntity)

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ExcludeFromTypeAndParentTypes)>
    Public Sub New()
        ' Calling ToTable before HasKey is fine, because the builder applies both when it builds
        ' the model.
        Me.ToTable("ExcludedOptionKeys")
        Me.HasKey(Function(x) x.ExcludedOptionId)

        Me.Property(Function(x) x.ExcludedOptionId).HasColumnName("ExcludedOptionId").IsRequired().HasColumnType("int").HasDatabaseGeneratedOption(DatabaseGeneratedOption.Identity)
        ' The varchar column type matches IsUnicode(False), and together with HasMaxLength they
        ' fix the column as varchar(50).
        Me.Property(Function(x) x.ExcludedOptionKey).HasColumnName("ExcludedOptionKey").IsRequired().IsUnicode(False).HasColumnType("varchar").HasMaxLength(50)
    End Sub
End Class
End Namespace
