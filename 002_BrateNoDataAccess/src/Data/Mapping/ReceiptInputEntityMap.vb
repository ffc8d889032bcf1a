' Maps ReceiptInputEntity to the ReceiptInputs table, keyed by ReceiptInputID, and limits Value to
' 70 characters.
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Entities

Namespace Data.Mapping
    Public Class ReceiptInputEntityMap
        Inherits EntityTypeConfiguration(Of ReceiptInputEntity)

#Region " Constructors "

        <Common.Core.Attributes.ExcludeFromCodeCoverage()>
        Public Sub New()
            Me.HasKey(Function(t) t.ReceiptInputID)

            Me.Property(Function(t) t.Value) _
                .HasMaxLength(70)

            Me.ToTable("ReceiptInputs")
            Me.Property(Function(t) t.ReceiptInputID).HasColumnName("ReceiptInputID")
            ' ReceiptItemID and FeeInputID are stored as plain columns. This map sets up no
            ' relationship and no required rule for either of them.
            Me.Property(Function(t) t.ReceiptItemID).HasColumnName("ReceiptItemID")
            Me.Property(Function(t) t.FeeInputID).HasColumnName("FeeInputID")
            Me.Property(Function(t) t.Value).HasColumnName("Value")
        End Sub

#End Region

    End Class
End Namespace
