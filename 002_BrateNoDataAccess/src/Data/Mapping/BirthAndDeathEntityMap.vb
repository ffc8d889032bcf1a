' Tells Entity Framework how birth-and-death records are stored: their key, string widths, table
' and column names, and a required link to a marital status. Lengths are set first and names
' later. Each Property call on the same member returns that member's one configuration, so the
' settings add up instead of replacing each other. Entity Framework reads them when it builds its
' model, so changing one changes the schema the code expects.
Imports System.Data.Entity.ModelConfiguration
Imports System.Diagnostics.CodeAnalysis
Imports BrateNo.Common.Entities

Namespace Data.Mapping
	Public Class BirthAndDeathEntityMap
		Inherits EntityTypeConfiguration(Of BirthAndDeathEntity)

		<ExcludeFromCodeCoverage>
		Public Sub New()
			' Primary Key
			Me.HasKey(Function(t) t.BirthDeathID)

			' Properties

			Me.Property(Function(t) t.Mother) _
				.HasMaxLength(100)

			Me.Property(Function(t) t.Father) _
				.HasMaxLength(100)

			Me.Property(Function(t) t.Gender) _
			  .HasMaxLength(7)

			Me.Property(Function(t) t.SSN) _
				.HasMaxLength(50)

			Me.Property(Function(t) t.CityBirth) _
				.HasMaxLength(50)

			Me.Property(Function(t) t.CountyBirth) _
				.HasMaxLength(50)

			Me.Property(Function(t) t.RecordType) _
				.HasMaxLength(10)

			Me.Property(Function(t) t.FirstName) _
				.HasMaxLength(50)

			Me.Property(Function(t) t.MiddleName) _
				.HasMaxLength(50)

			Me.Property(Function(t) t.LastName) _
				.HasMaxLength(50)

			Me.Property(Function(t) t.PlaceOfDeath) _
			  .HasMaxLength(250)

			Me.Property(Function(t) t.Cemetery) _
				.HasMaxLength(100)

			Me.Property(Function(t) t.Plot) _
				.HasMaxLength(200)

			Me.Property(Function(t) t.Informant) _
				.HasMaxLength(125)

			Me.Property(Function(t) t.Suffix) _
				.HasMaxLength(25)

			Me.Property(Function(t) t.MaritalStatusID)

			Me.Property(Function(t) t.SurvivingSpouseName) _
				.HasMaxLength(100)

			' Table & Column Mappings
			Me.ToTable("BirthAndDeath")

			Me.Property(Function(t) t.BirthDeathID).HasColumnName("BirthDeathID")

			' The property name differs from the column name, so without this line Entity
			' Framework would look for a DocumentID column instead of DocID.
			Me.Property(Function(t) t.DocumentID).HasColumnName("DocID")

			Me.Property(Function(t) t.Mother).HasColumnName("Mother")

			Me.Property(Function(t) t.Father).HasColumnName("Father")

			Me.Property(Function(t) t.Gender).HasColumnName("Gender")

			Me.Property(Function(t) t.SSN).HasColumnName("Ssn")

			Me.Property(Function(t) t.BirthDate).HasColumnName("BirthDate")

			Me.Property(Function(t) t.DeathDate).HasColumnName("DeathDate")

			Me.Property(Function(t) t.CityBirth).HasColumnName("CityBirth")

			Me.Property(Function(t) t.CountyBirth).HasColumnName("CountyBirth")

			Me.Property(Function(t) t.RecordType).HasColumnName("RecordType")

			Me.Property(Function(t) t.FirstName).HasColumnName("FirstName")

			Me.Property(Function(t) t.MiddleName).HasColumnName("MiddleName")

			Me.Property(Function(t) t.LastName).HasColumnName("LastName")

			Me.Property(Function(t) t.PlaceOfDeath).HasColumnName("PlaceOfDeath")

			Me.Property(Function(t) t.Cemetery).HasColumnName("Cemetery")

			Me.Property(Function(t) t.Plot).HasColumnName("Plot")

			Me.Property(Function(t) t.Informant).HasColumnName("Informant")

			Me.Property(Function(t) t.Suffix).HasColumnName("Suffix")

			Me.Property(Function(t) t.MaritalStatusID).IsRequired().HasColumnName("MaritalStatusID")

			' This adds to the 100-character limit set earlier, so the column is also non-nullable
			' and non-Unicode, and a null name is rejected when the record is saved.
			Me.Property(Function(t) t.SurvivingSpouseName).IsRequired().IsUnicode(False).HasColumnName("SurvivingSpouseName")

			' Every record must reference a marital status through MaritalStatusID. WithMany with
			' no argument leaves the marital status type with no collection pointing back to these
			' records.
			Me.HasRequired(Function(model) model.MaritalStatusEntity).WithMany().HasForeignKey(Function(parent) parent.MaritalStatusID)
		End Sub
	End Class

End Namespace
