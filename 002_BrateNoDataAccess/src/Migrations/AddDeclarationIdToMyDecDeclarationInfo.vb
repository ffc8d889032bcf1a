' Adds a required DeclarationId text column of up to 50 characters to the MyDecDeclarationInfo
' table, and removes it on rollback. UpdateDescriptions reports the change under the release
' constant. The migration runner calls Up or Down to move the schema forward or back.
Imports System.Data.Entity.Migrations

Namespace Migrations
    Public Partial Class AddDeclarationIdToMyDecDeclarationInfo
        Inherits DbMigration
        Implements IDBUpdate

        Private Const RELEASE_VERSION As String = "2026.1.0.0"

        Public ReadOnly Property UpdateDescriptions As List(Of BrateNo.Common.POCO.DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                ' A new list is built on every read, so a caller that changes it affects no later
                ' read.
                Dim updates As New List(Of BrateNo.Common.POCO.DBUpdate)
                updates.Add(New BrateNo.Common.POCO.DBUpdate("Added DeclarationId column to MyDecDeclarationInfo table.", RELEASE_VERSION))
                Return updates
            End Get
        End Property

        Public Overrides Sub Up()
            AddColumn("dbo.MyDecDeclarationInfo", "DeclarationId", Function(c) c.String(nullable:=False, maxLength:=50))
        End Sub

        Public Overrides Sub Down()
            ' Rolling back deletes every value stored in the column.
            DropColumn("dbo.MyDecDeclarationInfo", "DeclarationId")
        End Sub
    End Class
End Namespace
