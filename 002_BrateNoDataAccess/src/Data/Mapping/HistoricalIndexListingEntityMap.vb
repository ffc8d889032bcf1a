' Maps HistoricalIndexListingEntity onto HistoricalIndexListings, whose rows hold a name,
' restricted and removed flags, a parent id and a last-modified time. As in the image map,
' constraints come before column names, and both calls on Name configure the same property.
Imports System.Data.Entity.ModelConfiguration
Imports System.ComponentModel.DataAnnotations.Schema
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums

Namespace Data.Mapping
    Public Class HistoricalIndexListingEntityMap
        Inherits EntityTypeConfiguration(Of HistoricalIndexListingEntity)
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.NullParameter)>
        Public Sub New()
            Me.HasKey(Function(t) t.HistoricalIndexListingId)

            ' Name must be present and at most 100 characters; a missing or longer name fails
            ' validation when saving.
            Me.Property(Function(t) t.Name) _
               .IsRequired() _
               .HasMaxLength(100)

            ToTable("HistoricalIndexListings")
            Me.Property(Function(t) t.HistoricalIndexListingId).HasColumnName("HistoricalIndexListingId")
            Me.Property(Function(t) t.Name).HasColumnName("Name")
            Me.Property(Function(t) t.Restricted).HasColumnName("Restricted")
            ' Only the column name is set for ParentId; this map declares no relationship to a
            ' parent listing.
            Me.Property(Function(t) t.ParentId).HasColumnName("ParentID")
            Me.Property(Function(t) t.Removed).HasColumnName("Removed")
            Me.Property(Function(t) t.LastModifiedDateTime).HasColumnName("LastModifiedDateTime")
        End Sub
    End Class
End Namespace
