' Maps the e-vendor entity onto the eVendors table, with EVendorID as the key, length limits on
' five string properties and explicit column names. IsG2GVendor is the one property marked
' required and given a fixed SQL type.
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Entities
Imports System.Diagnostics.CodeAnalysis

Namespace Data.Mapping
    Public Class EVendorEntityMap
        Inherits EntityTypeConfiguration(Of EVendorEntity)

        <ExcludeFromCodeCoverage()>
        Public Sub New()
            'Primary Key
            Me.HasKey(Function(t) t.EVendorID)

            ' HasMaxLength sizes the column when the schema is generated from this map. Entity
            ' Framework validation also checks it on save, so a longer value fails before it
            ' reaches the database.
            Me.Property(Function(t) t.VendorName).HasMaxLength(50)
            Me.Property(Function(t) t.VendorCode).HasMaxLength(10)
            Me.Property(Function(t) t.PaymentType).HasMaxLength(25)
            Me.Property(Function(t) t.Username).HasMaxLength(100)
            Me.Property(Function(t) t.Password).HasMaxLength(100)

            ' Table & Column Mappings
            Me.ToTable("eVendors")

            Me.Property(Function(t) t.EVendorID).HasColumnName("eVendorID")
            Me.Property(Function(t) t.VendorName).HasColumnName("VendorName")
            Me.Property(Function(t) t.VendorCode).HasColumnName("VendorCode")
            Me.Property(Function(t) t.CustomerID).HasColumnName("CustomerID")
            Me.Property(Function(t) t.PaymentType).HasColumnName("PaymentType")
            Me.Property(Function(t) t.Username).HasColumnName("Username")
            Me.Property(Function(t) t.Password).HasColumnName("Password")
            ' IsRequired makes the column non-nullable, and HasColumnType pins it to bit instead
            ' of leaving the type to convention.
            Me.Property(Function(t) t.IsG2GVendor).HasColumnName("IsG2GVendor").IsRequired.HasColumnType("bit")
        End Sub

    End Class
End Namespace
