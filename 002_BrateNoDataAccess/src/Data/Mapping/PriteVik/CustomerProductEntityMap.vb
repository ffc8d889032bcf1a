Imports System.ComponentModel.DataAnnotations.Schema
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Entities.PriteVik

Namespace Data.Mapping.PriteVik
    ''' <summary>
    ''' The products a customer (county) has, with the version it runs and should run.
    ''' </summary>
    Public Class CustomerProductEntityMap
        Inherits EntityTypeConfiguration(Of CustomerProductEntity)

        ''' <summary>
        ''' Maps the entity to CustomerProducts, where the column names differ from the property
        ''' names only in the casing of the ID suffix. The attribute keeps this constructor out of
        ''' coverage reports.
        ''' </summary>
        <Diagnostics.CodeAnalysis.ExcludeFromCodeCoverage>
        Public Sub New()
            Me.HasKey(Function(t) t.Id)
            Me.ToTable("CustomerProducts")
            ' Id is an identity column, so EF writes the database's new value back to the entity
            ' after SaveChanges.
            Me.Property(Function(t) t.Id).HasColumnName("ID").HasDatabaseGeneratedOption(DatabaseGeneratedOption.Identity)
            Me.Property(Function(t) t.CustomerId).HasColumnName("CustomerID")
            Me.Property(Function(t) t.ProductId).HasColumnName("ProductID")
            ' CurrentVersionId and ActualVersionId are two separate plain columns. This map sets
            ' no relationship between them or to any version table.
            Me.Property(Function(t) t.CurrentVersionId).HasColumnName("CurrentVersionID")
            Me.Property(Function(t) t.UpdatedBy).HasColumnName("UpdatedBy")
            Me.Property(Function(t) t.ActualVersionId).HasColumnName("ActualVersionID")
        End Sub
    End Class
End Namespace
