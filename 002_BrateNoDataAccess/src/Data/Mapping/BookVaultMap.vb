' Maps book vaults and the images filed in them to two tables. Each constructor sets the key, then
' required string lengths, then table and column names. The image's BookVaultID is mapped only as
' a plain column, and no relationship to the vault map is configured here, so this mapping adds no
' navigation between the two.
Imports System.Data.Entity.ModelConfiguration
Imports System.Diagnostics.CodeAnalysis
Imports BrateNo.Common.Entities

Namespace Data.Mapping
	Public Class BookVaultEntityMap
		Inherits EntityTypeConfiguration(Of BookVaultEntity)

		<ExcludeFromCodeCoverage>
		Public Sub New()


			' Primary Key
			Me.HasKey(Function(t) t.BookVaultID)

			' Properties
			Me.Property(Function(t) t.Name).IsRequired().HasMaxLength(100)

			' Table & Column Mappings
			Me.ToTable("BookVault")

			Me.Property(Function(t) t.BookVaultID).HasColumnName("BookVaultID")
			Me.Property(Function(t) t.Name).HasColumnName("Name")
			Me.Property(Function(t) t.Restricted).HasColumnName("Restricted")
			' ParentID is a plain column with no relationship configured on it.
			Me.Property(Function(t) t.ParentID).HasColumnName("ParentID")
			Me.Property(Function(t) t.Active).HasColumnName("Active")
			Me.Property(Function(t) t.Removed).HasColumnName("Removed")
		End Sub
	End Class

	Public Class BookVaultImageEntityMap
		Inherits EntityTypeConfiguration(Of BookVaultImageEntity)

		<ExcludeFromCodeCoverage>
		Public Sub New()


			' Primary Key
			Me.HasKey(Function(t) t.BookVaultImagesID)

			' Properties
			Me.Property(Function(t) t.RelativePath).IsRequired().HasMaxLength(255)

			Me.Property(Function(t) t.FileName).IsRequired().HasMaxLength(200)

			' Table & Column Mappings
			Me.ToTable("BookVaultImages")

			Me.Property(Function(t) t.BookVaultImagesID).HasColumnName("BookVaultImagesID")
			Me.Property(Function(t) t.RelativePath).HasColumnName("RelativePath")
			Me.Property(Function(t) t.FileName).HasColumnName("FileName")
			Me.Property(Function(t) t.PageNumber).HasColumnName("PageNumber")
			' The property and column names differ, so this line is what points CreatedDocumentID
			' at CreatedDocID.
			Me.Property(Function(t) t.CreatedDocumentID).HasColumnName("CreatedDocID")
			Me.Property(Function(t) t.BookVaultID).HasColumnName("BookVaultID")
		End Sub
	End Class
End Namespace
