Imports System.ComponentModel.DataAnnotations.Schema
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Entities

Namespace Data.Mapping
    ''' <summary>
    ''' The page images of documents, by relative path and file name.
    ''' </summary>
    Public Class ImageEntityMap
        Inherits EntityTypeConfiguration(Of ImageEntity)

        ''' <summary>
        ''' Maps page images to Images. The Documents map sets up the DocID link as optional, so an
        ''' image row can have no document, and this map configures the image type link.
        ''' </summary>
        <Diagnostics.CodeAnalysis.ExcludeFromCodeCoverage>
        Public Sub New()
            Me.HasKey(Function(t) t.ImageId)
            Me.ToTable("Images")
            Me.Property(Function(t) t.ImageId).HasColumnName("ImageID").HasDatabaseGeneratedOption(DatabaseGeneratedOption.Identity)
            Me.Property(Function(t) t.DocumentId).HasColumnName("DocID")
            Me.Property(Function(t) t.RelativePath).HasColumnName("RelativePath")
            Me.Property(Function(t) t.Filename).HasColumnName("Filename")
            Me.Property(Function(t) t.PageNumber).HasColumnName("PageNumber")
            Me.Property(Function(t) t.ImageTypeId).HasColumnName("ImageTypeID")
            Me.Property(Function(t) t.LastModified).HasColumnName("LastModified")
            ' HasOptional lets ImageTypeID be empty, so an image can have no type. WithMany()
            ' gives the type no collection of its images.
            Me.HasOptional(Function(t) t.ImageTypeEntity).WithMany().HasForeignKey(Function(t) t.ImageTypeId)
        End Sub
    End Class
End Namespace
