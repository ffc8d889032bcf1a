' Maps RelatedDocumentEntity onto the RelatedDocs table. Every column except the
' database-generated RelatedID key is optional, so a row needs nothing else to be inserted.
Imports System.ComponentModel.DataAnnotations.Schema
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Entities.iDocCounty

Namespace Data.Mapping.iDocCounty
    Public Class RelatedDocEntityMap
        Inherits EntityTypeConfiguration(Of RelatedDocumentEntity)

        Public Sub New()
            Me.ToTable("RelatedDocs")
            Me.HasKey(Of Integer)(Function(x) x.RelatedId)
            Me.Property(Function(x) x.RelatedId).HasColumnName("RelatedID").IsRequired().HasColumnType("int").HasDatabaseGeneratedOption(DatabaseGeneratedOption.Identity)
            ' DocumentId and DocumentNumber are stored in columns DocID and DocNumber, the names
            ' that raw SQL must use.
            Me.Property(Of Integer)(Function(x) x.DocumentId).HasColumnName("DocID").IsOptional().HasColumnType("int")
            Me.Property(Function(x) x.DocumentNumber).HasColumnName("DocNumber").IsOptional().IsUnicode(False).HasColumnType("varchar").HasMaxLength(20)
            ' Book, Page and VolCert are short varchar text of 30, 10 and 10 characters, so page
            ' values are compared as strings, not numbers.
            Me.Property(Function(x) x.Book).HasColumnName("Book").IsOptional().IsUnicode(False).HasColumnType("varchar").HasMaxLength(30)
            Me.Property(Function(x) x.Page).HasColumnName("Page").IsOptional().IsUnicode(False).HasColumnType("varchar").HasMaxLength(10)
            ' PartialRelease and FullRelease are separate bit columns, and nothing in this mapping
            ' ties one to the other.
            Me.Property(Of Boolean)(Function(x) x.PartialRelease).HasColumnName("PartialRelease").IsOptional().HasColumnType("bit")
            Me.Property(Of Boolean)(Function(x) x.FullRelease).HasColumnName("FullRelease").IsOptional().HasColumnType("bit")
            Me.Property(Function(x) x.VolCert).HasColumnName("VolCert").IsOptional().IsUnicode(False).HasColumnType("varchar").HasMaxLength(10)
        End Sub
    End Class
End Namespace
