' Maps MarriageRaceEntity onto the MarriageRaces table, keyed by RaceID, with Race limited to 50
' characters. The remaining properties keep their own names as columns, and two of them are forced
' non-nullable.
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Entities

Namespace Data.Mapping

    Public Class MarriageRaceEntityMap
        Inherits EntityTypeConfiguration(Of MarriageRaceEntity)

        <System.Diagnostics.CodeAnalysis.ExcludeFromCodeCoverage()>
        Public Sub New()
            ' Primary Key
            Me.HasKey(Function(t) t.RaceID)

            ' Properties
            Me.Property(Function(t) t.Race).HasMaxLength(50)

            ' Table & Column Mappings
            Me.ToTable("MarriageRaces")
            Me.Property(Function(t) t.RaceID).HasColumnName("RaceID")
            Me.Property(Function(t) t.Race).HasColumnName("Race")
            Me.Property(Function(t) t.Active).HasColumnName("Active")
            ' AdditionalRace here and SortOrder below are the only properties made required. Their
            ' columns cannot be null, while Active and ExportValue are left to convention.
            Me.Property(Function(t) t.AdditionalRace).HasColumnName("AdditionalRace").IsRequired()
            Me.Property(Function(t) t.ExportValue).HasColumnName("ExportValue")
            Me.Property(Function(t) t.SortOrder).HasColumnName("SortOrder").IsRequired()
        End Sub

    End Class

End Namespace
