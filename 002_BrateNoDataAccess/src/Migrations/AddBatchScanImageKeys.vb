' Adds two permission keys to the Keys table under the 'Batch Scanning' key group as an Entity
' Framework 6 migration, and Down removes them along with any role assignments. EF reads the Id,
' source and target model through the explicitly implemented IMigrationMetadata members, while
' IDBUpdate gives the program a release note paired with RELEASE_VERSION.
Imports System.CodeDom.Compiler
Imports System.Data.Entity.Migrations
Imports System.Data.Entity.Migrations.Infrastructure
Imports System.Resources
Namespace Migrations
    <GeneratedCodeAttribute("EntityFramework.Migrations", "6.4.0")>
    Public NotInheritable Class AddBatchScanImageKeys
        Inherits DbMigration
        Implements IMigrationMetadata
        Implements IDBUpdate

        Private Const RELEASE_VERSION As String = "2020.2.0.0"

        Private ReadOnly Resources As ResourceManager = New ResourceManager(GetType(AddBatchScanImageKeys))

        Private ReadOnly Property IMigrationMetadata_Id() As String Implements IMigrationMetadata.Id
            Get
                ' EF records this Id in its migration history and orders migrations by it, so
                ' changing it makes EF treat the migration as not yet applied.
                Return "202003112309377_2020_2_6_2"
            End Get
        End Property

        Private ReadOnly Property IMigrationMetadata_Source() As String Implements IMigrationMetadata.Source
            Get
                Return Nothing
            End Get
        End Property

        Private ReadOnly Property IMigrationMetadata_Target() As String Implements IMigrationMetadata.Target
            Get
                ' Reads the model snapshot stored under 'Target' in this class's resource file,
                ' which EF compares with the current model to find pending changes.
                Return Resources.GetString("Target")
            End Get
        End Property

        Public ReadOnly Property UpdateDescriptions() As List(Of Common.POCO.DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                Dim DBUpdateList As New List(Of Common.POCO.DBUpdate)

                DBUpdateList.Add(New Common.POCO.DBUpdate("Added new security keys for eraser tool and lighten\darken in Batch Scanning", RELEASE_VERSION))

                Return DBUpdateList
            End Get
        End Property

        Public Overrides Sub Up()
            ' The INSERT ... SELECT adds one row per KeyGroups row named 'Batch Scanning'. If no
            ' such group exists, nothing is inserted and no error is raised.
            Sql("INSERT INTO [dbo].[Keys] ([KeyID], [KeyGroupID], [KeyName], [Description], [Warning]) SELECT 'batch_scan_allow_erase', KeyGroupID, 'Eraser Tool', '', 0 FROM KeyGroups WHERE GroupName = 'Batch Scanning'")
            Sql("INSERT INTO [dbo].[Keys] ([KeyID], [KeyGroupID], [KeyName], [Description], [Warning]) SELECT 'batch_scan_allow_brightendarken', KeyGroupID, 'Lighten/Darken Image', '', 0 FROM KeyGroups WHERE GroupName = 'Batch Scanning'")
        End Sub

        Public Overrides Sub Down()
            ' Each key's RoleKeys rows are deleted before the key itself, so no role assignment is
            ' left naming a removed key.
            Sql("DELETE FROM [dbo].[RoleKeys] WHERE KeyID = 'batch_scan_allow_erase'")
            Sql("DELETE FROM [dbo].[KEYS] WHERE KeyID = 'batch_scan_allow_erase'")
            Sql("DELETE FROM [dbo].[RoleKeys] WHERE KeyID = 'batch_scan_allow_brightendarken'")
            Sql("DELETE FROM [dbo].[KEYS] WHERE KeyID = 'batch_scan_allow_brightendarken'")
        End Sub
    End Class
End Namespace
