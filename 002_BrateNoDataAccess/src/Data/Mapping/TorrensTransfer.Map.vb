' Maps TorrensTransferEntity to the TorrensTransfers table, fixing each column's SQL Server type,
' length and nullability; TransferID is a database identity, and every other column may be NULL.
Imports System.ComponentModel.DataAnnotations
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums

Namespace Data.Mapping

Public Class TorrensTransferEntityMap
    Inherits EntityTypeConfiguration(Of TorrensTransferEntity)

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DataMapping)>
    Public Sub New()
        ToTable("TorrensTransfers")
        HasKey(Function(x) x.TransferId)

        ' Properties
        Me.Property(Function(x) x.TransferId).HasColumnName("TransferID").IsRequired.HasColumnType("int").HasDatabaseGeneratedOption(Schema.DatabaseGeneratedOption.Identity)
        ' TransferFromID and TransferToID are plain nullable ints, and this map declares no
        ' relationship between them and any other entity.
        Me.Property(Function(x) x.TransferFromId).HasColumnName("TransferFromID").IsOptional.HasColumnType("int")
        Me.Property(Function(x) x.TransferToId).HasColumnName("TransferToID").IsOptional.HasColumnType("int")
        Me.Property(Function(x) x.TransferredFromCertificateNumber).HasColumnName("TransferredFromCertificateNumber").IsOptional.IsUnicode(False).HasColumnType("varchar").HasMaxLength(150)
        Me.Property(Function(x) x.TransferDate).HasColumnName("TransferDate").IsOptional.HasColumnType("datetime")
        ' Book and page are varchar of 30 and 10 characters, so they can hold non-numeric
        ' references.
        Me.Property(Function(x) x.TransferredFromBook).HasColumnName("TransferredFromBook").IsOptional.IsUnicode(False).HasColumnType("varchar").HasMaxLength(30)
        Me.Property(Function(x) x.TransferredFromPage).HasColumnName("TransferredFromPage").IsOptional.IsUnicode(False).HasColumnType("varchar").HasMaxLength(10)

    End Sub
End Class

End Namespace
