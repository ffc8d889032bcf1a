' Adds a required PaperDecStampNumber text column of up to 25 characters to MyDecDeclarationInfo,
' and removes it on rollback. As in the sibling migrations, UpdateDescriptions reports one entry
' tagged with the release constant.
Imports System.Data.Entity.Migrations

Namespace Migrations
    Public Partial Class AddPaperDecStampNumberToMyDecDeclarationInfo
        Inherits DbMigration
        Implements IDBUpdate

        Private Const RELEASE_VERSION As String = "2026.1.0.0"

        Public ReadOnly Property UpdateDescriptions As List(Of BrateNo.Common.POCO.DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                Dim updates As New List(Of BrateNo.Common.POCO.DBUpdate)
                updates.Add(New BrateNo.Common.POCO.DBUpdate("Added PaperDecStampNumber column to MyDecDeclarationInfo table.", RELEASE_VERSION))
                Return updates
            End Get
        End Property

        Public Overrides Sub Up()
            ' This needs the table created by AddMyDecDeclarationInfoTable, so that migration must
            ' already be applied.
            AddColumn("dbo.MyDecDeclarationInfo", "PaperDecStampNumber", Function(c) c.String(nullable:=False, maxLength:=25))
        End Sub

        Public Overrides Sub Down()
            ' Reverting this discards every stamp number stored in the column.
            DropColumn("dbo.MyDecDeclarationInfo", "PaperDecStampNumber")
        End Sub
    End Class
End Namespace
