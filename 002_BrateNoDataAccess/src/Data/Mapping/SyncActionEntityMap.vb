' Maps SyncActionEntity to the SyncActions lookup table with a code-assigned integer key and a
' required description.
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Entities
Imports System.ComponentModel.DataAnnotations
Imports System.ComponentModel.DataAnnotations.Schema
Imports System.Xml.Serialization
Imports System.Diagnostics.CodeAnalysis

Namespace Data.Mapping

    Public Class SyncActionEntityMap
        Inherits EntityTypeConfiguration(Of SyncActionEntity)

        <ExcludeFromCodeCoverage>
        Public Sub New()

            HasKey(Function(t) t.ActionID)
            ' With DatabaseGeneratedOption.None the caller must set ActionID before insert. An
            ' unset value goes in as 0, so two new rows left unset collide on the key.
            Me.Property(Function(t) t.ActionID).IsRequired().HasDatabaseGeneratedOption(DatabaseGeneratedOption.None)
            Me.Property(Function(t) t.ActionDescription).IsRequired().HasMaxLength(50)

            ToTable("SyncActions")
            Me.Property(Function(t) t.ActionID).HasColumnName("ActionID")
            Me.Property(Function(t) t.ActionDescription).HasColumnName("ActionDescription")
        End Sub

    End Class

End Namespace
