' Maps the document-status lookup entity to the eRequestDocumentStatuses table. The map declares a
' caller-supplied integer key and a short, required, non-Unicode name.
Imports BrateNo.Common.Entities
Imports System.ComponentModel.DataAnnotations
Imports System.ComponentModel.DataAnnotations.Schema
Imports System.Data.Entity.ModelConfiguration
Imports System.Diagnostics.CodeAnalysis

Namespace Data.Mapping

    Public Class ERequestDocumentStatusEntityMap
        Inherits EntityTypeConfiguration(Of ERequestDocumentStatusEntity)

        <ExcludeFromCodeCoverage>
        Public Sub New()

            ' Primary Key
            Me.HasKey(Function(t) t.eRequestDocumentStatusId)

            ' Properties
            Me.Property(Function(t) t.eRequestDocumentStatusId).IsRequired()
            Me.Property(Function(t) t.Name).IsRequired().HasMaxLength(25).IsUnicode(False)

            ' Table & column mapping
            Me.ToTable("eRequestDocumentStatuses")
            ' DatabaseGeneratedOption.None means the database does not assign this key, so each
            ' status row must be inserted with its id already set; document rows reference these
            ' ids through ERequestDocumentStatusId.
            Me.Property(Function(t) t.eRequestDocumentStatusId).HasColumnName("eRequestDocumentStatusId").HasDatabaseGeneratedOption(DatabaseGeneratedOption.None)
            Me.Property(Function(t) t.Name).HasColumnName("Name")

        End Sub

    End Class

End Namespace
