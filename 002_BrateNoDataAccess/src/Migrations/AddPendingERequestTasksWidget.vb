' Registers a new pending-tasks widget and links it to a new catalog entry, as an Entity Framework
' 6 migration. Every name comes from the Description of a WidgetCatalogs or WidgetControls member
' through EnumHelpers, so Up and Down must resolve the same strings to find the same rows. Up
' inserts parent rows before the link row, and Down deletes in the reverse order.
Imports System.CodeDom.Compiler
Imports System.Data.Entity.Migrations
Imports System.Data.Entity.Migrations.Infrastructure
Imports System.Resources
Imports BrateNo.Common.Core
Imports BrateNo.Common.Enums
Imports BrateNo.Common.POCO

Namespace Migrations

    <GeneratedCodeAttribute("EntityFramework.Migrations", "6.4.4")> _
    Public NotInheritable Class AddPendingERequestTasksWidget
        Inherits DbMigration
        Implements IMigrationMetadata, IDBUpdate

        Private ReadOnly Resources As ResourceManager = New ResourceManager(GetType(AddPendingERequestTasksWidget))
        Const RELEASE_VERSION As String = "2024.3.0.0"

        ''' <summary>
        ''' EF orders migrations by this Id, so its leading digits decide where this step runs among
        ''' the others.
        ''' </summary>
        Private ReadOnly Property IMigrationMetadata_Id() As String Implements IMigrationMetadata.Id
            Get
                Return "202403221820189_2024_2_6_0_0_1"
            End Get
        End Property

        Private ReadOnly Property IMigrationMetadata_Source() As String Implements IMigrationMetadata.Source
            Get
                Return Nothing
            End Get
        End Property

        Private ReadOnly Property IMigrationMetadata_Target() As String Implements IMigrationMetadata.Target
            Get
                Return Resources.GetString("Target")
            End Get
        End Property

        ReadOnly Property UpdateDescriptions As List(Of DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                Dim updates As List(Of DBUpdate) = New List(Of DBUpdate)()
                updates.Add(New DBUpdate($"Adding Pending eRequest tasks widget", RELEASE_VERSION))

                Return updates

            End Get
        End Property

        Public Overrides Sub Up()
            ' Must run before the link insert below, which finds this catalog row by the same
            ' name.
            Sql("INSERT INTO [dbo].[WidgetCatalog] ([Name]) VALUES ('" & EnumHelpers.GetEnumDescription(WidgetCatalogs.PendingTasks) & "')")
            ' InternalKey gets the enum member's numeric value, appended unquoted as a number
            ' rather than as text.
            Sql("INSERT INTO [dbo].[Widgets] ([Name], [InternalKey]) VALUES ('" & EnumHelpers.GetEnumDescription(WidgetControls.PendingTaskeRequest) & "', " & WidgetControls.PendingTaskeRequest & ")")
            ' The cross join, filtered on both names, yields one row per matching widget-catalog
            ' pair. One pair gives one link, no match inserts nothing, and duplicate names produce
            ' extra links.
            Sql("INSERT INTO dbo.WidgetCatalogWidgets (WidgetID, CatalogID) SELECT w.ID, wc.ID FROM dbo.Widgets w CROSS JOIN dbo.WidgetCatalog wc WHERE w.Name = '" & EnumHelpers.GetEnumDescription(WidgetControls.PendingTaskeRequest) & "' AND wc.Name = '" & EnumHelpers.GetEnumDescription(WidgetCatalogs.PendingTasks) & "'")
        End Sub

        Public Overrides Sub Down()
            ' Link rows go first so that nothing still points at the widget when it is removed.
            ' The equality subquery makes SQL Server raise an error if more than one widget has
            ' this name.
            Sql("DELETE FROM WidgetCatalogWidgets WHERE WidgetID = (SELECT ID FROM Widgets WHERE Name = '" & EnumHelpers.GetEnumDescription(WidgetControls.PendingTaskeRequest) & "')")
            Sql("DELETE FROM Widgets WHERE Name = '" & EnumHelpers.GetEnumDescription(WidgetControls.PendingTaskeRequest) & "'")
            Sql("DELETE FROM dbo.WidgetCatalog WHERE NAME = '" & EnumHelpers.GetEnumDescription(WidgetCatalogs.PendingTasks) & "'")

        End Sub
    End Class
End Namespace
