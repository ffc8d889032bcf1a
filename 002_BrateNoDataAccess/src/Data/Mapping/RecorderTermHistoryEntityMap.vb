' Maps recorder term history to the RecorderTermHistory table; each row holds a name, a required
' start date and an optional end date.
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums

Namespace Data.Mapping
Public Class RecorderTermHistoryEntityMap
    Inherits EntityTypeConfiguration(Of RecorderTermHistoryEntity)

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DataMapping)>
    Public Sub New()
        Me.ToTable("RecorderTermHistory")
        Me.HasKey(Function(x) x.RecorderTermHistoryId)

        Me.Property(Function(x) x.RecorderTermHistoryId).HasColumnName("RecorderTermHistoryId").IsRequired().HasColumnType("int").HasDatabaseGeneratedOption(System.ComponentModel.DataAnnotations.Schema.DatabaseGeneratedOption.Identity)
        Me.Property(Function(x) x.Name).HasColumnName("Name").IsRequired().IsUnicode(False).HasColumnType("varchar").HasMaxLength(100)
        ' TermStart uses SQL datetime, which starts at 1753, so saving an unset DateTime (year 1)
        ' fails. TermEnd may be Nothing when no end date is stored.
        Me.Property(Function(x) x.TermStart).HasColumnName("TermStart").IsRequired().HasColumnType("datetime")
        Me.Property(Function(x) x.TermEnd).HasColumnName("TermEnd").IsOptional().HasColumnType("datetime")
    End Sub
End Class
End Namespace
