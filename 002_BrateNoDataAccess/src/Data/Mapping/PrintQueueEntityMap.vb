' Maps PrintQueueEntity onto the PrintQueue table, keyed by PrintQueueID, with limits on
' Workstation and ConfirmationName. The relationship block makes each queue the parent of its
' PrintQueueItems, linked through the items' PrintQueueID. Because the link is declared optional,
' an item can exist without a queue, and the items have no navigation back. By convention,
' optional relationships do not cascade deletes.
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Entities

Namespace Data.Mapping

    Public Class PrintQueueEntityMap
        Inherits EntityTypeConfiguration(Of PrintQueueEntity)

        <System.Diagnostics.CodeAnalysis.ExcludeFromCodeCoverage()>
        Public Sub New()
            ' Primary Key
            Me.HasKey(Function(t) t.PrintQueueID)

            ' Properties
            Me.Property(Function(t) t.Workstation).HasMaxLength(50)

            ' ConfirmationName allows 100 characters, twice the Workstation limit above.
            Me.Property(Function(t) t.ConfirmationName).HasMaxLength(100)

            ' Table & Column Mappings
            Me.ToTable("PrintQueue")
            ' Every column name is stated, so renaming a property here does not rename its column.
            Me.Property(Function(t) t.PrintQueueID).HasColumnName("PrintQueueID")
            Me.Property(Function(t) t.PrintQueueStatusID).HasColumnName("PrintQueueStatusID")
            Me.Property(Function(t) t.UserID).HasColumnName("UserID")
            Me.Property(Function(t) t.Workstation).HasColumnName("Workstation")
            Me.Property(Function(t) t.ConfirmationName).HasColumnName("ConfirmationName")
            Me.Property(Function(t) t.Notes).HasColumnName("Notes")
            Me.Property(Function(t) t.SubmittedDate).HasColumnName("SubmittedDate")
            Me.Property(Function(t) t.SubmittedByID).HasColumnName("SubmittedByID")
            Me.Property(Function(t) t.ReceiptID).HasColumnName("ReceiptID")
            ' SelfCheckout is the last scalar column. The relationship that follows adds no column
            ' to PrintQueue, because its foreign key lives on the item rows.
            Me.Property(Function(t) t.SelfCheckout).HasColumnName("SelfCheckout")

            ' Relationships
            Me.HasMany(Function(t) t.PrintQueueItems).WithOptional().HasForeignKey(Function(model) model.PrintQueueID)
        End Sub

    End Class

End Namespace
