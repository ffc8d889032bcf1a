' Maps the CountyGISAPIIntegration entity onto the table of the same name, whose rows pair a
' required county id with an IP address and a key name.
Imports System.Data.Entity.ModelConfiguration
Imports System.ComponentModel.DataAnnotations.Schema
Imports BrateNo.Common.Entities.iDocMaster


Namespace Data.Mapping.iDocMaster
	Public Class CountyGISAPIIntegrationEntityMap
		Inherits EntityTypeConfiguration(Of CountyGISAPIIntegrationEntity)

		''' <summary>
		''' The key is IntegrationApiid on a numeric identity column rather than an int Id as in the
		''' other maps, and the database assigns it on insert.
		''' </summary>
		Public Sub New()
			' Table
			ToTable("CountyGISAPIIntegration")

			' Primary Key
			HasKey(Function(x) x.IntegrationApiid)

			' Columns
			[Property](Function(x) x.IntegrationApiid).HasColumnName("IntegrationAPIID").IsRequired().HasColumnType("numeric").HasDatabaseGeneratedOption(DatabaseGeneratedOption.Identity)
			[Property](Function(x) x.CountyId).HasColumnName("CountyID").IsRequired().HasColumnType("int")
			[Property](Function(x) x.IpAddress).HasColumnName("IPAddress").IsRequired().IsUnicode(False).HasColumnType("varchar").HasMaxLength(16)
			[Property](Function(x) x.KeyName).HasColumnName("KeyName").IsRequired().IsUnicode(False).HasColumnType("varchar").HasMaxLength(50)
		End Sub
	End Class

End Namespace
