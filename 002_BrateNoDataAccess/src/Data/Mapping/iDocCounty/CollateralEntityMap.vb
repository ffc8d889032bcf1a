' Maps CollateralEntity to the Collateral table, linking each row to a document through the
' nullable DocID column.
Option Explicit On
Option Strict On

Imports System.ComponentModel.DataAnnotations.Schema
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Entities.iDocCounty

Namespace Data.Mapping.iDocCounty
Public Class CollateralEntityMap
    Inherits EntityTypeConfiguration(Of CollateralEntity)

    Public Sub New()

        ' table
        ToTable("Collateral")

        ' key
        HasKey(Function(x) x.CollateralId)

        ' properties
        Me.Property(Function(x) x.CollateralId).IsRequired().HasColumnType("int").HasColumnName("CollateralID").HasDatabaseGeneratedOption(DatabaseGeneratedOption.Identity)
        ' DocID is the foreign key that the Collaterals relationship in DocumentEntityMap points
        ' at. It is optional, so a collateral row may exist with no document.
        Me.Property(Function(x) x.DocumentId).IsOptional().HasColumnType("int").HasColumnName("DocID")
        ' Year is stored as varchar text, not as a number, and is capped at four characters, so a
        ' fifth character fails EF validation on save.
        Me.Property(Function(x) x.Year).IsOptional().IsUnicode(False).HasColumnType("varchar").HasMaxLength(4).HasColumnName("Year")
        Me.Property(Function(x) x.Make).IsOptional().IsUnicode(False).HasColumnType("varchar").HasMaxLength(20).HasColumnName("Make")
        Me.Property(Function(x) x.Vin).IsOptional().IsUnicode(False).HasColumnType("varchar").HasMaxLength(20).HasColumnName("VIN")
        Me.Property(Function(x) x.Notes).IsOptional().IsUnicode(False).HasColumnType("varchar").HasMaxLength(512).HasColumnName("Notes")

    End Sub

End Class
End Namespace
