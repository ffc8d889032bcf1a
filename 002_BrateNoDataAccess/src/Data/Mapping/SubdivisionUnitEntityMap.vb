' Maps SubdivisionUnitEntity to the SubdivisionUnits table, keyed by ID. Block is limited to 4
' characters and Lot to 10.
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Entities

Namespace Data.Mapping
    Public Class SubdivisionUnitEntityMap
        Inherits EntityTypeConfiguration(Of SubdivisionUnitEntity)

#Region " Constructors "

        <Diagnostics.CodeAnalysis.ExcludeFromCodeCoverage()>
        Public Sub New()
            Me.HasKey(Function(t) t.ID)

            Me.Property(Function(t) t.Block) _
                .HasMaxLength(4)

            Me.Property(Function(t) t.Lot) _
                .HasMaxLength(10)

            Me.ToTable("SubdivisionUnits")
            Me.Property(Function(t) t.ID).HasColumnName("ID")
            ' SubdivisionID is only a column here. This map sets up no relationship to a
            ' subdivision entity.
            Me.Property(Function(t) t.SubdivisionID).HasColumnName("SubdivisionID")
            Me.Property(Function(t) t.Block).HasColumnName("Block")
            Me.Property(Function(t) t.Lot).HasColumnName("Lot")
            ' Notes and Status get no length or required setting, so their columns follow
            ' conventions for their property types.
            Me.Property(Function(t) t.Notes).HasColumnName("Notes")
            Me.Property(Function(t) t.Status).HasColumnName("Status")
        End Sub

#End Region

    End Class
End Namespace
