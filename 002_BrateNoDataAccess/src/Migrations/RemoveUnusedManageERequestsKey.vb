' Deletes the manage_erequests security key from the Keys table. Down makes no change, and
' UpdateDescriptions records the removal under RELEASE_VERSION.
Imports System.Data.Entity.Migrations
Imports BrateNo.Common.POCO

Namespace Migrations
    Partial Public NotInheritable Class RemoveUnusedManageERequestsKey
        Inherits DbMigration
        Implements IDBUpdate

        Private Const RELEASE_VERSION As String = "2023.4.0.0"

        Public ReadOnly Property UpdateDescriptions As List(Of DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                Dim _description As New List(Of DBUpdate)
                _description.Add(New DBUpdate("Removed unused security key", RELEASE_VERSION))

                Return _description
            End Get
        End Property

        Public Overrides Sub Up()
            ' Deletes by KeyID alone, removing every row with that ID whatever its KeyName or
            ' group, and completes without error when none exist.
            Sql("DELETE FROM [dbo].[KEYS] WHERE KeyID = 'manage_erequests'")
        End Sub

        Public Overrides Sub Down()
        End Sub
    End Class
End Namespace
