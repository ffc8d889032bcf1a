' Tells Entity Framework 6 how RelatedDocumentEntity maps onto the RelatedDocs table. PrimaryId is
' the key, and four text properties get length limits. Comments carries the strictest rules in
' this class. Each column is then named, and the document ID and number properties are shortened
' to DocID, RelatedDocID and RelatedDocNumber.
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Entities

Namespace Data.Mapping

    ''' <summary>
    ''' RelatedDocumentEntity Map
    ''' </summary>
    ''' <remarks>
    ''' Created:    08/30/2016
    ''' </remarks>
    Public Class RelatedDocumentEntityMap
        Inherits EntityTypeConfiguration(Of RelatedDocumentEntity)

        <System.Diagnostics.CodeAnalysis.ExcludeFromCodeCoverage()>
        Public Sub New()
            ' Primary Key
            Me.HasKey(Function(t) t.PrimaryId)

            ' Properties
            Me.Property(Function(t) t.RelatedDocumentNumber).
                HasMaxLength(20)

            Me.Property(Function(t) t.RelatedBook).
                HasMaxLength(30)

            Me.Property(Function(t) t.RelatedPage).
                HasMaxLength(10)

            Me.Property(Function(t) t.RelatedVolCert).
                HasMaxLength(10)

            ' Comments is the only property here that is both required and non-Unicode. A null
            ' value fails validation on SaveChanges. A schema built from this model gives it a
            ' single-byte varchar(100) column instead of nvarchar.
            Me.Property(Function(t) t.Comments).
                HasMaxLength(100).
                IsUnicode(False).
                IsRequired()

            ' Table & Column Mappings
            ToTable("RelatedDocs")
            Me.Property(Function(t) t.PrimaryId).HasColumnName("PrimaryID")
            Me.Property(Function(t) t.RelatedDocumentId).HasColumnName("RelatedDocID")
            ' A row holds two document references in separate columns: DocumentId in DocID and
            ' RelatedDocumentId in RelatedDocID.
            Me.Property(Function(t) t.DocumentId).HasColumnName("DocID")
            Me.Property(Function(t) t.RelationId).HasColumnName("RelationID")
            Me.Property(Function(t) t.RelatedDocumentNumber).HasColumnName("RelatedDocNumber")
            Me.Property(Function(t) t.RelatedBook).HasColumnName("RelatedBook")
            Me.Property(Function(t) t.RelatedPage).HasColumnName("RelatedPage")
            Me.Property(Function(t) t.PartialRelease).HasColumnName("PartialRelease")
            Me.Property(Function(t) t.FullRelease).HasColumnName("FullRelease")
            Me.Property(Function(t) t.Released).HasColumnName("Released")
            Me.Property(Function(t) t.SortOrder).HasColumnName("SortOrder")
            Me.Property(Function(t) t.RelatedVolCert).HasColumnName("RelatedVolCert")
            Me.Property(Function(t) t.Comments).HasColumnName("Comments")

        End Sub

    End Class

End Namespace
