Imports System.ComponentModel.DataAnnotations.Schema
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Entities.PriteVik

Namespace Data.Mapping.PriteVik
    ''' <summary>
    ''' The documents one sync run sent, with what it did to each.
    ''' </summary>
    Public Class IDocSyncDocumentHistoryEntityMap
        Inherits EntityTypeConfiguration(Of IDocSyncDocumentHistoryEntity)

        ''' <summary>
        ''' Maps each document line of a sync run to iDocSyncDocumentHistory. The attribute keeps
        ''' this constructor out of coverage reports.
        ''' </summary>
        <Diagnostics.CodeAnalysis.ExcludeFromCodeCoverage>
        Public Sub New()
            Me.HasKey(Function(t) t.iDocSyncDocumentHistoryId)
            Me.ToTable("iDocSyncDocumentHistory")
            ' The key is generated by the database on insert, so lines can be added without
            ' choosing ids.
            Me.Property(Function(t) t.iDocSyncDocumentHistoryId).HasColumnName("iDocSyncDocumentHistoryID").HasDatabaseGeneratedOption(DatabaseGeneratedOption.Identity)
            Me.Property(Function(t) t.CountyKey).HasColumnName("CountyKey")
            Me.Property(Function(t) t.DocumentId).HasColumnName("DocumentID")
            Me.Property(Function(t) t.DocumentNumber).HasColumnName("DocumentNumber")
            Me.Property(Function(t) t.ActionType).HasColumnName("ActionType")
            ' iDocSyncHistoryId holds the run's key in a plain column, and this map configures no
            ' relationship for it.
            Me.Property(Function(t) t.iDocSyncHistoryId).HasColumnName("iDocSyncHistoryID")
        End Sub
    End Class
End Namespace
