' Maps business registrations and their owners to two tables. Both constructors set string widths
' first and then table and column names, which add to the same per-property configuration. The
' registration key is database-generated, so Entity Framework leaves it out of inserts and reads
' the new value back after saving. The owner's BusinessRegistrationID is mapped only as a plain
' column, with no relationship configured between the two maps.
Imports System.Data.Entity.ModelConfiguration
Imports System.Diagnostics.CodeAnalysis
Imports BrateNo.Common.Entities

Namespace Data.Mapping
	Public Class BusinessRegistrationEntityMap
		Inherits EntityTypeConfiguration(Of BusinessRegistrationEntity)

		<ExcludeFromCodeCoverage>
		Public Sub New()


			' Primary Key
			Me.HasKey(Function(t) t.BusinessRegistrationID)

			' Properties
			Me.Property(Function(t) t.BusinessType) _
				.HasMaxLength(50)

			Me.Property(Function(t) t.BusinessName) _
			  .HasMaxLength(75)

			Me.Property(Function(t) t.BusinessAddress) _
			  .HasMaxLength(150)

			Me.Property(Function(t) t.BusinessCity) _
			  .HasMaxLength(50)

			Me.Property(Function(t) t.BusinessState) _
				.HasMaxLength(50)

			Me.Property(Function(t) t.BusinessZip) _
				.HasMaxLength(15)

			' Phone and fax are capped at 14 characters, so any longer formatted number will not
			' fit the column.
			Me.Property(Function(t) t.Phone) _
				.HasMaxLength(14)

			Me.Property(Function(t) t.Fax) _
				.HasMaxLength(14)

			Me.Property(Function(t) t.MailAddress) _
				.HasMaxLength(150)

			Me.Property(Function(t) t.MailCity) _
				.HasMaxLength(50)

			Me.Property(Function(t) t.MailState) _
				.HasMaxLength(50)

			Me.Property(Function(t) t.MailZip) _
				.HasMaxLength(15)

			' Table & Column Mappings
			Me.ToTable("BusinessRegistrations")

			' With Identity set, any value assigned to BusinessRegistrationID before an insert is
			' ignored. Code that needs the key, such as to fill owner rows, must read it from the
			' entity after SaveChanges.
			Me.Property(Function(t) t.BusinessRegistrationID).HasColumnName("BusinessRegistrationID").HasDatabaseGeneratedOption(System.ComponentModel.DataAnnotations.Schema.DatabaseGeneratedOption.Identity)
			' The property and column names differ here; without this line Entity Framework would
			' expect a DocumentID column.
			Me.Property(Function(t) t.DocumentID).HasColumnName("DocID")
			Me.Property(Function(t) t.BusinessType).HasColumnName("BusinessType")
			Me.Property(Function(t) t.BusinessName).HasColumnName("BusinessName")
			Me.Property(Function(t) t.BusinessAddress).HasColumnName("BusinessAddress")
			Me.Property(Function(t) t.BusinessCity).HasColumnName("BusinessCity")
			Me.Property(Function(t) t.BusinessState).HasColumnName("BusinessState")
			Me.Property(Function(t) t.BusinessZip).HasColumnName("BusinessZip")
			Me.Property(Function(t) t.Phone).HasColumnName("Phone")
			Me.Property(Function(t) t.Fax).HasColumnName("Fax")
			Me.Property(Function(t) t.MailAddress).HasColumnName("MailAddress")
			Me.Property(Function(t) t.MailCity).HasColumnName("MailCity")
			Me.Property(Function(t) t.MailState).HasColumnName("MailState")
			Me.Property(Function(t) t.MailZip).HasColumnName("MailZip")
			' No length or requirement is set for the two dates, so their nullability follows the
			' property types on the entity.
			Me.Property(Function(t) t.ExpirationDate).HasColumnName("ExpirationDate")
			Me.Property(Function(t) t.DissolutionDate).HasColumnName("DissolutionDate")

		End Sub
	End Class

	Public Class BusinessRegistrationOwnerEntityMap
		Inherits EntityTypeConfiguration(Of BusinessRegistrationOwnerEntity)

		<ExcludeFromCodeCoverage>
		Public Sub New()


			' Primary Key
			Me.HasKey(Function(t) t.BusinessRegistrationOwnerID)

			' Properties
			Me.Property(Function(t) t.OwnerFirstName) _
				.HasMaxLength(50)

			Me.Property(Function(t) t.OwnerLastName) _
				.HasMaxLength(50)

			Me.Property(Function(t) t.OwnerAddress) _
				.HasMaxLength(150)

			Me.Property(Function(t) t.OwnerCity) _
				.HasMaxLength(50)

			Me.Property(Function(t) t.OwnerState) _
				.HasMaxLength(50)

			Me.Property(Function(t) t.OwnerZip) _
							.HasMaxLength(15)

			Me.Property(Function(t) t.OwnerPhone) _
						.HasMaxLength(14)

			' Table & Column Mappings
			Me.ToTable("BusinessRegistrationOwners")

			Me.Property(Function(t) t.BusinessRegistrationOwnerID).HasColumnName("BusinessRegistrationOwnerID")
			Me.Property(Function(t) t.BusinessRegistrationID).HasColumnName("BusinessRegistrationID")
			Me.Property(Function(t) t.OwnerFirstName).HasColumnName("OwnerFirstName")
			Me.Property(Function(t) t.OwnerLastName).HasColumnName("OwnerLastName")
			Me.Property(Function(t) t.OwnerAddress).HasColumnName("OwnerAddress")
			Me.Property(Function(t) t.OwnerCity).HasColumnName("OwnerCity")
			Me.Property(Function(t) t.OwnerState).HasColumnName("OwnerState")
			Me.Property(Function(t) t.OwnerZip).HasColumnName("OwnerZip")
			Me.Property(Function(t) t.OwnerPhone).HasColumnName("OwnerPhone")
			' Sort is a plain column, and nothing in this map orders owners by it, so any ordering
			' must be applied in queries.
			Me.Property(Function(t) t.Sort).HasColumnName("Sort")
		End Sub
	End Class
End Namespace
