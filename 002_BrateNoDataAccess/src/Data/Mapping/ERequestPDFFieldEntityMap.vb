' Maps the PDF-field entity to table eRequestPDFFields. Each field row belongs to one form and one
' data type through required foreign keys, and may also point to a MelriBex field and to a value
' option set. The text columns are non-Unicode and limited in length, and the database generates
' the key.
Imports System.Data.Entity.ModelConfiguration
Imports System.Diagnostics.CodeAnalysis
Imports BrateNo.Common.Entities

Namespace Data.Mapping
Public Class ERequestPDFFieldEntityMap
    Inherits EntityTypeConfiguration(Of ERequestPDFFieldEntity)

    <ExcludeFromCodeCoverage()>
    Public Sub New()
        Me.HasKey(Function(t) t.PDFFieldId)

        ' Properties
        Me.Property(Function(t) t.PDFFieldId).IsRequired()
        ' ERequestFormId is the same column that the required form link below uses as its foreign
        ' key.
        Me.Property(Function(t) t.ERequestFormId).IsRequired()
        Me.Property(Function(t) t.FieldName).IsRequired().HasMaxLength(100).IsUnicode(False)
        ' PDFFileDataType is free text of at most 25 characters and is separate from the
        ' DataTypeId foreign key; nothing in this map ties the two together.
        Me.Property(Function(t) t.PDFFileDataType).IsRequired().HasMaxLength(25).IsUnicode(False)
        Me.Property(Function(t) t.AutoLookup).IsRequired()
        Me.Property(Function(t) t.IsRequired).IsRequired()
        Me.Property(Function(t) t.DataTypeId).IsRequired()
        Me.Property(Function(t) t.DisplayText).IsRequired().HasMaxLength(100).IsUnicode(False)

        ' Table & Column Mappings
        Me.ToTable("eRequestPDFFields")
        ' Identity means the INSERT leaves PDFFieldId out, and EF copies the database value back
        ' after SaveChanges, so a new field's id before saving is only a placeholder.
        Me.Property(Function(t) t.PDFFieldId).HasColumnName("PDFFieldId").HasDatabaseGeneratedOption(System.ComponentModel.DataAnnotations.Schema.DatabaseGeneratedOption.Identity)
        Me.Property(Function(t) t.ERequestFormId).HasColumnName("ERequestFormId")
        Me.Property(Function(t) t.FieldName).HasColumnName("FieldName")
        ' MelriBexFieldId is not marked required because it backs the optional MelriBexField
        ' link below.
        Me.Property(Function(t) t.MelriBexFieldId).HasColumnName("MelriBexFieldId")
        Me.Property(Function(t) t.PDFFileDataType).HasColumnName("PDFFileDataType")
        Me.Property(Function(t) t.AutoLookup).HasColumnName("AutoLookup")
        Me.Property(Function(t) t.IsRequired).HasColumnName("IsRequired")
        Me.Property(Function(t) t.DisplayText).HasColumnName("DisplayText")
        Me.Property(Function(t) t.DataTypeId).HasColumnName("DataTypeId")
        Me.Property(Function(t) t.ERequestFieldValueOptionSetId).HasColumnName("ERequestFieldValueOptionSetId")

        ' Relationships
        Me _
            .HasRequired(Function(model) model.ERequestFormEntity) _
            .WithMany _
             .HasForeignKey(Function(model) model.ERequestFormId)

        ' Because this link is required, a field cannot be saved unless its DataTypeId refers to
        ' an existing data type row.
        Me _
            .HasRequired(Function(model) model.DataTypeEntity) _
            .WithMany _
             .HasForeignKey(Function(model) model.DataTypeId)

        ' Optional links: a field may have no MelriBex field and no value option set.
        Me _
            .HasOptional(Function(model) model.MelriBexFieldEntity) _
            .WithMany _
             .HasForeignKey(Function(model) model.MelriBexFieldId)

        Me _
            .HasOptional(Function(model) model.ERequestFieldValueOptionSetEntity) _
            .WithMany _
            .HasForeignKey(Function(model) model.ERequestFieldValueOptionSetId)

    End Sub
End Class
End Namespace
