' Maps the LoginTracking entity onto its table. It holds a bigint identity id, an optional user
' id, a username and IP address, five required bit flags, a required timestamp, an optional unlock
' timestamp and an optional password change log id.
Imports System.Data.Entity.ModelConfiguration
Imports System.ComponentModel.DataAnnotations.Schema
Imports BrateNo.Common.Entities.iDocMaster


Namespace Data.Mapping.iDocMaster
	Public Class LoginTrackingEntityMap
		Inherits EntityTypeConfiguration(Of LoginTrackingEntity)

		''' <summary>
		''' The id is bigint rather than int, giving the identity room beyond 2,147,483,647 rows.
		''' </summary>
		Public Sub New()
			' Table
			ToTable("LoginTracking")

			' Primary Key
			HasKey(Function(x) x.Id)

			' Columns
			[Property](Function(x) x.Id).HasColumnName("ID").IsRequired().HasColumnType("bigint").HasDatabaseGeneratedOption(DatabaseGeneratedOption.Identity)
			' UserId is optional while Username is required, so a row can be saved with a name but
			' no user id.
			[Property](Function(x) x.UserId).HasColumnName("UserId").IsOptional().HasColumnType("int")
			[Property](Function(x) x.Username).HasColumnName("Username").IsRequired().IsUnicode(False).HasColumnType("varchar").HasMaxLength(50)
			[Property](Function(x) x.IpAddress).HasColumnName("IPAddress").IsRequired().IsUnicode(False).HasColumnType("varchar").HasMaxLength(25)
			[Property](Function(x) x.CausedLock).HasColumnName("CausedLock").IsRequired().HasColumnType("bit")
			[Property](Function(x) x.ValidCredentials).HasColumnName("ValidCredentials").IsRequired().HasColumnType("bit")
			[Property](Function(x) x.WasLoggedIn).HasColumnName("WasLoggedIn").IsRequired().HasColumnType("bit")
			[Property](Function(x) x.Timestamp).HasColumnName("Timestamp").IsRequired().HasColumnType("datetime")
			[Property](Function(x) x.UnlockedByAdmin).HasColumnName("UnlockedByAdmin").IsRequired().HasColumnType("bit")
			' UnlockTimestamp may be null while UnlockedByAdmin is a required bit, and nothing
			' here ties one to the other.
			[Property](Function(x) x.UnlockTimestamp).HasColumnName("UnlockTimestamp").IsOptional().HasColumnType("datetime")
			' PasswordChangeLogID is a bigint matching the bigint identity of PasswordChangeLog,
			' but no foreign key is configured in this map.
			[Property](Function(x) x.PasswordChangeLogId).HasColumnName("PasswordChangeLogID").IsOptional().HasColumnType("bigint")
			[Property](Function(x) x.FailedDueToLock).HasColumnName("FailedDueToLock").IsRequired().HasColumnType("bit")
			' UnlockedByUserName is required, so each row must carry a non-null value here even
			' when UnlockedByAdmin is false.
			[Property](Function(x) x.UnlockedByUserName).HasColumnName("UnlockedByUserName").IsRequired().IsUnicode(False).HasColumnType("varchar").HasMaxLength(50)
		End Sub
	End Class

End Namespace
