' Adds a 'Government Lot' row to FieldOptions as an Entity Framework 6 migration. Up first moves
' three existing options one sort position later to make room for it, and Down reverses both steps
' in the opposite order. The class gives EF its Id and target model snapshot, and gives the
' program one release note through IDBUpdate.
Imports System.CodeDom.Compiler
Imports System.Data.Entity.Migrations
Imports System.Data.Entity.Migrations.Infrastructure
Imports System.Resources
Namespace Migrations
    <GeneratedCodeAttribute("EntityFramework.Migrations", "6.4.0")>
    Public NotInheritable Class AddGovernmentLotFieldOption
        Inherits DbMigration
        Implements IMigrationMetadata
        Implements IDBUpdate

        Private Const RELEASE_VERSION As String = "2020.3.0.0"
        'Add new field settings option value

        Private ReadOnly Resources As ResourceManager = New ResourceManager(GetType(AddGovernmentLotFieldOption))

        Private ReadOnly Property IMigrationMetadata_Id() As String Implements IMigrationMetadata.Id
            Get
                ' This is the Id EF stores in its history table, so it has to stay the same once
                ' the migration has been applied to any database.
                Return "202004131942332_2020_3_2_1"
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

        Public ReadOnly Property UpdateDescriptions() As List(Of Common.POCO.DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                Dim DBUpdateList As New List(Of Common.POCO.DBUpdate)

                DBUpdateList.Add(New Common.POCO.DBUpdate("Added option value to skip government lots button", RELEASE_VERSION))

                Return DBUpdateList
            End Get
        End Property

        Public Overrides Sub Up()
            ' The three updates and the insert run as one batch. Compared with the values Down
            ' restores, Source moves from 23 to 24, Return Method from 24 to 25 and Received From
            ' from 25 to 26, which leaves 23 free. The INSERT has no column list, so its five
            ' values map to the table's columns by position.
            Sql("UPDATE [dbo].[FieldOptions] SET [SortOrder] = 24 WHERE [FieldName] = 'Source';" +
                "UPDATE [dbo].[FieldOptions] SET [SortOrder] = 25 WHERE [FieldName] = 'Return Method';" +
                "UPDATE [dbo].[FieldOptions] SET [SortOrder] = 26 WHERE [FieldName] = 'Received From';" +
                "INSERT INTO [dbo].[FieldOptions] VALUES (26, 1, 'Government Lot', 1, 23)")
        End Sub

        Public Overrides Sub Down()
            ' The new row is deleted by name first. Then the three options go back to 23, 24 and
            ' 25.
            Sql("DELETE FROM [dbo].[FieldOptions] WHERE [FieldName] = 'Government Lot';")
            Sql("UPDATE [dbo].[FieldOptions] SET [SortOrder] = 23 WHERE [FieldName] = 'Source';" +
                "UPDATE [dbo].[FieldOptions] SET [SortOrder] = 24 WHERE [FieldName] = 'Return Method';" +
                "UPDATE [dbo].[FieldOptions] SET [SortOrder] = 25 WHERE [FieldName] = 'Received From';")
        End Sub
    End Class
End Namespace
