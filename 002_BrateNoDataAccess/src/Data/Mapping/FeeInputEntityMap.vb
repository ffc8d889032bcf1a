' Maps the fee input entity onto the FeeInputs table with FeeInputID as the key. Length limits are
' set on six string properties, and every property is named to its column explicitly. The
' constructor holds all of this, so the rules apply once the map joins the model builder's
' configurations.
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Entities
Imports System.Diagnostics.CodeAnalysis

Namespace Data.Mapping
    Public Class FeeInputEntityMap
        Inherits EntityTypeConfiguration(Of FeeInputEntity)

        <ExcludeFromCodeCoverage()>
        Public Sub New()
            'Primary Key
            Me.HasKey(Function(t) t.FeeInputID)

            ' Properties
            Me.Property(Function(t) t.Name).HasMaxLength(50)
            Me.Property(Function(t) t.Code).HasMaxLength(20)
            ' Type allows only two characters. A three-character value fails Entity Framework
            ' validation on save, and it would not fit a column generated from this map.
            Me.Property(Function(t) t.Type).HasMaxLength(2)
            Me.Property(Function(t) t.InternalType).HasMaxLength(12)
            Me.Property(Function(t) t.LookupGroup).HasMaxLength(50)
            Me.Property(Function(t) t.PRIAName).HasMaxLength(50)

            ' Table & Column Mappings
            Me.ToTable("FeeInputs")
            Me.Property(Function(t) t.FeeInputID).HasColumnName("FeeInputID")
            Me.Property(Function(t) t.Name).HasColumnName("Name")
            Me.Property(Function(t) t.Code).HasColumnName("Code")
            Me.Property(Function(t) t.Type).HasColumnName("Type")
            Me.Property(Function(t) t.InternalType).HasColumnName("InternalType")
            ' MaxLength is an entity property mapped to a column of that name. It is unrelated to
            ' the HasMaxLength facet used above.
            Me.Property(Function(t) t.SortOrder).HasColumnName("SortOrder")
            Me.Property(Function(t) t.MaxLength).HasColumnName("MaxLength")
            Me.Property(Function(t) t.CustomFieldID).HasColumnName("CustomFieldID")
            Me.Property(Function(t) t.LookupGroup).HasColumnName("LookupGroup")
            Me.Property(Function(t) t.PRIAName).HasColumnName("PRIAName")

        End Sub

    End Class
End Namespace
