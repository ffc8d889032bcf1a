' Maps SubdivisionAliasEntity to the SubdivisionAliases table, where each row holds one
' alternative text for a subdivision.
Imports System.ComponentModel.DataAnnotations.Schema
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Core
Imports BrateNo.Common.Entities

Namespace Data.Mapping
    Public Class SubdivisionAliasEntityMap
        Inherits EntityTypeConfiguration(Of SubdivisionAliasEntity)

        <Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.GeneratedCode)>
        Public Sub New()
            ToTable("SubdivisionAliases")
            HasKey(Function(x) x.AliasId)
            Me.Property(Function(x) x.AliasId).HasColumnName("AliasID").IsRequired().HasColumnType("int").HasDatabaseGeneratedOption(DatabaseGeneratedOption.Identity)
            ' SubdivisionID is required, but this mapping configures no relationship or navigation
            ' for it, and several rows may share the same value.
            Me.Property(Function(x) x.SubdivisionId).HasColumnName("SubdivisionID").IsRequired().HasColumnType("int")
            ' AliasText may be null and holds up to 100 non-Unicode characters.
            Me.Property(Function(x) x.AliasText).HasColumnName("AliasText").IsOptional().IsUnicode(False).HasColumnType("varchar").HasMaxLength(100)
        End Sub
    End Class
End Namespace
