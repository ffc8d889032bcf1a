' Maps the FAQ entity onto the FAQ table: an identity id, optional non-Unicode question and answer
' text, and an optional integer sort value.
Imports System.Data.Entity.ModelConfiguration
Imports System.ComponentModel.DataAnnotations.Schema
Imports BrateNo.Common.Entities.iDocMaster


Namespace Data.Mapping.iDocMaster
	Public Class FaqEntityMap
		Inherits EntityTypeConfiguration(Of FaqEntity)

		Public Sub New()
			' Table
			ToTable("FAQ")

			' Primary Key
			HasKey(Function(x) x.Id)

			' Columns
			[Property](Function(x) x.Id).HasColumnName("ID").IsRequired().HasColumnType("int").HasDatabaseGeneratedOption(DatabaseGeneratedOption.Identity)
			[Property](Function(x) x.Question).HasColumnName("Question").IsOptional().IsUnicode(False).HasColumnType("varchar").HasMaxLength(512)
			[Property](Function(x) x.Answer).HasColumnName("Answer").IsOptional().IsUnicode(False).HasColumnType("varchar").HasMaxLength(2048)
			' Sort is nullable, so a query that orders by it must cope with null rows, which SQL
			' Server places first in ascending order.
			[Property](Function(x) x.Sort).HasColumnName("Sort").IsOptional().HasColumnType("int")
		End Sub
	End Class

End Namespace
