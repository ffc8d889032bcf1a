' Maps TemporaryERecordingDocumentFieldEntity to the TemporaryERecordingDocumentFields table. Each
' row stores one field value with a sequence number and a package id. Each row must also point to
' a field-type entity through a required foreign key.
Imports System.Data.Entity.ModelConfiguration
Imports System.Diagnostics.CodeAnalysis
Imports BrateNo.Common.Entities
Imports System.ComponentModel.DataAnnotations.Schema

Namespace Data.Mapping

    Public Class TemporaryERecordingDocumentFieldEntityMap
        Inherits EntityTypeConfiguration(Of TemporaryERecordingDocumentFieldEntity)

        <ExcludeFromCodeCoverage>
        Public Sub New()

            HasKey(Function(t) t.TemporaryERecordingFieldID)
            Me.Property(Function(t) t.TemporaryERecordingFieldID).HasDatabaseGeneratedOption(DatabaseGeneratedOption.Identity)
            ' Passing Nothing to HasMaxLength sets no length limit, so Entity Framework does not
            ' reject long values; the text is stored as non-Unicode.
            Me.Property(Function(t) t.FieldValue).HasMaxLength(Nothing).IsUnicode(False)

            ToTable("TemporaryERecordingDocumentFields")
            Me.Property(Function(t) t.TemporaryERecordingFieldID).HasColumnName("TemporaryERecordingFieldID").IsRequired()
            Me.Property(Function(t) t.FieldValue).HasColumnName("FieldValue").IsRequired()
            Me.Property(Function(t) t.SequenceNumber).HasColumnName("SequenceNumber").IsRequired()
            Me.Property(Function(t) t.EPackageId).HasColumnName("ePackageId").IsRequired()
            ' The foreign key property ERecordingDocTempFieldID gets no HasColumnName call, so its
            ' column name comes from convention. WithMany() leaves the field-type entity without a
            ' collection back to these rows.
            Me.HasRequired(Function(model) model.ERecordingDocTempFieldTypeEntity).WithMany().HasForeignKey(Function(parent) parent.ERecordingDocTempFieldID)
        End Sub
    End Class


End Namespace
