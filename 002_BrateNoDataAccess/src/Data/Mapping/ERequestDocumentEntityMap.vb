' Configures how Entity Framework maps the e-request document entity onto the eRequestDocuments
' table: which columns are NOT NULL, which are non-Unicode (varchar) and how long they may be, how
' the key is produced, and which parent and lookup rows each document points to. The constructor
' works in one pass, and every call adds to the same configuration state inherited from
' EntityTypeConfiguration. The order is: key, then column facets, then table and column names,
' then relationships. These settings apply only once an instance is registered with the model
' builder's configurations, and they must match the real table.
Imports BrateNo.Common.Entities
Imports System.ComponentModel.DataAnnotations
Imports System.ComponentModel.DataAnnotations.Schema
Imports System.Data.Entity.ModelConfiguration
Imports System.Diagnostics.CodeAnalysis

Namespace Data.Mapping

    Public Class ERequestDocumentEntityMap
        Inherits EntityTypeConfiguration(Of ERequestDocumentEntity)

        ''' <summary>
        ''' Coverage tools skip this constructor; its body holds only declarative mapping calls.
        ''' </summary>
        <ExcludeFromCodeCoverage>
        Public Sub New()

            ' Primary Key
            Me.HasKey(Function(t) t.ERequestDocumentId)

            ' Properties
            Me.Property(Function(t) t.ERequestDocumentId).IsRequired()
            ' ERequestFormId gets no facets, so whether it may be null comes from its CLR type
            ' together with the required relationship configured further down.
            Me.Property(Function(t) t.ERequestFormId)
            ' Required with no length cap, so DocumentData maps to an unbounded varchar column,
            ' varchar(max) on SQL Server; a null value cannot be stored.
            Me.Property(Function(t) t.DocumentData).IsRequired().IsUnicode(False)
            Me.Property(Function(t) t.ERequestId).IsRequired()
            Me.Property(Function(t) t.ERequestDocumentStatusId).IsRequired()
            Me.Property(Function(t) t.DocumentSourceId).IsRequired()
            ' Each max length fixes the varchar size of the requester's address columns; for
            ' example, a 26-character state does not fit the 25-character RequestedByState.
            Me.Property(Function(t) t.IdMeVerifiedName).IsUnicode(False).HasMaxLength(250)
            Me.Property(Function(t) t.RequestedByName).IsUnicode(False).HasMaxLength(100)
            Me.Property(Function(t) t.RequestedByStreetAddress1).IsUnicode(False).HasMaxLength(250)
            Me.Property(Function(t) t.RequestedByStreetAddress2).IsUnicode(False).HasMaxLength(250)
            Me.Property(Function(t) t.RequestedByCity).IsUnicode(False).HasMaxLength(50)
            Me.Property(Function(t) t.RequestedByState).IsUnicode(False).HasMaxLength(25)
            Me.Property(Function(t) t.RequestedByZip).IsUnicode(False).HasMaxLength(15)
            ' The counts and flags from here on are NOT NULL, so each insert must carry a value,
            ' even if it is zero or False.
            Me.Property(Function(t) t.NumberOfCopies).IsRequired()
            Me.Property(Function(t) t.Notes).IsUnicode(False)
            Me.Property(Function(t) t.ReturnTo).IsUnicode(False).HasMaxLength(250)
            ' VitalsOrderRequestId is the only text column in this block that is both required and
            ' length-capped, mapping to varchar(25) NOT NULL.
            Me.Property(Function(t) t.VitalsOrderRequestId).IsRequired().IsUnicode(False).HasMaxLength(25)
            Me.Property(Function(t) t.ECertify).IsRequired()
            Me.Property(Function(t) t.ECertifyProcessed).IsRequired()
            Me.Property(Function(t) t.PaperCertifiedCopy).IsRequired()
            Me.Property(Function(t) t.ReturnDocumentPageCount).IsRequired()


            ' Table & column mapping
            Me.ToTable("eRequestDocuments")
            ' Column names repeat the property names on purpose, which pins each column explicitly
            ' so renaming an entity property does not move it to a different column. Identity
            ' means the database assigns the key on insert and EF reads it back after saving.
            Me.Property(Function(t) t.ERequestDocumentId).HasColumnName("ERequestDocumentId").HasDatabaseGeneratedOption(DatabaseGeneratedOption.Identity)
            Me.Property(Function(t) t.ERequestFormId).HasColumnName("ERequestFormId")
            Me.Property(Function(t) t.DocumentData).HasColumnName("DocumentData")
            Me.Property(Function(t) t.ERequestId).HasColumnName("ERequestId")
            Me.Property(Function(t) t.ERequestDocumentStatusId).HasColumnName("ERequestDocumentStatusId")
            ' DocumentId, DateProcessed, SourceId and ReturnMethodId appear only in this block
            ' with no facets, so their nullability follows from their CLR types and, for the keys,
            ' the optional relationships below.
            Me.Property(Function(t) t.DocumentId).HasColumnName("DocumentId")
            Me.Property(Function(t) t.DocumentSourceId).HasColumnName("DocumentSourceId")
            Me.Property(Function(t) t.IdMeVerifiedName).HasColumnName("IdMeVerifiedName")
            Me.Property(Function(t) t.RequestedByName).HasColumnName("RequestedByName")
            Me.Property(Function(t) t.RequestedByStreetAddress1).HasColumnName("RequestedByStreetAddress1")
            Me.Property(Function(t) t.RequestedByStreetAddress2).HasColumnName("RequestedByStreetAddress2")
            Me.Property(Function(t) t.RequestedByCity).HasColumnName("RequestedByCity")
            Me.Property(Function(t) t.RequestedByState).HasColumnName("RequestedByState")
            Me.Property(Function(t) t.RequestedByZip).HasColumnName("RequestedByZip")
            Me.Property(Function(t) t.NumberOfCopies).HasColumnName("NumberOfCopies")
            Me.Property(Function(t) t.Notes).HasColumnName("Notes")
            Me.Property(Function(t) t.ReturnTo).HasColumnName("ReturnTo")
            Me.Property(Function(t) t.DateProcessed).HasColumnName("DateProcessed")
            Me.Property(Function(t) t.SourceId).HasColumnName("SourceId")
            Me.Property(Function(t) t.ReturnMethodId).HasColumnName("ReturnMethodId")
            Me.Property(Function(t) t.VitalsOrderRequestId).HasColumnName("VitalsOrderRequestId")
            Me.Property(Function(t) t.ECertify).HasColumnName("ECertify")
            Me.Property(Function(t) t.ECertifyProcessed).HasColumnName("ECertifyProcessed")
            Me.Property(Function(t) t.PaperCertifiedCopy).HasColumnName("PaperCertifiedCopy")
            Me.Property(Function(t) t.ReturnDocumentPageCount).HasColumnName("ReturnDocumentPageCount")

            ' Relationships
            Me.HasRequired(Function(model) model.ERequestEntity) _
                            .WithMany() _
                            .HasForeignKey(Function(model) model.ERequestId)
            Me.HasRequired(Function(model) model.ERequestFormEntity) _
                            .WithMany() _
                            .HasForeignKey(Function(model) model.ERequestFormId)
            Me.HasRequired(Function(model) model.ERequestDocumentStatusEntity) _
                            .WithMany() _
                            .HasForeignKey(Function(model) model.ERequestDocumentStatusId)
            ' HasOptional lets DocumentId be null, so a document row may have no linked document
            ' record; SourceId and ReturnMethodId below follow the same pattern.
            Me.HasOptional(Function(model) model.DocumentEntity) _
                            .WithMany() _
                            .HasForeignKey(Function(model) model.DocumentId)
            Me.HasRequired(Function(model) model.DocumentSourceEntity) _
                            .WithMany() _
                            .HasForeignKey(Function(model) model.DocumentSourceId)
            Me.HasOptional(Function(model) model.SourceEntity) _
                            .WithMany() _
                            .HasForeignKey(Function(model) model.SourceId)
            Me.HasOptional(Function(model) model.ReturnMethodEntity) _
                .WithMany() _
                .HasForeignKey(Function(model) model.ReturnMethodId)
            ' RejectionReasons is the one collection mapped from this side; each reason carries a
            ' nullable ERequestDocumentId pointing back here, so a reason row can also exist
            ' unattached to any document.
            Me.HasMany(Function(model) model.RejectionReasons) _
                .WithOptional().HasForeignKey(Function(reverse) reverse.ERequestDocumentId)

        End Sub

    End Class

End Namespace
