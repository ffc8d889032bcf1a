Imports System.ComponentModel.DataAnnotations.Schema
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Entities

Namespace Data.Mapping
    ''' <summary>
    ''' The annotations and stamps of one page of an e-recording package document.
    ''' </summary>
    Public Class EPackageAnnotationEntityMap
        Inherits EntityTypeConfiguration(Of EPackageAnnotationEntity)

        ''' <summary>
        ''' Maps page annotations to ePackageAnnotations with a plain Id key and no relationships.
        ''' ePackageId, DocumentSequence and PageNumber are ordinary columns, so EF neither checks
        ''' that the package exists nor loads it with the row.
        ''' </summary>
        <Diagnostics.CodeAnalysis.ExcludeFromCodeCoverage>
        Public Sub New()
            Me.HasKey(Function(t) t.Id)
            Me.ToTable("ePackageAnnotations")
            Me.Property(Function(t) t.Id).HasColumnName("Id").HasDatabaseGeneratedOption(DatabaseGeneratedOption.Identity)
            Me.Property(Function(t) t.EPackageId).HasColumnName("ePackageId")
            Me.Property(Function(t) t.DocumentSequence).HasColumnName("DocumentSequence")
            Me.Property(Function(t) t.PageNumber).HasColumnName("PageNumber")
            ' The annotation and stamp-set data are mapped in pairs, a current value and a
            ' QueueStart value, with no length or Unicode facets. EF's defaults apply to each.
            Me.Property(Function(t) t.AnnotationData).HasColumnName("AnnotationData")
            Me.Property(Function(t) t.QueueStartAnnotationData).HasColumnName("QueueStartAnnotationData")
            Me.Property(Function(t) t.PackageAnnotationsLoaded).HasColumnName("PackageAnnotationsLoaded")
            Me.Property(Function(t) t.GhostStampsLoaded).HasColumnName("GhostStampsLoaded")
            Me.Property(Function(t) t.IsHelperDocument).HasColumnName("IsHelperDocument")
            Me.Property(Function(t) t.StampSetXML).HasColumnName("StampSetXML")
            Me.Property(Function(t) t.QueueStartStampSetXML).HasColumnName("QueueStartStampSetXML")
        End Sub
    End Class
End Namespace
