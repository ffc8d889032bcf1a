' Maps party rows to the Parties table, with the owning document id in DocID, a party type, a sort
' order and a name capped at 70 characters.
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Entities

Namespace Data.Mapping

    Public Class PartyEntityMap
        Inherits EntityTypeConfiguration(Of PartyEntity)
        <Diagnostics.CodeAnalysis.ExcludeFromCodeCoverage>
        Public Sub New()
            HasKey(Function(t) t.PartyId)

            ' A PartyName of 71 characters fails validation on save, while 70 passes.
            Me.Property(Function(t) t.PartyName).HasMaxLength(70)

            ToTable("Parties")
            Me.Property(Function(t) t.PartyId).HasColumnName("PartyID")
            Me.Property(Function(t) t.DocumentId).HasColumnName("DocID")
            Me.Property(Function(t) t.PartyName).HasColumnName("PartyName")
            Me.Property(Function(t) t.PartyType).HasColumnName("PartyType")
            Me.Property(Function(t) t.SortOrder).HasColumnName("SortOrder")
        End Sub
    End Class

End Namespace
