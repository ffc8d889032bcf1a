' Switches dbo.MyDecDeclarationInfo.DocumentId between an optional and a required int column, and
' reports one change entry tagged with RELEASE_VERSION.
Imports System.Data.Entity.Migrations
Imports BrateNo.Common.POCO

Namespace Migrations
    Partial Public NotInheritable Class AlterDocumentIdColumn
        Inherits DbMigration
        Implements IDBUpdate

        Const RELEASE_VERSION As String = "2026.1.0.0"

        Public ReadOnly Property UpdateDescriptions() As List(Of DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                Dim updates As New List(Of DBUpdate)
                updates.Add(New DBUpdate("Update MyDecDeclarationInfo table", RELEASE_VERSION))
                Return updates
            End Get
        End Property

        Public Overrides Sub Up()
            ' No nullable argument is passed, so the altered column accepts NULL. Down restores
            ' the NOT NULL form with nullable:=False.
            AlterColumn("dbo.MyDecDeclarationInfo", "DocumentId", Function(c) c.Int())
        End Sub

        Public Overrides Sub Down()
            AlterColumn("dbo.MyDecDeclarationInfo", "DocumentId", Function(c) c.Int(nullable:=False))
        End Sub
    End Class
End Namespace
