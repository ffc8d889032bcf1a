' Changes no schema, because Up and Down are both empty, so applying or reverting it leaves the
' database as it was. It still reports a "Model Sync" entry under the release constant through
' UpdateDescriptions.
Imports System.Data.Entity.Migrations

Namespace Migrations
    Public Partial Class ModelSyncMigration2
        Inherits DbMigration
        Implements IDBUpdate

        Private Const RELEASE_VERSION As String = "2026.1.0.0"

        Public ReadOnly Property UpdateDescriptions As List(Of BrateNo.Common.POCO.DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                Dim updates As New List(Of BrateNo.Common.POCO.DBUpdate)
                updates.Add(New BrateNo.Common.POCO.DBUpdate("Model Sync", RELEASE_VERSION))
                Return updates
            End Get
        End Property

        Public Overrides Sub Up()

        End Sub

        Public Overrides Sub Down()

        End Sub
    End Class
End Namespace
