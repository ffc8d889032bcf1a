' Maps HistoricalIndexImageEntity onto the HistoricalIndexImages table, requiring a listing id and
' page number for each image. Requirements are declared first and column names afterwards; EF6
' applies repeated Property calls on one member to the same configuration, so neither setting
' replaces the other.
Imports System.Data.Entity.ModelConfiguration
Imports System.ComponentModel.DataAnnotations.Schema
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums

Namespace Data.Mapping

    Public Class HistoricalIndexImageEntityMap
        Inherits EntityTypeConfiguration(Of HistoricalIndexImageEntity)
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.NullParameter)>
        Public Sub New()
            Me.HasKey(Function(t) t.HistoricalIndexImageId)

            ' IsRequired makes the column NOT NULL in the model, so an image cannot be stored
            ' without its listing id.
            Me.Property(Function(t) t.HistoricalIndexListingId) _
               .IsRequired()

            Me.Property(Function(t) t.PageNumber) _
               .IsRequired()

            ToTable("HistoricalIndexImages")
            Me.Property(Function(t) t.HistoricalIndexImageId).HasColumnName("HistoricalIndexImageId")
            Me.Property(Function(t) t.HistoricalIndexListingId).HasColumnName("HistoricalIndexListingId")
            ' RelativePath and FileName get no length or requirement settings, so conventions
            ' decide both.
            Me.Property(Function(t) t.RelativePath).HasColumnName("RelativePath")
            Me.Property(Function(t) t.FileName).HasColumnName("FileName")
            Me.Property(Function(t) t.PageNumber).HasColumnName("PageNumber")
        End Sub
    End Class
End Namespace
