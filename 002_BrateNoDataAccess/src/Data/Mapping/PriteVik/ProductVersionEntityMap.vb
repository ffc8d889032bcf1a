Imports System.ComponentModel.DataAnnotations.Schema
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Entities.PriteVik

Namespace Data.Mapping.PriteVik
    ''' <summary>
    ''' The released versions of a product and where their package lies.
    ''' </summary>
    Public Class ProductVersionEntityMap
        Inherits EntityTypeConfiguration(Of ProductVersionEntity)

        ''' <summary>
        ''' Maps each released version to a ProductVersions row. The attribute keeps this
        ''' constructor out of coverage reports.
        ''' </summary>
        <Diagnostics.CodeAnalysis.ExcludeFromCodeCoverage>
        Public Sub New()
            Me.HasKey(Function(t) t.Id)
            Me.ToTable("ProductVersions")
            ' ID is generated by the database on insert.
            Me.Property(Function(t) t.Id).HasColumnName("ID").HasDatabaseGeneratedOption(DatabaseGeneratedOption.Identity)
            Me.Property(Function(t) t.ProductId).HasColumnName("ProductID")
            ' Version and VersionNumber are two separate columns, each mapped as it is, and
            ' nothing here keeps them in step.
            Me.Property(Function(t) t.Version).HasColumnName("Version")
            Me.Property(Function(t) t.VersionNumber).HasColumnName("VersionNumber")
            Me.Property(Function(t) t.Released).HasColumnName("Released")
            Me.Property(Function(t) t.PackagePath).HasColumnName("PackagePath")
            ' The property spells Brateno as written, and the column MinimumBratenoVersionID is
            ' the name SQL queries must use.
            Me.Property(Function(t) t.MinimumBratenoVersionId).HasColumnName("MinimumBratenoVersionID")
        End Sub
    End Class
End Namespace
