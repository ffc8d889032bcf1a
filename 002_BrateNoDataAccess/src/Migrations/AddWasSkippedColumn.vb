' Adds a required Boolean column, WasSkipped, to dbo.MyDecDeclarationInfo in Up and drops it in
' Down, and reports one change entry tagged with RELEASE_VERSION.
Imports System.Data.Entity.Migrations
Imports BrateNo.Common.POCO

Namespace Migrations
    Partial Public NotInheritable Class AddWasSkippedColumn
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
            AddColumn("dbo.MyDecDeclarationInfo", "WasSkipped", Function(c) c.Boolean(nullable:=False))
        End Sub

        ''' <summary>
        ''' Dropping the column discards every stored WasSkipped value, and applying Up again does
        ''' not bring them back.
        ''' </summary>
        Public Overrides Sub Down()
            DropColumn("dbo.MyDecDeclarationInfo", "WasSkipped")
        End Sub
    End Class
End Namespace
