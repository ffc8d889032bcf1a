' Maps the County entity onto the Counties table for Entity Framework's code-first model, giving
' each property its column name, SQL type, nullability and length. The constructor does all the
' work. The mapping takes effect only once an instance is added to a model builder's
' configurations before the model is built.
Imports System.Data.Entity.ModelConfiguration
Imports System.ComponentModel.DataAnnotations.Schema
Imports BrateNo.Common.Entities.iDocMaster


Namespace Data.Mapping.iDocMaster
	 Public Class CountyEntityMap
		 Inherits EntityTypeConfiguration(Of CountyEntity)

		 ''' <summary>
		 ''' Id is an identity column, so inserts leave it to the database and Entity Framework
		 ''' reads the generated value back after SaveChanges.
		 ''' </summary>
		 Public Sub New()
				 ' Table
				 ToTable("Counties")

				 ' Primary Key
				 HasKey(Function(x) x.Id)

				 ' Columns
				 [Property](Function(x) x.Id).HasColumnName("ID").IsRequired().HasColumnType("int").HasDatabaseGeneratedOption(DatabaseGeneratedOption.Identity)
				 ' Name is required and limited to 20 non-Unicode characters, so a null name is
				 ' rejected on save and a 21-character name does not fit the column.
				 [Property](Function(x) x.Name).HasColumnName("Name").IsRequired().IsUnicode(False).HasColumnType("varchar").HasMaxLength(20)
				 ' State is fixed-length nchar(2), so a one-character value such as "X" is stored
				 ' padded to two characters and reads back with a trailing space.
				 [Property](Function(x) x.State).HasColumnName("State").IsRequired().IsFixedLength().HasColumnType("nchar").HasMaxLength(2)
				 ' Key allows 32 characters, the same width as CountyKey in GISAPIRequests, though
				 ' no relationship between the two is configured here.
				 [Property](Function(x) x.Key).HasColumnName("Key").IsRequired().IsUnicode(False).HasColumnType("varchar").HasMaxLength(32)
				 [Property](Function(x) x.DatabaseServer).HasColumnName("DatabaseServer").IsOptional().IsUnicode(False).HasColumnType("varchar").HasMaxLength(30)
				 [Property](Function(x) x.DatabaseName).HasColumnName("DatabaseName").IsOptional().IsUnicode(False).HasColumnType("varchar").HasMaxLength(30)
				 [Property](Function(x) x.ImagePath).HasColumnName("ImagePath").IsOptional().IsUnicode(False).HasColumnType("varchar").HasMaxLength(256)
				 [Property](Function(x) x.AllowBasicSearch).HasColumnName("AllowBasicSearch").IsRequired().HasColumnType("bit")
				 ' SearchNotice, Terms and DisplayDates have no maximum length configured here,
				 ' unlike the neighbouring text columns.
				 [Property](Function(x) x.SearchNotice).HasColumnName("SearchNotice").IsOptional().IsUnicode(False).HasColumnType("varchar")
				 [Property](Function(x) x.Terms).HasColumnName("Terms").IsOptional().HasColumnType("nvarchar")
				 [Property](Function(x) x.DataAvailability).HasColumnName("DataAvailability").IsOptional().HasColumnType("nvarchar").HasMaxLength(1024)
				 [Property](Function(x) x.LastUpdated).HasColumnName("LastUpdated").IsOptional().HasColumnType("datetime")
				 [Property](Function(x) x.ValidatedThrough).HasColumnName("ValidatedThrough").IsOptional().HasColumnType("datetime")
				 [Property](Function(x) x.IndexedThrough).HasColumnName("IndexedThrough").IsOptional().HasColumnType("datetime")
				 [Property](Function(x) x.Active).HasColumnName("Active").IsOptional().HasColumnType("bit")
				 [Property](Function(x) x.DisplayDates).HasColumnName("DisplayDates").IsOptional().HasColumnType("nvarchar")
				 [Property](Function(x) x.MoreInfoUrl).HasColumnName("MoreInfoURL").IsOptional().HasColumnType("nvarchar").HasMaxLength(1024)
				 [Property](Function(x) x.PaymentReportedThrough).HasColumnName("PaymentReportedThrough").IsOptional().HasColumnType("datetime")
				 [Property](Function(x) x.WatermarkText).HasColumnName("WatermarkText").IsOptional().IsUnicode(False).HasColumnType("varchar").HasMaxLength(150)
				 [Property](Function(x) x.ExactLegalSearch).HasColumnName("ExactLegalSearch").IsRequired().HasColumnType("bit")
				 ' decimal(10,2) keeps two digits after the point and eight before it, so the
				 ' largest fee it holds is 99999999.99.
				 [Property](Function(x) x.MonthlyHostingFee).HasColumnName("MonthlyHostingFee").IsRequired().HasColumnType("decimal").HasPrecision(10, 2)
				 [Property](Function(x) x.AchTotalFees).HasColumnName("ACHTotalFees").IsRequired().HasColumnType("bit")
				 ' GisUrl is required even though MoreInfoUrl above is optional, so every saved
				 ' county needs a non-null value here.
				 [Property](Function(x) x.GisUrl).HasColumnName("GISUrl").IsRequired().IsUnicode(False).HasColumnType("varchar").HasMaxLength(255)
				 [Property](Function(x) x.RestrictPrintResults).HasColumnName("RestrictPrintResults").IsRequired().HasColumnType("bit")
		 End Sub
	 End Class

End Namespace
