' Maps a named set of field-value options to the ERequestFieldValueOptionSets table, with a
' database-generated id, a short key and a display name. The set also owns the Options collection,
' linked through each option's set id.
Imports BrateNo.Common.Entities
Imports System.ComponentModel.DataAnnotations
Imports System.ComponentModel.DataAnnotations.Schema
Imports System.Data.Entity.ModelConfiguration
Imports System.Diagnostics.CodeAnalysis

Namespace Data.Mapping

    Public Class ERequestFieldValueOptionSetEntityMap
        Inherits EntityTypeConfiguration(Of ERequestFieldValueOptionSetEntity)

        <ExcludeFromCodeCoverage>
        Public Sub New()

            ' Primary Key
            Me.HasKey(Function(t) t.ERequestFieldValueOptionSetId)

            ' Properties
            Me.Property(Function(t) t.ERequestFieldValueOptionSetId).IsRequired()
            ' Unlike most maps in this namespace, neither text column is marked non-Unicode, so
            ' both become nvarchar, with lengths 25 and 250.
            Me.Property(Function(t) t.ERequestFieldValueOptionSetKey).IsRequired().HasMaxLength(25)
            Me.Property(Function(t) t.Name).IsRequired().HasMaxLength(250)

            ' Table & column mapping
            Me.ToTable("ERequestFieldValueOptionSets")
            Me.Property(Function(t) t.ERequestFieldValueOptionSetId).HasColumnName("ERequestFieldValueOptionSetId").HasDatabaseGeneratedOption(DatabaseGeneratedOption.Identity)
            Me.Property(Function(t) t.ERequestFieldValueOptionSetKey).HasColumnName("ERequestFieldValueOptionSetKey")
            Me.Property(Function(t) t.Name).HasColumnName("Name")

            ' Relationships
            Me.HasMany(Function(model) model.Options) _
                .WithOptional() _
                .HasForeignKey(Function(reverse) reverse.ERequestFieldValueOptionSetId)


        End Sub

    End Class

End Namespace
