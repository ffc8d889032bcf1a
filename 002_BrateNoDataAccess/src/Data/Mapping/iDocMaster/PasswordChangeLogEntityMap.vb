' Maps PasswordChangeLog onto its table: a bigint identity id, plus the required user id,
' timestamp and NewPassword value of each row.
Imports System.Data.Entity.ModelConfiguration
Imports System.ComponentModel.DataAnnotations.Schema
Imports BrateNo.Common.Entities.iDocMaster


Namespace Data.Mapping.iDocMaster
	Public Class PasswordChangeLogEntityMap
		Inherits EntityTypeConfiguration(Of PasswordChangeLogEntity)

		Public Sub New()
			' Table
			ToTable("PasswordChangeLog")

			' Primary Key
			HasKey(Function(x) x.Id)

			' Columns
			[Property](Function(x) x.Id).HasColumnName("ID").IsRequired().HasColumnType("bigint").HasDatabaseGeneratedOption(DatabaseGeneratedOption.Identity)
			[Property](Function(x) x.UserId).HasColumnName("UserID").IsRequired().HasColumnType("int")
			[Property](Function(x) x.Timestamp).HasColumnName("Timestamp").IsRequired().HasColumnType("datetime")
			' nchar(64) is fixed length, so a value shorter than 64 characters is stored padded
			' with trailing spaces and read back that way.
			[Property](Function(x) x.NewPassword).HasColumnName("NewPassword").IsRequired().IsFixedLength().HasColumnType("nchar").HasMaxLength(64)
		End Sub
	End Class

End Namespace
