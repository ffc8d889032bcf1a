Imports System.ComponentModel.DataAnnotations.Schema
Imports System.Data.Entity.ModelConfiguration
Imports System.Diagnostics.CodeAnalysis
Imports BrateNo.Common.Entities

Namespace Data.Mapping
''' <summary>
''' Links request types to MelriBex fields. The link row has its own identity key instead of a
''' composite key, and this map sets no uniqueness, so the same pair can be stored twice.
''' </summary>
Public Class ERequestTypeMelriBexFieldEntityMap
    Inherits EntityTypeConfiguration(Of ERequestTypeMelriBexFieldEntity)

    <ExcludeFromCodeCoverage()>
    Public Sub New()
        Me.HasKey(Function(t) t.ERequestTypeMelriBexFieldId)

        ' Properties
        Me.Property(Function(t) t.ERequestTypeMelriBexFieldId).IsRequired()
        Me.Property(Function(t) t.ERequestTypeId).IsRequired()
        Me.Property(Function(t) t.MelriBexFieldId).IsRequired()

        ' Table & Column Mappings
        Me.ToTable("eRequestTypeMelriBexFields")
        ' The column name starts with a lowercase "e", unlike the property.
        Me.Property(Function(t) t.ERequestTypeMelriBexFieldId).HasColumnName("eRequestTypeMelriBexFieldId").HasDatabaseGeneratedOption(DatabaseGeneratedOption.Identity)
        Me.Property(Function(t) t.ERequestTypeId).HasColumnName("ERequestTypeId")
        Me.Property(Function(t) t.MelriBexFieldId).HasColumnName("MelriBexFieldId")

        ' Relationships
        Me _
            .HasRequired(Function(model) model.ERequestTypeEntity) _
            .WithMany _
             .HasForeignKey(Function(model) model.ERequestTypeId)

        ' Both ends are required, so a link row cannot exist without its request type and its
        ' MelriBex field.
        Me _
            .HasRequired(Function(model) model.MelriBexFieldEntity) _
            .WithMany _
             .HasForeignKey(Function(model) model.MelriBexFieldId)

    End Sub
End Class
End Namespace
