' Maps the History entity onto the History table. Every column except the identity id is nullable,
' holding a user id, a time, an integer type, an item id and a county id.
Imports System.Data.Entity.ModelConfiguration
Imports System.ComponentModel.DataAnnotations.Schema
Imports BrateNo.Common.Entities.iDocMaster


Namespace Data.Mapping.iDocMaster
	 Public Class HistoryEntityMap
		 Inherits EntityTypeConfiguration(Of HistoryEntity)

		 Public Sub New()
			 ' Table
			 ToTable("History")

			 ' Primary Key
			 HasKey(Function(x) x.Id)

			 ' Columns
			 [Property](Function(x) x.Id).HasColumnName("ID").IsRequired().HasColumnType("int").HasDatabaseGeneratedOption(DatabaseGeneratedOption.Identity)
			 [Property](Function(x) x.UserId).HasColumnName("UserID").IsOptional().HasColumnType("int")
			 [Property](Function(x) x.DateTime).HasColumnName("DateTime").IsOptional().HasColumnType("datetime")
			 ' Type, ItemID and CountyID are plain nullable ints with no foreign keys configured,
			 ' so nothing in this map ties them to other tables.
			 [Property](Function(x) x.Type).HasColumnName("Type").IsOptional().HasColumnType("int")
			 [Property](Function(x) x.ItemId).HasColumnName("ItemID").IsOptional().HasColumnType("int")
			 [Property](Function(x) x.CountyId).HasColumnName("CountyID").IsOptional().HasColumnType("int")
		 End Sub
	 End Class

End Namespace
