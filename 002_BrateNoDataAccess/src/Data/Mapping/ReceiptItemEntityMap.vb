' Tells Entity Framework 6 how ReceiptItemEntity maps onto the ReceiptItems table. ReceiptItemId
' is the key, Description is limited to 250 characters, and each property gets its column name.
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Entities

Namespace Data.Mapping

    ''' <summary>
    ''' ReceiptItemEntityMap Map
    ''' </summary>
    ''' <remarks>
    ''' Created:    11/01/2016
    ''' </remarks>
    Public Class ReceiptItemEntityMap
        Inherits EntityTypeConfiguration(Of ReceiptItemEntity)

        <System.Diagnostics.CodeAnalysis.ExcludeFromCodeCoverage()>
        Public Sub New()
            ' Primary Key
            Me.HasKey(Function(t) t.ReceiptItemId)

            ' Properties
            Me.Property(Function(t) t.Description).
                HasMaxLength(250)

            ' Table & Column Mappings
            ToTable("ReceiptItems")
            Me.Property(Function(t) t.ReceiptItemId).HasColumnName("ReceiptItemID")
            ' ReceiptId uses the ReceiptID column name, the same name ReceiptEntityMap gives the
            ' Receipts key. This class sets up no navigation relationship between the two.
            Me.Property(Function(t) t.ReceiptId).HasColumnName("ReceiptID")
            ' DocumentId is stored in DocID, so SQL written directly against this table must use
            ' DocID and not the property name.
            Me.Property(Function(t) t.DocumentId).HasColumnName("DocID")
            Me.Property(Function(t) t.InstrumentId).HasColumnName("InstrumentID")
            Me.Property(Function(t) t.Description).HasColumnName("Description")
            Me.Property(Function(t) t.ChargeTotal).HasColumnName("ChargeTotal")
            Me.Property(Function(t) t.SortOrder).HasColumnName("SortOrder")
            Me.Property(Function(t) t.DepartmentId).HasColumnName("DepartmentID")
            Me.Property(Function(t) t.OverrideCharges).HasColumnName("OverrideCharges")
            Me.Property(Function(t) t.NoCharges).HasColumnName("NoCharges")

        End Sub

    End Class

End Namespace
