' Maps AutoIndexFieldEntryEntity to the AutoIndexFieldEntries table and makes it the parent of two
' child collections, its Locations rows and its AutoIndexPrompts rows. Both collections join on
' the child's field entry id. FieldName is the only constrained column: it is required and holds
' at most 50 characters.
Imports System.Diagnostics.CodeAnalysis
Imports BrateNo.Common.Entities

Imports System.Data.Entity.ModelConfiguration

Namespace Data.Mapping
    Public Class AutoIndexFieldEntryEntityMap
        Inherits EntityTypeConfiguration(Of AutoIndexFieldEntryEntity)

        <ExcludeFromCodeCoverage>
        Public Sub New()

            ' Primary Key
            Me.HasKey(Function(t As AutoIndexFieldEntryEntity) t.FieldEntryID)

            ' Properties
            Me.Property(Function(t As AutoIndexFieldEntryEntity) t.FieldName).IsRequired().HasMaxLength(50)

            ' Table & Column Mappings
            Me.ToTable("AutoIndexFieldEntries")
            Me.Property(Function(t As AutoIndexFieldEntryEntity) t.FieldEntryID).HasColumnName("FieldEntryID")
            Me.Property(Function(t As AutoIndexFieldEntryEntity) t.DocumentID).HasColumnName("DocumentID")
            Me.Property(Function(t As AutoIndexFieldEntryEntity) t.FieldName).HasColumnName("FieldName")
            Me.Property(Function(t As AutoIndexFieldEntryEntity) t.Confidence).HasColumnName("Confidence")
            Me.Property(Function(t As AutoIndexFieldEntryEntity) t.ItemID).HasColumnName("ItemID")

            ' Relationships
            Me.HasMany(Function(model) model.Locations).WithOptional().HasForeignKey(Function(reverse) reverse.FieldEntryId)
            ' WithOptional leaves each child's foreign key nullable, so a location or a prompt may
            ' have no field entry. Neither child gets a navigation back through these calls.
            Me.HasMany(Function(model) model.AutoIndexPrompts).WithOptional().HasForeignKey(Function(reverse) reverse.FieldEntryID)

        End Sub

    End Class

End Namespace
