' Maps the customer entity onto the Customers table. It limits text lengths, renames the
' properties whose columns differ, and links each customer to an optional default return method
' and an optional default source. Both links are one-directional, so neither related entity has a
' collection of customers. Their foreign keys are the plain ReturnMethodID and SourceTypeID
' properties, which the map also names as columns.
Namespace Data.Mapping

    Public Class CustomerEntityMap
        Inherits System.Data.Entity.ModelConfiguration.EntityTypeConfiguration(Of Global.BrateNo.Common.Entities.CustomerEntity)

        <Global.System.Diagnostics.CodeAnalysis.ExcludeFromCodeCoverageAttribute()>
        Public Sub New()
            MyClass.HasKey(Function(t) t.CustomerId)
            MyClass.Property(Function(t) t.Name).HasMaxLength(50)
            MyClass.Property(Function(t) t.AddressLine1).HasMaxLength(50)
            MyClass.Property(Function(t) t.AddressLine2).HasMaxLength(50)
            MyClass.Property(Function(t) t.City).HasMaxLength(50)
            ' State is limited to two characters, so a three-character value fails validation on
            ' save.
            MyClass.Property(Function(t) t.State).HasMaxLength(2)
            MyClass.Property(Function(t) t.Zip).HasMaxLength(15)
            MyClass.Property(Function(t) t.Phone).HasMaxLength(50)
            MyClass.Property(Function(t) t.Fax).HasMaxLength(50)
            MyClass.Property(Function(t) t.EMail).HasMaxLength(100)
            MyClass.Property(Function(t) t.ExternalId).HasMaxLength(20)
            MyClass.Property(Function(t) t.Contact).HasMaxLength(50)
            MyClass.Property(Function(t) t.Password).HasMaxLength(32)
            MyClass.Property(Function(t) t.SelectionName).HasMaxLength(100)
            MyClass.ToTable("Customers")
            MyClass.Property(Function(t) t.CustomerId).HasColumnName("CustomerID")
            MyClass.Property(Function(t) t.Name).HasColumnName("Name")
            ' AddressLine1 maps to column Address1 and AddressLine2 maps to Address2, so these
            ' renames must stay in step with the table.
            MyClass.Property(Function(t) t.AddressLine1).HasColumnName("Address1")
            MyClass.Property(Function(t) t.AddressLine2).HasColumnName("Address2")
            MyClass.Property(Function(t) t.City).HasColumnName("City")
            MyClass.Property(Function(t) t.State).HasColumnName("State")
            MyClass.Property(Function(t) t.Zip).HasColumnName("Zip")
            MyClass.Property(Function(t) t.Phone).HasColumnName("Phone")
            MyClass.Property(Function(t) t.Fax).HasColumnName("Fax")
            MyClass.Property(Function(t) t.EMail).HasColumnName("EMail")
            MyClass.Property(Function(t) t.Credit).HasColumnName("Credit")
            MyClass.Property(Function(t) t.Debit).HasColumnName("Debit")
            MyClass.Property(Function(t) t.Limit).HasColumnName("Limit")
            MyClass.Property(Function(t) t.IsActive).HasColumnName("Active")
            MyClass.Property(Function(t) t.AccountType).HasColumnName("AccountType")
            MyClass.Property(Function(t) t.PrintReturnLabels).HasColumnName("PrintReturnLabels")
            MyClass.Property(Function(t) t.ExternalId).HasColumnName("ExternalID")
            MyClass.Property(Function(t) t.Contact).HasColumnName("Contact")
            MyClass.Property(Function(t) t.Notes).HasColumnName("Notes")
            MyClass.Property(Function(t) t.EmailReceipts).HasColumnName("EmailReceipts")
            MyClass.Property(Function(t) t.SourceTypeID).HasColumnName("SourceTypeID")
            MyClass.Property(Function(t) t.ReturnMethodID).HasColumnName("ReturnMethodID")
            MyClass.Property(Function(t) t.Password).HasColumnName("Password")
            ' SelectionName is required and stored as non-Unicode varchar of up to 100 characters.
            ' A null value fails validation, and characters outside the column's code page may be
            ' altered when stored.
            MyClass.Property(Function(t) t.SelectionName).HasColumnName("SelectionName").IsUnicode(False).HasColumnType("varchar").IsRequired()
            ' HasOptional with WithMany makes ReturnMethodID a nullable foreign key, so a customer
            ' may have no default return method. Setting DefaultReturnMethod and setting
            ' ReturnMethodID both change the same link.
            MyClass.HasOptional(Function(model) model.DefaultReturnMethod).WithMany.HasForeignKey(Function(parent) parent.ReturnMethodID)
            MyClass.HasOptional(Function(model) model.DefaultSource).WithMany.HasForeignKey(Function(parent) parent.SourceTypeID)
        End Sub

    End Class

End Namespace
