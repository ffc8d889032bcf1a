' Adds two eRecording permission keys, one for editing the consideration amount and one for the
' mortgage amount, and removes them on rollback.
Imports System.Data.Entity.Migrations

Namespace Migrations

    Partial Public NotInheritable Class _2024_1_1_0_1
        Inherits DbMigration

        Public Overrides Sub Up()
            ' The group ID comes from KeyGroups by name. If no group is named eRecording, the
            ' SELECT yields no rows and nothing is inserted. Description is empty and Warning is
            ' 0.
            Sql("INSERT INTO [dbo].[Keys] ([KeyID], [KeyGroupID], [KeyName], [Description], [Warning]) " &
                "SELECT 'eRecording_AllowEditConsideration', KeyGroupID, 'Edit Consideration amount', '', 0 FROM KeyGroups WHERE GroupName = 'eRecording'")

            Sql("INSERT INTO [dbo].[Keys] ([KeyID], [KeyGroupID], [KeyName], [Description], [Warning]) " &
                "SELECT 'eRecording_AllowEditMortgage', KeyGroupID, 'Edit Mortgage amount', '', 0 FROM KeyGroups WHERE GroupName = 'eRecording'")

        End Sub

        Public Overrides Sub Down()
            ' For each key, the RoleKeys rows are deleted before the key, so no role link is left
            ' pointing at a removed key.
            Sql("DELETE FROM [dbo].[RoleKeys] WHERE KeyID = 'eRecording_AllowEditConsideration'")
            Sql("DELETE FROM [dbo].[Keys] WHERE KeyID = 'eRecording_AllowEditConsideration'")

            Sql("DELETE FROM [dbo].[RoleKeys] WHERE KeyID = 'eRecording_AllowEditMortgage'")
            Sql("DELETE FROM [dbo].[Keys] WHERE KeyID = 'eRecording_AllowEditMortgage'")
        End Sub

    End Class

End Namespace
