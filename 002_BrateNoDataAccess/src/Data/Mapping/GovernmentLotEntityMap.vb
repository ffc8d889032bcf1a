' Maps the government lot entity onto the GovernmentLots table, keying it by GovernmentLotID and
' limiting Lot to 20 characters.
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Entities
Imports System.Diagnostics.CodeAnalysis

Namespace Data.Mapping
    Public Class GovernmentLotEntityMap
        Inherits EntityTypeConfiguration(Of GovernmentLotEntity)

        <ExcludeFromCodeCoverage()>
        Public Sub New()
            'Primary Key
            Me.HasKey(Function(t) t.GovernmentLotID)

            Me.Property(Function(t) t.Lot).HasMaxLength(20)

            ' Table & Column Mappings
            Me.ToTable("GovernmentLots")
            ' The key is stored in a column named ID, and TownshipRangeSectionID is stored in
            ' TRSID. Raw SQL against this table must use those column names.
            Me.Property(Function(t) t.GovernmentLotID).HasColumnName("ID")
            Me.Property(Function(t) t.TownshipRangeSectionID).HasColumnName("TRSID")
            Me.Property(Function(t) t.Lot).HasColumnName("Lot")
            Me.Property(Function(t) t.LegalCompare).HasColumnName("LegalCompare")
        End Sub

    End Class
End Namespace
