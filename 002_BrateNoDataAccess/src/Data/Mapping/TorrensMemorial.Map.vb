' Maps TorrensMemorialEntity to the TorrensMemorials table, fixing each column's SQL Server type,
' length and nullability; only the three ID columns are required.
Imports System.ComponentModel.DataAnnotations
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums

Namespace Data.Mapping

Public Class TorrensMemorialEntityMap
    Inherits EntityTypeConfiguration(Of TorrensMemorialEntity)

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DataMapping)>
    Public Sub New()
        ToTable("TorrensMemorials")
        HasKey(Function(x) x.MemorialId)

        ' Properties
        Me.Property(Function(x) x.MemorialId).HasColumnName("MemorialID").IsRequired.HasColumnType("int").HasDatabaseGeneratedOption(Schema.DatabaseGeneratedOption.Identity)
        ' CertificateID and DocumentID are plain int columns, and this map configures no
        ' relationship from them to other tables.
        Me.Property(Function(x) x.CertificateId).HasColumnName("CertificateID").IsRequired.HasColumnType("int")
        Me.Property(Function(x) x.DocumentId).HasColumnName("DocumentID").IsRequired.HasColumnType("int")
        Me.Property(Function(x) x.DocumentNumber).HasColumnName("DocumentNumber").IsOptional.IsUnicode(False).HasColumnType("varchar").HasMaxLength(50)
        Me.Property(Function(x) x.InstrumentType).HasColumnName("InstrumentType").IsOptional.IsUnicode(False).HasColumnType("varchar").HasMaxLength(50)
        ' Both dates use the older datetime type, which has a narrower range and coarser precision
        ' than datetime2.
        Me.Property(Function(x) x.RecordDateTime).HasColumnName("RecordDateTime").IsOptional.HasColumnType("datetime")
        Me.Property(Function(x) x.DocumentDate).HasColumnName("DocumentDate").IsOptional.HasColumnType("datetime")
        ' decimal(18,2) keeps up to 16 digits before the point and 2 after, so a value such as
        ' 1234567.891 cannot be stored exactly.
        Me.Property(Function(x) x.Consideration).HasColumnName("Consideration").IsOptional.HasColumnType("decimal").HasPrecision(18, 2)
        ' RunningFavor uses the legacy text type, and a length of Integer.MaxValue means no length
        ' check applies in practice.
        Me.Property(Function(x) x.RunningFavor).HasColumnName("RunningFavor").IsOptional.IsUnicode(False).HasColumnType("text").HasMaxLength(Integer.MaxValue)
        Me.Property(Function(x) x.Signature).HasColumnName("Signature").IsOptional.IsUnicode(False).HasColumnType("varchar").HasMaxLength(150)
        ' SortOrder is nullable, so any ordering by it must decide where rows with NULL go.
        Me.Property(Function(x) x.SortOrder).HasColumnName("SortOrder").IsOptional.HasColumnType("int")
        Me.Property(Function(x) x.Notes).HasColumnName("Notes").IsOptional.IsUnicode(False).HasColumnType("varchar").HasMaxLength(150)

    End Sub
End Class

End Namespace
