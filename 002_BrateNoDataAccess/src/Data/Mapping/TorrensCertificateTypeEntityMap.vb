Imports System.ComponentModel.DataAnnotations.Schema
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Entities

Namespace Data.Mapping
    ''' <summary>
    ''' The kinds of Torrens certificate and the report each prints with.
    ''' </summary>
    Public Class TorrensCertificateTypeEntityMap
        Inherits EntityTypeConfiguration(Of TorrensCertificateTypeEntity)

        ''' <summary>
        ''' Maps each certificate kind to a TorrensCertificateTypes row. The attribute keeps this
        ''' constructor out of coverage reports.
        ''' </summary>
        <Diagnostics.CodeAnalysis.ExcludeFromCodeCoverage>
        Public Sub New()
            Me.HasKey(Function(t) t.CertificateTypeID)
            Me.ToTable("TorrensCertificateTypes")
            ' CertificateTypeID is generated by the database on insert.
            Me.Property(Function(t) t.CertificateTypeID).HasColumnName("CertificateTypeID").HasDatabaseGeneratedOption(DatabaseGeneratedOption.Identity)
            Me.Property(Function(t) t.CertificateTypeName).HasColumnName("CertificateTypeName")
            ' Active is a plain column and the map filters nothing, so inactive kinds are still
            ' loaded unless a query excludes them.
            Me.Property(Function(t) t.Active).HasColumnName("Active")
            Me.Property(Function(t) t.ReportDefinitionID).HasColumnName("ReportDefinitionID")
            ' InternalTypeID and ReportDefinitionID are plain columns, with no relationship
            ' configured in this map.
            Me.Property(Function(t) t.InternalTypeID).HasColumnName("InternalTypeID")
        End Sub
    End Class
End Namespace
