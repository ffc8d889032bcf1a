' Maps the fee structure entity onto the FeeStructures table, keyed by FeeStructureID. It limits
' Name to 50 characters and sets up the relationship from a structure to its fee items.
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Entities
Imports System.Diagnostics.CodeAnalysis

Namespace Data.Mapping
    Public Class FeeStructureEntityMap
        Inherits EntityTypeConfiguration(Of FeeStructureEntity)

        <ExcludeFromCodeCoverage()>
        Public Sub New()
            'Primary Key
            Me.HasKey(Function(t) t.FeeStructureID)

            ' Properties
            Me.Property(Function(t) t.Name).HasMaxLength(50)

            ' Table & Column Mappings
            Me.ToTable("FeeStructures")
            Me.Property(Function(t) t.FeeStructureID).HasColumnName("FeeStructureID")
            Me.Property(Function(t) t.Name).HasColumnName("Name")
            Me.Property(Function(t) t.Active).HasColumnName("Active")
            Me.Property(Function(t) t.RequirePagesInput).HasColumnName("RequirePagesInput")

            ' FeeItems is a one-to-many collection whose items point back through FeeStructureId.
            ' WithOptional lets an item exist with no fee structure, so that foreign key may be
            ' null.
            Me.HasMany(Function(model) model.FeeItems).WithOptional().HasForeignKey(Function(reverse) reverse.FeeStructureId)

        End Sub

    End Class
End Namespace
