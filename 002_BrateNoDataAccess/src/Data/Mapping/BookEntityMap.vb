' Maps book entities to the Books table with BookID as the key and book names capped at 30
' characters. The column mappings repeat the property names, so they only fix those names
' explicitly.
Imports System.Data.Entity.ModelConfiguration
Imports System.Diagnostics.CodeAnalysis
Imports BrateNo.Common.Entities

Namespace Data.Mapping
	Public Class BookEntityMap
		Inherits EntityTypeConfiguration(Of BookEntity)

		<ExcludeFromCodeCoverage>
		Public Sub New()


			' Primary Key
			Me.HasKey(Function(t) t.BookID)

			' Properties
			Me.Property(Function(t) t.BookName).HasMaxLength(30)

			' Table & Column Mappings
			Me.ToTable("Books")

			Me.Property(Function(t) t.BookID).HasColumnName("BookID")
			Me.Property(Function(t) t.BookTypeID).HasColumnName("BookTypeID")
			Me.Property(Function(t) t.BookName).HasColumnName("BookName")
		End Sub
	End Class
End Namespace
