' Maps StateDeedTypeEntity to the StateDeedTypes table with an identity key, a required field
' identifier and two required short text columns.
Imports System.Data.Entity.ModelConfiguration
Imports System.Diagnostics.CodeAnalysis
Imports BrateNo.Common.Entities
Imports System.ComponentModel.DataAnnotations.Schema

Namespace Data.Mapping

    Public Class StateDeedTypeEntityMap
        Inherits EntityTypeConfiguration(Of StateDeedTypeEntity)

        <ExcludeFromCodeCoverage>
        Public Sub New()

            HasKey(Function(t) t.StateDeedTypeId)
            ' These length and Unicode settings and the name and required settings further down
            ' configure the same two properties, and Entity Framework merges the calls. An
            ' abbreviation like "ABC" (three characters) still fails validation even though the
            ' settings are split.
            Me.Property(Function(t) t.Abbreviation).HasMaxLength(2).IsUnicode(False)
            Me.Property(Function(t) t.Description).HasMaxLength(40).IsUnicode(False)

            ToTable("StateDeedTypes")
            Me.Property(Function(t) t.StateDeedTypeId).HasColumnName("StateDeedTypeId").IsRequired().HasDatabaseGeneratedOption(DatabaseGeneratedOption.Identity)
            Me.Property(Function(t) t.FieldId).HasColumnName("FieldId").IsRequired()
            Me.Property(Function(t) t.Abbreviation).HasColumnName("Abbreviation").IsRequired()
            Me.Property(Function(t) t.Description).HasColumnName("Description").IsRequired()
        End Sub


    End Class

End Namespace
