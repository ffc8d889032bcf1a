Imports System.ComponentModel.DataAnnotations.Schema
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Entities

Namespace Data.Mapping
    ''' <summary>
    ''' Torrens certificates of title: the deed they came from, their owner state and status.
    ''' </summary>
    Public Class TorrensCertificateEntityMap
        Inherits EntityTypeConfiguration(Of TorrensCertificateEntity)

        ''' <summary>
        ''' Maps each certificate to a TorrensCertificates row. The attribute keeps this constructor
        ''' out of coverage reports.
        ''' </summary>
        <Diagnostics.CodeAnalysis.ExcludeFromCodeCoverage>
        Public Sub New()
            Me.HasKey(Function(t) t.CertificateID)
            Me.ToTable("TorrensCertificates")
            ' CertificateID is generated by the database on insert.
            Me.Property(Function(t) t.CertificateID).HasColumnName("CertificateID").HasDatabaseGeneratedOption(DatabaseGeneratedOption.Identity)
            ' DeedDocumentID maps to the shorter DeedDocID column. RecordedDocID is a separate
            ' column, and neither has a relationship configured here.
            Me.Property(Function(t) t.DeedDocumentID).HasColumnName("DeedDocID")
            Me.Property(Function(t) t.CertificateDate).HasColumnName("CertificateDate")
            Me.Property(Function(t) t.CertificateType).HasColumnName("CertificateType")
            Me.Property(Function(t) t.OwnerState).HasColumnName("OwnerState")
            Me.Property(Function(t) t.ConsiderationType).HasColumnName("ConsiderationType")
            ' Consideration is mapped twice, its column name here and its precision below. EF
            ' returns the same property configuration each time, so both settings apply.
            Me.Property(Function(t) t.Consideration).HasColumnName("Consideration")
            Me.Property(Function(t) t.Status).HasColumnName("Status")
            Me.Property(Function(t) t.CancelledDate).HasColumnName("CancelledDate")
            Me.Property(Function(t) t.CancelledByUser).HasColumnName("CancelledByUser")
            Me.Property(Function(t) t.RecordedDocID).HasColumnName("RecordedDocID")
            Me.Property(Function(t) t.AutoUpdateDocument).HasColumnName("AutoUpdateDocument")
            Me.Property(Function(t) t.LastModDateTime).HasColumnName("LastModDateTime")
            ' Precision 18 with scale 2 allows at most 16 digits before the decimal point and 2
            ' after it. So 1234.5 is stored as 1234.50, and a third decimal place does not fit.
            Me.Property(Function(t) t.Consideration).HasPrecision(18, 2)
        End Sub
    End Class
End Namespace
