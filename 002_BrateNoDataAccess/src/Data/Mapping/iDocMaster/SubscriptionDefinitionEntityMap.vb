' Maps the subscription definition entity onto the SubscriptionDefinitions table for Entity
' Framework 6, setting column names, SQL types, lengths and nullability for the plan's price,
' duration, allowances and feature flags. The ID key is database-generated. Apart from the key and
' ShowGISLink, every column is optional, so a definition may leave most settings null. All
' configuration is done in the constructor and applies once the map is registered with a model
' builder.
Imports System.ComponentModel.DataAnnotations
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Entities.iDocMaster

Namespace Data.Mapping.iDocMaster
    Public Class SubscriptionDefinitionEntityMap
        Inherits EntityTypeConfiguration(Of SubscriptionDefinitionEntity)

        Public Sub New()
            MyBase.New()

            ' Primary Key
            HasKey(Function(t) t.Id)

            ' Table & Column Mappings
            ToTable("SubscriptionDefinitions")

            ' Properties
            [Property](Function(t) t.Id).
                HasColumnName("ID").
                IsRequired().
                HasColumnType("int").
                HasDatabaseGeneratedOption(Schema.DatabaseGeneratedOption.Identity)
            [Property](Function(t) t.CountyId).
                HasColumnName("CountyID").
                IsOptional().
                HasColumnType("int")
            [Property](Function(t) t.Name).
                HasColumnName("Name").
                IsOptional().
                HasColumnType("nvarchar").
                HasMaxLength(64)
            ' money(19,4) keeps four decimal places, so a price of 25 reads back as 25.0000.
            [Property](Function(t) t.Price).
                HasColumnName("Price").
                IsOptional().
                HasColumnType("money").
                HasPrecision(19, 4)
            [Property](Function(t) t.Duration).
                HasColumnName("Duration").
                IsOptional().
                HasColumnType("int")
            ' Fixed-length non-Unicode char(1) holds exactly one character; Duration and
            ' DurationCode are stored separately, and nothing here combines them.
            [Property](Function(t) t.DurationCode).
                HasColumnName("DurationCode").
                IsOptional().
                IsFixedLength().
                IsUnicode(False).
                HasColumnType("char").
                HasMaxLength(1)
            ' Stored as int, so a share must be whole, such as 30; the PurchaseHistory map keeps
            ' its column of the same name as decimal(18,2).
            [Property](Function(t) t.CountySharePercent).
                HasColumnName("CountySharePercent").
                IsOptional().
                HasColumnType("int")
            ' IncludedViews and IncludedPrints are nullable ints, so a definition can leave either
            ' count unset rather than zero.
            [Property](Function(t) t.IncludedViews).
                HasColumnName("IncludedViews").
                IsOptional().
                HasColumnType("int")
            [Property](Function(t) t.IncludedPrints).
                HasColumnName("IncludedPrints").
                IsOptional().
                HasColumnType("int")
            [Property](Function(t) t.Private).
                HasColumnName("Private").
                IsOptional().
                HasColumnType("bit")
            [Property](Function(t) t.AllowPreview).
                HasColumnName("AllowPreview").
                IsOptional().
                HasColumnType("bit")
            ' AllowAutoRenew and AutoRenewByDefault are independent nullable bits; this mapping
            ' enforces no link between them.
            [Property](Function(t) t.AllowAutoRenew).
                HasColumnName("AllowAutoRenew").
                IsOptional().
                HasColumnType("bit")
            [Property](Function(t) t.AutoRenewByDefault).
                HasColumnName("AutoRenewByDefault").
                IsOptional().
                HasColumnType("bit")
            [Property](Function(t) t.SubscriptionType).
                HasColumnName("SubscriptionType").
                IsOptional().
                HasColumnType("int")
            [Property](Function(t) t.ReportName).
                HasColumnName("ReportName").
                IsOptional().
                IsUnicode(False).
                HasColumnType("varchar").
                HasMaxLength(50)
            ' Sort is a nullable int, so definitions without a value have no defined place in an
            ' ordering by this column.
            [Property](Function(t) t.Sort).
                HasColumnName("Sort").
                IsOptional().
                HasColumnType("int")
            [Property](Function(t) t.AllowPrintFromPreview).
                HasColumnName("AllowPrintFromPreview").
                IsOptional().
                HasColumnType("bit")
            [Property](Function(t) t.WatermarkImages).
                HasColumnName("WatermarkImages").
                IsOptional().
                HasColumnType("bit")
            ' The property ShowGisLink maps to the column ShowGISLink, and it is the only required
            ' column besides the key, so an unset Boolean is saved as 0.
            [Property](Function(t) t.ShowGisLink).
                HasColumnName("ShowGISLink").
                IsRequired().
                HasColumnType("bit")

        End Sub
    End Class
End Namespace
