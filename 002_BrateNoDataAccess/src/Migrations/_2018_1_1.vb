' A migration that creates a widget catalog and a widget, then links the two, taking every name
' from enum descriptions. UpdateDescriptions builds its entries from the same enum descriptions,
' so their text follows the enums. Down removes the link, then the widget, then the catalog.
Imports System.Data.Entity.Migrations

Namespace Migrations

    Partial Public NotInheritable Class _2018_1_1
        Inherits DbMigration
        Implements IDBUpdate

        Private Const RELEASE_VERSION As String = "2018.1.1.0"

        Public ReadOnly Property UpdateDescriptions As List(Of Common.POCO.DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                Dim descriptions = New List(Of Common.POCO.DBUpdate)()

                ' The catalog name comes from the enum description, so the text matches the row Up
                ' inserts.
                descriptions.Add(New Common.POCO.DBUpdate("Creating " + Common.Core.EnumHelpers.GetEnumDescription(Common.Enums.WidgetCatalogs.eRecording) + " Catalog", RELEASE_VERSION))
                descriptions.Add(New Common.POCO.DBUpdate("Adding ""Pending eRecording Tasks"" widget", RELEASE_VERSION))
                descriptions.Add(New Common.POCO.DBUpdate("Add Pending eRecording Tasks widget to eRecording catalog", RELEASE_VERSION))

                Return descriptions
            End Get
        End Property


        Public Overrides Sub Up()
            Sql("INSERT INTO [dbo].[WidgetCatalog] ([Name]) VALUES ('" + Common.Core.EnumHelpers.GetEnumDescription(Common.Enums.WidgetCatalogs.eRecording) + "')")
            ' "&" turns the enum into its underlying number for InternalKey. "+" joins the quoted
            ' name string.
            Sql("INSERT INTO [dbo].[Widgets] ([Name], [InternalKey]) VALUES ('" + Common.Core.EnumHelpers.GetEnumDescription(Common.Enums.WidgetControls.ePendingSubmissions) + "', " & Common.Enums.WidgetControls.ePendingSubmissions & ")")
            ' This statement must run after the two inserts above. The cross join, filtered by
            ' both names, yields one link row for each matching widget and catalog pair.
            Sql("INSERT INTO dbo.WidgetCatalogWidgets (WidgetID, CatalogID) SELECT w.ID, wc.ID FROM dbo.Widgets w CROSS JOIN dbo.WidgetCatalog wc WHERE w.Name = '" + Common.Core.EnumHelpers.GetEnumDescription(Common.Enums.WidgetControls.ePendingSubmissions) + "' AND wc.Name = '" + Common.Core.EnumHelpers.GetEnumDescription(Common.Enums.WidgetCatalogs.eRecording) + "'")
        End Sub

        Public Overrides Sub Down()
            ' The link row is deleted before the widget and catalog it references. The "="
            ' subquery needs the widget name to match at most one row.
            Sql("DELETE FROM WidgetCatalogWidgets WHERE WidgetID = (SELECT ID FROM Widgets WHERE Name = '" + Common.Core.EnumHelpers.GetEnumDescription(Common.Enums.WidgetControls.ePendingSubmissions) + "')")
            Sql("DELETE FROM Widgets WHERE Name = '" + Common.Core.EnumHelpers.GetEnumDescription(Common.Enums.WidgetControls.ePendingSubmissions) + "'")
            Sql("DELETE FROM dbo.WidgetCatalog WHERE NAME = '" + Common.Core.EnumHelpers.GetEnumDescription(Common.Enums.WidgetCatalogs.eRecording) + "'")
        End Sub
    End Class

End Namespace
