' Maps printer settings to the Printers table: a database-generated key and five optional
' varchar(50) text settings.
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums

Namespace Data.Mapping
Public Class PrinterEntityMap
    Inherits EntityTypeConfiguration(Of PrinterEntity)

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DataMapping)>
    Public Sub New()
        Me.ToTable("Printers")
        Me.HasKey(Function(x) x.PrinterId)

        ' PrinterID is generated by the database on insert, and any value set on a new entity is
        ' replaced by the generated one after saving.
        Me.Property(Function(x) x.PrinterId).HasColumnName("PrinterID").IsRequired().HasColumnType("int").HasDatabaseGeneratedOption(System.ComponentModel.DataAnnotations.Schema.DatabaseGeneratedOption.Identity)
        Me.Property(Function(x) x.Printer).HasColumnName("Printer").IsOptional().IsUnicode(False).HasColumnType("varchar").HasMaxLength(50)
        Me.Property(Function(x) x.PrintGroup).HasColumnName("PrintGroup").IsOptional().IsUnicode(False).HasColumnType("varchar").HasMaxLength(50)
        Me.Property(Function(x) x.Bin).HasColumnName("Bin").IsOptional().IsUnicode(False).HasColumnType("varchar").HasMaxLength(50)
        ' Orientation and PaperSize are free text, not numeric codes, so values are stored exactly
        ' as given, with no check against a fixed set.
        Me.Property(Function(x) x.Orientation).HasColumnName("Orientation").IsOptional().IsUnicode(False).HasColumnType("varchar").HasMaxLength(50)
        Me.Property(Function(x) x.PaperSize).HasColumnName("PaperSize").IsOptional().IsUnicode(False).HasColumnType("varchar").HasMaxLength(50)

    End Sub
End Class
End Namespace
