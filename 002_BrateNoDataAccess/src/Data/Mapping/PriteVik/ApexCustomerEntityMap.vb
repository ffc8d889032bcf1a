' Defines two Entity Framework maps, one for customer types on the CustomerTypes table and one for
' customers on the Customers table. Each customer row must reference a customer type through
' CustomerTypeID, so the type map supplies the principal side of that relationship. The column
' types, lengths and nullability are all spelled out, so the model does not depend on naming
' conventions.
Imports System.Data.Entity.ModelConfiguration
Imports System.ComponentModel.DataAnnotations.Schema
Imports BrateNo.Common.Entities.PriteVik

Namespace Data.Mapping.PriteVik
    Public Class ApexCustomerTypeEntityMap
        Inherits EntityTypeConfiguration(Of ApexCustomerTypeEntity)
        Public Sub New()
            ToTable("CustomerTypes")
            HasKey(Function(x) x.CustomerTypeID)
            ' No generated option is set, so by convention this integer key is treated as
            ' database-generated.
            [Property](Function(x) x.CustomerTypeID).HasColumnName("CustomerTypeID").IsRequired().HasColumnType("int")
            [Property](Function(x) x.Description).HasColumnName("Description").IsRequired().IsUnicode(False).HasColumnType("varchar").HasMaxLength(50)
        End Sub
    End Class

    Public Class ApexCustomerEntityMap
        Inherits EntityTypeConfiguration(Of ApexCustomerEntity)
        Public Sub New()

            ToTable("Customers")

            HasKey(Function(x) x.CustomerId)

            ' Identity key: the database assigns CustomerID on insert, and Entity Framework reads
            ' it back into the entity after saving.
            [Property](Function(x) x.CustomerId).HasColumnName("CustomerID").IsRequired().HasColumnType("int").HasDatabaseGeneratedOption(DatabaseGeneratedOption.Identity)
            [Property](Function(x) x.CustomerName).HasColumnName("CustomerName").IsOptional().IsUnicode(False).HasColumnType("varchar").HasMaxLength(50)
            ' These optional columns accept null, but non-null text longer than the cap fails
            ' validation when saving; a three-character state is one example.
            [Property](Function(x) x.CustomerState).HasColumnName("CustomerState").IsOptional().IsUnicode(False).HasColumnType("varchar").HasMaxLength(2)
            [Property](Function(x) x.CustomerKey).HasColumnName("CustomerKey").IsOptional().IsUnicode(False).HasColumnType("varchar").HasMaxLength(10)
            [Property](Function(x) x.HardwareKey).HasColumnName("HardwareKey").IsOptional().IsUnicode(False).HasColumnType("varchar").HasMaxLength(8)
            [Property](Function(x) x.UpdatePath).HasColumnName("UpdatePath").IsOptional().IsUnicode(False).HasColumnType("varchar").HasMaxLength(512)
            [Property](Function(x) x.FtpInstallFolder).HasColumnName("FTPInstallFolder").IsOptional().IsUnicode(False).HasColumnType("varchar").HasMaxLength(50)
            ' A SQL Server datetime only holds the years 1753 to 9999, so a non-null DateTime left
            ' at its default of year 1 cannot be saved to these columns.
            [Property](Function(x) x.LastKeyRequest).HasColumnName("LastKeyRequest").IsOptional().HasColumnType("datetime")
            [Property](Function(x) x.LastNewsRequest).HasColumnName("LastNewsRequest").IsOptional().HasColumnType("datetime")
            ' Unlike the other text columns, the URL has no length cap.
            [Property](Function(x) x.IDocUrl).HasColumnName("iDocURL").IsOptional().IsUnicode(False).HasColumnType("varchar")
            [Property](Function(x) x.CustomerTypeId).HasColumnName("CustomerTypeID").IsRequired().HasColumnType("int")
            [Property](Function(x) x.LastGetStatsQueriesRequest).HasColumnName("LastGetStatsQueriesRequest").IsOptional().HasColumnType("datetime")
            [Property](Function(x) x.LastSetStatsRequest).HasColumnName("LastSetStatsRequest").IsOptional().HasColumnType("datetime")
            [Property](Function(x) x.InstallDate).HasColumnName("InstallDate").IsOptional().HasColumnType("datetime")
            [Property](Function(x) x.Population).HasColumnName("Population").IsOptional().HasColumnType("bigint")
            [Property](Function(x) x.BratenoVersion).HasColumnName("BratenoVersion").IsOptional().HasColumnType("varchar").HasMaxLength(50)
            [Property](Function(x) x.UpdateDate).HasColumnName("UpdateDate").IsOptional().HasColumnType("datetime")

            ' This relationship is required and has no collection on the type side, so
            ' CustomerTypeId must name an existing customer type.
            HasRequired(Function(model) model.CustomerType).WithMany().HasForeignKey(Function(parent) parent.CustomerTypeId)
        End Sub
    End Class
End Namespace
