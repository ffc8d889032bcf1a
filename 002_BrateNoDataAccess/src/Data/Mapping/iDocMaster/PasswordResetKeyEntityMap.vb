' Maps PasswordResetKey onto the PasswordResetKeys table: an identity id with an optional user id,
' reset key and expiry time.
Imports System.Data.Entity.ModelConfiguration
Imports System.ComponentModel.DataAnnotations.Schema
Imports BrateNo.Common.Entities.iDocMaster


Namespace Data.Mapping.iDocMaster
	Public Class PasswordResetKeyEntityMap
		Inherits EntityTypeConfiguration(Of PasswordResetKeyEntity)

		Public Sub New()
			' Table
			ToTable("PasswordResetKeys")

			' Primary Key
			HasKey(Function(x) x.Id)

			' Columns
			[Property](Function(x) x.Id).HasColumnName("ID").IsRequired().HasColumnType("int").HasDatabaseGeneratedOption(DatabaseGeneratedOption.Identity)
			[Property](Function(x) x.UserId).HasColumnName("UserID").IsOptional().HasColumnType("int")
			' ResetKey holds at most 10 non-Unicode characters. Because Expires is nullable too, a
			' row can exist with no expiry, and any check against it must handle null.
			[Property](Function(x) x.ResetKey).HasColumnName("ResetKey").IsOptional().IsUnicode(False).HasColumnType("varchar").HasMaxLength(10)
			[Property](Function(x) x.Expires).HasColumnName("Expires").IsOptional().HasColumnType("datetime")
		End Sub
	End Class

End Namespace
