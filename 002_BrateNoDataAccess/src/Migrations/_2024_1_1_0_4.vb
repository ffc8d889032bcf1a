' Adds a Design Custom Forms permission key to the Maintenance key group, and deletes it on
' rollback.
Imports System.Data.Entity.Migrations

Namespace Migrations

    Partial Public NotInheritable Class _2024_1_1_0_4
        Inherits DbMigration

        Public Overrides Sub Up()
            ' If no KeyGroups row is named Maintenance, the SELECT inserts nothing.
            Sql("INSERT INTO [dbo].[Keys] ([KeyID], [KeyGroupID], [KeyName], [Description], [Warning]) " &
                "SELECT 'design_custom_forms', KeyGroupID, 'Design Custom Forms', '', 0 FROM KeyGroups WHERE GroupName = 'Maintenance'")
        End Sub

        Public Overrides Sub Down()
            ' Role links are removed first so that none still refer to the deleted key.
            Sql("DELETE FROM [dbo].[RoleKeys] WHERE KeyID = 'design_custom_forms'")
            Sql("DELETE FROM [dbo].[Keys] WHERE KeyID = 'design_custom_forms'")
        End Sub

    End Class

End Namespace
