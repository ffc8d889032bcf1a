' Registers the manage_erequests_rejections security key in the Maintenance key group, and Down
' removes it by KeyID. The key row takes its KeyGroupID from KeyGroups rather than a fixed number.
Imports System.Data.Entity.Migrations
Imports BrateNo.Common.POCO

Namespace Migrations
    Partial Public NotInheritable Class AddManageERequestRejectionsKey
        Inherits DbMigration
        Implements IDBUpdate

        Private Const RELEASE_VERSION As String = "2023.4.0.0"

        ''' <summary>
        ''' Returns a fresh single-entry list describing the change, tagged with RELEASE_VERSION.
        ''' </summary>
        Public ReadOnly Property UpdateDescriptions As List(Of DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                Dim _description As New List(Of DBUpdate)
                _description.Add(New DBUpdate("Added new security key for eRequest rejections management.", RELEASE_VERSION))

                Return _description
            End Get
        End Property

        Public Overrides Sub Up()
            ' Description is an empty string and Warning is 0; nothing is inserted if no group is
            ' named Maintenance.
            Sql("INSERT INTO [dbo].[Keys] ([KeyID], [KeyGroupID], [KeyName], [Description], [Warning]) SELECT 'manage_erequests_rejections', KeyGroupID, 'Manage eRequest Rejections', '', 0 FROM KeyGroups WHERE GroupName = 'Maintenance'")
        End Sub

        Public Overrides Sub Down()
            Sql("DELETE FROM [dbo].[KEYS] WHERE KeyID = 'manage_erequests_rejections'")
        End Sub
    End Class
End Namespace
