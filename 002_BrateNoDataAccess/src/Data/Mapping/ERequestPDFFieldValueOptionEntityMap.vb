' Maps a single key/value option to the ERequestPDFFieldValueOptions table and ties each option to
' its owning option set. Key and Value are required varchar(250) columns, and the id is assigned
' by the database.
Imports BrateNo.Common.Entities
Imports System.ComponentModel.DataAnnotations
Imports System.ComponentModel.DataAnnotations.Schema
Imports System.Data.Entity.ModelConfiguration
Imports System.Diagnostics.CodeAnalysis

Namespace Data.Mapping

    Public Class ERequestPDFFieldValueOptionEntityMap
        Inherits EntityTypeConfiguration(Of ERequestPDFFieldValueOptionEntity)

        <ExcludeFromCodeCoverage>
        Public Sub New()

            ' Primary Key
            Me.HasKey(Function(t) t.ERequestFieldValueOptionId)

            ' Properties
            Me.Property(Function(t) t.ERequestFieldValueOptionId).IsRequired()
            ' The owning set id is required, so an option row cannot be saved without naming its
            ' set.
            Me.Property(Function(t) t.ERequestFieldValueOptionSetId).IsRequired()
            Me.Property(Function(t) t.Key).IsRequired().IsUnicode(False).HasMaxLength(250)
            Me.Property(Function(t) t.Value).IsRequired().IsUnicode(False).HasMaxLength(250)

            ' Table & column mapping
            Me.ToTable("ERequestPDFFieldValueOptions")
            Me.Property(Function(t) t.ERequestFieldValueOptionId).HasColumnName("ERequestFieldValueOptionId").HasDatabaseGeneratedOption(DatabaseGeneratedOption.Identity)
            Me.Property(Function(t) t.ERequestFieldValueOptionSetId).HasColumnName("ERequestFieldValueOptionSetId")
            ' The Key and Value columns keep the property names exactly; both are capped at 250
            ' non-Unicode characters by the facets above.
            Me.Property(Function(t) t.Key).HasColumnName("Key")
            Me.Property(Function(t) t.Value).HasColumnName("Value")

            ' Relationships
            Me.HasRequired(Function(model) model.ERequestFieldValueOptionSetEntity) _
                .WithMany() _
                .HasForeignKey(Function(model) model.ERequestFieldValueOptionSetId)


        End Sub

    End Class

End Namespace
