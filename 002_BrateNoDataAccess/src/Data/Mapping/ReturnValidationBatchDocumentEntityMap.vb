Imports System.ComponentModel.DataAnnotations.Schema
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Entities

Namespace Data.Mapping
    ''' <summary>
    ''' A document a return/validation batch changed, with the dates it had before.
    ''' </summary>
    Public Class ReturnValidationBatchDocumentEntityMap
        Inherits EntityTypeConfiguration(Of ReturnValidationBatchDocumentEntity)

        ''' <summary>
        ''' Maps each changed document to a ReturnValidationBatchDocuments row keyed by batch and
        ''' document together. The attribute keeps this constructor out of coverage reports.
        ''' </summary>
        <Diagnostics.CodeAnalysis.ExcludeFromCodeCoverage>
        Public Sub New()
            ' The composite key allows one row per document per batch. BatchId comes first, which
            ' is the order the key values are passed in, for example to Find(batchId, documentId).
            Me.HasKey(Function(t) New With {t.BatchId, t.DocumentId})
            Me.ToTable("ReturnValidationBatchDocuments")
            Me.Property(Function(t) t.BatchId).HasColumnName("BatchID")
            ' DocumentId maps to the shorter DocID column.
            Me.Property(Function(t) t.DocumentId).HasColumnName("DocID")
            Me.Property(Function(t) t.Type).HasColumnName("Type")
            Me.Property(Function(t) t.OriginalValidationDate).HasColumnName("OriginalValidationDate")
            Me.Property(Function(t) t.OriginalReturnDate).HasColumnName("OriginalReturnDate")
            ' Both key parts are excluded from database generation, so EF sends the values the
            ' entity holds. BatchId can be filled from the parent batch through the relationship
            ' set in ReturnValidationBatchEntityMap.
            Me.Property(Function(t) t.BatchId).HasDatabaseGeneratedOption(DatabaseGeneratedOption.None)
            Me.Property(Function(t) t.DocumentId).HasDatabaseGeneratedOption(DatabaseGeneratedOption.None)
        End Sub
    End Class
End Namespace
