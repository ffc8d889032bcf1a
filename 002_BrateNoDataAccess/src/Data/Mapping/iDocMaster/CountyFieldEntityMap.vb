' Maps the CountyField entity onto the CountyFields table, pairing a county id with a field id
' alongside an optional display name and visibility flag.
Imports System.Data.Entity.ModelConfiguration
Imports System.ComponentModel.DataAnnotations.Schema
Imports BrateNo.Common.Entities.iDocMaster


Namespace Data.Mapping.iDocMaster
	Public Class CountyFieldEntityMap
		Inherits EntityTypeConfiguration(Of CountyFieldEntity)

		Public Sub New()
			' Table
			ToTable("CountyFields")

			' Primary Key
			HasKey(Function(x) x.Id)

			' Columns
			[Property](Function(x) x.Id).HasColumnName("ID").IsRequired().HasColumnType("int").HasDatabaseGeneratedOption(DatabaseGeneratedOption.Identity)
			' FieldId and CountyId are plain nullable int columns, and this map configures no
			' navigation or foreign key to Fields or Counties.
			[Property](Function(x) x.FieldId).HasColumnName("FieldID").IsOptional().HasColumnType("int")
			[Property](Function(x) x.CountyId).HasColumnName("CountyID").IsOptional().HasColumnType("int")
			[Property](Function(x) x.DisplayName).HasColumnName("DisplayName").IsOptional().IsUnicode(False).HasColumnType("varchar").HasMaxLength(50)
			[Property](Function(x) x.Visible).HasColumnName("Visible").IsOptional().HasColumnType("bit")
		End Sub
	End Class

End Namespace
