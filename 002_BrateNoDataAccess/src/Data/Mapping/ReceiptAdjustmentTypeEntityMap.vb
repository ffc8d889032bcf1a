' Maps ReceiptAdjustmentTypeEntity to the ReceiptAdjustmentTypes table, keyed by
' ReceiptAdjustmentTypeID. Every column keeps its property's name.
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Entities

Namespace Data.Mapping
    Public Class ReceiptAdjustmentTypeEntityMap
        Inherits EntityTypeConfiguration(Of ReceiptAdjustmentTypeEntity)

#Region " Constructors "

        <Diagnostics.CodeAnalysis.ExcludeFromCodeCoverage()>
        Public Sub New()
            Me.HasKey(Function(t) t.ReceiptAdjustmentTypeID)

            ' Name is the only required string here and holds up to 50 characters. Description may
            ' be left empty and holds up to 250.
            Me.Property(Function(t) t.Name) _
                .IsRequired() _
                .HasMaxLength(50)

            Me.Property(Function(t) t.Description) _
                .HasMaxLength(250)

            Me.ToTable("ReceiptAdjustmentTypes")
            Me.Property(Function(t) t.ReceiptAdjustmentTypeID).HasColumnName("ReceiptAdjustmentTypeID")
            Me.Property(Function(t) t.Name).HasColumnName("Name")
            Me.Property(Function(t) t.Description).HasColumnName("Description")
            Me.Property(Function(t) t.IsNegative).HasColumnName("IsNegative")
            Me.Property(Function(t) t.AffectsCash).HasColumnName("AffectsCash")
            ' RevenueAccountID and PaymentTypeID are mapped only as plain columns. This map sets
            ' up no relationship to other entities for them.
            Me.Property(Function(t) t.RevenueAccountID).HasColumnName("RevenueAccountID")
            Me.Property(Function(t) t.PaymentTypeID).HasColumnName("PaymentTypeID")
        End Sub

#End Region

    End Class
End Namespace
