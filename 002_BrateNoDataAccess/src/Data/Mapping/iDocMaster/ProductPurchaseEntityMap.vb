' Maps the product purchase entity onto the ProductPurchases table for Entity Framework 6, giving
' each property its column name, SQL type, precision or length, and nullability. All configuration
' happens in the constructor and applies once the map is registered with a model builder. The ID
' key is database-generated, so inserted rows get their Id back from the database after saving.
Imports System.ComponentModel.DataAnnotations
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Entities.iDocMaster

Namespace Data.Mapping.iDocMaster
    Public Class ProductPurchaseEntityMap
        Inherits EntityTypeConfiguration(Of ProductPurchaseEntity)

        Public Sub New()
            MyBase.New()

            ' Primary Key
            HasKey(Function(t) t.Id)

            ' Table & Column Mappings
            ToTable("ProductPurchases")

            ' Properties
            [Property](Function(t) t.Id).
                HasColumnName("ID").
                IsRequired().
                HasColumnType("int").
                HasDatabaseGeneratedOption(Schema.DatabaseGeneratedOption.Identity)
            ' SubscriptionID, PurchasingUserID, PurchasedOn and HistoricalIndex are the required
            ' columns besides the key; everything else may be null.
            [Property](Function(t) t.SubscriptionId).
                HasColumnName("SubscriptionID").
                IsRequired().
                HasColumnType("int")
            [Property](Function(t) t.SubscriptionProductId).
                HasColumnName("SubscriptionProductID").
                IsOptional().
                HasColumnType("int")
            [Property](Function(t) t.PurchasingUserId).
                HasColumnName("PurchasingUserID").
                IsRequired().
                HasColumnType("int")
            ' For a required datetime, an unset DateTime holds DateTime.MinValue, which lies
            ' outside the SQL Server datetime range, so the insert fails.
            [Property](Function(t) t.PurchasedOn).
                HasColumnName("PurchasedOn").
                IsRequired().
                HasColumnType("datetime")
            ' PaidOn is optional, so a purchase can be stored before any payment time is known.
            [Property](Function(t) t.PaidOn).
                HasColumnName("PaidOn").
                IsOptional().
                HasColumnType("datetime")
            ' money with precision 19,4 keeps four decimal places, so a price of 9.99 reads back
            ' as 9.9900.
            [Property](Function(t) t.Price).
                HasColumnName("Price").
                IsOptional().
                HasColumnType("money").
                HasPrecision(19, 4)
            [Property](Function(t) t.ItemId).
                HasColumnName("ItemID").
                IsOptional().
                HasColumnType("int")
            [Property](Function(t) t.ItemType).
                HasColumnName("ItemType").
                IsOptional().
                HasColumnType("int")
            [Property](Function(t) t.ReversalDate).
                HasColumnName("ReversalDate").
                IsOptional().
                HasColumnType("datetime")
            ' BatchNumber and CardLast4 are both non-Unicode varchar(15), the same shape as their
            ' counterparts in the PurchaseHistory map.
            [Property](Function(t) t.BatchNumber).
                HasColumnName("BatchNumber").
                IsOptional().
                IsUnicode(False).
                HasColumnType("varchar").
                HasMaxLength(15)
            [Property](Function(t) t.CardLast4).
                HasColumnName("CardLast4").
                IsOptional().
                IsUnicode(False).
                HasColumnType("varchar").
                HasMaxLength(15)
            ' A required bit column: an unset Boolean property is saved as 0.
            [Property](Function(t) t.HistoricalIndex).
                HasColumnName("HistoricalIndex").
                IsRequired().
                HasColumnType("bit")

        End Sub
    End Class
End Namespace
