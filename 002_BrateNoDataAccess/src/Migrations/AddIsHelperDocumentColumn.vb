' Adds a required Boolean column, IsHelperDocument, to dbo.ePackageAnnotations and removes it
' again on rollback. UpdateDescriptions reports one description entry tagged with the release
' constant.
Imports System.Data.Entity.Migrations
Imports BrateNo.Common.POCO
Namespace Migrations
    Public NotInheritable Class AddIsHelperDocumentColumn
        Inherits DbMigration
        Implements IDBUpdate

        Private Const RELEASE_VERSION As String = "2024.1.4.1"

        ReadOnly Property UpdateDescriptions As List(Of DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                Dim updates = New List(Of DBUpdate) From {
                    New DBUpdate("Added column to ePackageAnnotations to store if document is helper document or not.", RELEASE_VERSION)
                    }
                Return updates
            End Get
        End Property

        Public Overrides Sub Up()
            ' The column is declared non-nullable, so every existing and future row must carry a
            ' true or false value.
            AddColumn("dbo.ePackageAnnotations", "IsHelperDocument", Function(c) c.Boolean(nullable:=False))
        End Sub

        Public Overrides Sub Down()
            DropColumn("dbo.ePackageAnnotations", "IsHelperDocument")
        End Sub
    End Class
End Namespace
