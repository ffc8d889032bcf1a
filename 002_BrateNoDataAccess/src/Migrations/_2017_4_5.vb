' Adds a security key named 'Add/Remove Find It Widget Shortcuts' in the Dashboards key group. On
' rollback it deletes that key together with its role assignments. UpdateDescriptions returns two
' readable entries, each tagged with the release version constant.
Imports BrateNo.Common.POCO
Imports System.CodeDom.Compiler
Imports System.Data.Entity.Migrations
Imports System.Data.Entity.Migrations.Infrastructure
Imports System.Resources
Namespace Migrations
    <GeneratedCode("EntityFramework.Migrations", "6.1.3-40302")>
    Public NotInheritable Class _2017_4_5
        Inherits DbMigration
        Implements IMigrationMetadata
        Implements IDBUpdate

        Private ReadOnly Resources As New ResourceManager(GetType(_2017_4_5))

        Private Const RELEASE_VERSION As String = "2017.4.5.0"

        Private ReadOnly Property IMigrationMetadata_Id() As String Implements IMigrationMetadata.Id
            Get
                ' The timestamp prefix places this migration after the 2017.4.1 migration, so
                ' Entity Framework applies it later in the sequence.
                Return "201708291739059_2017_4_5"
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

        Public ReadOnly Property UpdateDescriptions() As List(Of DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                Dim Updates = New List(Of DBUpdate)
                Updates.Add(New DBUpdate("Adding Maintain Find It Widget Shortcuts security key", RELEASE_VERSION))
                Updates.Add(New DBUpdate("Adding additional menu items to the FindIt widget", RELEASE_VERSION))
                Return Updates
            End Get
        End Property

        Public Overrides Sub Up()
            ' Inserts one key per KeyGroups row named 'Dashboards', and none if that group is
            ' missing. There is no existence check on the key.
            Sql("INSERT INTO [dbo].[Keys] ([KeyID], [KeyGroupID], [KeyName], [Description], [Warning]) SELECT 'dash_config_findit_shortcuts', KeyGroupID, 'Add/Remove Find It Widget Shortcuts', '', 0 FROM KeyGroups WHERE GroupName = 'Dashboards'")
        End Sub

        Public Overrides Sub Down()
            ' Role assignments are deleted before the key, so none is left referring to a removed
            ' key.
            Sql("DELETE FROM [dbo].[RoleKeys] WHERE KeyID = 'dash_config_findit_shortcuts'")
            Sql("DELETE FROM [dbo].[Keys] WHERE KeyID = 'dash_config_findit_shortcuts'")
        End Sub

    End Class
End Namespace
