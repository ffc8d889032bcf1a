' Maps the document-source lookup to table eRequestDocumentSources, with a key the caller assigns
' and a short non-Unicode description.
Imports System.ComponentModel.DataAnnotations.Schema
Imports System.Data.Entity.ModelConfiguration
Imports System.Diagnostics.CodeAnalysis
Imports BrateNo.Common.Entities

Namespace Data.Mapping
Public Class ERequestDocumentSourceEntityMap
    Inherits EntityTypeConfiguration(Of ERequestDocumentSourceEntity)

    <ExcludeFromCodeCoverage()>
    Public Sub New()
        Me.HasKey(Function(t) t.ERequestDocumentSourceId)

        ' Properties
        Me.Property(Function(t) t.ERequestDocumentSourceId).IsRequired()
        ' Non-Unicode means a varchar column, and a Description longer than 25 characters fails EF
        ' validation before saving.
        Me.Property(Function(t) t.Description).IsRequired().HasMaxLength(25).IsUnicode(False)

        ' Table & Column Mappings
        Me.ToTable("eRequestDocumentSources")
        ' With None, EF inserts the id exactly as given, so a new row needs its id set before
        ' SaveChanges.
        Me.Property(Function(t) t.ERequestDocumentSourceId).HasColumnName("ERequestDocumentSourceId").HasDatabaseGeneratedOption(DatabaseGeneratedOption.None)
        Me.Property(Function(t) t.Description).HasColumnName("Description")

    End Sub
End Class
End Namespace
