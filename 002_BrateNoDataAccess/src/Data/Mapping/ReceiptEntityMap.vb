' Tells Entity Framework 6 how ReceiptEntity maps onto the Receipts table: which property is the
' key, how long each string may be, and which column each property uses. The constructor does all
' the setup. Length limits are set first and column names second. Each Property call on the same
' property adds to one configuration, so the two blocks could be swapped without changing the
' result. Several column names are shorter than their properties, for example the address lines.
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Entities

Namespace Data.Mapping

    ''' <summary>
    ''' ReceiptEntity Map
    ''' </summary>
    ''' <remarks>
    ''' Created:    10/27/2016
    ''' </remarks>
    Public Class ReceiptEntityMap
        Inherits EntityTypeConfiguration(Of ReceiptEntity)

        <System.Diagnostics.CodeAnalysis.ExcludeFromCodeCoverage()>
        Public Sub New()
            ' Primary Key
            Me.HasKey(Function(t) t.ReceiptId)

            ' Properties
            Me.Property(Function(t) t.ReceiptNumber).
                HasMaxLength(20)

            Me.Property(Function(t) t.Type).
                HasMaxLength(20)

            Me.Property(Function(t) t.CustomerName).
                HasMaxLength(50)

            Me.Property(Function(t) t.CustomerAddressLine1).
                HasMaxLength(50)

            Me.Property(Function(t) t.CustomerAddressLine2).
                HasMaxLength(50)

            Me.Property(Function(t) t.CustomerCity).
                HasMaxLength(50)

            ' State allows only two characters, so a three-letter value fails validation.
            ' ReturnState below follows the same rule.
            Me.Property(Function(t) t.CustomerState).
                HasMaxLength(2)

            ' Zip allows 15 characters. A 5-digit code, a hyphen and a 4-digit extension take 10,
            ' which fits.
            Me.Property(Function(t) t.CustomerZip).
                HasMaxLength(15)

            Me.Property(Function(t) t.ReturnName).
                HasMaxLength(50)

            Me.Property(Function(t) t.ReturnAddressLine1).
                HasMaxLength(50)

            Me.Property(Function(t) t.ReturnAddressLine2).
                HasMaxLength(50)

            Me.Property(Function(t) t.ReturnCity).
                HasMaxLength(50)

            Me.Property(Function(t) t.ReturnState).
                HasMaxLength(2)

            Me.Property(Function(t) t.ReturnZip).
                HasMaxLength(15)

            Me.Property(Function(t) t.CustomerEmail).
                HasMaxLength(100)

            Me.Property(Function(t) t.CustomerPhone).
                HasMaxLength(50)

            ' Table & Column Mappings
            ToTable("Receipts")
            ' Every property gets an explicit column name, so renaming a property in ReceiptEntity
            ' does not change which column it reads and writes.
            Me.Property(Function(t) t.ReceiptId).HasColumnName("ReceiptID")
            Me.Property(Function(t) t.CashDrawerId).HasColumnName("CashDrawerID")
            Me.Property(Function(t) t.UserId).HasColumnName("UserID")
            Me.Property(Function(t) t.ReceiptNumber).HasColumnName("ReceiptNumber")
            Me.Property(Function(t) t.Type).HasColumnName("Type")
            Me.Property(Function(t) t.ReceiptDateTime).HasColumnName("ReceiptDateTime")
            Me.Property(Function(t) t.CustomerId).HasColumnName("CustomerID")
            Me.Property(Function(t) t.CustomerName).HasColumnName("CustomerName")
            ' The address-line properties map to shortened columns. CustomerAddressLine1 is stored
            ' in CustomerAdd1, not in a column named after the property. ReturnAddressLine1 maps
            ' to ReturnAdd1 the same way.
            Me.Property(Function(t) t.CustomerAddressLine1).HasColumnName("CustomerAdd1")
            Me.Property(Function(t) t.CustomerAddressLine2).HasColumnName("CustomerAdd2")
            Me.Property(Function(t) t.CustomerCity).HasColumnName("CustomerCity")
            Me.Property(Function(t) t.CustomerState).HasColumnName("CustomerState")
            Me.Property(Function(t) t.CustomerZip).HasColumnName("CustomerZip")
            Me.Property(Function(t) t.Memo).HasColumnName("Memo")
            Me.Property(Function(t) t.ReturnName).HasColumnName("ReturnName")
            Me.Property(Function(t) t.ReturnAddressLine1).HasColumnName("ReturnAdd1")
            Me.Property(Function(t) t.ReturnAddressLine2).HasColumnName("ReturnAdd2")
            Me.Property(Function(t) t.ReturnCity).HasColumnName("ReturnCity")
            Me.Property(Function(t) t.ReturnState).HasColumnName("ReturnState")
            Me.Property(Function(t) t.ReturnZip).HasColumnName("ReturnZip")
            Me.Property(Function(t) t.Void).HasColumnName("Void")
            Me.Property(Function(t) t.Printed).HasColumnName("Printed")
            Me.Property(Function(t) t.Changed).HasColumnName("Changed")
            Me.Property(Function(t) t.CreateDateTime).HasColumnName("CreateDateTime")
            ' IsERecorded drops its Is prefix and maps to eRecorded. This column and the two after
            ' it begin with a lowercase e.
            Me.Property(Function(t) t.IsERecorded).HasColumnName("eRecorded")
            Me.Property(Function(t) t.EVendorId).HasColumnName("eVendorID")
            Me.Property(Function(t) t.EPackageId).HasColumnName("ePackageID")
            Me.Property(Function(t) t.CustomerEmail).HasColumnName("CustomerEmail")
            Me.Property(Function(t) t.CustomerPhone).HasColumnName("CustomerPhone")
            Me.Property(Function(t) t.LastModDateTime).HasColumnName("LastModDateTime")

        End Sub

    End Class

End Namespace
