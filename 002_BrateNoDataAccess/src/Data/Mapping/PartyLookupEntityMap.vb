' Maps party lookup records to the PartyLookup table. Apart from the identity key, every column is
' an optional, non-Unicode varchar with its own length limit.
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums

Namespace Data.Mapping
Public Class PartyLookupEntityMap
    Inherits EntityTypeConfiguration(Of PartyLookupEntity)

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DataMapping)>
    Public Sub New()
        Me.ToTable("PartyLookup")
        Me.HasKey(Function(x) x.PartyLookupId)

        ' The property is PartyLookupId but the column is PartyLookupID, and HasColumnName bridges
        ' the difference, so renaming either side requires updating this line.
        Me.Property(Function(x) x.PartyLookupId).HasColumnName("PartyLookupID").IsRequired().HasColumnType("int").HasDatabaseGeneratedOption(System.ComponentModel.DataAnnotations.Schema.DatabaseGeneratedOption.Identity)
        Me.Property(Function(x) x.PartyName).HasColumnName("PartyName").IsOptional().IsUnicode(False).HasColumnType("varchar").HasMaxLength(70)
        Me.Property(Function(x) x.Address1).HasColumnName("Address1").IsOptional().IsUnicode(False).HasColumnType("varchar").HasMaxLength(50)
        Me.Property(Function(x) x.Address2).HasColumnName("Address2").IsOptional().IsUnicode(False).HasColumnType("varchar").HasMaxLength(50)
        Me.Property(Function(x) x.City).HasColumnName("City").IsOptional().IsUnicode(False).HasColumnType("varchar").HasMaxLength(50)
        ' State is text of at most two characters here, unlike the int State in the witness map.
        Me.Property(Function(x) x.State).HasColumnName("State").IsOptional().IsUnicode(False).HasColumnType("varchar").HasMaxLength(2)
        Me.Property(Function(x) x.Zip).HasColumnName("Zip").IsOptional().IsUnicode(False).HasColumnType("varchar").HasMaxLength(15)
        ' PartyCode is capped at six characters, so a longer value does not fit the varchar(6)
        ' column and the save fails.
        Me.Property(Function(x) x.PartyCode).HasColumnName("PartyCode").IsOptional().IsUnicode(False).HasColumnType("varchar").HasMaxLength(6)
    End Sub
End Class
End Namespace
