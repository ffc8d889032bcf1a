' Adds a required IsPaperDec true/false column to MyDecDeclarationInfo, and drops it again on
' rollback. UpdateDescriptions pairs a one-line summary with the release constant. The migration
' runner calls Up or Down.
Imports System.Data.Entity.Migrations

Namespace Migrations
    Public Partial Class AddIsPaperDecToMyDecDeclarationInfo
        Inherits DbMigration
        Implements IDBUpdate

        Private Const RELEASE_VERSION As String = "2026.1.0.0"

        Public ReadOnly Property UpdateDescriptions As List(Of BrateNo.Common.POCO.DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                Dim updates As New List(Of BrateNo.Common.POCO.DBUpdate)
                updates.Add(New BrateNo.Common.POCO.DBUpdate("Added IsPaperDec column to MyDecDeclarationInfo table.", RELEASE_VERSION))
                Return updates
            End Get
        End Property

        Public Overrides Sub Up()
            ' Setting nullable to False means every row must hold True or False, and no default
            ' value is declared here.
            AddColumn("dbo.MyDecDeclarationInfo", "IsPaperDec", Function(c) c.Boolean(nullable:=False))
        End Sub

        Public Overrides Sub Down()
            DropColumn("dbo.MyDecDeclarationInfo", "IsPaperDec")
        End Sub
    End Class
End Namespace
