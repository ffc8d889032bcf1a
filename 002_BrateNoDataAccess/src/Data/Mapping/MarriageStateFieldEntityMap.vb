' Maps MarriageStateFieldEntity onto the MarriageStateFields table, one row per pairing of a
' marriage state and a marriage field. The pair together forms the key. The other columns hold the
' field's label, type and four process and record flags.
Imports System.Data.Entity.ModelConfiguration
Imports System.ComponentModel.DataAnnotations.Schema
Imports BrateNo.Common.Entities

Namespace Data.Mapping

    Public Class MarriageStateFieldEntityMap
        Inherits EntityTypeConfiguration(Of MarriageStateFieldEntity)

        <System.Diagnostics.CodeAnalysis.ExcludeFromCodeCoverage()>
        Public Sub New()
            ' Primary Key
            Me.HasKey(Function(t) New With {t.MarriageStateID, t.MarriageFieldID})

            ' Properties
            Me.Property(Function(t) t.MarriageStateID).HasDatabaseGeneratedOption(DatabaseGeneratedOption.None)
            ' As with MarriageStateID on the line above, the database does not generate this
            ' value. Both key parts must be set by the caller before insert, and a repeated pair
            ' is refused as a duplicate key.
            Me.Property(Function(t) t.MarriageFieldID).HasDatabaseGeneratedOption(DatabaseGeneratedOption.None)
            ' FieldLabel is the one required string, at most 50 characters, so every state and
            ' field pair needs a label.
            Me.Property(Function(t) t.FieldLabel).IsRequired().HasMaxLength(50)

            ' Table & Column Mappings
            Me.ToTable("MarriageStateFields")
            ' Both key parts are named explicitly. Renaming either property then leaves the
            ' table's composite key columns unchanged.
            Me.Property(Function(t) t.MarriageStateID).HasColumnName("MarriageStateID")
            Me.Property(Function(t) t.MarriageFieldID).HasColumnName("MarriageFieldID")
            Me.Property(Function(t) t.MarriageFieldTypeID).HasColumnName("MarriageFieldTypeID")
            Me.Property(Function(t) t.FieldLabel).HasColumnName("FieldLabel")
            Me.Property(Function(t) t.WarnProcess).HasColumnName("WarnProcess")
            Me.Property(Function(t) t.RequireProcess).HasColumnName("RequireProcess")
            Me.Property(Function(t) t.WarnRecord).HasColumnName("WarnRecord")
            Me.Property(Function(t) t.RequireRecord).HasColumnName("RequireRecord")
        End Sub

    End Class

End Namespace
