Imports System.ComponentModel.DataAnnotations.Schema
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Entities

Namespace Data.Mapping
    ''' <summary>
    ''' The internal kinds a Torrens certificate type belongs to.
    ''' </summary>
    Public Class TorrensCertificateInternalTypeEntityMap
        Inherits EntityTypeConfiguration(Of TorrensCertificateInternalTypeEntity)

        ''' <summary>
        ''' Maps each internal kind to a TorrensCertificateInternalTypes row. The attribute keeps
        ''' this constructor out of coverage reports.
        ''' </summary>
        <Diagnostics.CodeAnalysis.ExcludeFromCodeCoverage>
        Public Sub New()
            Me.HasKey(Function(t) t.InternalTypeID)
            Me.ToTable("TorrensCertificateInternalTypes")
            ' InternalTypeID is generated by the database. A column of the same name appears in
            ' the TorrensCertificateTypes map.
            Me.Property(Function(t) t.InternalTypeID).HasColumnName("InternalTypeID").HasDatabaseGeneratedOption(DatabaseGeneratedOption.Identity)
            Me.Property(Function(t) t.Name).HasColumnName("Name")
        End Sub
    End Class
End Namespace
