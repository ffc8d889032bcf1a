' Maps AutoIndexEntryLocationEntity to the AutoIndexEntryLocations table, keyed by
' EntryLocationId. Each row stores FoundPage and four edge coordinates, FoundTop, FoundLeft,
' FoundRight and FoundBottom. Rows tie to an AutoIndexFieldEntryEntity through FieldEntryId, a
' relationship configured in AutoIndexFieldEntryEntityMap.
Imports System.Diagnostics.CodeAnalysis
Imports BrateNo.Common.Entities

Imports System.Data.Entity.ModelConfiguration

Namespace Data.Mapping
    Public Class AutoIndexEntryLocationEntityMap
        Inherits EntityTypeConfiguration(Of AutoIndexEntryLocationEntity)

        <ExcludeFromCodeCoverage>
        Public Sub New()

            ' Primary Key
            Me.HasKey(Function(t As AutoIndexEntryLocationEntity) t.EntryLocationId)

            ' Properties
            ' Table & Column Mappings

            Me.ToTable("AutoIndexEntryLocations")
            ' The column names use an uppercase ID suffix, unlike the property names. No lengths
            ' or nullability are set, so those follow the CLR types.
            Me.Property(Function(t As AutoIndexEntryLocationEntity) t.EntryLocationId).HasColumnName("EntryLocationID")
            Me.Property(Function(t As AutoIndexEntryLocationEntity) t.FieldEntryId).HasColumnName("FieldEntryID")
            Me.Property(Function(t As AutoIndexEntryLocationEntity) t.FoundTop).HasColumnName("FoundTop")
            Me.Property(Function(t As AutoIndexEntryLocationEntity) t.FoundLeft).HasColumnName("FoundLeft")
            Me.Property(Function(t As AutoIndexEntryLocationEntity) t.FoundRight).HasColumnName("FoundRight")
            Me.Property(Function(t As AutoIndexEntryLocationEntity) t.FoundBottom).HasColumnName("FoundBottom")
            Me.Property(Function(t As AutoIndexEntryLocationEntity) t.FoundPage).HasColumnName("FoundPage")

        End Sub

    End Class

End Namespace
