' Declares an Entity Framework 6 migration that adds four title-operation security keys and grants
' them to existing roles, using raw SQL and no schema change. Up first inserts each key into
' dbo.Keys under the 'Titles' key group, then gives each key to every role that already holds
' 'tl_edit'. Down removes the grants and then the keys. UpdateDescriptions lists five DBUpdate
' entries sharing RELEASE_VERSION: one per added key plus one for granting them.
Imports System.CodeDom.Compiler
Imports System.Data.Entity.Migrations
Imports System.Data.Entity.Migrations.Infrastructure
Imports System.Resources
Imports BrateNo.Common.POCO

Namespace Migrations
    <GeneratedCode("EntityFramework.Migrations", "6.1.3-40302")>
    Public NotInheritable Class _2018_2_1
        Inherits DbMigration
        Implements IMigrationMetadata, IDBUpdate

        Private ReadOnly Resources As ResourceManager = New ResourceManager(GetType(_2018_2_1))

        Const RELEASE_VERSION As String = "2018.2.1.0"

        Private ReadOnly Property IMigrationMetadata_Id As String Implements IMigrationMetadata.Id
            Get
                ' This Id sorts before _2018_1_P3_MigrationSync's Id, so Entity Framework runs
                ' this migration ahead of that one regardless of class names.
                Return "201801050025559_2018_2_1"
            End Get
        End Property

        Private ReadOnly Property IMigrationMetadata_Source As String Implements IMigrationMetadata.Source
            Get
                Return Nothing
            End Get
        End Property

        Private ReadOnly Property IMigrationMetadata_Target As String Implements IMigrationMetadata.Target
            Get
                Return Resources.GetString("Target")
            End Get
        End Property

        Public ReadOnly Property UpdateDescriptions As List(Of DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                Return New List(Of DBUpdate) From {
                    New DBUpdate("Adding Transfer Title security key", RELEASE_VERSION),
                    New DBUpdate("Adding Duplicate Title security key", RELEASE_VERSION),
                    New DBUpdate("Adding In-Lieu Of Title security key", RELEASE_VERSION),
                    New DBUpdate("Adding Surrender Title security key", RELEASE_VERSION),
                    New DBUpdate("Setting Titles security keys", RELEASE_VERSION)
                }
            End Get
        End Property

        Public Overrides Sub Up()
            ' Each key takes its KeyGroupID from the group named 'Titles'. If no such group
            ' exists, the SELECT yields no rows and the key is not created, with no error. If
            ' several groups share that name, one row is inserted per group.
            Sql("INSERT INTO [dbo].[Keys] ([KeyID], [KeyGroupID], [KeyName], [Description], [Warning]) SELECT 'tl_transfer', KeyGroupID, 'Transfer Titles', '', 0 FROM KeyGroups WHERE GroupName = 'Titles'")
            Sql("INSERT INTO [dbo].[Keys] ([KeyID], [KeyGroupID], [KeyName], [Description], [Warning]) SELECT 'tl_duplicate', KeyGroupID, 'Duplicate Titles', '', 0 FROM KeyGroups WHERE GroupName = 'Titles'")
            Sql("INSERT INTO [dbo].[Keys] ([KeyID], [KeyGroupID], [KeyName], [Description], [Warning]) SELECT 'tl_inlieuof', KeyGroupID, 'In-Lieu Of Titles', '', 0 FROM KeyGroups WHERE GroupName = 'Titles'")
            Sql("INSERT INTO [dbo].[Keys] ([KeyID], [KeyGroupID], [KeyName], [Description], [Warning]) SELECT 'tl_surrender', KeyGroupID, 'Surrender Titles', '', 0 FROM KeyGroups WHERE GroupName = 'Titles'")

            ' Keys are inserted before any RoleKeys rows that name them. Grants copy the existing
            ' 'tl_edit' permission: for example, if roles 3 and 7 hold tl_edit, each of the four
            ' statements inserts two rows, eight in all, and roles without tl_edit get none.
            Sql("INSERT INTO [dbo].[RoleKeys] ([RoleId], [KeyId]) SELECT RoleID, 'tl_transfer' FROM Roles WHERE EXISTS (SELECT 1 FROM RoleKeys WHERE RoleKeys.KeyId = 'tl_edit' AND RoleKeys.RoleId = Roles.RoleID)")
            Sql("INSERT INTO [dbo].[RoleKeys] ([RoleId], [KeyId]) SELECT RoleID, 'tl_duplicate' FROM Roles WHERE EXISTS (SELECT 1 FROM RoleKeys WHERE RoleKeys.KeyId = 'tl_edit' AND RoleKeys.RoleId = Roles.RoleID)")
            Sql("INSERT INTO [dbo].[RoleKeys] ([RoleId], [KeyId]) SELECT RoleID, 'tl_inlieuof' FROM Roles WHERE EXISTS (SELECT 1 FROM RoleKeys WHERE RoleKeys.KeyId = 'tl_edit' AND RoleKeys.RoleId = Roles.RoleID)")
            Sql("INSERT INTO [dbo].[RoleKeys] ([RoleId], [KeyId]) SELECT RoleID, 'tl_surrender' FROM Roles WHERE EXISTS (SELECT 1 FROM RoleKeys WHERE RoleKeys.KeyId = 'tl_edit' AND RoleKeys.RoleId = Roles.RoleID)")
        End Sub

        Public Overrides Sub Down()
            ' Each key's RoleKeys rows are deleted before its Keys row, the reverse of the order
            ' in which Up created them.
            Sql("DELETE FROM [dbo].[RoleKeys] WHERE KeyID = 'tl_transfer'")
            Sql("DELETE FROM [dbo].[Keys] WHERE KeyID = 'tl_transfer'")

            Sql("DELETE FROM [dbo].[RoleKeys] WHERE KeyID = 'tl_duplicate'")
            Sql("DELETE FROM [dbo].[Keys] WHERE KeyID = 'tl_duplicate'")

            Sql("DELETE FROM [dbo].[RoleKeys] WHERE KeyID = 'tl_inlieuof'")
            Sql("DELETE FROM [dbo].[Keys] WHERE KeyID = 'tl_inlieuof'")

            Sql("DELETE FROM [dbo].[RoleKeys] WHERE KeyID = 'tl_surrender'")
            Sql("DELETE FROM [dbo].[Keys] WHERE KeyID = 'tl_surrender'")
        End Sub

    End Class
End Namespace
