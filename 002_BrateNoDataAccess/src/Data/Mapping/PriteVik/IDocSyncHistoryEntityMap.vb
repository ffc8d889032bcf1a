Imports System.ComponentModel.DataAnnotations.Schema
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Entities.PriteVik

Namespace Data.Mapping.PriteVik
    ''' <summary>
    ''' One public-site sync run of a customer: counts of documents and images added, updated and
    ''' deleted, errors, and when it ran.
    ''' </summary>
    Public Class IDocSyncHistoryEntityMap
        Inherits EntityTypeConfiguration(Of iDocSyncHistoryEntity)

        ''' <summary>
        ''' Maps one sync run to one iDocSyncHistory row. The attribute keeps this constructor out
        ''' of coverage reports.
        ''' </summary>
        <Diagnostics.CodeAnalysis.ExcludeFromCodeCoverage>
        Public Sub New()
            Me.HasKey(Function(t) t.iDocSyncHistoryID)
            Me.ToTable("iDocSyncHistory")
            ' iDocSyncHistoryID is an identity column whose value is known only after SaveChanges.
            ' The document and image history maps each have a column with this same name.
            Me.Property(Function(t) t.iDocSyncHistoryID).HasColumnName("iDocSyncHistoryID").HasDatabaseGeneratedOption(DatabaseGeneratedOption.Identity)
            Me.Property(Function(t) t.CustomerID).HasColumnName("CustomerID")
            ' The six count columns, documents first and then images, each map to a column of the
            ' same name. The map sets no defaults, so each count is whatever the entity holds when
            ' it is saved.
            Me.Property(Function(t) t.DocsAdded).HasColumnName("DocsAdded")
            Me.Property(Function(t) t.DocsUpdated).HasColumnName("DocsUpdated")
            Me.Property(Function(t) t.DocsDeleted).HasColumnName("DocsDeleted")
            Me.Property(Function(t) t.ImagesAdded).HasColumnName("ImagesAdded")
            Me.Property(Function(t) t.ImagesUpdated).HasColumnName("ImagesUpdated")
            Me.Property(Function(t) t.ImagesDeleted).HasColumnName("ImagesDeleted")
            Me.Property(Function(t) t.Errors).HasColumnName("Errors")
            ' StartTime, EndTime and Completed are plain columns. This map does not relate EndTime
            ' to StartTime or to Completed.
            Me.Property(Function(t) t.StartTime).HasColumnName("StartTime")
            Me.Property(Function(t) t.EndTime).HasColumnName("EndTime")
            Me.Property(Function(t) t.Completed).HasColumnName("Completed")
            Me.Property(Function(t) t.GeneralErrorMessage).HasColumnName("GeneralErrorMessage")
            Me.Property(Function(t) t.Manual).HasColumnName("Manual")
        End Sub
    End Class
End Namespace
