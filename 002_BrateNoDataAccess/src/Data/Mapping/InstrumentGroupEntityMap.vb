' Maps instrument groups to the InstrumentGroups table, with Name capped at 150 characters and
' Description at 250.
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Entities

Namespace Data.Mapping

    Public Class InstrumentGroupEntityMap
        Inherits EntityTypeConfiguration(Of InstrumentGroupEntity)
        <Diagnostics.CodeAnalysis.ExcludeFromCodeCoverage>
        Public Sub New()
            HasKey(Function(t) t.InstrumentGroupId)

            Me.Property(Function(t) t.Name).HasMaxLength(150)
            Me.Property(Function(t) t.Description).HasMaxLength(250)

            ToTable("InstrumentGroups")

            ' The key column is named plain ID, so InstrumentGroupId must be mapped explicitly, or
            ' EF would look for a column called InstrumentGroupId.
            Me.Property(Function(t) t.InstrumentGroupId).HasColumnName("ID")
            Me.Property(Function(t) t.Name).HasColumnName("Name")
            Me.Property(Function(t) t.Description).HasColumnName("Description")
        End Sub
    End Class

End Namespace
