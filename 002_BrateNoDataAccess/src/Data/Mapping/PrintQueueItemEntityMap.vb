' Configures how Entity Framework maps PrintQueueItemEntity onto the PrintQueueItems table: its
' key, column names, string lengths and required columns. All of this setup runs in the
' constructor. Each Property call for a given property adds to the same configuration, so the
' length limits set first still hold when the column names are set later. The entity also gets a
' required link to its item type through ItemTypeId.
Imports System.Data.Entity.ModelConfiguration
Imports System.Diagnostics.CodeAnalysis
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums

Namespace Data.Mapping
    Public Class PrintQueueItemEntityMap
        Inherits EntityTypeConfiguration(Of PrintQueueItemEntity)

#Region " Constructors "
        <ExcludeFromCodeCoverage()>
        Public Sub New()
            Me.HasKey(Function(t) t.PrintQueueItemID)

            Me.Property(Function(t) t.Pages) _
                .HasMaxLength(50)

            Me.Property(Function(t) t.Description) _
                .HasMaxLength(500)

            Me.ToTable("PrintQueueItems")
            Me.Property(Function(t) t.PrintQueueItemID).HasColumnName("PrintQueueItemID")
            Me.Property(Function(t) t.PrintQueueID).HasColumnName("PrintQueueID")
            Me.Property(Function(t) t.Printed).HasColumnName("Printed")
            Me.Property(Function(t) t.ItemID).HasColumnName("ItemID") _
                .IsRequired()

            Me.Property(Function(t) t.Pages).HasColumnName("Pages")
            Me.Property(Function(t) t.NumberOfPages).HasColumnName("NumberOfPages")
            Me.Property(Function(t) t.DateStamp).HasColumnName("DateStamp")
            Me.Property(Function(t) t.RequiresCertification).HasColumnName("RequiresCertification")
            Me.Property(Function(t) t.Description).HasColumnName("Description")
            Me.Property(Function(t) t.Amount).HasColumnName("Amount")
            Me.Property(Function(t) t.ItemTypeId).HasColumnName("ItemTypeID") _
                .IsRequired()

            ' Each queue item must point to exactly one ItemType, and ItemTypeId holds that link.
            ' WithMany with no argument means ItemType has no collection leading back to its queue
            ' items.
            Me.HasRequired(Function(model) model.ItemType) _
                .WithMany() _
                .HasForeignKey(Function(parent) parent.ItemTypeId)
        End Sub
#End Region

    End Class
End Namespace
