' Maps the Field entity onto the Fields table, holding an identity id plus an optional name and
' internal key. CountyFields rows carry these ids in FieldID.
Imports System.Data.Entity.ModelConfiguration
Imports System.ComponentModel.DataAnnotations.Schema
Imports BrateNo.Common.Entities.iDocMaster


Namespace Data.Mapping.iDocMaster
	Public Class FieldEntityMap
		Inherits EntityTypeConfiguration(Of FieldEntity)

		Public Sub New()
			' Table
			ToTable("Fields")

			' Primary Key
			HasKey(Function(x) x.Id)

			' Columns
			[Property](Function(x) x.Id).HasColumnName("ID").IsRequired().HasColumnType("int").HasDatabaseGeneratedOption(DatabaseGeneratedOption.Identity)
			[Property](Function(x) x.Name).HasColumnName("Name").IsOptional().IsUnicode(False).HasColumnType("varchar").HasMaxLength(50)
			' InternalKey is capped at 30 characters and, like Name, may be null.
			[Property](Function(x) x.InternalKey).HasColumnName("InternalKey").IsOptional().IsUnicode(False).HasColumnType("varchar").HasMaxLength(30)
		End Sub
	End Class

End Namespace
