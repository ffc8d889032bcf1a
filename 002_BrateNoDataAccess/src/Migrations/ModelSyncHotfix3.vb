' Registers a migration step whose Up and Down make no schema change. Applying or reverting it
' only marks the step as run or not run in migration history. UpdateDescriptions exposes one entry
' tagged with the release constant.
Imports System.Data.Entity.Migrations
Imports BrateNo.Common.POCO

Namespace Migrations
    Public NotInheritable Class ModelSyncHotfix3
        Inherits DbMigration
        Implements IDBUpdate

        Private Const RELEASE_VERSION As String = "2024.1.4.1"

        ReadOnly Property UpdateDescriptions As List(Of DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                Dim updates = New List(Of DBUpdate) From {
                    New DBUpdate("Hotifx Model Sync", RELEASE_VERSION)
                    }
                Return updates
            End Get
        End Property

        Public Overrides Sub Up()

        End Sub

        Public Overrides Sub Down()

        End Sub

    End Class
End Namespace
