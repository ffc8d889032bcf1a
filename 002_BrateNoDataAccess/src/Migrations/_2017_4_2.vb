' Adds one release's menu tables and seed rows. Up creates the MenuItems and MenuItemTypes tables,
' registers the FindIt widget and links it to the HOME catalog, and adds two export security keys.
' Down removes the same objects, with dependent rows removed first. Widget names come from enum
' descriptions at run time, so Up and Down must produce the same text for the deletes to match.
' UpdateDescriptions only lists change notes tagged with the release version; Up and Down never
' read it.
Imports System.Data.Entity.Migrations
Imports System.Resources
Imports BrateNo.Common.POCO
Imports BrateNo.Common.Core
Imports BrateNo.Common.Enums

Namespace Migrations
'2017.4.1.2 RELEASE----------------------------------------------------------

    Public NotInheritable Class _2017_4_2
        Inherits DbMigration
        Implements IDBUpdate
        Const RELEASE_VERSION = "2017.4.1.2"

        Public ReadOnly Property UpdateDescriptions As List(Of DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                ' A new list is built on every read, so changing the returned list does not affect
                ' later reads.
                Dim descriptions As New List(Of DBUpdate)
                descriptions.Add(New DBUpdate("Adding MenuItems and MenuItemTypes tables", RELEASE_VERSION))
                descriptions.Add(New DBUpdate("Adding ""Find It"" widget", RELEASE_VERSION))
                descriptions.Add(New DBUpdate("Adding ""Witness"" to marriage field validation settings (validate at least 1 witness is entered)", RELEASE_VERSION))
                descriptions.Add(New DBUpdate("Adding Export Historical Index security key", RELEASE_VERSION))
                descriptions.Add(New DBUpdate("Adding Export Book Vault security key", RELEASE_VERSION))
                Return descriptions
            End Get
        End Property

        Public Overrides Sub Up()
            ' MenuItems points to MenuItemTypes with cascade delete, so deleting a type row also
            ' deletes its menu items; the index on MenuItemTypeID supports that foreign key.
            CreateTable(
                "dbo.MenuItems",
                Function(c) New With
                    {
                        .MenuItemID = c.Int(nullable:=False, identity:=True),
                        .MenuItemTypeID = c.Int(nullable:=False),
                        .DisplayText = c.String(nullable:=False, maxLength:=50, unicode:=False, defaultValue:=""),
                        .SecurityKey = c.String(nullable:=False, maxLength:=50, unicode:=False, defaultValue:=""),
                        .LinkURL = c.String(nullable:=False, maxLength:=500, unicode:=False, defaultValue:="")
                    }) _
                .PrimaryKey(Function(t) t.MenuItemID) _
                .ForeignKey("dbo.MenuItemTypes", Function(t) t.MenuItemTypeID, cascadeDelete:=True) _
                .Index(Function(t) t.MenuItemTypeID)

            CreateTable(
                "dbo.MenuItemTypes",
                Function(c) New With
                    {
                        .MenuItemTypeID = c.Int(nullable:=False, identity:=True),
                        .Description = c.String(nullable:=False, maxLength:=25, unicode:=False, defaultValue:="")
                    }) _
                .PrimaryKey(Function(t) t.MenuItemTypeID)

            'Widgets
            Sql("INSERT INTO [dbo].[Widgets] ([Name], [InternalKey]) VALUES ('" & EnumHelpers.GetEnumDescription(WidgetControls.FindIt) & "', " & CInt(WidgetControls.FindIt) & ")")
            ' The cross join, filtered by both names, gives one row per matching widget and
            ' catalog pair. The link is made only when both names exist; if either is missing,
            ' nothing is inserted and no error is raised.
            Sql("INSERT INTO dbo.WidgetCatalogWidgets (WidgetID, CatalogID) SELECT w.ID, wc.ID FROM dbo.Widgets w Cross Join dbo.WidgetCatalog wc WHERE w.Name = '" & EnumHelpers.GetEnumDescription(WidgetControls.FindIt) & "' AND wc.Name = '" & EnumHelpers.GetEnumDescription(WidgetCatalogs.HOME) & "'")

            ' INSERT ... SELECT finds the key's group by GroupName; if no group matches, no key
            ' row is created.
            Sql("INSERT INTO [dbo].[Keys] ([KeyID], [KeyGroupID], [KeyName], [Description], [Warning]) SELECT 'bv_export', KeyGroupID, 'Export Book Vault', '', 0 FROM KeyGroups WHERE GroupName = 'Book Vault'")
            Sql("INSERT INTO [dbo].[Keys] ([KeyID], [KeyGroupID], [KeyName], [Description], [Warning]) SELECT 'hi_export', KeyGroupID, 'Export Historical Index', '', 0 FROM KeyGroups WHERE GroupName = 'Historical Index'")
        End Sub

        Public Overrides Sub Down()
            ' The foreign key and its index are dropped before the tables, so MenuItemTypes can be
            ' removed while MenuItems still exists.
            DropForeignKey("dbo.MenuItems", "MenuItemTypeID", "dbo.MenuItemTypes")
            DropIndex("dbo.MenuItems", New String() {"MenuItemTypeID"})
            DropTable("dbo.MenuItemTypes")
            DropTable("dbo.MenuItems")

            'Widgets
            Sql("DELETE FROM WidgetCatalogWidgets WHERE WidgetID = (SELECT ID FROM Widgets WHERE Name = '" & EnumHelpers.GetEnumDescription(WidgetControls.FindIt) & "')")
            ' The link rows are already deleted when this runs. Their subquery uses =, so it fails
            ' if more than one widget has this name.
            Sql("DELETE FROM Widgets WHERE Name = '" & EnumHelpers.GetEnumDescription(WidgetControls.FindIt) & "'")

            ' Role assignments are deleted before each key, so no role keeps a grant for a removed
            ' key.
            Sql("DELETE FROM RoleKeys WHERE KeyID = 'bv_export'")
            Sql("DELETE FROM Keys WHERE KeyID = 'bv_export'")

            Sql("DELETE FROM RoleKeys WHERE KeyID = 'hi_export'")
            Sql("DELETE FROM Keys WHERE KeyID = 'hi_export'")
        End Sub
    End Class
End Namespace
