' Maps the entity that pairs an ePackageID with a DocID and a DocumentSequence onto the
' ePackageDocuments table, keyed by EPackageDocumentID alone.
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Entities
Imports System.Diagnostics.CodeAnalysis

Namespace Data.Mapping
    Public Class EPackageDocumentEntityMap
        Inherits EntityTypeConfiguration(Of EPackageDocumentEntity)

        <ExcludeFromCodeCoverage()>
        Public Sub New()
            'Primary Key
            Me.HasKey(Function(t) t.EPackageDocumentID)

            ' Table & Column Mappings
            Me.ToTable("ePackageDocuments")

            Me.Property(Function(t) t.EPackageDocumentID).HasColumnName("ePackageDocumentID")
            Me.Property(Function(t) t.EPackageID).HasColumnName("ePackageID")
            ' Only DocumentID is renamed, to DocID. The other columns differ from their properties
            ' at most in letter case.
            Me.Property(Function(t) t.DocumentID).HasColumnName("DocID")
            Me.Property(Function(t) t.DocumentSequence).HasColumnName("DocumentSequence")
        End Sub

    End Class
End Namespace
