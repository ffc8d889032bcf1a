Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums

Namespace Data.Mapping
''' <summary>
''' Entity Framework configuration that maps each Pt55PartyNameEntity to one row of the
''' PT55PartyNames table.
''' </summary>
Public Class Pt55PartyNameEntityMap
    Inherits EntityTypeConfiguration(Of Pt55PartyNameEntity)

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DataMapping)>
    Public Sub New()
        Me.ToTable("PT55PartyNames")
        ' PartyId alone is the primary key, so a party has at most one name row.
        Me.HasKey(Function(x) x.PartyId)

        ' PartyID is supplied by the caller, not the database. A duplicate value fails on insert
        ' with a key violation.
        Me.Property(Function(x) x.PartyId).HasColumnName("PartyID").IsRequired().HasColumnType("int").HasDatabaseGeneratedOption(System.ComponentModel.DataAnnotations.Schema.DatabaseGeneratedOption.None)
        ' Both name columns allow null and hold non-Unicode text of up to 70 characters, and
        ' FirstName uses the same settings.
        Me.Property(Function(x) x.LastName).HasColumnName("LastName").IsOptional().IsUnicode(False).HasColumnType("varchar").HasMaxLength(70)
        Me.Property(Function(x) x.FirstName).HasColumnName("FirstName").IsOptional().IsUnicode(False).HasColumnType("varchar").HasMaxLength(70)
    End Sub
End Class
End Namespace
