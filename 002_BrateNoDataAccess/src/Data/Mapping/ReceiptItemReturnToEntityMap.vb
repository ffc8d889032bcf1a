' Maps ReceiptItemReturnToEntity to the ReceiptItemReturnTos table, keyed by
' ReceiptItemReturnToID. Each row needs a ReceiptItemID and a Name. The address, source and return
' method columns are optional but have length limits, and every column keeps its property's name.
Imports System.Data.Entity.ModelConfiguration
Imports System.Diagnostics.CodeAnalysis
Imports BrateNo.Common.Entities

Namespace Data.Mapping
    Public Class ReceiptItemReturnToEntityMap
        Inherits EntityTypeConfiguration(Of ReceiptItemReturnToEntity)

#Region " Constructors "
        <ExcludeFromCodeCoverage()>
        Public Sub New()
            Me.HasKey(Function(t) t.ReceiptItemReturnToID)

            ' ReceiptItemID is required, but no relationship to a receipt item entity is
            ' configured here, so it is only a column.
            Me.Property(Function(t) t.ReceiptItemID) _
                .IsRequired()

            Me.Property(Function(t) t.Name) _
                .IsRequired() _
                .HasMaxLength(50)

            Me.Property(Function(t) t.Address1) _
                .HasMaxLength(50)

            Me.Property(Function(t) t.Address2) _
                .HasMaxLength(50)

            Me.Property(Function(t) t.City) _
                .HasMaxLength(50)

            ' State allows at most two characters, so any longer value does not fit the column.
            ' Zip allows up to 15.
            Me.Property(Function(t) t.State) _
                .HasMaxLength(2)

            Me.Property(Function(t) t.Zip) _
                .HasMaxLength(15)

            Me.Property(Function(t) t.Source) _
                .HasMaxLength(50)

            Me.Property(Function(t) t.ReturnMethod) _
                .HasMaxLength(50)

            ' The column mapping below is separate from the constraints above. Both sets of calls
            ' refer to the same property configurations, so they combine.
            Me.ToTable("ReceiptItemReturnTos")
            Me.Property(Function(t) t.ReceiptItemReturnToID).HasColumnName("ReceiptItemReturnToID")
            Me.Property(Function(t) t.ReceiptItemID).HasColumnName("ReceiptItemID")
            Me.Property(Function(t) t.Name).HasColumnName("Name")
            Me.Property(Function(t) t.Address1).HasColumnName("Address1")
            Me.Property(Function(t) t.Address2).HasColumnName("Address2")
            Me.Property(Function(t) t.City).HasColumnName("City")
            Me.Property(Function(t) t.State).HasColumnName("State")
            Me.Property(Function(t) t.Zip).HasColumnName("Zip")
            Me.Property(Function(t) t.Source).HasColumnName("Source")
            Me.Property(Function(t) t.ReturnMethod).HasColumnName("ReturnMethod")
        End Sub
#End Region

    End Class
End Namespace
