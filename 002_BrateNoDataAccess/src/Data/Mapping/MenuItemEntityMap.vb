' Maps menu entries to the MenuItems table. Every column except the identity key is NOT NULL, so
' saving an item with any of these strings left as Nothing fails.
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums

Namespace Data.Mapping
Public Class MenuItemEntityMap
    Inherits EntityTypeConfiguration(Of MenuItemEntity)

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DataMapping)>
    Public Sub New()
        Me.ToTable("MenuItems")
        Me.HasKey(Function(x) x.MenuItemID)

        Me.Property(Function(x) x.MenuItemID).HasColumnName("MenuItemID").IsRequired().HasColumnType("int").HasDatabaseGeneratedOption(System.ComponentModel.DataAnnotations.Schema.DatabaseGeneratedOption.Identity)
        ' MenuItemTypeID is the foreign key for the one-to-many relationship declared in the menu
        ' item type map.
        Me.Property(Function(x) x.MenuItemTypeID).HasColumnName("MenuItemTypeID").IsRequired().HasColumnType("int")
        Me.Property(Function(x) x.DisplayText).HasColumnName("DisplayText").IsRequired().IsUnicode(False).HasColumnType("varchar").HasMaxLength(50)
        Me.Property(Function(x) x.LookupDisplayText).HasColumnName("LookupDisplayText").IsRequired().IsUnicode(False).HasColumnType("varchar").HasMaxLength(50)
        ' OfficeState and ModuleKey are fixed-length char(2). A one-character value comes back
        ' padded with a trailing space, which matters when comparing in code.
        Me.Property(Function(x) x.OfficeState).HasColumnName("OfficeState").IsRequired().IsUnicode(False).HasColumnType("char").HasMaxLength(2)
        Me.Property(Function(x) x.SecurityKey).HasColumnName("SecurityKey").IsRequired().IsUnicode(False).HasColumnType("varchar").HasMaxLength(50)
        ' LinkURL allows up to 500 characters, the widest column in this table.
        Me.Property(Function(x) x.LinkURL).HasColumnName("LinkURL").IsRequired().IsUnicode(False).HasColumnType("varchar").HasMaxLength(500)
        Me.Property(Function(x) x.ModuleKey).HasColumnName("ModuleKey").IsRequired().IsUnicode(False).HasColumnType("char").HasMaxLength(2)
    End Sub
End Class
End Namespace
