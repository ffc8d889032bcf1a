' Maps cash drawers and checkouts to their tables, each with a single key, a few string length
' limits and explicit column names that match the property names. The two maps are independent: no
' relationship is configured between them or to other entities.
Imports System.Data.Entity.ModelConfiguration
Imports System.Diagnostics.CodeAnalysis
Imports BrateNo.Common.Entities

Namespace Data.Mapping
	Public Class CashDrawerEntityMap
		Inherits EntityTypeConfiguration(Of CashDrawerEntity)

		<ExcludeFromCodeCoverage>
		Public Sub New()

			' Primary Key
			Me.HasKey(Function(t) t.CashDrawerID)

			' Properties
			Me.Property(Function(t) t.Name).HasMaxLength(50)

			' Workstation allows 50 characters on cash drawers but 200 on checkouts, so the same
			' value may fit one table and not the other.
			Me.Property(Function(t) t.Workstation).HasMaxLength(50)

			' Table & Column Mappings
			Me.ToTable("CashDrawers")

			Me.Property(Function(t) t.CashDrawerID).HasColumnName("CashDrawerID")
			Me.Property(Function(t) t.Name).HasColumnName("Name")
			Me.Property(Function(t) t.Workstation).HasColumnName("Workstation")
			Me.Property(Function(t) t.Active).HasColumnName("Active")
		End Sub

	End Class

	Public Class CheckoutEntityMap
		Inherits EntityTypeConfiguration(Of CheckoutEntity)

		<ExcludeFromCodeCoverage>
		Public Sub New()

			' Primary Key
			Me.HasKey(Function(t) t.CheckoutID)

			' Properties
			Me.Property(Function(t) t.Workstation) _
				.HasMaxLength(200)

			Me.Property(Function(t) t.ApplicationId) _
				.HasMaxLength(36)

			' Table & Column Mappings
			Me.ToTable("Checkouts")

			Me.Property(Function(t) t.CheckoutID).HasColumnName("CheckoutID")
			' ItemID and ItemType are plain columns with no relationship configured, so nothing in
			' the model ties ItemID to a particular table.
			Me.Property(Function(t) t.ItemID).HasColumnName("ItemID")
			Me.Property(Function(t) t.ItemType).HasColumnName("ItemType")
			Me.Property(Function(t) t.UserId).HasColumnName("UserId")
			Me.Property(Function(t) t.Workstation).HasColumnName("Workstation")
			Me.Property(Function(t) t.Expiration).HasColumnName("Expiration")
			Me.Property(Function(t) t.CheckedOut).HasColumnName("CheckedOut")
			Me.Property(Function(t) t.ApplicationId).HasColumnName("ApplicationId")
		End Sub
	End Class

End Namespace
