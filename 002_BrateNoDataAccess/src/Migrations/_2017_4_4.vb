' Adds a batch-scanning security key that allows overwriting existing images and grants it to
' every role that already holds util_batch. Down removes those grants and then the key.
Imports System.Data.Entity.Migrations
Imports BrateNo.Common.POCO

Namespace Migrations
'2017.4.4.0 RELEASE----------------------------------------------------------
    Partial Public NotInheritable Class _2017_4_4
        Inherits DbMigration
        Implements IDBUpdate
        Private Const RELEASE_VERSION As String = "2017.4.4.0"

        Public ReadOnly Property UpdateDescriptions As List(Of DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                Dim descriptions As New List(Of DBUpdate)
                descriptions.Add(New DBUpdate("Adding Allow Overwrite Existing Images security key", RELEASE_VERSION))
                Return descriptions
            End Get
        End Property

        Public Overrides Sub Up()
            Sql("INSERT INTO [dbo].[Keys] ([KeyID], [KeyGroupID], [KeyName], [Description], [Warning]) SELECT 'batch_scan_previous_images', KeyGroupID, 'Allow Overwrite Existing Images', '', 0 FROM KeyGroups WHERE GroupName = 'Batch Scanning'")
            ' The outer select reads RoleKeys rows, one per key a role holds, so DISTINCT is
            ' needed. For example, a role holding util_batch and four other keys yields five rows,
            ' which collapse to one grant.
            Sql("INSERT INTO RoleKeys (RoleID, KeyID) SELECT DISTINCT RoleID, 'batch_scan_previous_images' FROM RoleKeys WHERE RoleID IN (SELECT RoleID FROM RoleKeys WHERE RoleKeys.KeyID = 'util_batch')")
        End Sub

        Public Overrides Sub Down()
            ' Grants are deleted before the key they refer to.
            Sql("DELETE FROM [dbo].[RoleKeys] WHERE KeyID = 'batch_scan_previous_images'")
            Sql("DELETE FROM [dbo].[Keys] WHERE KeyID = 'batch_scan_previous_images'")
        End Sub
    End Class
End Namespace
