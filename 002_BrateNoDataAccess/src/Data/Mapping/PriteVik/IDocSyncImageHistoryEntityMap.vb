Imports System.ComponentModel.DataAnnotations.Schema
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Entities.PriteVik

Namespace Data.Mapping.PriteVik
    ''' <summary>
    ''' The images one sync run sent, with what it did to each.
    ''' </summary>
    Public Class IDocSyncImageHistoryEntityMap
        Inherits EntityTypeConfiguration(Of IDocSyncImageHistoryEntity)

        ''' <summary>
        ''' Maps each image line of a sync run to iDocSyncImageHistory, using the document history's
        ''' columns plus FileName. The attribute keeps this constructor out of coverage reports.
        ''' </summary>
        <Diagnostics.CodeAnalysis.ExcludeFromCodeCoverage>
        Public Sub New()
            Me.HasKey(Function(t) t.iDocSyncImageHistoryId)
            Me.ToTable("iDocSyncImageHistory")
            ' The key is generated by the database on insert.
            Me.Property(Function(t) t.iDocSyncImageHistoryId).HasColumnName("iDocSyncImageHistoryID").HasDatabaseGeneratedOption(DatabaseGeneratedOption.Identity)
            Me.Property(Function(t) t.CountyKey).HasColumnName("CountyKey")
            Me.Property(Function(t) t.DocumentId).HasColumnName("DocumentID")
            Me.Property(Function(t) t.DocumentNumber).HasColumnName("DocumentNumber")
            Me.Property(Function(t) t.ActionType).HasColumnName("ActionType")
            Me.Property(Function(t) t.FileName).HasColumnName("FileName")
            ' iDocSyncHistoryId maps to the same column name that iDocSyncHistory uses for its
            ' key. This map sets no relationship for it.
            Me.Property(Function(t) t.iDocSyncHistoryId).HasColumnName("iDocSyncHistoryID")
        End Sub
    End Class
End Namespace
