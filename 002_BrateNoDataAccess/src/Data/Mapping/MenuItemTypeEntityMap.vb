' Maps menu item types to the MenuItemTypes table and declares their one-to-many link to menu
' items.
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums

Namespace Data.Mapping
Public Class MenuItemTypeEntityMap
    Inherits EntityTypeConfiguration(Of MenuItemTypeEntity)

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DataMapping)>
    Public Sub New()
        Me.ToTable("MenuItemTypes")
        Me.HasKey(Function(x) x.MenuItemTypeID)

        Me.Property(Function(x) x.MenuItemTypeID).HasColumnName("MenuItemTypeID").IsRequired().HasColumnType("int").HasDatabaseGeneratedOption(System.ComponentModel.DataAnnotations.Schema.DatabaseGeneratedOption.Identity)
        Me.Property(Function(x) x.Description).HasColumnName("Description").IsRequired().IsUnicode(False).HasColumnType("varchar").HasMaxLength(25)

        ' Each type's MenuItems collection holds the items whose MenuItemTypeID equals its key:
        ' type 3 collects every item with MenuItemTypeID 3. WithOptional with no argument means
        ' the menu item side has no navigation property back to its type.
        Me.HasMany(Function(model) model.MenuItems).WithOptional().HasForeignKey(Function(reverse) reverse.MenuItemTypeID)
    End Sub
End Class
End Namespace
