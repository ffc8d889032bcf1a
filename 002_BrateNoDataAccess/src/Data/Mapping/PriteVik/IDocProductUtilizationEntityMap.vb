Imports System.ComponentModel.DataAnnotations.Schema
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Entities.PriteVik

Namespace Data.Mapping.PriteVik
    ''' <summary>
    ''' Which public-site products a customer has and uses.
    ''' </summary>
    Public Class IDocProductUtilizationEntityMap
        Inherits EntityTypeConfiguration(Of IDocProductUtilizationEntity)

        ''' <summary>
        ''' Maps the entity to the iDocProductUtilization table. The attribute keeps this
        ''' constructor out of coverage reports.
        ''' </summary>
        <Diagnostics.CodeAnalysis.ExcludeFromCodeCoverage>
        Public Sub New()
            Me.HasKey(Function(t) t.RowId)
            Me.ToTable("iDocProductUtilization")
            ' RowId maps to RowID and is generated by the database on insert.
            Me.Property(Function(t) t.RowId).HasColumnName("RowID").HasDatabaseGeneratedOption(DatabaseGeneratedOption.Identity)
            Me.Property(Function(t) t.CustomerId).HasColumnName("CustomerID")
            ' The property iDocProductId keeps its lower-case column name as written, while
            ' CustomerId and SourceId map to columns ending in upper-case ID.
            Me.Property(Function(t) t.iDocProductId).HasColumnName("iDocProductId")
            Me.Property(Function(t) t.SourceId).HasColumnName("SourceID")
            Me.Property(Function(t) t.HasFeature).HasColumnName("HasFeature")
            Me.Property(Function(t) t.IDMCustomerKey).HasColumnName("IDMCustomerKey")
        End Sub
    End Class
End Namespace
