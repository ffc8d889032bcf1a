' Maps AutoIndexPromptEntity to the AutoIndexPrompts table and ties each prompt to its prompt type
' and, where one is set, to a field entry. PromptTypeID and FieldEntryID are mapped as plain
' columns and also serve as the foreign keys of the two relationships at the end. A change to
' either column must therefore agree with both uses.
Imports System.ComponentModel.DataAnnotations.Schema
Imports System.Data.Entity.ModelConfiguration

Imports System.Diagnostics.CodeAnalysis
Imports BrateNo.Common.Entities

Namespace Data.Mapping
    Public Class AutoIndexPromptEntityMap
        Inherits EntityTypeConfiguration(Of AutoIndexPromptEntity)

        <ExcludeFromCodeCoverage>
        Public Sub New()

            ' Primary Key
            Me.HasKey(Function(t As AutoIndexPromptEntity) t.PromptID)

            ' Properties
            Me.Property(Function(t As AutoIndexPromptEntity) t.FieldKey).IsRequired().HasMaxLength(50)
            ' ValueFound has a length limit but, unlike FieldKey, no IsRequired call, so it may be
            ' null.
            Me.Property(Function(t As AutoIndexPromptEntity) t.ValueFound).HasMaxLength(250)

            ' Table & Column Mappings
            Me.ToTable("AutoIndexPrompts")
            Me.Property(Function(t As AutoIndexPromptEntity) t.PromptID).HasColumnName("PromptID")
            Me.Property(Function(t As AutoIndexPromptEntity) t.PromptTypeID).HasColumnName("PromptTypeID")
            Me.Property(Function(t As AutoIndexPromptEntity) t.FieldKey).HasColumnName("FieldKey")
            Me.Property(Function(t As AutoIndexPromptEntity) t.ValueFound).HasColumnName("ValueFound")
            Me.Property(Function(t As AutoIndexPromptEntity) t.FieldEntryID).HasColumnName("FieldEntryID")
            ' The property and column names differ here: DocumentID is stored in a column named
            ' DocID.
            Me.Property(Function(t As AutoIndexPromptEntity) t.DocumentID).HasColumnName("DocID")
            Me.Property(Of Boolean)(Function(t As AutoIndexPromptEntity) t.Handled).HasColumnName("Handled")

            ' Relationships
            Me.HasRequired(Of AutoIndexPromptTypeEntity)(
                Function(model As AutoIndexPromptEntity) model.AutoIndexPromptTypeEntity).WithMany().HasForeignKey(
                Function(parent As AutoIndexPromptEntity) parent.PromptTypeID)

            ' HasOptional lets FieldEntryID be null, so a prompt can exist without a field entry.
            ' HasRequired above forces every prompt to have a type.
            Me.HasOptional(Of AutoIndexFieldEntryEntity)(
                Function(model As AutoIndexPromptEntity) model.AutoIndexFieldEntryEntity).WithMany().HasForeignKey(
                Function(parent As AutoIndexPromptEntity) parent.FieldEntryID)

        End Sub

    End Class

End Namespace
