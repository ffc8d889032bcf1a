Imports System.ComponentModel.DataAnnotations.Schema
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Entities

Namespace Data.Mapping
    ''' <summary>
    ''' The classes a document is filed under, one row per document and class.
    ''' </summary>
    Public Class DocumentClassEntityMap
        Inherits EntityTypeConfiguration(Of DocumentClassEntity)

        ''' <summary>
        ''' Maps each document-to-class row to DocClasses. The Documents map makes the DocID link
        ''' optional, and this map configures the ClassID link.
        ''' </summary>
        <Diagnostics.CodeAnalysis.ExcludeFromCodeCoverage>
        Public Sub New()
            Me.HasKey(Function(t) t.DocumentClassId)
            Me.ToTable("DocClasses")
            Me.Property(Function(t) t.DocumentClassId).HasColumnName("DocClassID").HasDatabaseGeneratedOption(DatabaseGeneratedOption.Identity)
            Me.Property(Function(t) t.DocumentId).HasColumnName("DocID")
            Me.Property(Function(t) t.ClassId).HasColumnName("ClassID")
            ' HasOptional lets ClassID be empty, so a row can exist without a class. WithMany()
            ' gives the class no collection of its rows.
            Me.HasOptional(Function(t) t.RelatedClassEntity).WithMany().HasForeignKey(Function(t) t.ClassId)
        End Sub
    End Class
End Namespace
