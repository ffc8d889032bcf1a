' Maps the request-form entity to table eRequestForms, with a database-generated key, a required
' non-Unicode name and PDF path, and required foreign keys to department, instrument, default
' source and request type. The model builder collects all of these settings when the context
' builds its model, so the order of the calls in the constructor does not matter.
Imports System.ComponentModel.DataAnnotations.Schema
Imports System.Data.Entity.ModelConfiguration
Imports System.Diagnostics.CodeAnalysis
Imports BrateNo.Common.Entities

Namespace Data.Mapping
Public Class ERequestFormEntityMap
    Inherits EntityTypeConfiguration(Of ERequestFormEntity)

    <ExcludeFromCodeCoverage()>
    Public Sub New()
        Me.HasKey(Function(t) t.ERequestFormId)

        ' Properties
        Me.Property(Function(t) t.ERequestTypeId).IsRequired()
        Me.Property(Function(t) t.ProductId).IsRequired()
        Me.Property(Function(t) t.PDFPath).IsRequired().HasMaxLength(260).IsUnicode(False)
        Me.Property(Function(t) t.Name).IsRequired().HasMaxLength(250).IsUnicode(False)
        Me.Property(Function(t) t.ReceiptDepartmentId).IsRequired()
        Me.Property(Function(t) t.ReceiptInstrumentId).IsRequired()
        Me.Property(Function(t) t.DefaultSourceId).IsRequired()

        ' Table & Column Mappings
        Me.ToTable("eRequestForms")
        ' Identity lets the database choose the key. The INSERT leaves ERequestFormId out, and EF
        ' copies the generated value back into the entity after SaveChanges.
        Me.Property(Function(t) t.ERequestFormId).HasColumnName("ERequestFormId").HasDatabaseGeneratedOption(DatabaseGeneratedOption.Identity)
        ' Property is called again for members already set up above. Each call adds to the same
        ' property configuration rather than replacing it.
        Me.Property(Function(t) t.ProductId).HasColumnName("ProductId")
        Me.Property(Function(t) t.PDFPath).HasColumnName("PDFPath")
        Me.Property(Function(t) t.ReceiptDepartmentId).HasColumnName("ReceiptDepartmentId")
        Me.Property(Function(t) t.ReceiptInstrumentId).HasColumnName("ReceiptInstrumentId")
        Me.Property(Function(t) t.ERequestTypeId).HasColumnName("ERequestTypeId")
        Me.Property(Function(t) t.Name).HasColumnName("Name")
        Me.Property(Function(t) t.DefaultSourceId).HasColumnName("DefaultSourceId")

        ' Relationships
        Me _
            .HasRequired(Function(model) model.ReceiptDepartmentEntity) _
            .WithMany _
             .HasForeignKey(Function(model) model.ReceiptDepartmentId)

        Me _
            .HasRequired(Function(model) model.ReceiptInstrumentEntity) _
            .WithMany _
             .HasForeignKey(Function(model) model.ReceiptInstrumentId)

        Me _
            .HasRequired(Function(model) model.SourceEntity) _
            .WithMany _
            .HasForeignKey(Function(model) model.DefaultSourceId)

        Me _
            .HasRequired(Function(model) model.ERequestTypeEntity) _
            .WithMany _
             .HasForeignKey(Function(model) model.ERequestTypeId)

        ' WithOptional with no argument declares no navigation from a field back to its form.
        Me.HasMany(Function(model) model.FormFields) _
         .WithOptional() _
         .HasForeignKey(Function(reverse) reverse.ERequestFormId)

    End Sub
End Class
End Namespace
