Imports System.ComponentModel.DataAnnotations.Schema
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Entities

Namespace Data.Mapping
    ''' <summary>
    ''' A batch that set new return or validation dates on the documents its criteria found.
    ''' </summary>
    Public Class ReturnValidationBatchEntityMap
        Inherits EntityTypeConfiguration(Of ReturnValidationBatchEntity)

        ''' <summary>
        ''' Maps each batch to a ReturnValidationBatches row and links it to its document rows. The
        ''' attribute keeps this constructor out of coverage reports.
        ''' </summary>
        <Diagnostics.CodeAnalysis.ExcludeFromCodeCoverage>
        Public Sub New()
            Me.HasKey(Function(t) t.BatchId)
            Me.ToTable("ReturnValidationBatches")
            ' BatchID is generated by the database on insert. Documents added to BatchDocuments
            ' receive the new value in their BatchId when SaveChanges runs, so a batch and its
            ' documents can be saved together.
            Me.Property(Function(t) t.BatchId).HasColumnName("BatchID").HasDatabaseGeneratedOption(DatabaseGeneratedOption.Identity)
            ' NewValidationDate and NewReturnDate hold the dates the batch sets. Each document row
            ' keeps its previous dates in OriginalValidationDate and OriginalReturnDate.
            Me.Property(Function(t) t.NewValidationDate).HasColumnName("NewValidationDate")
            Me.Property(Function(t) t.NewReturnDate).HasColumnName("NewReturnDate")
            Me.Property(Function(t) t.Username).HasColumnName("Username")
            ' The Criteria columns store the search the batch ran with: ranges of document number,
            ' record date-time and book pages, plus department, book and CriteriaVolCert. This map
            ' makes none of them required.
            Me.Property(Function(t) t.CriteriaBeginDocumentNumber).HasColumnName("CriteriaBeginDocumentNumber")
            Me.Property(Function(t) t.CriteriaEndDocumentNumber).HasColumnName("CriteriaEndDocumentNumber")
            Me.Property(Function(t) t.CriteriaBeginRecordDateTime).HasColumnName("CriteriaBeginRecordDateTime")
            Me.Property(Function(t) t.CriteriaEndRecordDateTime).HasColumnName("CriteriaEndRecordDateTime")
            Me.Property(Function(t) t.CriteriaDepartment).HasColumnName("CriteriaDepartment")
            Me.Property(Function(t) t.CriteriaBook).HasColumnName("CriteriaBook")
            Me.Property(Function(t) t.CriteriaStartPage).HasColumnName("CriteriaStartPage")
            Me.Property(Function(t) t.CriteriaEndPage).HasColumnName("CriteriaEndPage")
            Me.Property(Function(t) t.Timestamp).HasColumnName("Timestamp")
            Me.Property(Function(t) t.CriteriaVolCert).HasColumnName("CriteriaVolCert")
            ' The relationship is required, so each batch document needs a batch, and its BatchId,
            ' also part of its key, is the foreign key. WithRequired has no argument, so the
            ' document side has no navigation back to the batch.
            Me.HasMany(Function(t) t.BatchDocuments).WithRequired().HasForeignKey(Function(t) t.BatchId)
        End Sub
    End Class
End Namespace
