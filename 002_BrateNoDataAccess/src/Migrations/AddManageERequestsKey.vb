' Adds the manage_erequests security key, labelled Manage eRequests, to the Maintenance key group.
' Down deletes every Keys row with that KeyID.
Imports System.Data.Entity.Migrations
Imports BrateNo.Common.POCO

Namespace Migrations
    Partial Public NotInheritable Class AddManageERequestsKey
        Inherits DbMigration
        Implements IDBUpdate

        Private Const RELEASE_VERSION As String = "2023.4.0.0"

        Public ReadOnly Property UpdateDescriptions As List(Of DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                Dim _description As New List(Of DBUpdate)
                _description.Add(New DBUpdate("Added new security key for eRequest management.", RELEASE_VERSION))

                Return _description
            End Get
        End Property

        Public Overrides Sub Up()
            ' RemoveUnusedManageERequestsKey deletes this same KeyID and
            ' ReAddManageERequestsGlobalKey inserts it with another KeyName, so the row's label
            ' depends on which of them ran last.
            Sql("INSERT INTO [dbo].[Keys] ([KeyID], [KeyGroupID], [KeyName], [Description], [Warning]) SELECT 'manage_erequests', KeyGroupID, 'Manage eRequests', '', 0 FROM KeyGroups WHERE GroupName = 'Maintenance'")
        End Sub

        Public Overrides Sub Down()
            Sql("DELETE FROM [dbo].[KEYS] WHERE KeyID = 'manage_erequests'")
        End Sub
    End Class
End Namespace
