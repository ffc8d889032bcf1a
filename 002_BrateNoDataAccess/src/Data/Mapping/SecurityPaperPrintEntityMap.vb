' Maps SecurityPaperPrintEntity to the SecurityPaperPrints table, one row per print with an
' identity key and a required item reference. Issue, receipt, void and timestamp details are
' optional, and ItemID is the only required non-key column.
Imports System.ComponentModel.DataAnnotations.Schema
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Core
Imports BrateNo.Common.Entities

Namespace Data.Mapping
    Public Class SecurityPaperPrintEntityMap
        Inherits EntityTypeConfiguration(Of SecurityPaperPrintEntity)

        <Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.GeneratedCode)>
        Public Sub New()
            ToTable("SecurityPaperPrints")
            HasKey(Function(x) x.Id)
            Me.Property(Function(x) x.Id).HasColumnName("ID").IsRequired().HasColumnType("int").HasDatabaseGeneratedOption(DatabaseGeneratedOption.Identity)
            ' ItemID is a required int with no navigation or foreign key configured here, so it is
            ' stored as a bare integer.
            Me.Property(Function(x) x.ItemId).HasColumnName("ItemID").IsRequired().HasColumnType("int")
            ' TypeID, IssuedByID and ReceiptID are nullable ints, so leaving them unset stores
            ' NULL rather than 0.
            Me.Property(Function(x) x.TypeId).HasColumnName("TypeID").IsOptional().HasColumnType("int")
            Me.Property(Function(x) x.IssuedById).HasColumnName("IssuedByID").IsOptional().HasColumnType("int")
            Me.Property(Function(x) x.ReceiptId).HasColumnName("ReceiptID").IsOptional().HasColumnType("int")
            Me.Property(Function(x) x.Workstation).HasColumnName("Workstation").IsOptional().IsUnicode(False).HasColumnType("varchar").HasMaxLength(50)
            Me.Property(Function(x) x.SerialNumber).HasColumnName("SerialNumber").IsOptional().IsUnicode(False).HasColumnType("varchar").HasMaxLength(50)
            Me.Property(Function(x) x.IssuedTo).HasColumnName("IssuedTo").IsOptional().IsUnicode(False).HasColumnType("varchar").HasMaxLength(75)
            Me.Property(Function(x) x.Relationship).HasColumnName("Relationship").IsOptional().IsUnicode(False).HasColumnType("varchar").HasMaxLength(50)
            ' Void is an optional bit, so a row can hold NULL as well as true or false, and
            ' readers must handle the null case.
            Me.Property(Function(x) x.Void).HasColumnName("Void").IsOptional().HasColumnType("bit")
            Me.Property(Function(x) x.VoidReason).HasColumnName("VoidReason").IsOptional().IsUnicode(False).HasColumnType("varchar").HasMaxLength(150)
            ' SQL datetime only holds dates from 1753 onward, so saving DateTime.MinValue instead
            ' of Nothing fails on insert.
            Me.Property(Function(x) x.PrintDateTime).HasColumnName("PrintDateTime").IsOptional().HasColumnType("datetime")
        End Sub
    End Class

End Namespace
