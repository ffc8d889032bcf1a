' Inserts a Keys row with KeyID manage_erequests under the Maintenance group, labelled Manage
' eRequest Global Options, and Down deletes it by KeyID.
Imports System.Data.Entity.Migrations
Imports BrateNo.Common.POCO

Namespace Migrations
    Partial Public NotInheritable Class ReAddManageERequestsGlobalKey
        Inherits DbMigration
        Implements IDBUpdate

        Private Const RELEASE_VERSION As String = "2023.4.0.0"

        Public ReadOnly Property UpdateDescriptions As List(Of DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                Dim _description As New List(Of DBUpdate)
                _description.Add(New DBUpdate("Re-added new security key for eRequest management used in global options.", RELEASE_VERSION))
                Return _description
            End Get
        End Property

        Public Overrides Sub Up()
            ' As in the other key migrations, KeyGroupID is looked up by group name, so no row is
            ' added if Maintenance does not exist.
            Sql("INSERT INTO [dbo].[Keys] ([KeyID], [KeyGroupID], [KeyName], [Description], [Warning]) SELECT 'manage_erequests', KeyGroupID, 'Manage eRequest Global Options', '', 0 FROM KeyGroups WHERE GroupName = 'Maintenance'")
        End Sub

        Public Overrides Sub Down()
            ' This deletes every row with this KeyID, including one inserted by
            ' AddManageERequestsKey if it is still present.
            Sql("DELETE FROM [dbo].[KEYS] WHERE KeyID = 'manage_erequests'")
        End Sub
    End Class
End Namespace
