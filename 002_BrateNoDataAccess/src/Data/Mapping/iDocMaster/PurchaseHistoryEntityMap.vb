' Maps the purchase history entity onto the PurchaseHistory table for Entity Framework 6, setting
' column names, SQL types, lengths and precisions. Apart from the identity key and
' HistoricalIndex, every column is optional, so a history row can be saved with most fields null.
' The money and decimal columns keep amounts, a county share and fees side by side; this map
' stores them but computes nothing from them. Settings are made in the constructor and apply once
' the map is added to a model builder's configurations.
Imports System.ComponentModel.DataAnnotations
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Entities.iDocMaster

Namespace Data.Mapping.iDocMaster
    Public Class PurchaseHistoryEntityMap
        Inherits EntityTypeConfiguration(Of PurchaseHistoryEntity)

        ''' <summary>
        ''' The ID key is database-generated; an Id assigned before insert is replaced by the value
        ''' the database produces.
        ''' </summary>
        Public Sub New()
            MyBase.New()

            ' Primary Key
            HasKey(Function(t) t.Id)

            ' Table & Column Mappings
            ToTable("PurchaseHistory")

            ' Properties
            [Property](Function(t) t.Id).
                HasColumnName("ID").
                IsRequired().
                HasColumnType("int").
                HasDatabaseGeneratedOption(Schema.DatabaseGeneratedOption.Identity)
            ' CountyID and UserID are nullable, so a row can exist with neither a county nor a
            ' user attached.
            [Property](Function(t) t.CountyId).
                HasColumnName("CountyID").
                IsOptional().
                HasColumnType("int")
            [Property](Function(t) t.UserId).
                HasColumnName("UserID").
                IsOptional().
                HasColumnType("int")
            [Property](Function(t) t.PurchaseType).
                HasColumnName("PurchaseType").
                IsOptional().
                HasColumnType("int")
            ' Product, DocNumber and Instrument are Unicode nvarchar with limits of 50, 20 and 70
            ' characters; longer values do not fit their columns.
            [Property](Function(t) t.Product).
                HasColumnName("Product").
                IsOptional().
                HasColumnType("nvarchar").
                HasMaxLength(50)
            [Property](Function(t) t.SubscriptionId).
                HasColumnName("SubscriptionID").
                IsOptional().
                HasColumnType("int")
            [Property](Function(t) t.DocId).
                HasColumnName("DocID").
                IsOptional().
                HasColumnType("int")
            [Property](Function(t) t.DocNumber).
                HasColumnName("DocNumber").
                IsOptional().
                HasColumnType("nvarchar").
                HasMaxLength(20)
            [Property](Function(t) t.Instrument).
                HasColumnName("Instrument").
                IsOptional().
                HasColumnType("nvarchar").
                HasMaxLength(70)
            ' PurchasedOn is optional here, whereas the ProductPurchases map makes its column of
            ' the same name required.
            [Property](Function(t) t.PurchasedOn).
                HasColumnName("PurchasedOn").
                IsOptional().
                HasColumnType("datetime")
            ' Price, CountyRevenue and Fees all use money(19,4), so 12.5 reads back as 12.5000.
            [Property](Function(t) t.Price).
                HasColumnName("Price").
                IsOptional().
                HasColumnType("money").
                HasPrecision(19, 4)
            ' decimal(18,2) keeps two decimal places, such as 33.33; the SubscriptionDefinitions
            ' map stores a column of the same name as a whole-number int.
            [Property](Function(t) t.CountySharePercent).
                HasColumnName("CountySharePercent").
                IsOptional().
                HasColumnType("decimal").
                HasPrecision(18, 2)
            ' CountyRevenue is stored independently of Price and CountySharePercent; nothing in
            ' this mapping derives one from the others.
            [Property](Function(t) t.CountyRevenue).
                HasColumnName("CountyRevenue").
                IsOptional().
                HasColumnType("money").
                HasPrecision(19, 4)
            [Property](Function(t) t.Fees).
                HasColumnName("Fees").
                IsOptional().
                HasColumnType("money").
                HasPrecision(19, 4)
            [Property](Function(t) t.IsSubscriber).
                HasColumnName("IsSubscriber").
                IsOptional().
                HasColumnType("bit")
            [Property](Function(t) t.ImageId).
                HasColumnName("ImageID").
                IsOptional().
                HasColumnType("int")
            [Property](Function(t) t.Page).
                HasColumnName("Page").
                IsOptional().
                HasColumnType("int")
            ' CreatedDate is a separate optional datetime from PurchasedOn, so the two can hold
            ' different times or either can be null.
            [Property](Function(t) t.CreatedDate).
                HasColumnName("CreatedDate").
                IsOptional().
                HasColumnType("datetime")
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
            ' HistoricalIndex is the only required column besides the key, so an unset Boolean
            ' property is saved as 0.
            [Property](Function(t) t.HistoricalIndex).
                HasColumnName("HistoricalIndex").
                IsRequired().
                HasColumnType("bit")

        End Sub
    End Class
End Namespace
