' Maps the link rows that pair an instrument group with an instrument to the
' InstrumentGroupInstruments table, giving each row its own ID key.
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Entities

Namespace Data.Mapping

    Public Class InstrumentGroupInstrumentEntityMap
        Inherits EntityTypeConfiguration(Of InstrumentGroupInstrumentEntity)
        <Diagnostics.CodeAnalysis.ExcludeFromCodeCoverage>
        Public Sub New()
            HasKey(Function(t) t.InstrumentGroupInstrumentId)

            ToTable("InstrumentGroupInstruments")

            Me.Property(Function(t) t.InstrumentGroupInstrumentId).HasColumnName("ID")
            Me.Property(Function(t) t.InstrumentGroupId).HasColumnName("InstrumentGroupID")
            ' This InstrumentId is the foreign key used by the InstrumentGroups collection in the
            ' instrument map.
            Me.Property(Function(t) t.InstrumentId).HasColumnName("InstrumentID")

        End Sub
    End Class

End Namespace
